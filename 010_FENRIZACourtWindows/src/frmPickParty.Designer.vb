<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickParty
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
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
        Me.cmbMergeToParty = New System.Windows.Forms.ComboBox()
        Me.btnButton1 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblPleaseSelect = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmbMergeToParty
        '
        Me.cmbMergeToParty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMergeToParty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMergeToParty.FormattingEnabled = True
        Me.cmbMergeToParty.Location = New System.Drawing.Point(12, 42)
        Me.cmbMergeToParty.Name = "cmbMergeToParty"
        Me.cmbMergeToParty.Size = New System.Drawing.Size(399, 21)
        Me.cmbMergeToParty.TabIndex = 0
        '
        'btnButton1
        '
        Me.btnButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnButton1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnButton1.Location = New System.Drawing.Point(262, 76)
        Me.btnButton1.Name = "btnButton1"
        Me.btnButton1.Size = New System.Drawing.Size(75, 23)
        Me.btnButton1.TabIndex = 1
        Me.btnButton1.Text = "OK"
        Me.btnButton1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(343, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblPleaseSelect
        '
        Me.lblPleaseSelect.AutoSize = True
        Me.lblPleaseSelect.Location = New System.Drawing.Point(12, 9)
        Me.lblPleaseSelect.Name = "lblPleaseSelect"
        Me.lblPleaseSelect.Size = New System.Drawing.Size(399, 13)
        Me.lblPleaseSelect.TabIndex = 3
        Me.lblPleaseSelect.Text = "Please Select the Party that you wish to be the destination for the Merge Operati" & _
    "on:"
        '
        'frmPickParty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(421, 111)
        Me.Controls.Add(Me.lblPleaseSelect)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnButton1)
        Me.Controls.Add(Me.cmbMergeToParty)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickParty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pick Party To Merge To"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbMergeToParty As System.Windows.Forms.ComboBox
    Friend WithEvents btnButton1 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblPleaseSelect As System.Windows.Forms.Label

End Class
