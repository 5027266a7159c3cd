<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAdditionalParty
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picRemove = New System.Windows.Forms.PictureBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.cboPartyType = New System.Windows.Forms.ComboBox()
        CType(Me.picRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picRemove
        '
        Me.picRemove.Image = My.Resources.Resources.Delete_16
        Me.picRemove.Location = New System.Drawing.Point(3, 3)
        Me.picRemove.Name = "picRemove"
        Me.picRemove.Size = New System.Drawing.Size(16, 16)
        Me.picRemove.TabIndex = 0
        Me.picRemove.TabStop = False
        '
        'lblName
        '
        Me.lblName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblName.Location = New System.Drawing.Point(24, 5)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(197, 15)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "Label1"
        '
        'cboPartyType
        '
        Me.cboPartyType.FormattingEnabled = True
        Me.cboPartyType.Location = New System.Drawing.Point(227, 2)
        Me.cboPartyType.Name = "cboPartyType"
        Me.cboPartyType.Size = New System.Drawing.Size(92, 21)
        Me.cboPartyType.TabIndex = 2
        '
        'ucAdditionalParty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.cboPartyType)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.picRemove)
        Me.Name = "ucAdditionalParty"
        Me.Size = New System.Drawing.Size(323, 25)
        CType(Me.picRemove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picRemove As System.Windows.Forms.PictureBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cboPartyType As System.Windows.Forms.ComboBox
End Class
