<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserOptions
        Inherits System.Windows.Forms.Form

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
			Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserOptions))
			Me.pnlButtons = New System.Windows.Forms.Panel()
			Me.btnOK = New System.Windows.Forms.Button()
			Me.btnCancel = New System.Windows.Forms.Button()
			Me.ttpToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
			Me.btnResetUI = New System.Windows.Forms.Button()
			Me.chkAutoPrintCaseLabel = New System.Windows.Forms.CheckBox()
			Me.grpUIRelated = New System.Windows.Forms.GroupBox()
			Me.grpPrinting = New System.Windows.Forms.GroupBox()
			Me.ugbScanning = New System.Windows.Forms.GroupBox()
			Me.chkTimeStamp = New System.Windows.Forms.CheckBox()
			Me.pnlButtons.SuspendLayout()
			Me.grpUIRelated.SuspendLayout()
			Me.grpPrinting.SuspendLayout()
			Me.ugbScanning.SuspendLayout()
			Me.SuspendLayout()
			'
			'pnlButtons
			'
			Me.pnlButtons.Controls.Add(Me.btnOK)
			Me.pnlButtons.Controls.Add(Me.btnCancel)
			Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
			Me.pnlButtons.Location = New System.Drawing.Point(0, 426)
			Me.pnlButtons.Name = "pnlButtons"
			Me.pnlButtons.Size = New System.Drawing.Size(448, 35)
			Me.pnlButtons.TabIndex = 3
			'
			'btnOK
			'
			Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
			Me.btnOK.Location = New System.Drawing.Point(286, 6)
			Me.btnOK.Name = "btnOK"
			Me.btnOK.Size = New System.Drawing.Size(75, 23)
			Me.btnOK.TabIndex = 1
			Me.btnOK.Text = "OK"
			Me.btnOK.UseVisualStyleBackColor = True
			'
			'btnCancel
			'
			Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.btnCancel.CausesValidation = False
			Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
			Me.btnCancel.Location = New System.Drawing.Point(367, 6)
			Me.btnCancel.Name = "btnCancel"
			Me.btnCancel.Size = New System.Drawing.Size(75, 23)
			Me.btnCancel.TabIndex = 0
			Me.btnCancel.Text = "Cancel"
			Me.btnCancel.UseVisualStyleBackColor = True
			'
			'btnResetUI
			'
			Me.btnResetUI.Location = New System.Drawing.Point(6, 19)
			Me.btnResetUI.Name = "btnResetUI"
			Me.btnResetUI.Size = New System.Drawing.Size(75, 23)
			Me.btnResetUI.TabIndex = 0
			Me.btnResetUI.Text = "&Reset UI"
			Me.ttpToolTip1.SetToolTip(Me.btnResetUI, "Resets all window positions to their defaults.")
			Me.btnResetUI.UseVisualStyleBackColor = True
			'
			'chkAutoPrintCaseLabel
			'
			Me.chkAutoPrintCaseLabel.AutoSize = True
			Me.chkAutoPrintCaseLabel.Location = New System.Drawing.Point(6, 29)
			Me.chkAutoPrintCaseLabel.Name = "chkAutoPrintCaseLabel"
			Me.chkAutoPrintCaseLabel.Size = New System.Drawing.Size(252, 17)
			Me.chkAutoPrintCaseLabel.TabIndex = 0
			Me.chkAutoPrintCaseLabel.Text = "Automatically Print Case Label on Case Creation"
			Me.ttpToolTip1.SetToolTip(Me.chkAutoPrintCaseLabel, "Automatically will print (to the label printer) a case label when you press ""Fini" &
        "sh"" on the Create New Case Wizard.")
			Me.chkAutoPrintCaseLabel.UseVisualStyleBackColor = True
			'
			'grpUIRelated
			'
			Me.grpUIRelated.Controls.Add(Me.btnResetUI)
			Me.grpUIRelated.Location = New System.Drawing.Point(12, 369)
			Me.grpUIRelated.Name = "grpUIRelated"
			Me.grpUIRelated.Size = New System.Drawing.Size(430, 51)
			Me.grpUIRelated.TabIndex = 4
			Me.grpUIRelated.TabStop = False
			Me.grpUIRelated.Text = "UI Related"
			'
			'grpPrinting
			'
			Me.grpPrinting.Controls.Add(Me.chkAutoPrintCaseLabel)
			Me.grpPrinting.Location = New System.Drawing.Point(12, 12)
			Me.grpPrinting.Name = "grpPrinting"
			Me.grpPrinting.Size = New System.Drawing.Size(424, 71)
			Me.grpPrinting.TabIndex = 5
			Me.grpPrinting.TabStop = False
			Me.grpPrinting.Text = "Printing"
			'
			'ugbScanning
			'
			Me.ugbScanning.Controls.Add(Me.chkTimeStamp)
			Me.ugbScanning.Location = New System.Drawing.Point(12, 89)
			Me.ugbScanning.Name = "ugbScanning"
			Me.ugbScanning.Size = New System.Drawing.Size(424, 71)
			Me.ugbScanning.TabIndex = 6
			Me.ugbScanning.TabStop = False
			Me.ugbScanning.Text = "Scanning"
			'
			'chkTimeStamp
			'
			Me.chkTimeStamp.AutoSize = True
			Me.chkTimeStamp.Location = New System.Drawing.Point(6, 29)
			Me.chkTimeStamp.Name = "chkTimeStamp"
			Me.chkTimeStamp.Size = New System.Drawing.Size(118, 17)
			Me.chkTimeStamp.TabIndex = 0
			Me.chkTimeStamp.Text = "Enable Time Stamp"
			Me.ttpToolTip1.SetToolTip(Me.chkTimeStamp, "Enable Time Stamp")
			Me.chkTimeStamp.UseVisualStyleBackColor = True
			'
			'frmUserOptions
			'
			Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
			Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
			Me.BackColor = System.Drawing.Color.AliceBlue
			Me.CancelButton = Me.btnCancel
			Me.ClientSize = New System.Drawing.Size(448, 461)
			Me.Controls.Add(Me.ugbScanning)
			Me.Controls.Add(Me.grpPrinting)
			Me.Controls.Add(Me.grpUIRelated)
			Me.Controls.Add(Me.pnlButtons)
			Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
			Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
			Me.MaximizeBox = False
			Me.MinimizeBox = False
			Me.Name = "frmUserOptions"
			Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
			Me.Text = "User Options"
			Me.pnlButtons.ResumeLayout(False)
			Me.grpUIRelated.ResumeLayout(False)
			Me.grpPrinting.ResumeLayout(False)
			Me.grpPrinting.PerformLayout()
			Me.ugbScanning.ResumeLayout(False)
			Me.ugbScanning.PerformLayout()
			Me.ResumeLayout(False)

		End Sub
        Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ttpToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpUIRelated As System.Windows.Forms.GroupBox
    Friend WithEvents btnResetUI As System.Windows.Forms.Button
    Friend WithEvents grpPrinting As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoPrintCaseLabel As System.Windows.Forms.CheckBox
    Friend WithEvents ugbScanning As System.Windows.Forms.GroupBox
	Friend WithEvents chkTimeStamp As System.Windows.Forms.CheckBox
End Class
