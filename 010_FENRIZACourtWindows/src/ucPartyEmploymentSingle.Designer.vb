<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPartyEmploymentSingle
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ugbPartyType = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlBase2 = New Infragistics.Win.Misc.UltraPanel
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel
        Me.txtEmployer = New System.Windows.Forms.TextBox
        Me.cboProgramType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.cboDistrict = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.cboSpecEd = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.cboOutcome = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.txtGrade = New System.Windows.Forms.TextBox
        Me.lblGrade = New System.Windows.Forms.Label
        Me.lblDistrict = New System.Windows.Forms.Label
        Me.lblSpecEd = New System.Windows.Forms.Label
        Me.lblOutcome = New System.Windows.Forms.Label
        Me.TextBox31 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.TextBox30 = New System.Windows.Forms.TextBox
        Me.TextBox29 = New System.Windows.Forms.TextBox
        Me.TextBox28 = New System.Windows.Forms.TextBox
        Me.TextBox27 = New System.Windows.Forms.TextBox
        Me.TextBox26 = New System.Windows.Forms.TextBox
        Me.TextBox25 = New System.Windows.Forms.TextBox
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.CourtDateBox2 = New FENRIZA.GalsaLix.CourtDateBox
        Me.CourtDateBox3 = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblSupervisor = New System.Windows.Forms.Label
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.lblEmployer = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.CourtDateBox1 = New FENRIZA.GalsaLix.CourtDateBox
        Me.ptdSentenceImposedDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._pnlBase_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlBase_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlBase_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlBase_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.lblSearchParty = New System.Windows.Forms.Label
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPartyType.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlBase2.ClientArea.SuspendLayout()
        Me.pnlBase2.SuspendLayout()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbPartyType
        '
        Me.ugbPartyType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangleRaised
        Me.ugbPartyType.Controls.Add(Me.pnlBase)
        Me.ugbPartyType.Controls.Add(Me.lblSearchParty)
        Me.ugbPartyType.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Tahoma"
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance5.TextHAlignAsString = "Left"
        Me.ugbPartyType.HeaderAppearance = Appearance5
        Me.ugbPartyType.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbPartyType.Location = New System.Drawing.Point(0, 0)
        Me.ugbPartyType.Name = "ugbPartyType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbPartyType, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbPartyType, Nothing)
        Me.ugbPartyType.Size = New System.Drawing.Size(1111, 197)
        Me.ugbPartyType.TabIndex = 3
        Me.ugbPartyType.Text = "Employer"
        Me.ugbPartyType.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlBase2)
        Me.pnlBase.Controls.Add(Me._pnlBase_Toolbars_Dock_Area_Left)
        Me.pnlBase.Controls.Add(Me._pnlBase_Toolbars_Dock_Area_Right)
        Me.pnlBase.Controls.Add(Me._pnlBase_Toolbars_Dock_Area_Top)
        Me.pnlBase.Controls.Add(Me._pnlBase_Toolbars_Dock_Area_Bottom)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 19)
        Me.pnlBase.Name = "pnlBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase, Nothing)
        Me.pnlBase.Size = New System.Drawing.Size(1111, 178)
        Me.pnlBase.TabIndex = 0
        '
        'pnlBase2
        '
        '
        'pnlBase2.ClientArea
        '
        Me.pnlBase2.ClientArea.Controls.Add(Me.UltraPanel1)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox12)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label21)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label20)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label19)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label18)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label17)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label16)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label15)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label14)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox11)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label13)
        Me.pnlBase2.ClientArea.Controls.Add(Me.CourtDateBox1)
        Me.pnlBase2.ClientArea.Controls.Add(Me.ptdSentenceImposedDate)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label12)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label11)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox10)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox9)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox8)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox7)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label10)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label9)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label8)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label7)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox6)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox5)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox4)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox3)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox2)
        Me.pnlBase2.ClientArea.Controls.Add(Me.TextBox1)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label6)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label5)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label4)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label3)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label2)
        Me.pnlBase2.ClientArea.Controls.Add(Me.Label1)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase2.ClientArea, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase2.ClientArea, Nothing)
        Me.pnlBase2.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlBase2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase2.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase2.Name = "pnlBase2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase2, Nothing)
        Me.pnlBase2.Size = New System.Drawing.Size(1111, 178)
        Me.pnlBase2.TabIndex = 0
        '
        'UltraPanel1
        '
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.txtEmployer)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cboProgramType)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cboDistrict)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cboSpecEd)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cboOutcome)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.txtGrade)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblGrade)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblDistrict)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblSpecEd)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblOutcome)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox31)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label44)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox30)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox29)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox28)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox27)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox26)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox25)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox13)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label22)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label23)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label24)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label25)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label26)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label27)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label28)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label29)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox14)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label30)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.CourtDateBox2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.CourtDateBox3)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label31)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label32)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox15)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox16)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox17)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox18)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label33)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label34)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label35)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblSupervisor)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox19)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox20)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox21)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox22)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.TextBox23)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label38)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label39)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label40)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label41)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label42)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblEmployer)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraPanel1.ClientArea, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraPanel1.ClientArea, Nothing)
        Me.UltraPanel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.UltraPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel1.Location = New System.Drawing.Point(0, 0)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraPanel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraPanel1, Nothing)
        Me.UltraPanel1.Size = New System.Drawing.Size(1111, 178)
        Me.UltraPanel1.TabIndex = 50
        '
        'txtEmployer
        '
        Me.txtEmployer.Location = New System.Drawing.Point(86, 12)
        Me.txtEmployer.Name = "txtEmployer"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtEmployer, "Name")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtEmployer, "Employment")
        Me.txtEmployer.Size = New System.Drawing.Size(172, 20)
        Me.txtEmployer.TabIndex = 6
        '
        'cboProgramType
        '
        Me.cboProgramType.AllowedLookupCodes = ""
        Me.cboProgramType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.cboProgramType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.cboProgramType.FormattingEnabled = True
        Me.cboProgramType.InGrid = False
        Me.cboProgramType.Location = New System.Drawing.Point(86, 12)
        Me.cboProgramType.LookupGroup = "ProgramType"
        Me.cboProgramType.MaxWidth = 172
        Me.cboProgramType.Name = "cboProgramType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboProgramType, "ProgramType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboProgramType, "Employment")
        Me.cboProgramType.ReadOnly = False
        Me.cboProgramType.SelectedCode = ""
        Me.cboProgramType.SelectedItem = Nothing
        Me.cboProgramType.SelectedValue = ""
        Me.cboProgramType.Size = New System.Drawing.Size(172, 21)
        Me.cboProgramType.TabAfterSelection = False
        Me.cboProgramType.TabIndex = 66
        '
        'cboDistrict
        '
        Me.cboDistrict.AllowedLookupCodes = ""
        Me.cboDistrict.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.cboDistrict.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.cboDistrict.FormattingEnabled = True
        Me.cboDistrict.InGrid = False
        Me.cboDistrict.Location = New System.Drawing.Point(558, 37)
        Me.cboDistrict.LookupGroup = "SchoolDistrict"
        Me.cboDistrict.MaxWidth = 172
        Me.cboDistrict.Name = "cboDistrict"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboDistrict, "HomeSchoolDistrict")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboDistrict, "Employment")
        Me.cboDistrict.ReadOnly = False
        Me.cboDistrict.SelectedCode = ""
        Me.cboDistrict.SelectedItem = Nothing
        Me.cboDistrict.SelectedValue = ""
        Me.cboDistrict.Size = New System.Drawing.Size(172, 21)
        Me.cboDistrict.TabAfterSelection = False
        Me.cboDistrict.TabIndex = 31
        '
        'cboSpecEd
        '
        Me.cboSpecEd.AllowedLookupCodes = ""
        Me.cboSpecEd.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.cboSpecEd.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.cboSpecEd.FormattingEnabled = True
        Me.cboSpecEd.InGrid = False
        Me.cboSpecEd.Location = New System.Drawing.Point(558, 12)
        Me.cboSpecEd.LookupGroup = "SpecialEducation"
        Me.cboSpecEd.MaxWidth = 172
        Me.cboSpecEd.Name = "cboSpecEd"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboSpecEd, "SpecialEducation")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboSpecEd, "Employment")
        Me.cboSpecEd.ReadOnly = False
        Me.cboSpecEd.SelectedCode = ""
        Me.cboSpecEd.SelectedItem = Nothing
        Me.cboSpecEd.SelectedValue = ""
        Me.cboSpecEd.Size = New System.Drawing.Size(172, 21)
        Me.cboSpecEd.TabAfterSelection = False
        Me.cboSpecEd.TabIndex = 30
        '
        'cboOutcome
        '
        Me.cboOutcome.AllowedLookupCodes = ""
        Me.cboOutcome.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.cboOutcome.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.cboOutcome.FormattingEnabled = True
        Me.cboOutcome.InGrid = False
        Me.cboOutcome.Location = New System.Drawing.Point(345, 12)
        Me.cboOutcome.LookupGroup = "ProgramOutcome"
        Me.cboOutcome.MaxWidth = 146
        Me.cboOutcome.Name = "cboOutcome"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboOutcome, "Outcome")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboOutcome, "Employment")
        Me.cboOutcome.ReadOnly = False
        Me.cboOutcome.SelectedCode = ""
        Me.cboOutcome.SelectedItem = Nothing
        Me.cboOutcome.SelectedValue = ""
        Me.cboOutcome.Size = New System.Drawing.Size(146, 21)
        Me.cboOutcome.TabAfterSelection = False
        Me.cboOutcome.TabIndex = 13
        '
        'txtGrade
        '
        Me.txtGrade.Location = New System.Drawing.Point(830, 12)
        Me.txtGrade.Name = "txtGrade"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtGrade, "GradeLevel")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtGrade, "Employment")
        Me.txtGrade.Size = New System.Drawing.Size(93, 20)
        Me.txtGrade.TabIndex = 45
        '
        'lblGrade
        '
        Me.lblGrade.AutoSize = True
        Me.lblGrade.Location = New System.Drawing.Point(785, 15)
        Me.lblGrade.Name = "lblGrade"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblGrade, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblGrade, Nothing)
        Me.lblGrade.Size = New System.Drawing.Size(36, 13)
        Me.lblGrade.TabIndex = 62
        Me.lblGrade.Text = "Grade"
        '
        'lblDistrict
        '
        Me.lblDistrict.AutoSize = True
        Me.lblDistrict.Location = New System.Drawing.Point(514, 40)
        Me.lblDistrict.Name = "lblDistrict"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDistrict, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDistrict, Nothing)
        Me.lblDistrict.Size = New System.Drawing.Size(39, 13)
        Me.lblDistrict.TabIndex = 61
        Me.lblDistrict.Text = "District"
        '
        'lblSpecEd
        '
        Me.lblSpecEd.AutoSize = True
        Me.lblSpecEd.Location = New System.Drawing.Point(509, 15)
        Me.lblSpecEd.Name = "lblSpecEd"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSpecEd, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSpecEd, Nothing)
        Me.lblSpecEd.Size = New System.Drawing.Size(48, 13)
        Me.lblSpecEd.TabIndex = 59
        Me.lblSpecEd.Text = "Spec Ed"
        '
        'lblOutcome
        '
        Me.lblOutcome.AutoSize = True
        Me.lblOutcome.Location = New System.Drawing.Point(279, 15)
        Me.lblOutcome.Name = "lblOutcome"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOutcome, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOutcome, Nothing)
        Me.lblOutcome.Size = New System.Drawing.Size(50, 13)
        Me.lblOutcome.TabIndex = 57
        Me.lblOutcome.Text = "Outcome"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(345, 137)
        Me.TextBox31.Name = "TextBox31"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox31, "Wages")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox31, "Employment")
        Me.TextBox31.Size = New System.Drawing.Size(146, 20)
        Me.TextBox31.TabIndex = 21
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(289, 140)
        Me.Label44.Name = "Label44"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label44, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label44, Nothing)
        Me.Label44.Size = New System.Drawing.Size(41, 13)
        Me.Label44.TabIndex = 56
        Me.Label44.Text = "Wages"
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(991, 113)
        Me.TextBox30.Name = "TextBox30"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox30, "HoursSunday")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox30, "Employment")
        Me.TextBox30.Size = New System.Drawing.Size(93, 20)
        Me.TextBox30.TabIndex = 55
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(991, 87)
        Me.TextBox29.Name = "TextBox29"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox29, "HoursSaturday")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox29, "Employment")
        Me.TextBox29.Size = New System.Drawing.Size(93, 20)
        Me.TextBox29.TabIndex = 54
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(991, 62)
        Me.TextBox28.Name = "TextBox28"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox28, "HoursFriday")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox28, "Employment")
        Me.TextBox28.Size = New System.Drawing.Size(93, 20)
        Me.TextBox28.TabIndex = 53
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(830, 137)
        Me.TextBox27.Name = "TextBox27"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox27, "HoursThursday")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox27, "Employment")
        Me.TextBox27.Size = New System.Drawing.Size(93, 20)
        Me.TextBox27.TabIndex = 52
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(830, 112)
        Me.TextBox26.Name = "TextBox26"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox26, "HoursWednesday")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox26, "Employment")
        Me.TextBox26.Size = New System.Drawing.Size(93, 20)
        Me.TextBox26.TabIndex = 51
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(830, 87)
        Me.TextBox25.Name = "TextBox25"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox25, "HoursTuesday")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox25, "Employment")
        Me.TextBox25.Size = New System.Drawing.Size(93, 20)
        Me.TextBox25.TabIndex = 50
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(830, 62)
        Me.TextBox13.Name = "TextBox13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox13, "HoursMonday")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox13, "Employment")
        Me.TextBox13.Size = New System.Drawing.Size(93, 20)
        Me.TextBox13.TabIndex = 49
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(938, 116)
        Me.Label22.Name = "Label22"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label22, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label22, Nothing)
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 48
        Me.Label22.Text = "Sunday"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(930, 90)
        Me.Label23.Name = "Label23"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label23, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label23, Nothing)
        Me.Label23.Size = New System.Drawing.Size(49, 13)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "Saturday"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(944, 65)
        Me.Label24.Name = "Label24"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label24, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label24, Nothing)
        Me.Label24.Size = New System.Drawing.Size(35, 13)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "Friday"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(769, 140)
        Me.Label25.Name = "Label25"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label25, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label25, Nothing)
        Me.Label25.Size = New System.Drawing.Size(51, 13)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "Thursday"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(757, 115)
        Me.Label26.Name = "Label26"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label26, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label26, Nothing)
        Me.Label26.Size = New System.Drawing.Size(64, 13)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "Wednesday"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(773, 90)
        Me.Label27.Name = "Label27"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label27, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label27, Nothing)
        Me.Label27.Size = New System.Drawing.Size(48, 13)
        Me.Label27.TabIndex = 43
        Me.Label27.Text = "Tuesday"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(776, 65)
        Me.Label28.Name = "Label28"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label28, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label28, Nothing)
        Me.Label28.Size = New System.Drawing.Size(45, 13)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Monday"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(909, 40)
        Me.Label29.Name = "Label29"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label29, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label29, Nothing)
        Me.Label29.Size = New System.Drawing.Size(35, 13)
        Me.Label29.TabIndex = 41
        Me.Label29.Text = "Hours"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(558, 62)
        Me.TextBox14.Multiline = True
        Me.TextBox14.Name = "TextBox14"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox14, "Comment")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox14, "Employment")
        Me.TextBox14.Size = New System.Drawing.Size(172, 46)
        Me.TextBox14.TabIndex = 40
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(497, 65)
        Me.Label30.Name = "Label30"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label30, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label30, Nothing)
        Me.Label30.Size = New System.Drawing.Size(56, 13)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "Comments"
        '
        'CourtDateBox2
        '
        Me.CourtDateBox2.BackColor = System.Drawing.Color.AliceBlue
        Me.CourtDateBox2.IsInFrmScanBatch = False
        Me.CourtDateBox2.Location = New System.Drawing.Point(558, 138)
        Me.CourtDateBox2.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.CourtDateBox2.MinDate = New Date(CType(0, Long))
        Me.CourtDateBox2.Name = "CourtDateBox2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtDateBox2, "EndDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtDateBox2, "Employment")
        Me.CourtDateBox2.Size = New System.Drawing.Size(110, 21)
        Me.CourtDateBox2.TabIndex = 42
        Me.CourtDateBox2.Value = New Date(CType(0, Long))
        '
        'CourtDateBox3
        '
        Me.CourtDateBox3.BackColor = System.Drawing.Color.AliceBlue
        Me.CourtDateBox3.IsInFrmScanBatch = False
        Me.CourtDateBox3.Location = New System.Drawing.Point(558, 112)
        Me.CourtDateBox3.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.CourtDateBox3.MinDate = New Date(CType(0, Long))
        Me.CourtDateBox3.Name = "CourtDateBox3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtDateBox3, "StartDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtDateBox3, "Employment")
        Me.CourtDateBox3.Size = New System.Drawing.Size(110, 21)
        Me.CourtDateBox3.TabIndex = 41
        Me.CourtDateBox3.Value = New Date(CType(0, Long))
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(506, 141)
        Me.Label31.Name = "Label31"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label31, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label31, Nothing)
        Me.Label31.Size = New System.Drawing.Size(49, 13)
        Me.Label31.TabIndex = 22
        Me.Label31.Text = "EndDate"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(497, 115)
        Me.Label32.Name = "Label32"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label32, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label32, Nothing)
        Me.Label32.Size = New System.Drawing.Size(55, 13)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "Start Date"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(345, 112)
        Me.TextBox15.Name = "TextBox15"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox15, "Position")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox15, "Employment")
        Me.TextBox15.Size = New System.Drawing.Size(146, 20)
        Me.TextBox15.TabIndex = 20
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(345, 87)
        Me.TextBox16.Name = "TextBox16"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox16, "Phone")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox16, "Employment")
        Me.TextBox16.Size = New System.Drawing.Size(146, 20)
        Me.TextBox16.TabIndex = 19
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(345, 62)
        Me.TextBox17.Name = "TextBox17"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox17, "Contact")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox17, "Employment")
        Me.TextBox17.Size = New System.Drawing.Size(146, 20)
        Me.TextBox17.TabIndex = 18
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(345, 37)
        Me.TextBox18.Name = "TextBox18"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox18, "Supervisor")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox18, "Employment")
        Me.TextBox18.Size = New System.Drawing.Size(146, 20)
        Me.TextBox18.TabIndex = 17
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(284, 65)
        Me.Label33.Name = "Label33"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label33, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label33, Nothing)
        Me.Label33.Size = New System.Drawing.Size(44, 13)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Contact"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(292, 90)
        Me.Label34.Name = "Label34"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label34, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label34, Nothing)
        Me.Label34.Size = New System.Drawing.Size(38, 13)
        Me.Label34.TabIndex = 15
        Me.Label34.Text = "Phone"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(285, 115)
        Me.Label35.Name = "Label35"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label35, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label35, Nothing)
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "Position"
        '
        'lblSupervisor
        '
        Me.lblSupervisor.AutoSize = True
        Me.lblSupervisor.Location = New System.Drawing.Point(271, 40)
        Me.lblSupervisor.Name = "lblSupervisor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSupervisor, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSupervisor, Nothing)
        Me.lblSupervisor.Size = New System.Drawing.Size(57, 13)
        Me.lblSupervisor.TabIndex = 13
        Me.lblSupervisor.Text = "Supervisor"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(86, 137)
        Me.TextBox19.Name = "TextBox19"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox19, "Zip")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox19, "Employment")
        Me.TextBox19.Size = New System.Drawing.Size(172, 20)
        Me.TextBox19.TabIndex = 11
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(86, 112)
        Me.TextBox20.Name = "TextBox20"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox20, "State")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox20, "Employment")
        Me.TextBox20.Size = New System.Drawing.Size(172, 20)
        Me.TextBox20.TabIndex = 10
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(86, 87)
        Me.TextBox21.Name = "TextBox21"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox21, "City")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox21, "Employment")
        Me.TextBox21.Size = New System.Drawing.Size(172, 20)
        Me.TextBox21.TabIndex = 9
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(86, 62)
        Me.TextBox22.Name = "TextBox22"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox22, "Address2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox22, "Employment")
        Me.TextBox22.Size = New System.Drawing.Size(172, 20)
        Me.TextBox22.TabIndex = 8
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(86, 37)
        Me.TextBox23.Name = "TextBox23"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox23, "Address1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox23, "Employment")
        Me.TextBox23.Size = New System.Drawing.Size(172, 20)
        Me.TextBox23.TabIndex = 7
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(40, 140)
        Me.Label38.Name = "Label38"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label38, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label38, Nothing)
        Me.Label38.Size = New System.Drawing.Size(22, 13)
        Me.Label38.TabIndex = 5
        Me.Label38.Text = "Zip"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(33, 115)
        Me.Label39.Name = "Label39"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label39, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label39, Nothing)
        Me.Label39.Size = New System.Drawing.Size(32, 13)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "State"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(40, 90)
        Me.Label40.Name = "Label40"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label40, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label40, Nothing)
        Me.Label40.Size = New System.Drawing.Size(24, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "City"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(14, 65)
        Me.Label41.Name = "Label41"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label41, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label41, Nothing)
        Me.Label41.Size = New System.Drawing.Size(51, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Address2"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(14, 40)
        Me.Label42.Name = "Label42"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label42, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label42, Nothing)
        Me.Label42.Size = New System.Drawing.Size(51, 13)
        Me.Label42.TabIndex = 1
        Me.Label42.Tag = ""
        Me.Label42.Text = "Address1"
        '
        'lblEmployer
        '
        Me.lblEmployer.AutoSize = True
        Me.lblEmployer.Location = New System.Drawing.Point(15, 15)
        Me.lblEmployer.Name = "lblEmployer"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEmployer, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEmployer, Nothing)
        Me.lblEmployer.Size = New System.Drawing.Size(50, 13)
        Me.lblEmployer.TabIndex = 0
        Me.lblEmployer.Text = "Employer"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(692, 37)
        Me.TextBox12.Name = "TextBox12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox12, "Name")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox12, "Employment")
        Me.TextBox12.Size = New System.Drawing.Size(109, 20)
        Me.TextBox12.TabIndex = 49
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(612, 191)
        Me.Label21.Name = "Label21"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label21, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label21, Nothing)
        Me.Label21.Size = New System.Drawing.Size(57, 13)
        Me.Label21.TabIndex = 48
        Me.Label21.Text = "Supervisor"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(612, 165)
        Me.Label20.Name = "Label20"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label20, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label20, Nothing)
        Me.Label20.Size = New System.Drawing.Size(57, 13)
        Me.Label20.TabIndex = 47
        Me.Label20.Text = "Supervisor"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(612, 140)
        Me.Label19.Name = "Label19"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label19, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label19, Nothing)
        Me.Label19.Size = New System.Drawing.Size(57, 13)
        Me.Label19.TabIndex = 46
        Me.Label19.Text = "Supervisor"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(612, 115)
        Me.Label18.Name = "Label18"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label18, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label18, Nothing)
        Me.Label18.Size = New System.Drawing.Size(57, 13)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "Supervisor"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(612, 90)
        Me.Label17.Name = "Label17"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label17, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label17, Nothing)
        Me.Label17.Size = New System.Drawing.Size(57, 13)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Supervisor"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(612, 65)
        Me.Label16.Name = "Label16"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label16, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label16, Nothing)
        Me.Label16.Size = New System.Drawing.Size(57, 13)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Supervisor"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(612, 40)
        Me.Label15.Name = "Label15"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label15, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label15, Nothing)
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Label15"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(714, 15)
        Me.Label14.Name = "Label14"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label14, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label14, Nothing)
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Hours"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(345, 140)
        Me.TextBox11.Multiline = True
        Me.TextBox11.Name = "TextBox11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox11, "Wages")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox11, "Employment")
        Me.TextBox11.Size = New System.Drawing.Size(172, 70)
        Me.TextBox11.TabIndex = 40
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(285, 140)
        Me.Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label13, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, Nothing)
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Comments"
        '
        'CourtDateBox1
        '
        Me.CourtDateBox1.BackColor = System.Drawing.Color.AliceBlue
        Me.CourtDateBox1.IsInFrmScanBatch = False
        Me.CourtDateBox1.Location = New System.Drawing.Point(86, 188)
        Me.CourtDateBox1.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.CourtDateBox1.MinDate = New Date(CType(0, Long))
        Me.CourtDateBox1.Name = "CourtDateBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtDateBox1, "EndDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtDateBox1, "Employment")
        Me.CourtDateBox1.Size = New System.Drawing.Size(110, 21)
        Me.CourtDateBox1.TabIndex = 38
        Me.CourtDateBox1.Value = New Date(CType(0, Long))
        '
        'ptdSentenceImposedDate
        '
        Me.ptdSentenceImposedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdSentenceImposedDate.IsInFrmScanBatch = False
        Me.ptdSentenceImposedDate.Location = New System.Drawing.Point(86, 162)
        Me.ptdSentenceImposedDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptdSentenceImposedDate.MinDate = New Date(CType(0, Long))
        Me.ptdSentenceImposedDate.Name = "ptdSentenceImposedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdSentenceImposedDate, "StartDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdSentenceImposedDate, "Employment")
        Me.ptdSentenceImposedDate.Size = New System.Drawing.Size(110, 21)
        Me.ptdSentenceImposedDate.TabIndex = 37
        Me.ptdSentenceImposedDate.Value = New Date(CType(0, Long))
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 191)
        Me.Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label12, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, Nothing)
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "EndDate"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 165)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Start Date"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(345, 112)
        Me.TextBox10.Name = "TextBox10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox10, "Wages")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox10, "Employment")
        Me.TextBox10.Size = New System.Drawing.Size(172, 20)
        Me.TextBox10.TabIndex = 20
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(345, 87)
        Me.TextBox9.Name = "TextBox9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox9, "Phone")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox9, "Employment")
        Me.TextBox9.Size = New System.Drawing.Size(172, 20)
        Me.TextBox9.TabIndex = 19
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(345, 62)
        Me.TextBox8.Name = "TextBox8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox8, "Contact")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox8, "Employment")
        Me.TextBox8.Size = New System.Drawing.Size(172, 20)
        Me.TextBox8.TabIndex = 18
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(345, 37)
        Me.TextBox7.Name = "TextBox7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox7, "Supervisor")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox7, "Employment")
        Me.TextBox7.Size = New System.Drawing.Size(172, 20)
        Me.TextBox7.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(284, 65)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Contact"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(292, 90)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Phone"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(289, 115)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Wages"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(271, 40)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Supervisor"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(86, 137)
        Me.TextBox6.Name = "TextBox6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox6, "Zip")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox6, "Employment")
        Me.TextBox6.Size = New System.Drawing.Size(172, 20)
        Me.TextBox6.TabIndex = 11
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(86, 112)
        Me.TextBox5.Name = "TextBox5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox5, "State")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox5, "Employment")
        Me.TextBox5.Size = New System.Drawing.Size(172, 20)
        Me.TextBox5.TabIndex = 10
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(86, 87)
        Me.TextBox4.Name = "TextBox4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox4, "City")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox4, "Employment")
        Me.TextBox4.Size = New System.Drawing.Size(172, 20)
        Me.TextBox4.TabIndex = 9
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(86, 62)
        Me.TextBox3.Name = "TextBox3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox3, "Address2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox3, "Employment")
        Me.TextBox3.Size = New System.Drawing.Size(172, 20)
        Me.TextBox3.TabIndex = 8
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(86, 37)
        Me.TextBox2.Name = "TextBox2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox2, "Address1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox2, "Employment")
        Me.TextBox2.Size = New System.Drawing.Size(172, 20)
        Me.TextBox2.TabIndex = 7
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(86, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox1, "Name")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox1, "Employment")
        Me.TextBox1.Size = New System.Drawing.Size(172, 20)
        Me.TextBox1.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(40, 140)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, Nothing)
        Me.Label6.Size = New System.Drawing.Size(22, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Zip"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 115)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "State"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 90)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "City"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 65)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Address2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 40)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Tag = ""
        Me.Label2.Text = "Address1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Employer"
        '
        '_pnlBase_Toolbars_Dock_Area_Left
        '
        Me._pnlBase_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBase_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBase_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlBase_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBase_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._pnlBase_Toolbars_Dock_Area_Left.Name = "_pnlBase_Toolbars_Dock_Area_Left"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlBase_Toolbars_Dock_Area_Left, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlBase_Toolbars_Dock_Area_Left, Nothing)
        Me._pnlBase_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 178)
        '
        '_pnlBase_Toolbars_Dock_Area_Right
        '
        Me._pnlBase_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBase_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBase_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlBase_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBase_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1111, 0)
        Me._pnlBase_Toolbars_Dock_Area_Right.Name = "_pnlBase_Toolbars_Dock_Area_Right"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlBase_Toolbars_Dock_Area_Right, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlBase_Toolbars_Dock_Area_Right, Nothing)
        Me._pnlBase_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 178)
        '
        '_pnlBase_Toolbars_Dock_Area_Top
        '
        Me._pnlBase_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBase_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBase_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlBase_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBase_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlBase_Toolbars_Dock_Area_Top.Name = "_pnlBase_Toolbars_Dock_Area_Top"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlBase_Toolbars_Dock_Area_Top, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlBase_Toolbars_Dock_Area_Top, Nothing)
        Me._pnlBase_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1111, 0)
        '
        '_pnlBase_Toolbars_Dock_Area_Bottom
        '
        Me._pnlBase_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBase_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBase_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlBase_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBase_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 178)
        Me._pnlBase_Toolbars_Dock_Area_Bottom.Name = "_pnlBase_Toolbars_Dock_Area_Bottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlBase_Toolbars_Dock_Area_Bottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlBase_Toolbars_Dock_Area_Bottom, Nothing)
        Me._pnlBase_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1111, 0)
        '
        'lblSearchParty
        '
        Me.lblSearchParty.BackColor = System.Drawing.Color.Transparent
        Me.lblSearchParty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblSearchParty.Image = My.Resources.Resources.UserGroupDiverseFind_16
        Me.lblSearchParty.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSearchParty.Location = New System.Drawing.Point(100, 1)
        Me.lblSearchParty.Name = "lblSearchParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSearchParty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSearchParty, Nothing)
        Me.lblSearchParty.Size = New System.Drawing.Size(96, 14)
        Me.lblSearchParty.TabIndex = 12
        Me.lblSearchParty.Text = "Search Parties"
        Me.lblSearchParty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucPartyEmploymentSingle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbPartyType)
        Me.Name = "ucPartyEmploymentSingle"
        Me.Size = New System.Drawing.Size(1111, 197)
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPartyType.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase2.ClientArea.ResumeLayout(False)
        Me.pnlBase2.ClientArea.PerformLayout()
        Me.pnlBase2.ResumeLayout(False)
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ClientArea.PerformLayout()
        Me.UltraPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbPartyType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlBase2 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents _pnlBase_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBase_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBase_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBase_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblSearchParty As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CourtDateBox1 As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptdSentenceImposedDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents CourtDateBox2 As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents CourtDateBox3 As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblSupervisor As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployer As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblEmployer As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lblOutcome As System.Windows.Forms.Label
    Friend WithEvents txtGrade As System.Windows.Forms.TextBox
    Friend WithEvents lblGrade As System.Windows.Forms.Label
    Friend WithEvents lblDistrict As System.Windows.Forms.Label
    Friend WithEvents lblSpecEd As System.Windows.Forms.Label
    Friend WithEvents cboDistrict As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents cboSpecEd As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents cboOutcome As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents cboProgramType As FENRIZA.Court.CourtControls.LookupComboBox

End Class
