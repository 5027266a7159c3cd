Partial Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewCase))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Tab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ugbDefendants = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgDefendants = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ugbPlaintiffs = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblAddPreviousDEF = New System.Windows.Forms.Label()
        Me.fgParties = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.lblImportMailList = New System.Windows.Forms.Label()
        Me.ugbStep1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlCivil = New System.Windows.Forms.Panel()
        Me.pnlAppeal_Civil = New System.Windows.Forms.Panel()
        Me.lblLowerTrib_Civil = New System.Windows.Forms.Label()
        Me.txtLowerTrib_Civil = New System.Windows.Forms.TextBox()
        Me.txtClaimAmount = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit()
        Me.lblNumberPages = New System.Windows.Forms.Label()
        Me.txtNumberPages = New System.Windows.Forms.TextBox()
        Me.lblNumberSummons = New System.Windows.Forms.Label()
        Me.txtNumberSummons = New System.Windows.Forms.TextBox()
        Me.lblNumberDefendants = New System.Windows.Forms.Label()
        Me.txtNumberDefendants = New System.Windows.Forms.TextBox()
        Me.lblClaimAmount = New System.Windows.Forms.Label()
        Me.chkJury = New System.Windows.Forms.CheckBox()
        Me.chkContested = New System.Windows.Forms.CheckBox()
        Me.pnlCriminal = New System.Windows.Forms.Panel()
        Me.pnlAppeal_Criminal = New System.Windows.Forms.Panel()
        Me.lblLowerTribunal_Criminal = New System.Windows.Forms.Label()
        Me.txtLowerTribunal_Criminal = New System.Windows.Forms.TextBox()
        Me.txtBookingNumber = New System.Windows.Forms.TextBox()
        Me.lblAgency = New System.Windows.Forms.Label()
        Me.lblBookingNumber = New System.Windows.Forms.Label()
        Me.pittJurisdiction = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.pitlAgency = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.pittCustodyLocation = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.pittAgency = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.pitlCustodyLocation = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.pitlJurisdictionDescription = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.lblJurisdiction = New System.Windows.Forms.Label()
        Me.lblCustodyLocation = New System.Windows.Forms.Label()
        Me.pnlCourtType = New System.Windows.Forms.Panel()
        Me.pittCaseType = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.pnlChildCaseSelectionOptions = New System.Windows.Forms.Panel()
        Me.btnSelectEvents = New System.Windows.Forms.Button()
        Me.btnSelectDockets = New System.Windows.Forms.Button()
        Me.btnSelectParties = New System.Windows.Forms.Button()
        Me.chkDirectFile = New System.Windows.Forms.CheckBox()
        Me.ptlCountyBranch = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.cboCountyBranch = New System.Windows.Forms.ComboBox()
        Me.lblCountyBranch = New System.Windows.Forms.Label()
        Me.pitlCaseTypeDescription = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.lblCaseType = New System.Windows.Forms.Label()
        Me.lblCourtType = New System.Windows.Forms.Label()
        Me.pitlCourtTypeDescription = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.pittCourtType = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.pdbCaseOpenDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblClerkFileDate = New System.Windows.Forms.Label()
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ugbForeclosure = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ugbCaseCharges = New Infragistics.Win.Misc.UltraGroupBox()
        Me.picCopyPrevious = New System.Windows.Forms.PictureBox()
        Me.picDeleteCharge = New System.Windows.Forms.PictureBox()
        Me.picDuplicate = New System.Windows.Forms.PictureBox()
        Me.fgCaseCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ugbCaseFees = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraTabPageControlCitation = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ugbCitation = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ugbCaseEvents = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgCaseEvents = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlJudge = New System.Windows.Forms.Panel()
        Me.lblRecusals = New System.Windows.Forms.Label()
        Me.btnAddSpecialEvent = New System.Windows.Forms.Button()
        Me.lblAssignReason = New System.Windows.Forms.Label()
        Me.pitlJudge = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.pittJudge = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.lblJudge = New System.Windows.Forms.Label()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.ugNewCaseInformation = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblWizardPage = New System.Windows.Forms.Label()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ugbCaseDockets = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlCaseDockets = New System.Windows.Forms.Panel()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.chkOpenInTabs = New System.Windows.Forms.CheckBox()
        Me.btnAddCodefendant = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnFinishAdd = New System.Windows.Forms.Button()
        Me.utcNewCase = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.ttpToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblReplaceCodefendantWithThisText = New System.Windows.Forms.Label()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.ugbDefendants, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDefendants.SuspendLayout()
        CType(Me.fgDefendants, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbPlaintiffs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPlaintiffs.SuspendLayout()
        CType(Me.fgParties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbStep1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbStep1.SuspendLayout()
        Me.pnlCivil.SuspendLayout()
        Me.pnlAppeal_Civil.SuspendLayout()
        Me.pnlCriminal.SuspendLayout()
        Me.pnlAppeal_Criminal.SuspendLayout()
        Me.pnlCourtType.SuspendLayout()
        Me.pnlChildCaseSelectionOptions.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        CType(Me.ugbForeclosure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.ugbCaseCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseCharges.SuspendLayout()
        CType(Me.picCopyPrevious, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeleteCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDuplicate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgCaseCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControlCitation.SuspendLayout()
        CType(Me.ugbCitation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.ugbCaseEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseEvents.SuspendLayout()
        CType(Me.fgCaseEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlJudge.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.ugNewCaseInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugNewCaseInformation.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.ugbCaseDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseDockets.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.utcNewCase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcNewCase.SuspendLayout()
        Me.UltraTabSharedControlsPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.ugbDefendants)
        Me.UltraTabPageControl4.Controls.Add(Me.ugbPlaintiffs)
        Me.UltraTabPageControl4.Controls.Add(Me.ugbStep1)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(1040, 443)
        '
        'ugbDefendants
        '
        Me.ugbDefendants.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.AliceBlue
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugbDefendants.Appearance = Appearance1
        Appearance2.BackColor = System.Drawing.Color.AliceBlue
        Appearance2.BackColor2 = System.Drawing.Color.AliceBlue
        Me.ugbDefendants.ContentAreaAppearance = Appearance2
        Me.ugbDefendants.Controls.Add(Me.fgDefendants)
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbDefendants.HeaderAppearance = Appearance3
        Me.ugbDefendants.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbDefendants.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbDefendants.Location = New System.Drawing.Point(0, 445)
        Me.ugbDefendants.Name = "ugbDefendants"
        Me.ugbDefendants.Size = New System.Drawing.Size(723, 109)
        Me.ugbDefendants.TabIndex = 2
        Me.ugbDefendants.Text = "Enter Defendant(s)"
        Me.ugbDefendants.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        Me.ugbDefendants.Visible = False
        '
        'fgDefendants
        '
        Me.fgDefendants.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDefendants.ColumnInfo = resources.GetString("fgDefendants.ColumnInfo")
        Me.fgDefendants.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDefendants.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgDefendants.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgDefendants.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgDefendants.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgDefendants.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgDefendants.Location = New System.Drawing.Point(3, 21)
        Me.fgDefendants.Name = "fgDefendants"
        Me.fgDefendants.Rows.Count = 1
        Me.fgDefendants.Rows.DefaultSize = 19
        Me.fgDefendants.Rows.MinSize = 21
        Me.fgDefendants.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgDefendants.ShowCursor = True
        Me.fgDefendants.Size = New System.Drawing.Size(717, 85)
        Me.fgDefendants.StyleInfo = resources.GetString("fgDefendants.StyleInfo")
        Me.fgDefendants.TabIndex = 0
        '
        'ugbPlaintiffs
        '
        Me.ugbPlaintiffs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance4.BackColor = System.Drawing.Color.AliceBlue
        Appearance4.BackColor2 = System.Drawing.Color.AliceBlue
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugbPlaintiffs.Appearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.AliceBlue
        Appearance5.BackColor2 = System.Drawing.Color.AliceBlue
        Me.ugbPlaintiffs.ContentAreaAppearance = Appearance5
        Me.ugbPlaintiffs.Controls.Add(Me.lblAddPreviousDEF)
        Me.ugbPlaintiffs.Controls.Add(Me.fgParties)
        Me.ugbPlaintiffs.Controls.Add(Me.lblImportMailList)
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Tahoma"
        Me.ugbPlaintiffs.HeaderAppearance = Appearance6
        Me.ugbPlaintiffs.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbPlaintiffs.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbPlaintiffs.Location = New System.Drawing.Point(3, 208)
        Me.ugbPlaintiffs.Name = "ugbPlaintiffs"
        Me.ugbPlaintiffs.Size = New System.Drawing.Size(723, 229)
        Me.ugbPlaintiffs.TabIndex = 1
        Me.ugbPlaintiffs.Text = "Enter Parties"
        Me.ugbPlaintiffs.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        '
        'lblAddPreviousDEF
        '
        Me.lblAddPreviousDEF.AutoSize = True
        Me.lblAddPreviousDEF.BackColor = System.Drawing.Color.Transparent
        Me.lblAddPreviousDEF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAddPreviousDEF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddPreviousDEF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblAddPreviousDEF.Location = New System.Drawing.Point(214, 4)
        Me.lblAddPreviousDEF.Name = "lblAddPreviousDEF"
        Me.lblAddPreviousDEF.Size = New System.Drawing.Size(110, 13)
        Me.lblAddPreviousDEF.TabIndex = 1
        Me.lblAddPreviousDEF.Text = "Add Previous DEF"
        '
        'fgParties
        '
        Me.fgParties.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgParties.ColumnInfo = resources.GetString("fgParties.ColumnInfo")
        Me.fgParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgParties.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgParties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgParties.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgParties.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgParties.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgParties.Location = New System.Drawing.Point(3, 21)
        Me.fgParties.Name = "fgParties"
        Me.fgParties.Rows.Count = 1
        Me.fgParties.Rows.DefaultSize = 19
        Me.fgParties.Rows.MinSize = 21
        Me.fgParties.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgParties.ShowCursor = True
        Me.fgParties.Size = New System.Drawing.Size(717, 205)
        Me.fgParties.StyleInfo = resources.GetString("fgParties.StyleInfo")
        Me.fgParties.TabIndex = 0
        '
        'lblImportMailList
        '
        Me.lblImportMailList.BackColor = System.Drawing.Color.Transparent
        Me.lblImportMailList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblImportMailList.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.UserGroupDiverseFind_16
        Me.lblImportMailList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblImportMailList.Location = New System.Drawing.Point(120, 0)
        Me.lblImportMailList.Name = "lblImportMailList"
        Me.lblImportMailList.Size = New System.Drawing.Size(100, 23)
        Me.lblImportMailList.TabIndex = 2
        Me.lblImportMailList.Text = "Import Mail List"
        Me.lblImportMailList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ugbStep1
        '
        Me.ugbStep1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance7.BackColor = System.Drawing.Color.AliceBlue
        Appearance7.BackColor2 = System.Drawing.Color.AliceBlue
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugbStep1.Appearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.AliceBlue
        Appearance8.BackColor2 = System.Drawing.Color.AliceBlue
        Me.ugbStep1.ContentAreaAppearance = Appearance8
        Me.ugbStep1.Controls.Add(Me.pnlCivil)
        Me.ugbStep1.Controls.Add(Me.pnlCriminal)
        Me.ugbStep1.Controls.Add(Me.pnlCourtType)
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance13.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance13.FontData.BoldAsString = "True"
        Appearance13.FontData.Name = "Tahoma"
        Me.ugbStep1.HeaderAppearance = Appearance13
        Me.ugbStep1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbStep1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbStep1.Location = New System.Drawing.Point(3, 3)
        Me.ugbStep1.Name = "ugbStep1"
        Me.ugbStep1.Size = New System.Drawing.Size(723, 199)
        Me.ugbStep1.TabIndex = 0
        Me.ugbStep1.Text = "Select Court Type and Jurisdiction"
        Me.ugbStep1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        '
        'pnlCivil
        '
        Me.pnlCivil.Controls.Add(Me.pnlAppeal_Civil)
        Me.pnlCivil.Controls.Add(Me.txtClaimAmount)
        Me.pnlCivil.Controls.Add(Me.lblNumberPages)
        Me.pnlCivil.Controls.Add(Me.txtNumberPages)
        Me.pnlCivil.Controls.Add(Me.lblNumberSummons)
        Me.pnlCivil.Controls.Add(Me.txtNumberSummons)
        Me.pnlCivil.Controls.Add(Me.lblNumberDefendants)
        Me.pnlCivil.Controls.Add(Me.txtNumberDefendants)
        Me.pnlCivil.Controls.Add(Me.lblClaimAmount)
        Me.pnlCivil.Controls.Add(Me.chkJury)
        Me.pnlCivil.Controls.Add(Me.chkContested)
        Me.pnlCivil.Location = New System.Drawing.Point(313, 98)
        Me.pnlCivil.Name = "pnlCivil"
        Me.pnlCivil.Size = New System.Drawing.Size(389, 100)
        Me.pnlCivil.TabIndex = 2
        Me.pnlCivil.Visible = False
        '
        'pnlAppeal_Civil
        '
        Me.pnlAppeal_Civil.Controls.Add(Me.lblLowerTrib_Civil)
        Me.pnlAppeal_Civil.Controls.Add(Me.txtLowerTrib_Civil)
        Me.pnlAppeal_Civil.Location = New System.Drawing.Point(128, 8)
        Me.pnlAppeal_Civil.Name = "pnlAppeal_Civil"
        Me.pnlAppeal_Civil.Size = New System.Drawing.Size(245, 26)
        Me.pnlAppeal_Civil.TabIndex = 101
        Me.pnlAppeal_Civil.Visible = False
        '
        'lblLowerTrib_Civil
        '
        Me.lblLowerTrib_Civil.AutoSize = True
        Me.lblLowerTrib_Civil.Location = New System.Drawing.Point(6, 10)
        Me.lblLowerTrib_Civil.Name = "lblLowerTrib_Civil"
        Me.lblLowerTrib_Civil.Size = New System.Drawing.Size(114, 13)
        Me.lblLowerTrib_Civil.TabIndex = 98
        Me.lblLowerTrib_Civil.Text = "Lower Tribunal Case#:"
        '
        'txtLowerTrib_Civil
        '
        Me.txtLowerTrib_Civil.Location = New System.Drawing.Point(126, 3)
        Me.txtLowerTrib_Civil.Name = "txtLowerTrib_Civil"
        Me.txtLowerTrib_Civil.Size = New System.Drawing.Size(114, 20)
        Me.txtLowerTrib_Civil.TabIndex = 99
        '
        'txtClaimAmount
        '
        Appearance14.TextHAlignAsString = "Right"
        Me.txtClaimAmount.Appearance = Appearance14
        Me.txtClaimAmount.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Currency
        Me.txtClaimAmount.Location = New System.Drawing.Point(71, 34)
        Me.txtClaimAmount.Name = "txtClaimAmount"
        Me.txtClaimAmount.NullText = "$0.00"
        Me.txtClaimAmount.PromptChar = " "c
        Me.txtClaimAmount.SelectAllBehavior = Infragistics.Win.UltraWinMaskedEdit.MaskSelectAllBehavior.SelectEnteredCharacters
        Me.txtClaimAmount.Size = New System.Drawing.Size(92, 20)
        Me.txtClaimAmount.TabIndex = 79
        Me.txtClaimAmount.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl
        Me.txtClaimAmount.Text = "$0.00"
        '
        'lblNumberPages
        '
        Me.lblNumberPages.AutoSize = True
        Me.lblNumberPages.Location = New System.Drawing.Point(182, 60)
        Me.lblNumberPages.Name = "lblNumberPages"
        Me.lblNumberPages.Size = New System.Drawing.Size(44, 13)
        Me.lblNumberPages.TabIndex = 85
        Me.lblNumberPages.Text = "#Pages"
        '
        'txtNumberPages
        '
        Me.txtNumberPages.Location = New System.Drawing.Point(185, 77)
        Me.txtNumberPages.Name = "txtNumberPages"
        Me.txtNumberPages.Size = New System.Drawing.Size(50, 20)
        Me.txtNumberPages.TabIndex = 84
        '
        'lblNumberSummons
        '
        Me.lblNumberSummons.AutoSize = True
        Me.lblNumberSummons.Location = New System.Drawing.Point(94, 60)
        Me.lblNumberSummons.Name = "lblNumberSummons"
        Me.lblNumberSummons.Size = New System.Drawing.Size(60, 13)
        Me.lblNumberSummons.TabIndex = 83
        Me.lblNumberSummons.Text = "#Summons"
        '
        'txtNumberSummons
        '
        Me.txtNumberSummons.Location = New System.Drawing.Point(97, 77)
        Me.txtNumberSummons.Name = "txtNumberSummons"
        Me.txtNumberSummons.Size = New System.Drawing.Size(50, 20)
        Me.txtNumberSummons.TabIndex = 82
        '
        'lblNumberDefendants
        '
        Me.lblNumberDefendants.AutoSize = True
        Me.lblNumberDefendants.Location = New System.Drawing.Point(6, 60)
        Me.lblNumberDefendants.Name = "lblNumberDefendants"
        Me.lblNumberDefendants.Size = New System.Drawing.Size(69, 13)
        Me.lblNumberDefendants.TabIndex = 81
        Me.lblNumberDefendants.Text = "#Defendants"
        '
        'txtNumberDefendants
        '
        Me.txtNumberDefendants.Location = New System.Drawing.Point(9, 77)
        Me.txtNumberDefendants.Name = "txtNumberDefendants"
        Me.txtNumberDefendants.Size = New System.Drawing.Size(50, 20)
        Me.txtNumberDefendants.TabIndex = 80
        '
        'lblClaimAmount
        '
        Me.lblClaimAmount.AutoSize = True
        Me.lblClaimAmount.Location = New System.Drawing.Point(6, 37)
        Me.lblClaimAmount.Name = "lblClaimAmount"
        Me.lblClaimAmount.Size = New System.Drawing.Size(53, 13)
        Me.lblClaimAmount.TabIndex = 78
        Me.lblClaimAmount.Text = "Claim Amt"
        '
        'chkJury
        '
        Me.chkJury.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkJury.Location = New System.Drawing.Point(6, 17)
        Me.chkJury.Name = "chkJury"
        Me.chkJury.Size = New System.Drawing.Size(79, 17)
        Me.chkJury.TabIndex = 77
        Me.chkJury.Text = "Jury"
        Me.chkJury.UseVisualStyleBackColor = True
        '
        'chkContested
        '
        Me.chkContested.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkContested.Location = New System.Drawing.Point(5, 1)
        Me.chkContested.Name = "chkContested"
        Me.chkContested.Size = New System.Drawing.Size(80, 17)
        Me.chkContested.TabIndex = 76
        Me.chkContested.Text = "Contested"
        Me.chkContested.UseVisualStyleBackColor = True
        '
        'pnlCriminal
        '
        Me.pnlCriminal.Controls.Add(Me.pnlAppeal_Criminal)
        Me.pnlCriminal.Controls.Add(Me.txtBookingNumber)
        Me.pnlCriminal.Controls.Add(Me.lblAgency)
        Me.pnlCriminal.Controls.Add(Me.lblBookingNumber)
        Me.pnlCriminal.Controls.Add(Me.pittJurisdiction)
        Me.pnlCriminal.Controls.Add(Me.pitlAgency)
        Me.pnlCriminal.Controls.Add(Me.pittCustodyLocation)
        Me.pnlCriminal.Controls.Add(Me.pittAgency)
        Me.pnlCriminal.Controls.Add(Me.pitlCustodyLocation)
        Me.pnlCriminal.Controls.Add(Me.pitlJurisdictionDescription)
        Me.pnlCriminal.Controls.Add(Me.lblJurisdiction)
        Me.pnlCriminal.Controls.Add(Me.lblCustodyLocation)
        Me.pnlCriminal.Location = New System.Drawing.Point(0, 97)
        Me.pnlCriminal.Name = "pnlCriminal"
        Me.pnlCriminal.Size = New System.Drawing.Size(307, 100)
        Me.pnlCriminal.TabIndex = 1
        Me.pnlCriminal.Visible = False
        '
        'pnlAppeal_Criminal
        '
        Me.pnlAppeal_Criminal.Controls.Add(Me.lblLowerTribunal_Criminal)
        Me.pnlAppeal_Criminal.Controls.Add(Me.txtLowerTribunal_Criminal)
        Me.pnlAppeal_Criminal.Location = New System.Drawing.Point(173, 68)
        Me.pnlAppeal_Criminal.Name = "pnlAppeal_Criminal"
        Me.pnlAppeal_Criminal.Size = New System.Drawing.Size(245, 26)
        Me.pnlAppeal_Criminal.TabIndex = 102
        Me.pnlAppeal_Criminal.Visible = False
        '
        'lblLowerTribunal_Criminal
        '
        Me.lblLowerTribunal_Criminal.AutoSize = True
        Me.lblLowerTribunal_Criminal.Location = New System.Drawing.Point(12, 6)
        Me.lblLowerTribunal_Criminal.Name = "lblLowerTribunal_Criminal"
        Me.lblLowerTribunal_Criminal.Size = New System.Drawing.Size(114, 13)
        Me.lblLowerTribunal_Criminal.TabIndex = 98
        Me.lblLowerTribunal_Criminal.Text = "Lower Tribunal Case#:"
        '
        'txtLowerTribunal_Criminal
        '
        Me.txtLowerTribunal_Criminal.Location = New System.Drawing.Point(128, 3)
        Me.txtLowerTribunal_Criminal.Name = "txtLowerTribunal_Criminal"
        Me.txtLowerTribunal_Criminal.Size = New System.Drawing.Size(114, 20)
        Me.txtLowerTribunal_Criminal.TabIndex = 99
        '
        'txtBookingNumber
        '
        Me.txtBookingNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBookingNumber.Location = New System.Drawing.Point(71, 71)
        Me.txtBookingNumber.Name = "txtBookingNumber"
        Me.txtBookingNumber.Size = New System.Drawing.Size(88, 20)
        Me.txtBookingNumber.TabIndex = 3
        '
        'lblAgency
        '
        Me.lblAgency.AutoSize = True
        Me.lblAgency.Location = New System.Drawing.Point(6, 6)
        Me.lblAgency.Name = "lblAgency"
        Me.lblAgency.Size = New System.Drawing.Size(43, 13)
        Me.lblAgency.TabIndex = 7
        Me.lblAgency.Text = "&Agency"
        '
        'lblBookingNumber
        '
        Me.lblBookingNumber.AutoSize = True
        Me.lblBookingNumber.Location = New System.Drawing.Point(6, 75)
        Me.lblBookingNumber.Name = "lblBookingNumber"
        Me.lblBookingNumber.Size = New System.Drawing.Size(53, 13)
        Me.lblBookingNumber.TabIndex = 16
        Me.lblBookingNumber.Text = "&Booking#"
        '
        'pittJurisdiction
        '
        Me.pittJurisdiction.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pittJurisdiction.FilterLookupWindow = False
        Me.pittJurisdiction.Location = New System.Drawing.Point(71, 25)
        Me.pittJurisdiction.LookupFieldDefault = Nothing
        Me.pittJurisdiction.Name = "pittJurisdiction"
        Me.pittJurisdiction.FENRIZADisplayClassObject = Nothing
        Me.pittJurisdiction.FENRIZAFilter.Field = Nothing
        Me.pittJurisdiction.FENRIZAFilter.Value = Nothing
        Me.pittJurisdiction.FENRIZAForceUpperCase = True
        Me.pittJurisdiction.FENRIZALookupValueField = ""
        Me.pittJurisdiction.FENRIZASelectedObject = Nothing
        Me.pittJurisdiction.FENRIZAValueFieldName = Nothing
        Me.pittJurisdiction.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittJurisdiction.Size = New System.Drawing.Size(88, 20)
        Me.pittJurisdiction.TabIndex = 1
        Me.pittJurisdiction.Value = ""
        '
        'pitlAgency
        '
        Me.pitlAgency.AutoSize = True
        Me.pitlAgency.Location = New System.Drawing.Point(185, 6)
        Me.pitlAgency.Name = "pitlAgency"
        Me.pitlAgency.FENRIZADisplayClassObject = Nothing
        Me.pitlAgency.FENRIZAFilter.Field = Nothing
        Me.pitlAgency.FENRIZAFilter.Value = Nothing
        Me.pitlAgency.FENRIZASelectedObject = Nothing
        Me.pitlAgency.Size = New System.Drawing.Size(99, 13)
        Me.pitlAgency.TabIndex = 9
        Me.pitlAgency.Text = "Agency Description"
        Me.pitlAgency.Value = Nothing
        '
        'pittCustodyLocation
        '
        Me.pittCustodyLocation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pittCustodyLocation.FilterLookupWindow = False
        Me.pittCustodyLocation.Location = New System.Drawing.Point(71, 48)
        Me.pittCustodyLocation.LookupFieldDefault = Nothing
        Me.pittCustodyLocation.Name = "pittCustodyLocation"
        Me.pittCustodyLocation.FENRIZADisplayClassObject = Nothing
        Me.pittCustodyLocation.FENRIZAFilter.Field = Nothing
        Me.pittCustodyLocation.FENRIZAFilter.Value = Nothing
        Me.pittCustodyLocation.FENRIZALookupValueField = ""
        Me.pittCustodyLocation.FENRIZASelectedObject = Nothing
        Me.pittCustodyLocation.FENRIZAValueFieldName = Nothing
        Me.pittCustodyLocation.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittCustodyLocation.Size = New System.Drawing.Size(88, 20)
        Me.pittCustodyLocation.TabIndex = 2
        Me.pittCustodyLocation.Value = ""
        '
        'pittAgency
        '
        Me.pittAgency.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pittAgency.FilterLookupWindow = False
        Me.pittAgency.Location = New System.Drawing.Point(71, 2)
        Me.pittAgency.LookupFieldDefault = Nothing
        Me.pittAgency.Name = "pittAgency"
        Me.pittAgency.FENRIZADisplayClassObject = Nothing
        Me.pittAgency.FENRIZAFilter.Field = Nothing
        Me.pittAgency.FENRIZAFilter.Value = Nothing
        Me.pittAgency.FENRIZALookupValueField = ""
        Me.pittAgency.FENRIZASelectedObject = Nothing
        Me.pittAgency.FENRIZAValueFieldName = Nothing
        Me.pittAgency.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittAgency.Size = New System.Drawing.Size(88, 20)
        Me.pittAgency.TabIndex = 0
        Me.pittAgency.Value = ""
        '
        'pitlCustodyLocation
        '
        Me.pitlCustodyLocation.AutoSize = True
        Me.pitlCustodyLocation.Location = New System.Drawing.Point(185, 52)
        Me.pitlCustodyLocation.Name = "pitlCustodyLocation"
        Me.pitlCustodyLocation.FENRIZADisplayClassObject = Nothing
        Me.pitlCustodyLocation.FENRIZAFilter.Field = Nothing
        Me.pitlCustodyLocation.FENRIZAFilter.Value = Nothing
        Me.pitlCustodyLocation.FENRIZASelectedObject = Nothing
        Me.pitlCustodyLocation.Size = New System.Drawing.Size(101, 13)
        Me.pitlCustodyLocation.TabIndex = 15
        Me.pitlCustodyLocation.Text = "Custody Description"
        Me.pitlCustodyLocation.Value = Nothing
        '
        'pitlJurisdictionDescription
        '
        Me.pitlJurisdictionDescription.AutoSize = True
        Me.pitlJurisdictionDescription.Location = New System.Drawing.Point(185, 29)
        Me.pitlJurisdictionDescription.Name = "pitlJurisdictionDescription"
        Me.pitlJurisdictionDescription.FENRIZADisplayClassObject = Nothing
        Me.pitlJurisdictionDescription.FENRIZAFilter.Field = Nothing
        Me.pitlJurisdictionDescription.FENRIZAFilter.Value = Nothing
        Me.pitlJurisdictionDescription.FENRIZASelectedObject = Nothing
        Me.pitlJurisdictionDescription.Size = New System.Drawing.Size(115, 13)
        Me.pitlJurisdictionDescription.TabIndex = 12
        Me.pitlJurisdictionDescription.Text = "Jurisdiction Description"
        Me.pitlJurisdictionDescription.Value = Nothing
        '
        'lblJurisdiction
        '
        Me.lblJurisdiction.AutoSize = True
        Me.lblJurisdiction.Location = New System.Drawing.Point(6, 29)
        Me.lblJurisdiction.Name = "lblJurisdiction"
        Me.lblJurisdiction.Size = New System.Drawing.Size(59, 13)
        Me.lblJurisdiction.TabIndex = 10
        Me.lblJurisdiction.Text = "&Jurisdiction"
        Me.lblJurisdiction.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCustodyLocation
        '
        Me.lblCustodyLocation.AutoSize = True
        Me.lblCustodyLocation.Location = New System.Drawing.Point(6, 52)
        Me.lblCustodyLocation.Name = "lblCustodyLocation"
        Me.lblCustodyLocation.Size = New System.Drawing.Size(66, 13)
        Me.lblCustodyLocation.TabIndex = 13
        Me.lblCustodyLocation.Text = "Custody &Loc"
        '
        'pnlCourtType
        '
        Me.pnlCourtType.Controls.Add(Me.pittCaseType)
        Me.pnlCourtType.Controls.Add(Me.pnlChildCaseSelectionOptions)
        Me.pnlCourtType.Controls.Add(Me.chkDirectFile)
        Me.pnlCourtType.Controls.Add(Me.ptlCountyBranch)
        Me.pnlCourtType.Controls.Add(Me.cboCountyBranch)
        Me.pnlCourtType.Controls.Add(Me.lblCountyBranch)
        Me.pnlCourtType.Controls.Add(Me.pitlCaseTypeDescription)
        Me.pnlCourtType.Controls.Add(Me.lblCaseType)
        Me.pnlCourtType.Controls.Add(Me.lblCourtType)
        Me.pnlCourtType.Controls.Add(Me.pitlCourtTypeDescription)
        Me.pnlCourtType.Controls.Add(Me.pittCourtType)
        Me.pnlCourtType.Controls.Add(Me.pdbCaseOpenDate)
        Me.pnlCourtType.Controls.Add(Me.lblClerkFileDate)
        Me.pnlCourtType.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCourtType.Location = New System.Drawing.Point(3, 21)
        Me.pnlCourtType.Name = "pnlCourtType"
        Me.pnlCourtType.Size = New System.Drawing.Size(717, 71)
        Me.pnlCourtType.TabIndex = 0
        '
        'pittCaseType
        '
        Me.pittCaseType.FilterLookupWindow = False
        Me.pittCaseType.Location = New System.Drawing.Point(71, 26)
        Me.pittCaseType.LookupFieldDefault = Nothing
        Me.pittCaseType.Name = "pittCaseType"
        Me.pittCaseType.FENRIZADisplayClassObject = Nothing
        Me.pittCaseType.FENRIZAFilter.Field = Nothing
        Me.pittCaseType.FENRIZAFilter.Value = Nothing
        Me.pittCaseType.FENRIZAForceUpperCase = True
        Me.pittCaseType.FENRIZALookupValueField = ""
        Me.pittCaseType.FENRIZASelectedObject = Nothing
        Me.pittCaseType.FENRIZAValueFieldName = Nothing
        Me.pittCaseType.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittCaseType.Size = New System.Drawing.Size(88, 20)
        Me.pittCaseType.TabIndex = 1
        Me.pittCaseType.Value = ""
        '
        'pnlChildCaseSelectionOptions
        '
        Me.pnlChildCaseSelectionOptions.Controls.Add(Me.btnSelectEvents)
        Me.pnlChildCaseSelectionOptions.Controls.Add(Me.btnSelectDockets)
        Me.pnlChildCaseSelectionOptions.Controls.Add(Me.btnSelectParties)
        Me.pnlChildCaseSelectionOptions.Location = New System.Drawing.Point(331, 45)
        Me.pnlChildCaseSelectionOptions.Name = "pnlChildCaseSelectionOptions"
        Me.pnlChildCaseSelectionOptions.Size = New System.Drawing.Size(378, 25)
        Me.pnlChildCaseSelectionOptions.TabIndex = 9
        '
        'btnSelectEvents
        '
        Me.btnSelectEvents.Location = New System.Drawing.Point(260, 1)
        Me.btnSelectEvents.Name = "btnSelectEvents"
        Me.btnSelectEvents.Size = New System.Drawing.Size(113, 23)
        Me.btnSelectEvents.TabIndex = 2
        Me.btnSelectEvents.TabStop = False
        Me.btnSelectEvents.Text = "Select Events"
        Me.ttpToolTip1.SetToolTip(Me.btnSelectEvents, "Select Case Events")
        Me.btnSelectEvents.UseVisualStyleBackColor = True
        '
        'btnSelectDockets
        '
        Me.btnSelectDockets.Location = New System.Drawing.Point(131, 1)
        Me.btnSelectDockets.Name = "btnSelectDockets"
        Me.btnSelectDockets.Size = New System.Drawing.Size(113, 23)
        Me.btnSelectDockets.TabIndex = 1
        Me.btnSelectDockets.TabStop = False
        Me.btnSelectDockets.Text = "Select Dockets"
        Me.ttpToolTip1.SetToolTip(Me.btnSelectDockets, "Select Case Dockets")
        Me.btnSelectDockets.UseVisualStyleBackColor = True
        '
        'btnSelectParties
        '
        Me.btnSelectParties.Location = New System.Drawing.Point(2, 1)
        Me.btnSelectParties.Name = "btnSelectParties"
        Me.btnSelectParties.Size = New System.Drawing.Size(113, 23)
        Me.btnSelectParties.TabIndex = 0
        Me.btnSelectParties.TabStop = False
        Me.btnSelectParties.Text = "Select Parties"
        Me.ttpToolTip1.SetToolTip(Me.btnSelectParties, "Select Case Parties")
        Me.btnSelectParties.UseVisualStyleBackColor = True
        '
        'chkDirectFile
        '
        Me.chkDirectFile.AutoSize = True
        Me.chkDirectFile.Location = New System.Drawing.Point(188, 50)
        Me.chkDirectFile.Name = "chkDirectFile"
        Me.chkDirectFile.Size = New System.Drawing.Size(81, 17)
        Me.chkDirectFile.TabIndex = 5
        Me.chkDirectFile.Text = "Direct Filing"
        Me.chkDirectFile.UseVisualStyleBackColor = True
        '
        'ptlCountyBranch
        '
        Me.ptlCountyBranch.AutoSize = True
        Me.ptlCountyBranch.Location = New System.Drawing.Point(479, 7)
        Me.ptlCountyBranch.Name = "ptlCountyBranch"
        Me.ptlCountyBranch.FENRIZADisplayClassObject = Nothing
        Me.ptlCountyBranch.FENRIZAFilter.Field = Nothing
        Me.ptlCountyBranch.FENRIZAFilter.Value = Nothing
        Me.ptlCountyBranch.FENRIZASelectedObject = Nothing
        Me.ptlCountyBranch.Size = New System.Drawing.Size(85, 13)
        Me.ptlCountyBranch.TabIndex = 8
        Me.ptlCountyBranch.Text = "Branch Location"
        Me.ptlCountyBranch.Value = Nothing
        Me.ptlCountyBranch.Visible = False
        '
        'cboCountyBranch
        '
        Me.cboCountyBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountyBranch.FormattingEnabled = True
        Me.cboCountyBranch.Location = New System.Drawing.Point(421, 3)
        Me.cboCountyBranch.Name = "cboCountyBranch"
        Me.cboCountyBranch.Size = New System.Drawing.Size(52, 21)
        Me.cboCountyBranch.TabIndex = 7
        Me.cboCountyBranch.Visible = False
        '
        'lblCountyBranch
        '
        Me.lblCountyBranch.AutoSize = True
        Me.lblCountyBranch.Location = New System.Drawing.Point(330, 7)
        Me.lblCountyBranch.Name = "lblCountyBranch"
        Me.lblCountyBranch.Size = New System.Drawing.Size(85, 13)
        Me.lblCountyBranch.TabIndex = 6
        Me.lblCountyBranch.Text = "Branch Location"
        Me.lblCountyBranch.Visible = False
        '
        'pitlCaseTypeDescription
        '
        Me.pitlCaseTypeDescription.AutoSize = True
        Me.pitlCaseTypeDescription.Location = New System.Drawing.Point(185, 30)
        Me.pitlCaseTypeDescription.Name = "pitlCaseTypeDescription"
        Me.pitlCaseTypeDescription.FENRIZADisplayClassObject = Nothing
        Me.pitlCaseTypeDescription.FENRIZAFilter.Field = Nothing
        Me.pitlCaseTypeDescription.FENRIZAFilter.Value = Nothing
        Me.pitlCaseTypeDescription.FENRIZASelectedObject = Nothing
        Me.pitlCaseTypeDescription.Size = New System.Drawing.Size(114, 13)
        Me.pitlCaseTypeDescription.TabIndex = 4
        Me.pitlCaseTypeDescription.Text = "Case Type Description"
        Me.pitlCaseTypeDescription.Value = Nothing
        '
        'lblCaseType
        '
        Me.lblCaseType.AutoSize = True
        Me.lblCaseType.Location = New System.Drawing.Point(7, 30)
        Me.lblCaseType.Name = "lblCaseType"
        Me.lblCaseType.Size = New System.Drawing.Size(58, 13)
        Me.lblCaseType.TabIndex = 3
        Me.lblCaseType.Text = "Case T&ype"
        '
        'lblCourtType
        '
        Me.lblCourtType.AutoSize = True
        Me.lblCourtType.Location = New System.Drawing.Point(6, 7)
        Me.lblCourtType.Name = "lblCourtType"
        Me.lblCourtType.Size = New System.Drawing.Size(59, 13)
        Me.lblCourtType.TabIndex = 0
        Me.lblCourtType.Text = "&Court Type"
        '
        'pitlCourtTypeDescription
        '
        Me.pitlCourtTypeDescription.AutoSize = True
        Me.pitlCourtTypeDescription.Location = New System.Drawing.Point(185, 7)
        Me.pitlCourtTypeDescription.Name = "pitlCourtTypeDescription"
        Me.pitlCourtTypeDescription.FENRIZADisplayClassObject = Nothing
        Me.pitlCourtTypeDescription.FENRIZAFilter.Field = Nothing
        Me.pitlCourtTypeDescription.FENRIZAFilter.Value = Nothing
        Me.pitlCourtTypeDescription.FENRIZASelectedObject = Nothing
        Me.pitlCourtTypeDescription.Size = New System.Drawing.Size(115, 13)
        Me.pitlCourtTypeDescription.TabIndex = 3
        Me.pitlCourtTypeDescription.Text = "Court Type Description"
        Me.pitlCourtTypeDescription.Value = Nothing
        '
        'pittCourtType
        '
        Me.pittCourtType.FilterLookupWindow = False
        Me.pittCourtType.Location = New System.Drawing.Point(71, 3)
        Me.pittCourtType.LookupFieldDefault = Nothing
        Me.pittCourtType.Name = "pittCourtType"
        Me.pittCourtType.FENRIZADisplayClassObject = Nothing
        Me.pittCourtType.FENRIZAFilter.Field = Nothing
        Me.pittCourtType.FENRIZAFilter.Value = Nothing
        Me.pittCourtType.FENRIZAForceUpperCase = True
        Me.pittCourtType.FENRIZALookupValueField = ""
        Me.pittCourtType.FENRIZASelectedObject = Nothing
        Me.pittCourtType.FENRIZAValueFieldName = Nothing
        Me.pittCourtType.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittCourtType.Size = New System.Drawing.Size(88, 20)
        Me.pittCourtType.TabIndex = 0
        Me.pittCourtType.Value = ""
        '
        'pdbCaseOpenDate
        '
        Me.pdbCaseOpenDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbCaseOpenDate.IsInFrmScanBatch = False
        Me.pdbCaseOpenDate.Location = New System.Drawing.Point(71, 50)
        Me.pdbCaseOpenDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbCaseOpenDate.MinDate = New Date(CType(0, Long))
        Me.pdbCaseOpenDate.Name = "pdbCaseOpenDate"
        Me.pdbCaseOpenDate.Size = New System.Drawing.Size(88, 20)
        Me.pdbCaseOpenDate.TabIndex = 2
        Me.pdbCaseOpenDate.Value = New Date(CType(0, Long))
        '
        'lblClerkFileDate
        '
        Me.lblClerkFileDate.AutoSize = True
        Me.lblClerkFileDate.Location = New System.Drawing.Point(6, 54)
        Me.lblClerkFileDate.Name = "lblClerkFileDate"
        Me.lblClerkFileDate.Size = New System.Drawing.Size(49, 13)
        Me.lblClerkFileDate.TabIndex = 5
        Me.lblClerkFileDate.Text = "&File Date"
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.ugbForeclosure)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(1040, 443)
        '
        'ugbForeclosure
        '
        Me.ugbForeclosure.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance11.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.FontData.Name = "Tahoma"
        Me.ugbForeclosure.HeaderAppearance = Appearance11
        Me.ugbForeclosure.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbForeclosure.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbForeclosure.Location = New System.Drawing.Point(0, 0)
        Me.ugbForeclosure.Name = "ugbForeclosure"
        Me.ugbForeclosure.Size = New System.Drawing.Size(1040, 443)
        Me.ugbForeclosure.TabIndex = 5
        Me.ugbForeclosure.Text = "Enter Foreclosure Details"
        Me.ugbForeclosure.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.ugbCaseCharges)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(1040, 443)
        '
        'ugbCaseCharges
        '
        Me.ugbCaseCharges.Controls.Add(Me.picCopyPrevious)
        Me.ugbCaseCharges.Controls.Add(Me.picDeleteCharge)
        Me.ugbCaseCharges.Controls.Add(Me.picDuplicate)
        Me.ugbCaseCharges.Controls.Add(Me.fgCaseCharges)
        Me.ugbCaseCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance12.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Tahoma"
        Me.ugbCaseCharges.HeaderAppearance = Appearance12
        Me.ugbCaseCharges.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbCaseCharges.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbCaseCharges.Location = New System.Drawing.Point(0, 4)
        Me.ugbCaseCharges.Name = "ugbCaseCharges"
        Me.ugbCaseCharges.Size = New System.Drawing.Size(1040, 439)
        Me.ugbCaseCharges.TabIndex = 0
        Me.ugbCaseCharges.Text = "Enter Charges"
        Me.ugbCaseCharges.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        '
        'picCopyPrevious
        '
        Me.picCopyPrevious.BackColor = System.Drawing.Color.Transparent
        Me.picCopyPrevious.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopyPrevious.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.AddCharge_16
        Me.picCopyPrevious.Location = New System.Drawing.Point(153, 3)
        Me.picCopyPrevious.Name = "picCopyPrevious"
        Me.picCopyPrevious.Size = New System.Drawing.Size(16, 16)
        Me.picCopyPrevious.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCopyPrevious.TabIndex = 3
        Me.picCopyPrevious.TabStop = False
        Me.ttpToolTip1.SetToolTip(Me.picCopyPrevious, "Delete Charge (Ctrl+D)")
        '
        'picDeleteCharge
        '
        Me.picDeleteCharge.BackColor = System.Drawing.Color.Transparent
        Me.picDeleteCharge.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDeleteCharge.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.DeleteCharge_16
        Me.picDeleteCharge.Location = New System.Drawing.Point(131, 3)
        Me.picDeleteCharge.Name = "picDeleteCharge"
        Me.picDeleteCharge.Size = New System.Drawing.Size(16, 16)
        Me.picDeleteCharge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDeleteCharge.TabIndex = 2
        Me.picDeleteCharge.TabStop = False
        Me.ttpToolTip1.SetToolTip(Me.picDeleteCharge, "Delete Charge (Ctrl+D)")
        '
        'picDuplicate
        '
        Me.picDuplicate.BackColor = System.Drawing.Color.Transparent
        Me.picDuplicate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDuplicate.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.copy_charge16
        Me.picDuplicate.Location = New System.Drawing.Point(109, 3)
        Me.picDuplicate.Name = "picDuplicate"
        Me.picDuplicate.Size = New System.Drawing.Size(16, 16)
        Me.picDuplicate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDuplicate.TabIndex = 1
        Me.picDuplicate.TabStop = False
        Me.ttpToolTip1.SetToolTip(Me.picDuplicate, "Duplicate Charge")
        '
        'fgCaseCharges
        '
        Me.fgCaseCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseCharges.ColumnInfo = resources.GetString("fgCaseCharges.ColumnInfo")
        Me.fgCaseCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseCharges.ExtendLastCol = True
        Me.fgCaseCharges.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgCaseCharges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseCharges.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgCaseCharges.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCaseCharges.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCaseCharges.Location = New System.Drawing.Point(3, 21)
        Me.fgCaseCharges.Name = "fgCaseCharges"
        Me.fgCaseCharges.Rows.Count = 1
        Me.fgCaseCharges.Rows.DefaultSize = 19
        Me.fgCaseCharges.Rows.MinSize = 21
        Me.fgCaseCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgCaseCharges.ShowCursor = True
        Me.fgCaseCharges.Size = New System.Drawing.Size(1034, 415)
        Me.fgCaseCharges.StyleInfo = resources.GetString("fgCaseCharges.StyleInfo")
        Me.fgCaseCharges.TabIndex = 0
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.ugbCaseFees)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(1040, 443)
        '
        'ugbCaseFees
        '
        Me.ugbCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance15.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance15.FontData.BoldAsString = "True"
        Appearance15.FontData.Name = "Tahoma"
        Me.ugbCaseFees.HeaderAppearance = Appearance15
        Me.ugbCaseFees.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbCaseFees.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbCaseFees.Location = New System.Drawing.Point(0, 0)
        Me.ugbCaseFees.Name = "ugbCaseFees"
        Me.ugbCaseFees.Size = New System.Drawing.Size(1040, 443)
        Me.ugbCaseFees.TabIndex = 4
        Me.ugbCaseFees.Text = "Enter Fees"
        Me.ugbCaseFees.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        '
        'UltraTabPageControlCitation
        '
        Me.UltraTabPageControlCitation.Controls.Add(Me.ugbCitation)
        Me.UltraTabPageControlCitation.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControlCitation.Name = "UltraTabPageControlCitation"
        Me.UltraTabPageControlCitation.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.UltraTabPageControlCitation.Size = New System.Drawing.Size(1040, 443)
        '
        'ugbCitation
        '
        Me.ugbCitation.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.FontData.Name = "Tahoma"
        Me.ugbCitation.HeaderAppearance = Appearance9
        Me.ugbCitation.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbCitation.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbCitation.Location = New System.Drawing.Point(0, 4)
        Me.ugbCitation.Name = "ugbCitation"
        Me.ugbCitation.Size = New System.Drawing.Size(1040, 439)
        Me.ugbCitation.TabIndex = 4
        Me.ugbCitation.Text = "Enter Citation"
        Me.ugbCitation.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.ugbCaseEvents)
        Me.UltraTabPageControl2.Controls.Add(Me.pnlHeader)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(1040, 443)
        '
        'ugbCaseEvents
        '
        Me.ugbCaseEvents.Controls.Add(Me.fgCaseEvents)
        Me.ugbCaseEvents.Controls.Add(Me.pnlJudge)
        Me.ugbCaseEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.Name = "Tahoma"
        Me.ugbCaseEvents.HeaderAppearance = Appearance10
        Me.ugbCaseEvents.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbCaseEvents.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbCaseEvents.Location = New System.Drawing.Point(0, 4)
        Me.ugbCaseEvents.Name = "ugbCaseEvents"
        Me.ugbCaseEvents.Size = New System.Drawing.Size(1040, 439)
        Me.ugbCaseEvents.TabIndex = 1
        Me.ugbCaseEvents.Text = "Enter Scheduled Events"
        Me.ugbCaseEvents.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        '
        'fgCaseEvents
        '
        Me.fgCaseEvents.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseEvents.ColumnInfo = resources.GetString("fgCaseEvents.ColumnInfo")
        Me.fgCaseEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseEvents.ExtendLastCol = True
        Me.fgCaseEvents.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgCaseEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseEvents.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgCaseEvents.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCaseEvents.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCaseEvents.Location = New System.Drawing.Point(3, 74)
        Me.fgCaseEvents.Name = "fgCaseEvents"
        Me.fgCaseEvents.Rows.Count = 1
        Me.fgCaseEvents.Rows.DefaultSize = 19
        Me.fgCaseEvents.Rows.MinSize = 21
        Me.fgCaseEvents.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgCaseEvents.ShowCursor = True
        Me.fgCaseEvents.Size = New System.Drawing.Size(1034, 362)
        Me.fgCaseEvents.StyleInfo = resources.GetString("fgCaseEvents.StyleInfo")
        Me.fgCaseEvents.TabIndex = 1
        '
        'pnlJudge
        '
        Me.pnlJudge.Controls.Add(Me.lblRecusals)
        Me.pnlJudge.Controls.Add(Me.btnAddSpecialEvent)
        Me.pnlJudge.Controls.Add(Me.lblAssignReason)
        Me.pnlJudge.Controls.Add(Me.pitlJudge)
        Me.pnlJudge.Controls.Add(Me.pittJudge)
        Me.pnlJudge.Controls.Add(Me.lblJudge)
        Me.pnlJudge.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlJudge.Location = New System.Drawing.Point(3, 21)
        Me.pnlJudge.Name = "pnlJudge"
        Me.pnlJudge.Size = New System.Drawing.Size(1034, 53)
        Me.pnlJudge.TabIndex = 0
        '
        'lblRecusals
        '
        Me.lblRecusals.AutoEllipsis = True
        Me.lblRecusals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecusals.ForeColor = System.Drawing.Color.Red
        Me.lblRecusals.Location = New System.Drawing.Point(443, 32)
        Me.lblRecusals.Name = "lblRecusals"
        Me.lblRecusals.Size = New System.Drawing.Size(427, 13)
        Me.lblRecusals.TabIndex = 13
        Me.lblRecusals.Text = "Recusals:"
        '
        'btnAddSpecialEvent
        '
        Me.btnAddSpecialEvent.Location = New System.Drawing.Point(742, 5)
        Me.btnAddSpecialEvent.Name = "btnAddSpecialEvent"
        Me.btnAddSpecialEvent.Size = New System.Drawing.Size(131, 23)
        Me.btnAddSpecialEvent.TabIndex = 12
        Me.btnAddSpecialEvent.Text = "Add Special Event"
        Me.btnAddSpecialEvent.UseVisualStyleBackColor = True
        '
        'lblAssignReason
        '
        Me.lblAssignReason.AutoSize = True
        Me.lblAssignReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssignReason.ForeColor = System.Drawing.Color.Red
        Me.lblAssignReason.Location = New System.Drawing.Point(443, 9)
        Me.lblAssignReason.Name = "lblAssignReason"
        Me.lblAssignReason.Size = New System.Drawing.Size(62, 13)
        Me.lblAssignReason.TabIndex = 11
        Me.lblAssignReason.Text = "Assigned:"
        '
        'pitlJudge
        '
        Me.pitlJudge.AutoEllipsis = True
        Me.pitlJudge.Location = New System.Drawing.Point(200, 9)
        Me.pitlJudge.Name = "pitlJudge"
        Me.pitlJudge.FENRIZADisplayClassObject = Nothing
        Me.pitlJudge.FENRIZAFilter.Field = Nothing
        Me.pitlJudge.FENRIZAFilter.Value = Nothing
        Me.pitlJudge.FENRIZASelectedObject = Nothing
        Me.pitlJudge.Size = New System.Drawing.Size(237, 13)
        Me.pitlJudge.TabIndex = 10
        Me.pitlJudge.Text = "Judge Name"
        Me.pitlJudge.Value = Nothing
        '
        'pittJudge
        '
        Me.pittJudge.FilterLookupWindow = False
        Me.pittJudge.Location = New System.Drawing.Point(60, 6)
        Me.pittJudge.LookupFieldDefault = Nothing
        Me.pittJudge.Name = "pittJudge"
        Me.pittJudge.FENRIZADisplayClassObject = Nothing
        Me.pittJudge.FENRIZAFilter.Field = Nothing
        Me.pittJudge.FENRIZAFilter.Value = Nothing
        Me.pittJudge.FENRIZALookupValueField = ""
        Me.pittJudge.FENRIZASelectedObject = Nothing
        Me.pittJudge.FENRIZAValueFieldName = Nothing
        Me.pittJudge.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittJudge.Size = New System.Drawing.Size(111, 20)
        Me.pittJudge.TabIndex = 0
        Me.pittJudge.Value = ""
        '
        'lblJudge
        '
        Me.lblJudge.AutoSize = True
        Me.lblJudge.Location = New System.Drawing.Point(18, 9)
        Me.lblJudge.Name = "lblJudge"
        Me.lblJudge.Size = New System.Drawing.Size(36, 13)
        Me.lblJudge.TabIndex = 7
        Me.lblJudge.Text = "Judge"
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.ugNewCaseInformation)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 4)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1040, 0)
        Me.pnlHeader.TabIndex = 3
        Me.pnlHeader.Visible = False
        '
        'ugNewCaseInformation
        '
        Me.ugNewCaseInformation.Controls.Add(Me.lblWizardPage)
        Me.ugNewCaseInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugNewCaseInformation.Location = New System.Drawing.Point(0, 0)
        Me.ugNewCaseInformation.Name = "ugNewCaseInformation"
        Me.ugNewCaseInformation.Size = New System.Drawing.Size(1040, 0)
        Me.ugNewCaseInformation.TabIndex = 1
        Me.ugNewCaseInformation.Text = "New Case Information"
        Me.ugNewCaseInformation.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'lblWizardPage
        '
        Me.lblWizardPage.AutoSize = True
        Me.lblWizardPage.Location = New System.Drawing.Point(12, 27)
        Me.lblWizardPage.Name = "lblWizardPage"
        Me.lblWizardPage.Size = New System.Drawing.Size(39, 13)
        Me.lblWizardPage.TabIndex = 0
        Me.lblWizardPage.Text = "Label2"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.ugbCaseDockets)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(1040, 443)
        '
        'ugbCaseDockets
        '
        Me.ugbCaseDockets.Controls.Add(Me.pnlCaseDockets)
        Me.ugbCaseDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance16.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance16.FontData.BoldAsString = "True"
        Appearance16.FontData.Name = "Tahoma"
        Me.ugbCaseDockets.HeaderAppearance = Appearance16
        Me.ugbCaseDockets.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbCaseDockets.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbCaseDockets.Location = New System.Drawing.Point(0, 4)
        Me.ugbCaseDockets.Name = "ugbCaseDockets"
        Me.ugbCaseDockets.Size = New System.Drawing.Size(1040, 439)
        Me.ugbCaseDockets.TabIndex = 4
        Me.ugbCaseDockets.Text = "Enter Case Dockets"
        Me.ugbCaseDockets.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        '
        'pnlCaseDockets
        '
        Me.pnlCaseDockets.Location = New System.Drawing.Point(61, 64)
        Me.pnlCaseDockets.Name = "pnlCaseDockets"
        Me.pnlCaseDockets.Size = New System.Drawing.Size(570, 294)
        Me.pnlCaseDockets.TabIndex = 0
        Me.pnlCaseDockets.Visible = False
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(12, 7)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 23)
        Me.btnTest.TabIndex = 0
        Me.btnTest.TabStop = False
        Me.btnTest.Text = "test"
        Me.btnTest.UseVisualStyleBackColor = True
        Me.btnTest.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.chkOpenInTabs)
        Me.pnlBottom.Controls.Add(Me.btnAddCodefendant)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnFinish)
        Me.pnlBottom.Controls.Add(Me.btnNext)
        Me.pnlBottom.Controls.Add(Me.btnBack)
        Me.pnlBottom.Controls.Add(Me.btnTest)
        Me.pnlBottom.Controls.Add(Me.btnFinishAdd)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 443)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1040, 36)
        Me.pnlBottom.TabIndex = 1
        '
        'chkOpenInTabs
        '
        Me.chkOpenInTabs.AutoSize = True
        Me.chkOpenInTabs.Checked = True
        Me.chkOpenInTabs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpenInTabs.Location = New System.Drawing.Point(132, 10)
        Me.chkOpenInTabs.Name = "chkOpenInTabs"
        Me.chkOpenInTabs.Size = New System.Drawing.Size(86, 17)
        Me.chkOpenInTabs.TabIndex = 7
        Me.chkOpenInTabs.TabStop = False
        Me.chkOpenInTabs.Text = "&Open in tabs"
        Me.ttpToolTip1.SetToolTip(Me.chkOpenInTabs, "Open Each Case In a New Tab When you finish a Case")
        Me.chkOpenInTabs.UseVisualStyleBackColor = True
        '
        'btnAddCodefendant
        '
        Me.btnAddCodefendant.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddCodefendant.Enabled = False
        Me.btnAddCodefendant.Location = New System.Drawing.Point(771, 6)
        Me.btnAddCodefendant.Name = "btnAddCodefendant"
        Me.btnAddCodefendant.Size = New System.Drawing.Size(101, 23)
        Me.btnAddCodefendant.TabIndex = 6
        Me.btnAddCodefendant.TabStop = False
        Me.btnAddCodefendant.Text = "Add Co&defendant"
        Me.ttpToolTip1.SetToolTip(Me.btnAddCodefendant, "Finish this Case and Add a Codefendant Case")
        Me.btnAddCodefendant.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(690, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnFinish
        '
        Me.btnFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFinish.Location = New System.Drawing.Point(878, 6)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(75, 23)
        Me.btnFinish.TabIndex = 4
        Me.btnFinish.TabStop = False
        Me.btnFinish.Text = "Finis&h"
        Me.ttpToolTip1.SetToolTip(Me.btnFinish, "Finish This Case and Exit")
        Me.btnFinish.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(574, 6)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 3
        Me.btnNext.TabStop = False
        Me.btnNext.Text = "&Next >"
        Me.ttpToolTip1.SetToolTip(Me.btnNext, "Move to the Next Page")
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(493, 6)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 2
        Me.btnBack.TabStop = False
        Me.btnBack.Text = "< Bac&k"
        Me.ttpToolTip1.SetToolTip(Me.btnBack, "Move to the Prior Page")
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnFinishAdd
        '
        Me.btnFinishAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFinishAdd.Location = New System.Drawing.Point(959, 6)
        Me.btnFinishAdd.Name = "btnFinishAdd"
        Me.btnFinishAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnFinishAdd.TabIndex = 5
        Me.btnFinishAdd.TabStop = False
        Me.btnFinishAdd.Text = "Finish/Add New Case"
        Me.btnFinishAdd.UseVisualStyleBackColor = True
        '
        'utcNewCase
        '
        Me.utcNewCase.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcNewCase.Controls.Add(Me.UltraTabPageControl1)
        Me.utcNewCase.Controls.Add(Me.UltraTabPageControl2)
        Me.utcNewCase.Controls.Add(Me.UltraTabPageControl3)
        Me.utcNewCase.Controls.Add(Me.UltraTabPageControl4)
        Me.utcNewCase.Controls.Add(Me.UltraTabPageControlCitation)
        Me.utcNewCase.Controls.Add(Me.UltraTabPageControl5)
        Me.utcNewCase.Controls.Add(Me.UltraTabPageControl6)
        Me.utcNewCase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcNewCase.Location = New System.Drawing.Point(0, 0)
        Me.utcNewCase.Name = "utcNewCase"
        Me.utcNewCase.SharedControls.AddRange(New System.Windows.Forms.Control() {Me.pnlHeader})
        Me.utcNewCase.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcNewCase.Size = New System.Drawing.Size(1040, 443)
        Me.utcNewCase.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Office2003
        Me.utcNewCase.TabIndex = 0
        Tab2.Key = "caseinfo"
        Tab2.TabPage = Me.UltraTabPageControl4
        Tab2.Text = "Case Information"
        Tab3.Key = "foreclosure"
        Tab3.TabPage = Me.UltraTabPageControl6
        Tab3.Text = "Enter Foreclosure Details"
        Tab4.Key = "charges"
        Tab4.TabPage = Me.UltraTabPageControl1
        Tab4.Text = "Enter Charges"
        Tab5.Key = "fees"
        Tab5.TabPage = Me.UltraTabPageControl5
        Tab5.Text = "Filing Fees"
        Tab6.Key = "citations"
        Tab6.TabPage = Me.UltraTabPageControlCitation
        Tab6.Text = "Enter Citation"
        Tab1.Key = "events"
        Tab1.TabPage = Me.UltraTabPageControl2
        Tab1.Text = "Enter Events"
        Tab7.Key = "dockets"
        Tab7.TabPage = Me.UltraTabPageControl3
        Tab7.Text = "Enter Dockets"
        Me.utcNewCase.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {Tab2, Tab3, Tab4, Tab5, Tab6, Tab1, Tab7})
        Me.utcNewCase.TabStop = False
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.pnlHeader)
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(1040, 443)
        '
        'lblReplaceCodefendantWithThisText
        '
        Me.lblReplaceCodefendantWithThisText.AutoSize = True
        Me.lblReplaceCodefendantWithThisText.Location = New System.Drawing.Point(128, 33)
        Me.lblReplaceCodefendantWithThisText.Name = "lblReplaceCodefendantWithThisText"
        Me.lblReplaceCodefendantWithThisText.Size = New System.Drawing.Size(73, 13)
        Me.lblReplaceCodefendantWithThisText.TabIndex = 2
        Me.lblReplaceCodefendantWithThisText.Text = "Co-Defendant"
        Me.lblReplaceCodefendantWithThisText.Visible = False
        '
        'frmNewCase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1040, 479)
        Me.Controls.Add(Me.utcNewCase)
        Me.Controls.Add(Me.lblReplaceCodefendantWithThisText)
        Me.Controls.Add(Me.pnlBottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmNewCase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Case"
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.ugbDefendants, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDefendants.ResumeLayout(False)
        CType(Me.fgDefendants, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbPlaintiffs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPlaintiffs.ResumeLayout(False)
        Me.ugbPlaintiffs.PerformLayout()
        CType(Me.fgParties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbStep1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbStep1.ResumeLayout(False)
        Me.pnlCivil.ResumeLayout(False)
        Me.pnlCivil.PerformLayout()
        Me.pnlAppeal_Civil.ResumeLayout(False)
        Me.pnlAppeal_Civil.PerformLayout()
        Me.pnlCriminal.ResumeLayout(False)
        Me.pnlCriminal.PerformLayout()
        Me.pnlAppeal_Criminal.ResumeLayout(False)
        Me.pnlAppeal_Criminal.PerformLayout()
        Me.pnlCourtType.ResumeLayout(False)
        Me.pnlCourtType.PerformLayout()
        Me.pnlChildCaseSelectionOptions.ResumeLayout(False)
        Me.UltraTabPageControl6.ResumeLayout(False)
        CType(Me.ugbForeclosure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.ugbCaseCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseCharges.ResumeLayout(False)
        Me.ugbCaseCharges.PerformLayout()
        CType(Me.picCopyPrevious, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeleteCharge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDuplicate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgCaseCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControlCitation.ResumeLayout(False)
        CType(Me.ugbCitation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.ugbCaseEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseEvents.ResumeLayout(False)
        CType(Me.fgCaseEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlJudge.ResumeLayout(False)
        Me.pnlJudge.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.ugNewCaseInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugNewCaseInformation.ResumeLayout(False)
        Me.ugNewCaseInformation.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.ugbCaseDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseDockets.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.utcNewCase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcNewCase.ResumeLayout(False)
        Me.UltraTabSharedControlsPage1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
