Imports FENRIZA.DradaNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisplayCheck
    Inherits FENRIZAForm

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
        Me.components = New System.ComponentModel.Container()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.IXView = New Drarivan.ImagXpressSdk.ImageXView(Me.components)
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.IXXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        Me.pnlBase.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.AutoScroll = True
        Me.pnlBase.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlBase.Controls.Add(Me.IXView)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(832, 327)
        Me.pnlBase.TabIndex = 0
        '
        'IXView
        '
        Me.IXView.AutoResize = Drarivan.ImagXpressSdk.AutoResizeType.BestFit
        Me.IXView.AutoScroll = True
        Me.IXView.BackColor = System.Drawing.Color.SteelBlue
        Me.IXView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IXView.Location = New System.Drawing.Point(0, 0)
        Me.IXView.Name = "IXView"
        Me.IXView.Size = New System.Drawing.Size(832, 294)
        Me.IXView.TabIndex = 5
        Me.IXView.TabStop = False
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlButtons.Controls.Add(Me.btnOk)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 294)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(832, 33)
        Me.pnlButtons.TabIndex = 1
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(754, 6)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frmDisplayCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MidnightBlue
        Me.ClientSize = New System.Drawing.Size(832, 327)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmDisplayCheck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check Image"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents IXXP As Drarivan.ImagXpressSdk.ImagXpress
    Friend WithEvents IXView As Drarivan.ImagXpressSdk.ImageXView
End Class
