<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCompliance
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Me.components = New System.ComponentModel.Container()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.luComplianceAction = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luComplianceType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.chkComplete = New System.Windows.Forms.CheckBox()
        Me.chkHold = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboFees = New System.Windows.Forms.ComboBox()
        Me.cboCharges = New System.Windows.Forms.ComboBox()
        Me.ptdbDateActionIssued = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ptdbDateActionOrdered = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pdbRequiredBy = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbCalculator = New System.Windows.Forms.PictureBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRequiredAmount = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.luUnits = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlRequired = New System.Windows.Forms.Panel()
        Me.lblRequiredBalance = New System.Windows.Forms.Label()
        Me.picRecurrence = New System.Windows.Forms.PictureBox()
        CType(Me.pbCalculator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRequired.SuspendLayout()
        CType(Me.picRecurrence, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'luComplianceAction
        '
        Me.luComplianceAction.AllowedLookupCodes = ""
        Me.luComplianceAction.DisplayMemberMode = CType(2, FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode)
        Me.luComplianceAction.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luComplianceAction.FormattingEnabled = True
        Me.luComplianceAction.InGrid = False
        Me.luComplianceAction.Location = New System.Drawing.Point(64, 89)
        Me.luComplianceAction.LookupGroup = "ComplianceAction"
        Me.luComplianceAction.MaxWidth = 139
        Me.luComplianceAction.Name = "luComplianceAction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luComplianceAction, "ComplianceAction")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luComplianceAction, "CaseCompliance")
        Me.luComplianceAction.ReadOnly = False
        Me.luComplianceAction.SelectedCode = ""
        Me.luComplianceAction.SelectedItem = Nothing
        Me.luComplianceAction.SelectedValue = ""
        Me.luComplianceAction.Size = New System.Drawing.Size(139, 21)
        Me.luComplianceAction.TabAfterSelection = False
        Me.luComplianceAction.TabIndex = 37
        '
        'luComplianceType
        '
        Me.luComplianceType.AllowedLookupCodes = ""
        Me.luComplianceType.DisplayMemberMode = CType(2, FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode)
        Me.luComplianceType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luComplianceType.FormattingEnabled = True
        Me.luComplianceType.InGrid = False
        Me.luComplianceType.Location = New System.Drawing.Point(64, 8)
        Me.luComplianceType.LookupGroup = "ComplianceType"
        Me.luComplianceType.MaxWidth = 139
        Me.luComplianceType.Name = "luComplianceType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luComplianceType, "ComplianceType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luComplianceType, "CaseCompliance")
        Me.luComplianceType.ReadOnly = False
        Me.luComplianceType.SelectedCode = ""
        Me.luComplianceType.SelectedItem = Nothing
        Me.luComplianceType.SelectedValue = ""
        Me.luComplianceType.Size = New System.Drawing.Size(139, 21)
        Me.luComplianceType.TabAfterSelection = False
        Me.luComplianceType.TabIndex = 20
        '
        'chkComplete
        '
        Me.chkComplete.AutoSize = True
        Me.chkComplete.Location = New System.Drawing.Point(470, 37)
        Me.chkComplete.Name = "chkComplete"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkComplete, "Complete")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkComplete, "CaseCompliance")
        Me.chkComplete.Size = New System.Drawing.Size(70, 17)
        Me.chkComplete.TabIndex = 61
        Me.chkComplete.Text = "Complete"
        Me.chkComplete.UseVisualStyleBackColor = True
        '
        'chkHold
        '
        Me.chkHold.AutoSize = True
        Me.chkHold.Location = New System.Drawing.Point(470, 10)
        Me.chkHold.Name = "chkHold"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkHold, "Hold")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkHold, "CaseCompliance")
        Me.chkHold.Size = New System.Drawing.Size(48, 17)
        Me.chkHold.TabIndex = 60
        Me.chkHold.Text = "Hold"
        Me.chkHold.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 65)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Case Fee"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 38)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Charge"
        '
        'cboFees
        '
        Me.cboFees.DisplayMember = "SummaryText"
        Me.cboFees.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFees.FormattingEnabled = True
        Me.cboFees.Location = New System.Drawing.Point(64, 62)
        Me.cboFees.Name = "cboFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboFees, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboFees, "")
        Me.cboFees.Size = New System.Drawing.Size(365, 21)
        Me.cboFees.TabIndex = 31
        Me.cboFees.ValueMember = "CaseFeeID"
        '
        'cboCharges
        '
        Me.cboCharges.DisplayMember = "SummaryTextWithCount"
        Me.cboCharges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCharges.FormattingEnabled = True
        Me.cboCharges.Location = New System.Drawing.Point(64, 35)
        Me.cboCharges.Name = "cboCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboCharges, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboCharges, "")
        Me.cboCharges.Size = New System.Drawing.Size(365, 21)
        Me.cboCharges.TabIndex = 30
        Me.cboCharges.ValueMember = "CaseChargeID"
        '
        'ptdbDateActionIssued
        '
        Me.ptdbDateActionIssued.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdbDateActionIssued.IsInFrmScanBatch = False
        Me.ptdbDateActionIssued.Location = New System.Drawing.Point(64, 144)
        Me.ptdbDateActionIssued.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptdbDateActionIssued.MinDate = New Date(CType(0, Long))
        Me.ptdbDateActionIssued.Name = "ptdbDateActionIssued"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdbDateActionIssued, "DateActionIssued")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdbDateActionIssued, "CaseCompliance")
        Me.ptdbDateActionIssued.Size = New System.Drawing.Size(139, 21)
        Me.ptdbDateActionIssued.TabIndex = 41
        Me.ptdbDateActionIssued.Value = New Date(CType(0, Long))
        '
        'ptdbDateActionOrdered
        '
        Me.ptdbDateActionOrdered.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdbDateActionOrdered.IsInFrmScanBatch = False
        Me.ptdbDateActionOrdered.Location = New System.Drawing.Point(64, 117)
        Me.ptdbDateActionOrdered.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptdbDateActionOrdered.MinDate = New Date(CType(0, Long))
        Me.ptdbDateActionOrdered.Name = "ptdbDateActionOrdered"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdbDateActionOrdered, "DateActionOrdered")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdbDateActionOrdered, "CaseCompliance")
        Me.ptdbDateActionOrdered.Size = New System.Drawing.Size(139, 21)
        Me.ptdbDateActionOrdered.TabIndex = 40
        Me.ptdbDateActionOrdered.Value = New Date(CType(0, Long))
        '
        'pdbRequiredBy
        '
        Me.pdbRequiredBy.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbRequiredBy.IsInFrmScanBatch = False
        Me.pdbRequiredBy.Location = New System.Drawing.Point(280, 8)
        Me.pdbRequiredBy.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbRequiredBy.MinDate = New Date(CType(0, Long))
        Me.pdbRequiredBy.Name = "pdbRequiredBy"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbRequiredBy, "RequiredBy")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbRequiredBy, "CaseCompliance")
        Me.pdbRequiredBy.Size = New System.Drawing.Size(126, 21)
        Me.pdbRequiredBy.TabIndex = 50
        Me.pdbRequiredBy.Value = New Date(CType(0, Long))
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 147)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Issued"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 120)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, Nothing)
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Ordered"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 92)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Action"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(209, 11)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Required By"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 11)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Type"
        '
        'pbCalculator
        '
        Me.pbCalculator.Image = My.Resources.Resources.Calendar2_32
        Me.pbCalculator.Location = New System.Drawing.Point(410, 8)
        Me.pbCalculator.Name = "pbCalculator"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pbCalculator, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pbCalculator, Nothing)
        Me.pbCalculator.Size = New System.Drawing.Size(19, 21)
        Me.pbCalculator.TabIndex = 38
        Me.pbCalculator.TabStop = False
        Me.BaseTooltip.SetToolTip(Me.pbCalculator, "Due Date Calculator")
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(212, 107)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtComment, "Comment")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtComment, "CaseCompliance")
        Me.txtComment.Size = New System.Drawing.Size(344, 58)
        Me.txtComment.TabIndex = 65
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(209, 90)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Comment"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 7)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "Req Amt"
        '
        'txtRequiredAmount
        '
        Me.txtRequiredAmount.Location = New System.Drawing.Point(63, 4)
        Me.txtRequiredAmount.Name = "txtRequiredAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtRequiredAmount, "RequiredAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtRequiredAmount, "CaseCompliance")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtRequiredAmount, "#,###.00")
        Me.txtRequiredAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtRequiredAmount.TabIndex = 70
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(171, 6)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Units"
        '
        'luUnits
        '
        Me.luUnits.AllowedLookupCodes = ""
        Me.luUnits.DisplayMemberMode = CType(2, FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode)
        Me.luUnits.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luUnits.FormattingEnabled = True
        Me.luUnits.InGrid = False
        Me.luUnits.Location = New System.Drawing.Point(211, 4)
        Me.luUnits.LookupGroup = "ComplianceUnits"
        Me.luUnits.MaxWidth = 96
        Me.luUnits.Name = "luUnits"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luUnits, "RequiredUnits")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luUnits, "CaseCompliance")
        Me.luUnits.ReadOnly = False
        Me.luUnits.SelectedCode = ""
        Me.luUnits.SelectedItem = Nothing
        Me.luUnits.SelectedValue = ""
        Me.luUnits.Size = New System.Drawing.Size(96, 21)
        Me.luUnits.TabAfterSelection = False
        Me.luUnits.TabIndex = 71
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(348, 7)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Balance"
        '
        'pnlRequired
        '
        Me.pnlRequired.Controls.Add(Me.lblRequiredBalance)
        Me.pnlRequired.Controls.Add(Me.luUnits)
        Me.pnlRequired.Controls.Add(Me.Label9)
        Me.pnlRequired.Controls.Add(Me.Label11)
        Me.pnlRequired.Controls.Add(Me.txtRequiredAmount)
        Me.pnlRequired.Controls.Add(Me.Label10)
        Me.pnlRequired.Location = New System.Drawing.Point(0, 167)
        Me.pnlRequired.Name = "pnlRequired"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlRequired, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlRequired, Nothing)
        Me.pnlRequired.Size = New System.Drawing.Size(564, 33)
        Me.pnlRequired.TabIndex = 47
        '
        'lblRequiredBalance
        '
        Me.lblRequiredBalance.AutoSize = True
        Me.lblRequiredBalance.Location = New System.Drawing.Point(407, 7)
        Me.lblRequiredBalance.Name = "lblRequiredBalance"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRequiredBalance, "RequiredBalance")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRequiredBalance, "CaseCompliance")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.lblRequiredBalance, "#,###.00")
        Me.lblRequiredBalance.Size = New System.Drawing.Size(53, 13)
        Me.lblRequiredBalance.TabIndex = 46
        Me.lblRequiredBalance.Text = "#,###.00"
        '
        'picRecurrence
        '
        Me.picRecurrence.Image = My.Resources.Resources.Calendar2_16
        Me.picRecurrence.Location = New System.Drawing.Point(441, 8)
        Me.picRecurrence.Name = "picRecurrence"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.picRecurrence, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.picRecurrence, Nothing)
        Me.picRecurrence.Size = New System.Drawing.Size(19, 21)
        Me.picRecurrence.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRecurrence.TabIndex = 66
        Me.picRecurrence.TabStop = False
        Me.BaseTooltip.SetToolTip(Me.picRecurrence, "Recurrence")
        '
        'ucCompliance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.picRecurrence)
        Me.Controls.Add(Me.pnlRequired)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.pbCalculator)
        Me.Controls.Add(Me.luComplianceAction)
        Me.Controls.Add(Me.luComplianceType)
        Me.Controls.Add(Me.chkComplete)
        Me.Controls.Add(Me.chkHold)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboFees)
        Me.Controls.Add(Me.cboCharges)
        Me.Controls.Add(Me.ptdbDateActionIssued)
        Me.Controls.Add(Me.ptdbDateActionOrdered)
        Me.Controls.Add(Me.pdbRequiredBy)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucCompliance"
        Me.Size = New System.Drawing.Size(564, 200)
        Me.BaseTooltip.SetToolTip(Me, "")
        CType(Me.pbCalculator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRequired.ResumeLayout(False)
        Me.pnlRequired.PerformLayout()
        CType(Me.picRecurrence, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents luComplianceAction As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents luComplianceType As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents chkComplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkHold As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboFees As System.Windows.Forms.ComboBox
    Friend WithEvents cboCharges As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pbCalculator As System.Windows.Forms.PictureBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRequiredAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents luUnits As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ptdbDateActionIssued As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptdbDateActionOrdered As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbRequiredBy As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pnlRequired As System.Windows.Forms.Panel
    Friend WithEvents lblRequiredBalance As System.Windows.Forms.Label
    Friend WithEvents picRecurrence As System.Windows.Forms.PictureBox

End Class
