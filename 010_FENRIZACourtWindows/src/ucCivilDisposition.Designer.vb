<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCivilDisposition
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.grpParties = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmdEditMultipleParties = New System.Windows.Forms.Button
        Me.pnlParties = New System.Windows.Forms.Panel
        Me.grpCase = New Infragistics.Win.Misc.UltraGroupBox
        Me.ptdDispositionDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboJudges = New System.Windows.Forms.ComboBox
        Me.cboDispositionCode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDispositionInactive = New System.Windows.Forms.Label
        Me.lblDispositionJudgeInactive = New System.Windows.Forms.Label
        Me.pnlMain.SuspendLayout()
        CType(Me.grpParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpParties.SuspendLayout()
        CType(Me.grpCase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMain.Controls.Add(Me.grpParties)
        Me.pnlMain.Controls.Add(Me.grpCase)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(756, 442)
        Me.pnlMain.TabIndex = 0
        '
        'grpParties
        '
        Me.grpParties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpParties.Controls.Add(Me.cmdEditMultipleParties)
        Me.grpParties.Controls.Add(Me.pnlParties)
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance23.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance23.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance23.FontData.BoldAsString = "True"
        Appearance23.FontData.Name = "Tahoma"
        Appearance23.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Calendar_New_16
        Me.grpParties.HeaderAppearance = Appearance23
        Me.grpParties.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.grpParties.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.grpParties.Location = New System.Drawing.Point(8, 144)
        Me.grpParties.Name = "grpParties"
        Me.grpParties.Size = New System.Drawing.Size(740, 291)
        Me.grpParties.TabIndex = 28
        Me.grpParties.Text = "Party Disposition"
        Me.grpParties.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'cmdEditMultipleParties
        '
        Me.cmdEditMultipleParties.BackColor = System.Drawing.Color.Transparent
        Me.cmdEditMultipleParties.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdEditMultipleParties.FlatAppearance.BorderSize = 0
        Me.cmdEditMultipleParties.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditMultipleParties.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditMultipleParties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmdEditMultipleParties.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.UserGroupBusiness_16
        Me.cmdEditMultipleParties.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEditMultipleParties.Location = New System.Drawing.Point(133, -1)
        Me.cmdEditMultipleParties.Name = "cmdEditMultipleParties"
        Me.cmdEditMultipleParties.Size = New System.Drawing.Size(166, 22)
        Me.cmdEditMultipleParties.TabIndex = 4
        Me.cmdEditMultipleParties.TabStop = False
        Me.cmdEditMultipleParties.Text = "Edit Multiple Parties"
        Me.cmdEditMultipleParties.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEditMultipleParties.UseVisualStyleBackColor = False
        '
        'pnlParties
        '
        Me.pnlParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlParties.Location = New System.Drawing.Point(3, 22)
        Me.pnlParties.Name = "pnlParties"
        Me.pnlParties.Size = New System.Drawing.Size(734, 266)
        Me.pnlParties.TabIndex = 3
        '
        'grpCase
        '
        Me.grpCase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.AliceBlue
        Me.grpCase.ContentAreaAppearance = Appearance1
        Me.grpCase.Controls.Add(Me.ptdDispositionDate)
        Me.grpCase.Controls.Add(Me.Label3)
        Me.grpCase.Controls.Add(Me.cboJudges)
        Me.grpCase.Controls.Add(Me.cboDispositionCode)
        Me.grpCase.Controls.Add(Me.Label1)
        Me.grpCase.Controls.Add(Me.Label2)
        Me.grpCase.Controls.Add(Me.lblDispositionInactive)
        Me.grpCase.Controls.Add(Me.lblDispositionJudgeInactive)
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Tahoma"
        Appearance5.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Calendar_New_16
        Me.grpCase.HeaderAppearance = Appearance5
        Me.grpCase.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.grpCase.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.grpCase.Location = New System.Drawing.Point(8, 8)
        Me.grpCase.Name = "grpCase"
        Me.grpCase.Size = New System.Drawing.Size(740, 130)
        Me.grpCase.TabIndex = 27
        Me.grpCase.Text = "Case Disposition"
        Me.grpCase.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'ptdDispositionDate
        '
        Me.ptdDispositionDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdDispositionDate.IsInFrmScanBatch = False
        Me.ptdDispositionDate.Location = New System.Drawing.Point(127, 64)
        Me.ptdDispositionDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptdDispositionDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptdDispositionDate.MinDate = New Date(CType(0, Long))
        Me.ptdDispositionDate.Name = "ptdDispositionDate"
        Me.ptdDispositionDate.Size = New System.Drawing.Size(110, 21)
        Me.ptdDispositionDate.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(15, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Disposition Date:"
        '
        'cboJudges
        '
        Me.cboJudges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJudges.FormattingEnabled = True
        Me.cboJudges.Location = New System.Drawing.Point(127, 95)
        Me.cboJudges.Name = "cboJudges"
        Me.cboJudges.Size = New System.Drawing.Size(199, 21)
        Me.cboJudges.TabIndex = 2
        '
        'cboDispositionCode
        '
        Me.cboDispositionCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDispositionCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDispositionCode.FormattingEnabled = True
        Me.cboDispositionCode.Location = New System.Drawing.Point(127, 33)
        Me.cboDispositionCode.Name = "cboDispositionCode"
        Me.cboDispositionCode.Size = New System.Drawing.Size(429, 21)
        Me.cboDispositionCode.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(15, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Judge At Disposition:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(15, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Disposition:"
        '
        'lblDispositionInactive
        '
        Me.lblDispositionInactive.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDispositionInactive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDispositionInactive.Location = New System.Drawing.Point(127, 33)
        Me.lblDispositionInactive.Name = "lblDispositionInactive"
        Me.lblDispositionInactive.Size = New System.Drawing.Size(410, 21)
        Me.lblDispositionInactive.TabIndex = 6
        Me.lblDispositionInactive.Text = "Disposition"
        Me.lblDispositionInactive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDispositionInactive.Visible = False
        '
        'lblDispositionJudgeInactive
        '
        Me.lblDispositionJudgeInactive.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDispositionJudgeInactive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDispositionJudgeInactive.Location = New System.Drawing.Point(127, 95)
        Me.lblDispositionJudgeInactive.Name = "lblDispositionJudgeInactive"
        Me.lblDispositionJudgeInactive.Size = New System.Drawing.Size(181, 21)
        Me.lblDispositionJudgeInactive.TabIndex = 7
        Me.lblDispositionJudgeInactive.Text = "Disposition"
        Me.lblDispositionJudgeInactive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDispositionJudgeInactive.Visible = False
        '
        'ucCivilDisposition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucCivilDisposition"
        Me.Size = New System.Drawing.Size(756, 442)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.grpParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpParties.ResumeLayout(False)
        CType(Me.grpCase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCase.ResumeLayout(False)
        Me.grpCase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboJudges As System.Windows.Forms.ComboBox
    Private WithEvents grpCase As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ptdDispositionDate As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDispositionCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents grpParties As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlParties As System.Windows.Forms.Panel
    Friend WithEvents cmdEditMultipleParties As System.Windows.Forms.Button
    Friend WithEvents lblDispositionJudgeInactive As System.Windows.Forms.Label
    Friend WithEvents lblDispositionInactive As System.Windows.Forms.Label

End Class
