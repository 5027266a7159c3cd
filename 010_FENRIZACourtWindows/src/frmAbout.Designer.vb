<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblVersionNumber = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblCountyName = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.llFENRIZA = New System.Windows.Forms.LinkLabel
        Me.btnOk = New System.Windows.Forms.Button
        Me.pbCourtLogo = New System.Windows.Forms.PictureBox
        Me.txtVersionInfo = New System.Windows.Forms.TextBox
        Me.lblConnectedTo = New System.Windows.Forms.Label
        Me.btnCopyLog = New System.Windows.Forms.Button
        CType(Me.pbCourtLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 186)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Benchmark - Setting the standard in Court Management Systems"
        '
        'lblVersionNumber
        '
        Me.lblVersionNumber.AutoSize = True
        Me.lblVersionNumber.Location = New System.Drawing.Point(347, 186)
        Me.lblVersionNumber.Name = "lblVersionNumber"
        Me.lblVersionNumber.Size = New System.Drawing.Size(40, 13)
        Me.lblVersionNumber.TabIndex = 2
        Me.lblVersionNumber.Text = "1.0.0.6"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(299, 186)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Version"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Location = New System.Drawing.Point(12, 291)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(319, 13)
        Me.lblCopyright.TabIndex = 4
        Me.lblCopyright.Text = "Copyright (c) 2xxx Example Software Co.  All Rights Reserved"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 225)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "100 Example Street, Suite 1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 238)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Exampletown, ST 00000"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 251)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Phone: 555.010.0100"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 264)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Fax: 555.010.0101"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(299, 212)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Licensed to:"
        '
        'lblCountyName
        '
        Me.lblCountyName.AutoSize = True
        Me.lblCountyName.Location = New System.Drawing.Point(299, 238)
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Size = New System.Drawing.Size(79, 13)
        Me.lblCountyName.TabIndex = 11
        Me.lblCountyName.Text = "Sample Jurisdiction"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(299, 251)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Unlimited Users"
        '
        'llFENRIZA
        '
        Me.llFENRIZA.AutoSize = True
        Me.llFENRIZA.Location = New System.Drawing.Point(12, 212)
        Me.llFENRIZA.Name = "llFENRIZA"
        Me.llFENRIZA.Size = New System.Drawing.Size(134, 13)
        Me.llFENRIZA.TabIndex = 13
        Me.llFENRIZA.TabStop = True
        Me.llFENRIZA.Text = "Example Software Co."
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(340, 307)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 14
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'pbCourtLogo
        '
        Me.pbCourtLogo.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.CourtAboutLogo
        Me.pbCourtLogo.Location = New System.Drawing.Point(-4, 0)
        Me.pbCourtLogo.Name = "pbCourtLogo"
        Me.pbCourtLogo.Size = New System.Drawing.Size(433, 184)
        Me.pbCourtLogo.TabIndex = 0
        Me.pbCourtLogo.TabStop = False
        '
        'txtVersionInfo
        '
        Me.txtVersionInfo.BackColor = System.Drawing.Color.White
        Me.txtVersionInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVersionInfo.Location = New System.Drawing.Point(5, 0)
        Me.txtVersionInfo.Multiline = True
        Me.txtVersionInfo.Name = "txtVersionInfo"
        Me.txtVersionInfo.ReadOnly = True
        Me.txtVersionInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtVersionInfo.Size = New System.Drawing.Size(418, 183)
        Me.txtVersionInfo.TabIndex = 15
        Me.txtVersionInfo.Visible = False
        '
        'lblConnectedTo
        '
        Me.lblConnectedTo.AutoSize = True
        Me.lblConnectedTo.Location = New System.Drawing.Point(12, 199)
        Me.lblConnectedTo.Name = "lblConnectedTo"
        Me.lblConnectedTo.Size = New System.Drawing.Size(78, 13)
        Me.lblConnectedTo.TabIndex = 16
        Me.lblConnectedTo.Text = "Connected To:"
        '
        'btnCopyLog
        '
        Me.btnCopyLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopyLog.Location = New System.Drawing.Point(12, 307)
        Me.btnCopyLog.Name = "btnCopyLog"
        Me.btnCopyLog.Size = New System.Drawing.Size(141, 23)
        Me.btnCopyLog.TabIndex = 17
        Me.btnCopyLog.Text = "Copy Log To Clipboard"
        Me.btnCopyLog.UseVisualStyleBackColor = True
        Me.btnCopyLog.Visible = False
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(427, 333)
        Me.Controls.Add(Me.btnCopyLog)
        Me.Controls.Add(Me.lblConnectedTo)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.llFENRIZA)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblCountyName)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblVersionNumber)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbCourtLogo)
        Me.Controls.Add(Me.txtVersionInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Benchmark"
        CType(Me.pbCourtLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblVersionNumber As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblCountyName As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents llFENRIZA As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents pbCourtLogo As System.Windows.Forms.PictureBox
    Friend WithEvents txtVersionInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblConnectedTo As System.Windows.Forms.Label
    Friend WithEvents btnCopyLog As System.Windows.Forms.Button
End Class
