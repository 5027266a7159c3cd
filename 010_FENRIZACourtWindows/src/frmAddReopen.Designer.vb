<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddReopen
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
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlRearrest = New System.Windows.Forms.Panel()
        Me.pttAgency = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.luRearrestReason = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRearrestOBTSNumber = New System.Windows.Forms.TextBox()
        Me.txtRearrestCaseNumber = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboArrestedParty = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pdbRearrestDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.flpChargesParties = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CommentsTextBox = New System.Windows.Forms.TextBox()
        Me.chkRearrest = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.luReopenReason = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luReopenReasonCivil = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.btnSelectCharges = New System.Windows.Forms.Button()
        Me.btnSelectParties = New System.Windows.Forms.Button()
        Me.luReopenReasonCJ = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.pdbReopenDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.pnlRearrest.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.flpChargesParties.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Controls.Add(Me.pnlRearrest)
        Me.pnlBase.Controls.Add(Me.pnlTop)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(380, 422)
        Me.pnlBase.TabIndex = 0
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 385)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(380, 37)
        Me.pnlButtons.TabIndex = 10
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(218, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(299, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlRearrest
        '
        Me.pnlRearrest.Controls.Add(Me.pttAgency)
        Me.pnlRearrest.Controls.Add(Me.luRearrestReason)
        Me.pnlRearrest.Controls.Add(Me.Label9)
        Me.pnlRearrest.Controls.Add(Me.txtRearrestOBTSNumber)
        Me.pnlRearrest.Controls.Add(Me.txtRearrestCaseNumber)
        Me.pnlRearrest.Controls.Add(Me.Label8)
        Me.pnlRearrest.Controls.Add(Me.Label6)
        Me.pnlRearrest.Controls.Add(Me.Label7)
        Me.pnlRearrest.Controls.Add(Me.Label5)
        Me.pnlRearrest.Controls.Add(Me.cboArrestedParty)
        Me.pnlRearrest.Controls.Add(Me.Label4)
        Me.pnlRearrest.Controls.Add(Me.Label3)
        Me.pnlRearrest.Controls.Add(Me.pdbRearrestDate)
        Me.pnlRearrest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRearrest.Location = New System.Drawing.Point(0, 187)
        Me.pnlRearrest.Name = "pnlRearrest"
        Me.pnlRearrest.Size = New System.Drawing.Size(380, 235)
        Me.pnlRearrest.TabIndex = 5
        '
        'pttAgency
        '
        Me.pttAgency.CharacterCasing = System.Windows.Forms.CharacterCasing.[Upper]
        Me.pttAgency.FilterLookupWindow = False
        Me.pttAgency.Location = New System.Drawing.Point(126, 90)
        Me.pttAgency.LookupFieldDefault = Nothing
        Me.pttAgency.Name = "pttAgency"
        Me.pttAgency.FENRIZADisplayClassObject = Nothing
        Me.pttAgency.FENRIZAFilter.Field = Nothing
        Me.pttAgency.FENRIZAFilter.Value = Nothing
        Me.pttAgency.FENRIZALookupValueField = ""
        Me.pttAgency.FENRIZASelectedObject = Nothing
        Me.pttAgency.FENRIZAValueFieldName = Nothing
        Me.pttAgency.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pttAgency.Size = New System.Drawing.Size(167, 20)
        Me.pttAgency.TabIndex = 3
        Me.pttAgency.Value = ""
        '
        'luRearrestReason
        '
        Me.luRearrestReason.AllowedLookupCodes = ""
        Me.luRearrestReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luRearrestReason.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.NoStatus
        Me.luRearrestReason.FormattingEnabled = True
        Me.luRearrestReason.InGrid = False
        Me.luRearrestReason.Location = New System.Drawing.Point(126, 173)
        Me.luRearrestReason.LookupGroup = "RearrestReason"
        Me.luRearrestReason.MaxWidth = 167
        Me.luRearrestReason.Name = "luRearrestReason"
        Me.luRearrestReason.ReadOnly = False
        Me.luRearrestReason.SelectedCode = ""
        Me.luRearrestReason.SelectedItem = Nothing
        Me.luRearrestReason.SelectedValue = ""
        Me.luRearrestReason.Size = New System.Drawing.Size(167, 21)
        Me.luRearrestReason.TabAfterSelection = False
        Me.luRearrestReason.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(59, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Reason:"
        '
        'txtRearrestOBTSNumber
        '
        Me.txtRearrestOBTSNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.[Upper]
        Me.txtRearrestOBTSNumber.Location = New System.Drawing.Point(126, 145)
        Me.txtRearrestOBTSNumber.Name = "txtRearrestOBTSNumber"
        Me.txtRearrestOBTSNumber.Size = New System.Drawing.Size(167, 20)
        Me.txtRearrestOBTSNumber.TabIndex = 5
        '
        'txtRearrestCaseNumber
        '
        Me.txtRearrestCaseNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.[Upper]
        Me.txtRearrestCaseNumber.Location = New System.Drawing.Point(126, 118)
        Me.txtRearrestCaseNumber.Name = "txtRearrestCaseNumber"
        Me.txtRearrestCaseNumber.Size = New System.Drawing.Size(167, 20)
        Me.txtRearrestCaseNumber.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(60, 148)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "OBTS#:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(61, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Agency:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(65, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Case#:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(73, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Party:"
        '
        'cboArrestedParty
        '
        Me.cboArrestedParty.FormattingEnabled = True
        Me.cboArrestedParty.Location = New System.Drawing.Point(126, 62)
        Me.cboArrestedParty.Name = "cboArrestedParty"
        Me.cboArrestedParty.Size = New System.Drawing.Size(167, 21)
        Me.cboArrestedParty.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Rearrest Info"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(73, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Date:"
        '
        'pdbRearrestDate
        '
        Me.pdbRearrestDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbRearrestDate.IsInFrmScanBatch = False
        Me.pdbRearrestDate.Location = New System.Drawing.Point(126, 36)
        Me.pdbRearrestDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbRearrestDate.MinDate = New Date(CType(0, Long))
        Me.pdbRearrestDate.Name = "pdbRearrestDate"
        Me.pdbRearrestDate.Size = New System.Drawing.Size(88, 20)
        Me.pdbRearrestDate.TabIndex = 1
        Me.pdbRearrestDate.Value = New Date(CType(0, Long))
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.Label10)
        Me.pnlTop.Controls.Add(Me.CommentsTextBox)
        Me.pnlTop.Controls.Add(Me.flpChargesParties)
        Me.pnlTop.Controls.Add(Me.chkRearrest)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.luReopenReason)
        Me.pnlTop.Controls.Add(Me.luReopenReasonCivil)
        Me.pnlTop.Controls.Add(Me.btnSelectCharges)
        Me.pnlTop.Controls.Add(Me.btnSelectParties)
        Me.pnlTop.Controls.Add(Me.luReopenReasonCJ)
        Me.pnlTop.Controls.Add(Me.pdbReopenDate)
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(380, 187)
        Me.pnlTop.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(23, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Comments:"
        '
        'CommentsTextBox
        '
        Me.CommentsTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.[Upper]
        Me.CommentsTextBox.Location = New System.Drawing.Point(97, 92)
        Me.CommentsTextBox.Multiline = True
        Me.CommentsTextBox.Name = "CommentsTextBox"
        Me.CommentsTextBox.Size = New System.Drawing.Size(264, 89)
        Me.CommentsTextBox.TabIndex = 6
        '
        'flpChargesParties
        '
        Me.flpChargesParties.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.flpChargesParties.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpChargesParties.Controls.Add(Me.btnSelectCharges)
        Me.flpChargesParties.Controls.Add(Me.btnSelectParties)
        Me.flpChargesParties.Location = New System.Drawing.Point(126, 62)
        Me.flpChargesParties.Name = "flpChargesParties"
        Me.flpChargesParties.Size = New System.Drawing.Size(176, 29)
        Me.flpChargesParties.TabIndex = 8
        '
        'chkRearrest
        '
        Me.chkRearrest.AutoSize = True
        Me.chkRearrest.Location = New System.Drawing.Point(295, 39)
        Me.chkRearrest.Name = "chkRearrest"
        Me.chkRearrest.Size = New System.Drawing.Size(66, 17)
        Me.chkRearrest.TabIndex = 4
        Me.chkRearrest.Text = "Rearrest"
        Me.chkRearrest.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Reopen Reason:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'luReopenReason
        '
        Me.luReopenReason.AllowedLookupCodes = ""
        Me.luReopenReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luReopenReason.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.NoStatus
        Me.luReopenReason.FormattingEnabled = True
        Me.luReopenReason.InGrid = False
        Me.luReopenReason.Location = New System.Drawing.Point(97, 12)
        Me.luReopenReason.LookupGroup = "ReopenReason"
        Me.luReopenReason.MaxWidth = 255
        Me.luReopenReason.Name = "luReopenReason"
        Me.luReopenReason.ReadOnly = False
        Me.luReopenReason.SelectedCode = ""
        Me.luReopenReason.SelectedItem = Nothing
        Me.luReopenReason.SelectedValue = ""
        Me.luReopenReason.Size = New System.Drawing.Size(255, 21)
        Me.luReopenReason.TabAfterSelection = False
        Me.luReopenReason.TabIndex = 1
        '
        'luReopenReasonCivil
        '
        Me.luReopenReasonCivil.AllowedLookupCodes = ""
        Me.luReopenReasonCivil.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luReopenReasonCivil.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.NoStatus
        Me.luReopenReasonCivil.FormattingEnabled = True
        Me.luReopenReasonCivil.InGrid = False
        Me.luReopenReasonCivil.Location = New System.Drawing.Point(97, 12)
        Me.luReopenReasonCivil.LookupGroup = "ReopenReasonCivil"
        Me.luReopenReasonCivil.MaxWidth = 255
        Me.luReopenReasonCivil.Name = "luReopenReasonCivil"
        Me.luReopenReasonCivil.ReadOnly = False
        Me.luReopenReasonCivil.SelectedCode = ""
        Me.luReopenReasonCivil.SelectedItem = Nothing
        Me.luReopenReasonCivil.SelectedValue = ""
        Me.luReopenReasonCivil.Size = New System.Drawing.Size(255, 21)
        Me.luReopenReasonCivil.TabAfterSelection = False
        Me.luReopenReasonCivil.TabIndex = 3
        Me.luReopenReasonCivil.Visible = False
        '
        'btnSelectCharges
        '
        Me.btnSelectCharges.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSelectCharges.Location = New System.Drawing.Point(3, 3)
        Me.btnSelectCharges.Name = "btnSelectCharges"
        Me.btnSelectCharges.Size = New System.Drawing.Size(82, 23)
        Me.btnSelectCharges.TabIndex = 3
        Me.btnSelectCharges.Text = "Charges"
        Me.btnSelectCharges.UseVisualStyleBackColor = True
        '
        'btnSelectParties
        '
        Me.btnSelectParties.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSelectParties.Location = New System.Drawing.Point(91, 3)
        Me.btnSelectParties.Name = "btnSelectParties"
        Me.btnSelectParties.Size = New System.Drawing.Size(82, 23)
        Me.btnSelectParties.TabIndex = 4
        Me.btnSelectParties.Text = "Parties"
        Me.btnSelectParties.UseVisualStyleBackColor = True
        '
        'luReopenReasonCJ
        '
        Me.luReopenReasonCJ.AllowedLookupCodes = ""
        Me.luReopenReasonCJ.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luReopenReasonCJ.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.NoStatus
        Me.luReopenReasonCJ.FormattingEnabled = True
        Me.luReopenReasonCJ.InGrid = False
        Me.luReopenReasonCJ.Location = New System.Drawing.Point(97, 12)
        Me.luReopenReasonCJ.LookupGroup = "ReopenReasonCJ"
        Me.luReopenReasonCJ.MaxWidth = 255
        Me.luReopenReasonCJ.Name = "luReopenReasonCJ"
        Me.luReopenReasonCJ.ReadOnly = False
        Me.luReopenReasonCJ.SelectedCode = ""
        Me.luReopenReasonCJ.SelectedItem = Nothing
        Me.luReopenReasonCJ.SelectedValue = ""
        Me.luReopenReasonCJ.Size = New System.Drawing.Size(255, 21)
        Me.luReopenReasonCJ.TabAfterSelection = False
        Me.luReopenReasonCJ.TabIndex = 4
        Me.luReopenReasonCJ.Visible = False
        '
        'pdbReopenDate
        '
        Me.pdbReopenDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbReopenDate.IsInFrmScanBatch = False
        Me.pdbReopenDate.Location = New System.Drawing.Point(92, 39)
        Me.pdbReopenDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbReopenDate.MinDate = New Date(CType(0, Long))
        Me.pdbReopenDate.Name = "pdbReopenDate"
        Me.pdbReopenDate.Size = New System.Drawing.Size(104, 20)
        Me.pdbReopenDate.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Reopen Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmAddReopen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(380, 422)
        Me.Controls.Add(Me.pnlBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(400, 465)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(380, 275)
        Me.Name = "frmAddReopen"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Case Reopen"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlRearrest.ResumeLayout(False)
        Me.pnlRearrest.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.flpChargesParties.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents luReopenReason As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents luReopenReasonCJ As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents luReopenReasonCivil As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents btnSelectCharges As System.Windows.Forms.Button
    Friend WithEvents btnSelectParties As System.Windows.Forms.Button
    Friend WithEvents pnlRearrest As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents chkRearrest As System.Windows.Forms.CheckBox
    Friend WithEvents pttAgency As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents luRearrestReason As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRearrestOBTSNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtRearrestCaseNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboArrestedParty As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CommentsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents pdbReopenDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbRearrestDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents flpChargesParties As System.Windows.Forms.FlowLayoutPanel
End Class
