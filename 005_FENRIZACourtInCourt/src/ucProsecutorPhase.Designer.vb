<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucProsecutorPhase
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ClearGrid()
            If CaseCharges IsNot Nothing Then
                CaseCharges.Clear()
            End If
            _charge = Nothing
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProsecutorPhase))
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.ChargeCode = New FENRIZA.Court.CourtControls.Touch.LookupButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkOverride = New System.Windows.Forms.CheckBox
        Me.ProsecutorFinalAction = New FENRIZA.Court.CourtControls.LookupPanel_Button
        Me.ProsecutorChargeStatus = New FENRIZA.Court.CourtControls.LookupPanel_Button
        Me.pnlDescision = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.btnProsecutorFinalDecisionDate = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.dtpProsecutorFinalDecisionDate = New System.Windows.Forms.DateTimePicker
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.txtProsecutorFinalDecisionDate = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ProsecutorOffenseActivity = New FENRIZA.Court.CourtControls.LookupPanel_Button
        Me.pnlFDate = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.btnProsecutorFileDate = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.dtpProsecutorFileDate = New System.Windows.Forms.DateTimePicker
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.txtProsecutorFileDate = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ProsecutorGeneralOffenseCharacter = New FENRIZA.Court.CourtControls.LookupPanel_Button
        Me.ProsecutorChargeLevel = New FENRIZA.Court.CourtControls.LookupPanel_Button
        Me.ProsecutorChargeDegree = New FENRIZA.Court.CourtControls.LookupPanel_Button
        Me.pnlDescriptionForTextBox = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.txtProsecutorStatuteDescription = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkOverrideNewCharge = New System.Windows.Forms.CheckBox
        Me.btnAdd = New FENRIZA.Court.CourtControls.Touch.LookupButton
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.pnlOneMoreTime = New System.Windows.Forms.Panel
        Me.pnlBasePrime = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.UltraSplitter1 = New Infragistics.Win.Misc.UltraSplitter
        Me.ChargesPanel = New System.Windows.Forms.Panel
        Me.ChargesGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlAdd = New System.Windows.Forms.Panel
        Me.pnlSentLeft = New System.Windows.Forms.Panel
        Me.pnlSentencingMain = New System.Windows.Forms.Panel
        Me.pnlSentencingBg = New System.Windows.Forms.Panel
        Me.pnlSentencing = New System.Windows.Forms.Panel
        Me.utcSentencing = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.tabShared = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnlDescision.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.pnlFDate.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pnlDescriptionForTextBox.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlOneMoreTime.SuspendLayout()
        Me.pnlBasePrime.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.ChargesPanel.SuspendLayout()
        CType(Me.ChargesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAdd.SuspendLayout()
        CType(Me.utcSentencing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.ProsecutorFinalAction)
        Me.Panel5.Controls.Add(Me.ProsecutorChargeStatus)
        Me.Panel5.Controls.Add(Me.pnlDescision)
        Me.Panel5.Controls.Add(Me.ProsecutorOffenseActivity)
        Me.Panel5.Controls.Add(Me.pnlFDate)
        Me.Panel5.Controls.Add(Me.ProsecutorGeneralOffenseCharacter)
        Me.Panel5.Controls.Add(Me.ProsecutorChargeLevel)
        Me.Panel5.Controls.Add(Me.ProsecutorChargeDegree)
        Me.Panel5.Controls.Add(Me.pnlDescriptionForTextBox)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1066, 566)
        Me.Panel5.TabIndex = 6
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Silver
        Me.Panel6.Controls.Add(Me.ChargeCode)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.chkOverride)
        Me.Panel6.Location = New System.Drawing.Point(21, 10)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(401, 45)
        Me.Panel6.TabIndex = 228
        '
        'ChargeCode
        '
        Me.ChargeCode.AutoEllipsis = True
        Me.ChargeCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChargeCode.ComboItem = Nothing
        Me.ChargeCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChargeCode.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.UserDefinedCode
        Me.ChargeCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChargeCode.ForeColor = System.Drawing.Color.Black
        Me.ChargeCode.GlowColor = System.Drawing.Color.White
        Me.ChargeCode.ICP = False
        Me.ChargeCode.ICPComboCollectionName = ""
        Me.ChargeCode.ICPSelectionTitle = ""
        Me.ChargeCode.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Filtered
        Me.ChargeCode.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.ChargeCode.Location = New System.Drawing.Point(111, 2)
        Me.ChargeCode.Lookup = Nothing
        Me.ChargeCode.Name = "ChargeCode"
        Me.ChargeCode.Selected_Silent = False
        Me.ChargeCode.Size = New System.Drawing.Size(107, 41)
        Me.ChargeCode.TabIndex = 216
        Me.ChargeCode.Tag = "EditCharge"
        Me.ChargeCode.Text = "CHARGE CODE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 18)
        Me.Label3.TabIndex = 218
        Me.Label3.Text = "STATUTE"
        '
        'chkOverride
        '
        Me.chkOverride.AutoSize = True
        Me.chkOverride.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOverride.Location = New System.Drawing.Point(233, 15)
        Me.chkOverride.Name = "chkOverride"
        Me.chkOverride.Size = New System.Drawing.Size(149, 19)
        Me.chkOverride.TabIndex = 221
        Me.chkOverride.Text = "Override Filter Statutes"
        Me.chkOverride.UseVisualStyleBackColor = True
        '
        'ProsecutorFinalAction
        '
        Me.ProsecutorFinalAction.AllowMultiple = False
        Me.ProsecutorFinalAction.BaseItem = Nothing
        Me.ProsecutorFinalAction.Code = ""
        Me.ProsecutorFinalAction.FieldName = "ProsecutorFinalAction"
        Me.ProsecutorFinalAction.Location = New System.Drawing.Point(20, 263)
        Me.ProsecutorFinalAction.LookupGroup = "ProsecutorFinalAction"
        Me.ProsecutorFinalAction.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.ProsecutorFinalAction.Name = "ProsecutorFinalAction"
        Me.ProsecutorFinalAction.SelectedItem = Nothing
        Me.ProsecutorFinalAction.Size = New System.Drawing.Size(142, 86)
        Me.ProsecutorFinalAction.TabIndex = 227
        Me.ProsecutorFinalAction.Title = "Final Action"
        '
        'ProsecutorChargeStatus
        '
        Me.ProsecutorChargeStatus.AllowMultiple = False
        Me.ProsecutorChargeStatus.BaseItem = Nothing
        Me.ProsecutorChargeStatus.Code = ""
        Me.ProsecutorChargeStatus.FieldName = "ProsecutorChargeStatus"
        Me.ProsecutorChargeStatus.Location = New System.Drawing.Point(20, 152)
        Me.ProsecutorChargeStatus.LookupGroup = "CourtChargeStatus"
        Me.ProsecutorChargeStatus.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.ProsecutorChargeStatus.Name = "ProsecutorChargeStatus"
        Me.ProsecutorChargeStatus.SelectedItem = Nothing
        Me.ProsecutorChargeStatus.Size = New System.Drawing.Size(142, 86)
        Me.ProsecutorChargeStatus.TabIndex = 226
        Me.ProsecutorChargeStatus.Title = "Charge Status"
        '
        'pnlDescision
        '
        Me.pnlDescision.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlDescision.Controls.Add(Me.Panel14)
        Me.pnlDescision.Location = New System.Drawing.Point(313, 322)
        Me.pnlDescision.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.pnlDescision.Name = "pnlDescision"
        Me.pnlDescision.Size = New System.Drawing.Size(432, 52)
        Me.pnlDescision.TabIndex = 8
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Silver
        Me.Panel14.Controls.Add(Me.btnProsecutorFinalDecisionDate)
        Me.Panel14.Controls.Add(Me.dtpProsecutorFinalDecisionDate)
        Me.Panel14.Controls.Add(Me.Panel15)
        Me.Panel14.Controls.Add(Me.Label6)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(432, 52)
        Me.Panel14.TabIndex = 0
        '
        'btnProsecutorFinalDecisionDate
        '
        Me.btnProsecutorFinalDecisionDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnProsecutorFinalDecisionDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProsecutorFinalDecisionDate.ForeColor = System.Drawing.Color.Black
        Me.btnProsecutorFinalDecisionDate.GlowColor = System.Drawing.Color.White
        Me.btnProsecutorFinalDecisionDate.Image = My.Resources.Resources.Calendar_32
        Me.btnProsecutorFinalDecisionDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProsecutorFinalDecisionDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnProsecutorFinalDecisionDate.Location = New System.Drawing.Point(373, 5)
        Me.btnProsecutorFinalDecisionDate.Name = "btnProsecutorFinalDecisionDate"
        Me.btnProsecutorFinalDecisionDate.Size = New System.Drawing.Size(49, 41)
        Me.btnProsecutorFinalDecisionDate.TabIndex = 141
        Me.btnProsecutorFinalDecisionDate.Tag = ""
        '
        'dtpProsecutorFinalDecisionDate
        '
        Me.dtpProsecutorFinalDecisionDate.Location = New System.Drawing.Point(376, 20)
        Me.dtpProsecutorFinalDecisionDate.Name = "dtpProsecutorFinalDecisionDate"
        Me.dtpProsecutorFinalDecisionDate.Size = New System.Drawing.Size(10, 21)
        Me.dtpProsecutorFinalDecisionDate.TabIndex = 143
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.SystemColors.Window
        Me.Panel15.Controls.Add(Me.txtProsecutorFinalDecisionDate)
        Me.Panel15.Location = New System.Drawing.Point(167, 10)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(200, 31)
        Me.Panel15.TabIndex = 3
        '
        'txtProsecutorFinalDecisionDate
        '
        Me.txtProsecutorFinalDecisionDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProsecutorFinalDecisionDate.Location = New System.Drawing.Point(1, 3)
        Me.txtProsecutorFinalDecisionDate.Name = "txtProsecutorFinalDecisionDate"
        Me.txtProsecutorFinalDecisionDate.Size = New System.Drawing.Size(198, 24)
        Me.txtProsecutorFinalDecisionDate.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 18)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Decision Date"
        '
        'ProsecutorOffenseActivity
        '
        Me.ProsecutorOffenseActivity.AllowMultiple = False
        Me.ProsecutorOffenseActivity.BaseItem = Nothing
        Me.ProsecutorOffenseActivity.Code = ""
        Me.ProsecutorOffenseActivity.FieldName = "ProsecutorOffenseActivity"
        Me.ProsecutorOffenseActivity.Location = New System.Drawing.Point(758, 152)
        Me.ProsecutorOffenseActivity.LookupGroup = "OffenseActivity"
        Me.ProsecutorOffenseActivity.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.ProsecutorOffenseActivity.Name = "ProsecutorOffenseActivity"
        Me.ProsecutorOffenseActivity.SelectedItem = Nothing
        Me.ProsecutorOffenseActivity.Size = New System.Drawing.Size(142, 86)
        Me.ProsecutorOffenseActivity.TabIndex = 225
        Me.ProsecutorOffenseActivity.Title = "Offense Activity"
        '
        'pnlFDate
        '
        Me.pnlFDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlFDate.Controls.Add(Me.Panel12)
        Me.pnlFDate.Location = New System.Drawing.Point(313, 263)
        Me.pnlFDate.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlFDate.Name = "pnlFDate"
        Me.pnlFDate.Size = New System.Drawing.Size(432, 53)
        Me.pnlFDate.TabIndex = 7
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Silver
        Me.Panel12.Controls.Add(Me.btnProsecutorFileDate)
        Me.Panel12.Controls.Add(Me.dtpProsecutorFileDate)
        Me.Panel12.Controls.Add(Me.Panel9)
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(432, 53)
        Me.Panel12.TabIndex = 0
        '
        'btnProsecutorFileDate
        '
        Me.btnProsecutorFileDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnProsecutorFileDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProsecutorFileDate.ForeColor = System.Drawing.Color.Black
        Me.btnProsecutorFileDate.GlowColor = System.Drawing.Color.White
        Me.btnProsecutorFileDate.Image = My.Resources.Resources.Calendar_32
        Me.btnProsecutorFileDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProsecutorFileDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnProsecutorFileDate.Location = New System.Drawing.Point(373, 6)
        Me.btnProsecutorFileDate.Name = "btnProsecutorFileDate"
        Me.btnProsecutorFileDate.Size = New System.Drawing.Size(49, 41)
        Me.btnProsecutorFileDate.TabIndex = 141
        Me.btnProsecutorFileDate.Tag = ""
        '
        'dtpProsecutorFileDate
        '
        Me.dtpProsecutorFileDate.Location = New System.Drawing.Point(376, 22)
        Me.dtpProsecutorFileDate.Name = "dtpProsecutorFileDate"
        Me.dtpProsecutorFileDate.Size = New System.Drawing.Size(10, 21)
        Me.dtpProsecutorFileDate.TabIndex = 142
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Window
        Me.Panel9.Controls.Add(Me.txtProsecutorFileDate)
        Me.Panel9.Location = New System.Drawing.Point(167, 11)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(200, 31)
        Me.Panel9.TabIndex = 3
        '
        'txtProsecutorFileDate
        '
        Me.txtProsecutorFileDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProsecutorFileDate.Location = New System.Drawing.Point(1, 3)
        Me.txtProsecutorFileDate.Name = "txtProsecutorFileDate"
        Me.txtProsecutorFileDate.Size = New System.Drawing.Size(198, 24)
        Me.txtProsecutorFileDate.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Filing Date"
        '
        'ProsecutorGeneralOffenseCharacter
        '
        Me.ProsecutorGeneralOffenseCharacter.AllowMultiple = False
        Me.ProsecutorGeneralOffenseCharacter.BaseItem = Nothing
        Me.ProsecutorGeneralOffenseCharacter.Code = ""
        Me.ProsecutorGeneralOffenseCharacter.FieldName = "ProsecutorGeneralOffenseCharacter"
        Me.ProsecutorGeneralOffenseCharacter.Location = New System.Drawing.Point(610, 152)
        Me.ProsecutorGeneralOffenseCharacter.LookupGroup = "GeneralOffenseCharacter"
        Me.ProsecutorGeneralOffenseCharacter.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.ProsecutorGeneralOffenseCharacter.Name = "ProsecutorGeneralOffenseCharacter"
        Me.ProsecutorGeneralOffenseCharacter.SelectedItem = Nothing
        Me.ProsecutorGeneralOffenseCharacter.Size = New System.Drawing.Size(142, 86)
        Me.ProsecutorGeneralOffenseCharacter.TabIndex = 224
        Me.ProsecutorGeneralOffenseCharacter.Title = "GOC"
        '
        'ProsecutorChargeLevel
        '
        Me.ProsecutorChargeLevel.AllowMultiple = False
        Me.ProsecutorChargeLevel.BaseItem = Nothing
        Me.ProsecutorChargeLevel.Code = ""
        Me.ProsecutorChargeLevel.FieldName = "ProsecutorChargeLevel"
        Me.ProsecutorChargeLevel.Location = New System.Drawing.Point(461, 152)
        Me.ProsecutorChargeLevel.LookupGroup = "ChargeLevel"
        Me.ProsecutorChargeLevel.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.ProsecutorChargeLevel.Name = "ProsecutorChargeLevel"
        Me.ProsecutorChargeLevel.SelectedItem = Nothing
        Me.ProsecutorChargeLevel.Size = New System.Drawing.Size(142, 86)
        Me.ProsecutorChargeLevel.TabIndex = 223
        Me.ProsecutorChargeLevel.Title = "Level"
        '
        'ProsecutorChargeDegree
        '
        Me.ProsecutorChargeDegree.AllowMultiple = False
        Me.ProsecutorChargeDegree.BaseItem = Nothing
        Me.ProsecutorChargeDegree.Code = ""
        Me.ProsecutorChargeDegree.FieldName = "ProsecutorChargeDegree"
        Me.ProsecutorChargeDegree.Location = New System.Drawing.Point(312, 152)
        Me.ProsecutorChargeDegree.LookupGroup = "ChargeDegree"
        Me.ProsecutorChargeDegree.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.ProsecutorChargeDegree.Name = "ProsecutorChargeDegree"
        Me.ProsecutorChargeDegree.SelectedItem = Nothing
        Me.ProsecutorChargeDegree.Size = New System.Drawing.Size(142, 86)
        Me.ProsecutorChargeDegree.TabIndex = 222
        Me.ProsecutorChargeDegree.Title = "Degree"
        '
        'pnlDescriptionForTextBox
        '
        Me.pnlDescriptionForTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDescriptionForTextBox.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlDescriptionForTextBox.Controls.Add(Me.Panel10)
        Me.pnlDescriptionForTextBox.Location = New System.Drawing.Point(20, 65)
        Me.pnlDescriptionForTextBox.Name = "pnlDescriptionForTextBox"
        Me.pnlDescriptionForTextBox.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlDescriptionForTextBox.Size = New System.Drawing.Size(1030, 76)
        Me.pnlDescriptionForTextBox.TabIndex = 217
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Silver
        Me.Panel10.Controls.Add(Me.txtProsecutorStatuteDescription)
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(1, 1)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel10.Size = New System.Drawing.Size(1028, 74)
        Me.Panel10.TabIndex = 209
        '
        'txtProsecutorStatuteDescription
        '
        Me.txtProsecutorStatuteDescription.AcceptsReturn = True
        Me.txtProsecutorStatuteDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProsecutorStatuteDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProsecutorStatuteDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProsecutorStatuteDescription.Location = New System.Drawing.Point(4, 20)
        Me.txtProsecutorStatuteDescription.Multiline = True
        Me.txtProsecutorStatuteDescription.Name = "txtProsecutorStatuteDescription"
        Me.txtProsecutorStatuteDescription.Size = New System.Drawing.Size(1020, 50)
        Me.txtProsecutorStatuteDescription.TabIndex = 208
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1020, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Description"
        '
        'chkOverrideNewCharge
        '
        Me.chkOverrideNewCharge.AutoSize = True
        Me.chkOverrideNewCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOverrideNewCharge.Location = New System.Drawing.Point(171, 15)
        Me.chkOverrideNewCharge.Name = "chkOverrideNewCharge"
        Me.chkOverrideNewCharge.Size = New System.Drawing.Size(149, 19)
        Me.chkOverrideNewCharge.TabIndex = 220
        Me.chkOverrideNewCharge.Text = "Override Filter Statutes"
        Me.chkOverrideNewCharge.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.AutoEllipsis = True
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAdd.ComboItem = Nothing
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.UserDefinedCode
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.GlowColor = System.Drawing.Color.White
        Me.btnAdd.ICP = False
        Me.btnAdd.ICPComboCollectionName = ""
        Me.btnAdd.ICPSelectionTitle = ""
        Me.btnAdd.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Filtered
        Me.btnAdd.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAdd.Location = New System.Drawing.Point(3, 7)
        Me.btnAdd.Lookup = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Selected_Silent = False
        Me.btnAdd.Size = New System.Drawing.Size(144, 33)
        Me.btnAdd.TabIndex = 218
        Me.btnAdd.Tag = "EditCharge"
        Me.btnAdd.Text = "ADD CHARGE"
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.Panel1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1068, 771)
        Me.pnlBase.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1068, 771)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1068, 771)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.Controls.Add(Me.pnlOneMoreTime)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel3.Size = New System.Drawing.Size(1068, 771)
        Me.Panel3.TabIndex = 201
        '
        'pnlOneMoreTime
        '
        Me.pnlOneMoreTime.Controls.Add(Me.pnlBasePrime)
        Me.pnlOneMoreTime.Controls.Add(Me.pnlAdd)
        Me.pnlOneMoreTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOneMoreTime.Location = New System.Drawing.Point(1, 1)
        Me.pnlOneMoreTime.Name = "pnlOneMoreTime"
        Me.pnlOneMoreTime.Size = New System.Drawing.Size(1066, 769)
        Me.pnlOneMoreTime.TabIndex = 4
        '
        'pnlBasePrime
        '
        Me.pnlBasePrime.Controls.Add(Me.Panel4)
        Me.pnlBasePrime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBasePrime.Location = New System.Drawing.Point(0, 47)
        Me.pnlBasePrime.Name = "pnlBasePrime"
        Me.pnlBasePrime.Size = New System.Drawing.Size(1066, 722)
        Me.pnlBasePrime.TabIndex = 3
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.UltraSplitter1)
        Me.Panel4.Controls.Add(Me.ChargesPanel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1066, 722)
        Me.Panel4.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.Controls.Add(Me.Panel5)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 156)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1066, 566)
        Me.Panel8.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1066, 24)
        Me.Label5.TabIndex = 197
        '
        'UltraSplitter1
        '
        Appearance1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UltraSplitter1.Appearance = Appearance1
        Me.UltraSplitter1.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance2.BackColor = System.Drawing.Color.SteelBlue
        Me.UltraSplitter1.ButtonAppearance = Appearance2
        Me.UltraSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraSplitter1.Location = New System.Drawing.Point(0, 122)
        Me.UltraSplitter1.Name = "UltraSplitter1"
        Me.UltraSplitter1.RestoreExtent = 129
        Me.UltraSplitter1.Size = New System.Drawing.Size(1066, 10)
        Me.UltraSplitter1.TabIndex = 204
        '
        'ChargesPanel
        '
        Me.ChargesPanel.BackColor = System.Drawing.Color.AliceBlue
        Me.ChargesPanel.Controls.Add(Me.ChargesGrid)
        Me.ChargesPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChargesPanel.Location = New System.Drawing.Point(0, 0)
        Me.ChargesPanel.Name = "ChargesPanel"
        Me.ChargesPanel.Size = New System.Drawing.Size(1066, 122)
        Me.ChargesPanel.TabIndex = 1
        '
        'ChargesGrid
        '
        Me.ChargesGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.ChargesGrid.AutoGenerateColumns = False
        Me.ChargesGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.ChargesGrid.ColumnInfo = resources.GetString("ChargesGrid.ColumnInfo")
        Me.ChargesGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChargesGrid.ExtendLastCol = True
        Me.ChargesGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ChargesGrid.Location = New System.Drawing.Point(0, 0)
        Me.ChargesGrid.Name = "ChargesGrid"
        Me.ChargesGrid.Rows.Count = 4
        Me.ChargesGrid.Rows.DefaultSize = 22
        Me.ChargesGrid.Rows.MinSize = 30
        Me.ChargesGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.ChargesGrid.Size = New System.Drawing.Size(1066, 122)
        Me.ChargesGrid.StyleInfo = resources.GetString("ChargesGrid.StyleInfo")
        Me.ChargesGrid.TabIndex = 11
        '
        'pnlAdd
        '
        Me.pnlAdd.Controls.Add(Me.chkOverrideNewCharge)
        Me.pnlAdd.Controls.Add(Me.btnAdd)
        Me.pnlAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAdd.Location = New System.Drawing.Point(0, 0)
        Me.pnlAdd.Name = "pnlAdd"
        Me.pnlAdd.Size = New System.Drawing.Size(1066, 47)
        Me.pnlAdd.TabIndex = 0
        '
        'pnlSentLeft
        '
        Me.pnlSentLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentLeft.Name = "pnlSentLeft"
        Me.pnlSentLeft.Size = New System.Drawing.Size(200, 100)
        Me.pnlSentLeft.TabIndex = 0
        '
        'pnlSentencingMain
        '
        Me.pnlSentencingMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSentencingMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentencingMain.Name = "pnlSentencingMain"
        Me.pnlSentencingMain.Size = New System.Drawing.Size(200, 100)
        Me.pnlSentencingMain.TabIndex = 0
        '
        'pnlSentencingBg
        '
        Me.pnlSentencingBg.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSentencingBg.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentencingBg.Name = "pnlSentencingBg"
        Me.pnlSentencingBg.Size = New System.Drawing.Size(200, 100)
        Me.pnlSentencingBg.TabIndex = 0
        '
        'pnlSentencing
        '
        Me.pnlSentencing.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSentencing.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentencing.Name = "pnlSentencing"
        Me.pnlSentencing.Size = New System.Drawing.Size(200, 100)
        Me.pnlSentencing.TabIndex = 0
        '
        'utcSentencing
        '
        Appearance5.BackColor = System.Drawing.Color.AliceBlue
        Appearance5.BackColor2 = System.Drawing.Color.AliceBlue
        Me.utcSentencing.ActiveTabAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.Color.AliceBlue
        Appearance6.BackColor2 = System.Drawing.Color.AliceBlue
        Appearance6.ForeColor = System.Drawing.Color.Navy
        Me.utcSentencing.Appearance = Appearance6
        Me.utcSentencing.Location = New System.Drawing.Point(0, 0)
        Me.utcSentencing.Name = "utcSentencing"
        Me.utcSentencing.SharedControlsPage = Me.tabShared
        Me.utcSentencing.Size = New System.Drawing.Size(200, 100)
        Me.utcSentencing.TabIndex = 0
        '
        'tabShared
        '
        Me.tabShared.Location = New System.Drawing.Point(1, 20)
        Me.tabShared.Name = "tabShared"
        Me.tabShared.Size = New System.Drawing.Size(196, 77)
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(200, 100)
        '
        'ucProsecutorPhase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(1068, 771)
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucProsecutorPhase"
        Me.Size = New System.Drawing.Size(1068, 771)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.pnlDescision.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.pnlFDate.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.pnlDescriptionForTextBox.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlOneMoreTime.ResumeLayout(False)
        Me.pnlBasePrime.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.ChargesPanel.ResumeLayout(False)
        CType(Me.ChargesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAdd.ResumeLayout(False)
        Me.pnlAdd.PerformLayout()
        CType(Me.utcSentencing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlSentLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlSentencingMain As System.Windows.Forms.Panel
    Friend WithEvents pnlSentencingBg As System.Windows.Forms.Panel
    Friend WithEvents pnlSentencing As System.Windows.Forms.Panel
    Friend WithEvents utcSentencing As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents tabShared As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents UltraSplitter1 As Infragistics.Win.Misc.UltraSplitter
    Friend WithEvents ChargesPanel As System.Windows.Forms.Panel
    Friend WithEvents ChargesGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents ChargeCode As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents pnlDescision As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlFDate As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents btnProsecutorFinalDecisionDate As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnProsecutorFileDate As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnAdd As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents pnlDescriptionForTextBox As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProsecutorStatuteDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkOverride As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverrideNewCharge As System.Windows.Forms.CheckBox
    Friend WithEvents dtpProsecutorFinalDecisionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpProsecutorFileDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlBasePrime As System.Windows.Forms.Panel
    Friend WithEvents pnlAdd As System.Windows.Forms.Panel
    Friend WithEvents pnlOneMoreTime As System.Windows.Forms.Panel
    Friend WithEvents txtProsecutorFileDate As System.Windows.Forms.TextBox
    Friend WithEvents txtProsecutorFinalDecisionDate As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents ProsecutorChargeDegree As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents ProsecutorChargeStatus As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents ProsecutorOffenseActivity As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents ProsecutorGeneralOffenseCharacter As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents ProsecutorChargeLevel As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents ProsecutorFinalAction As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel

End Class
