<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucForeclosureCure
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucForeclosureCure))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlMid1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblLienor = New System.Windows.Forms.Label()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.tbLienorAddress = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.tbPhone = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.splTopMid = New System.Windows.Forms.Splitter()
        Me.ugbCurePartyDetails = New Infragistics.Win.Misc.UltraGroupBox()
        Me.ugbCureParties = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgCureParties = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.btnAddCure = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteCure = New System.Windows.Forms.ToolStripButton()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.ugbCureDates = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlCureDates = New System.Windows.Forms.TableLayoutPanel()
        Me.pdbCurrentSaleDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblCurrentSaleDate = New System.Windows.Forms.Label()
        Me.pdbCureGoodThroughDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblCureGoodThroughDate = New System.Windows.Forms.Label()
        Me.pdbMaxDueDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblMaxDueDate = New System.Windows.Forms.Label()
        Me.pdbMinDueDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblMinDueDate = New System.Windows.Forms.Label()
        Me.pdbIntentToCureDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblIntentToCureDate = New System.Windows.Forms.Label()
        Me.ugbCureComments = New Infragistics.Win.Misc.UltraGroupBox()
        Me.tbComments = New System.Windows.Forms.TextBox()
        Me.splMidBottom = New System.Windows.Forms.Splitter()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.splDatesComments = New System.Windows.Forms.Splitter()
        Me.pnlMid = New System.Windows.Forms.Panel()
        Me.ugbCureStatement = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlCureStatement = New System.Windows.Forms.TableLayoutPanel()
        Me.tbStatementAmount = New System.Windows.Forms.TextBox()
        Me.lblStatementAmount = New System.Windows.Forms.Label()
        Me.tbEstimatedPTFee = New System.Windows.Forms.TextBox()
        Me.lblEstimatedPTFee = New System.Windows.Forms.Label()
        Me.tbCureAmountDue = New System.Windows.Forms.TextBox()
        Me.lblCureAmountDue = New System.Windows.Forms.Label()
        Me.pdbFiguresReceivedDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblFiguresReceivedDate = New System.Windows.Forms.Label()
        Me.pdbFiguresDue = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblFiguresDueFromAttorney = New System.Windows.Forms.Label()
        Me.pdbDateFiguresRequested = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblDateFiguresRequested = New System.Windows.Forms.Label()
        Me.splPartyDetailsStatement = New System.Windows.Forms.Splitter()
        Me.pnlMid1.SuspendLayout()
        CType(Me.ugbCurePartyDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCurePartyDetails.SuspendLayout()
        CType(Me.ugbCureParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCureParties.SuspendLayout()
        CType(Me.fgCureParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        CType(Me.ugbCureDates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCureDates.SuspendLayout()
        Me.pnlCureDates.SuspendLayout()
        CType(Me.ugbCureComments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCureComments.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlMid.SuspendLayout()
        CType(Me.ugbCureStatement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCureStatement.SuspendLayout()
        Me.pnlCureStatement.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMid1
        '
        Me.pnlMid1.AutoScroll = True
        Me.pnlMid1.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMid1.ColumnCount = 2
        Me.pnlMid1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlMid1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlMid1.Controls.Add(Me.cboType, 1, 0)
        Me.pnlMid1.Controls.Add(Me.lblType, 0, 0)
        Me.pnlMid1.Controls.Add(Me.lblLienor, 0, 1)
        Me.pnlMid1.Controls.Add(Me.tbName, 1, 1)
        Me.pnlMid1.Controls.Add(Me.lblAddress, 0, 2)
        Me.pnlMid1.Controls.Add(Me.tbLienorAddress, 1, 2)
        Me.pnlMid1.Controls.Add(Me.lblPhone, 0, 3)
        Me.pnlMid1.Controls.Add(Me.tbPhone, 1, 3)
        Me.pnlMid1.Controls.Add(Me.lblEmail, 0, 4)
        Me.pnlMid1.Controls.Add(Me.tbEmail, 1, 4)
        Me.pnlMid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMid1.Location = New System.Drawing.Point(3, 21)
        Me.pnlMid1.Name = "pnlMid1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlMid1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlMid1, Nothing)
        Me.pnlMid1.RowCount = 5
        Me.pnlMid1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlMid1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlMid1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlMid1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlMid1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlMid1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlMid1.Size = New System.Drawing.Size(426, 203)
        Me.pnlMid1.TabIndex = 1
        '
        'cboType
        '
        Me.cboType.AllowedLookupCodes = ""
        Me.cboType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.cboType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Active
        Me.cboType.FormattingEnabled = True
        Me.cboType.InGrid = False
        Me.cboType.Location = New System.Drawing.Point(54, 3)
        Me.cboType.LookupGroup = "EntityType"
        Me.cboType.MaxWidth = 286
        Me.cboType.Name = "cboType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboType, "EntityType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboType, "CaseCure")
        Me.cboType.ReadOnly = False
        Me.cboType.SelectedCode = ""
        Me.cboType.SelectedItem = Nothing
        Me.cboType.SelectedValue = ""
        Me.cboType.Size = New System.Drawing.Size(286, 21)
        Me.cboType.TabAfterSelection = False
        Me.cboType.TabIndex = 1
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblType.Location = New System.Drawing.Point(3, 7)
        Me.lblType.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblType.Name = "lblType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblType, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblType, Nothing)
        Me.lblType.Size = New System.Drawing.Size(45, 13)
        Me.lblType.TabIndex = 0
        Me.lblType.Text = "Type"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLienor
        '
        Me.lblLienor.AutoSize = True
        Me.lblLienor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLienor.Location = New System.Drawing.Point(3, 34)
        Me.lblLienor.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLienor.Name = "lblLienor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLienor, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLienor, Nothing)
        Me.lblLienor.Size = New System.Drawing.Size(45, 13)
        Me.lblLienor.TabIndex = 2
        Me.lblLienor.Text = "Name"
        Me.lblLienor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbName
        '
        Me.tbName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbName.Enabled = False
        Me.tbName.Location = New System.Drawing.Point(54, 30)
        Me.tbName.Multiline = True
        Me.tbName.Name = "tbName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbName, "DisplayName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbName, "CaseCureParty")
        Me.tbName.Size = New System.Drawing.Size(286, 21)
        Me.tbName.TabIndex = 3
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAddress.Location = New System.Drawing.Point(3, 61)
        Me.lblAddress.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblAddress.Name = "lblAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAddress, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAddress, Nothing)
        Me.lblAddress.Size = New System.Drawing.Size(45, 37)
        Me.lblAddress.TabIndex = 4
        Me.lblAddress.Text = "Address"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbLienorAddress
        '
        Me.tbLienorAddress.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbLienorAddress.Enabled = False
        Me.tbLienorAddress.Location = New System.Drawing.Point(54, 57)
        Me.tbLienorAddress.Multiline = True
        Me.tbLienorAddress.Name = "tbLienorAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbLienorAddress, "CurrentMailingAddressLabelNoName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbLienorAddress, "CaseCureParty")
        Me.tbLienorAddress.Size = New System.Drawing.Size(286, 45)
        Me.tbLienorAddress.TabIndex = 5
        Me.tbLienorAddress.Text = "ADDRESS1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ADDRESS2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CITY, " & _
            "STATE ZIP"
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPhone.Location = New System.Drawing.Point(3, 112)
        Me.lblPhone.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblPhone.Name = "lblPhone"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPhone, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPhone, Nothing)
        Me.lblPhone.Size = New System.Drawing.Size(45, 13)
        Me.lblPhone.TabIndex = 6
        Me.lblPhone.Text = "Phone"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbPhone
        '
        Me.tbPhone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPhone.Enabled = False
        Me.tbPhone.Location = New System.Drawing.Point(54, 108)
        Me.tbPhone.Name = "tbPhone"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbPhone, "DisplayPhone")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbPhone, "CaseCureParty")
        Me.tbPhone.Size = New System.Drawing.Size(286, 20)
        Me.tbPhone.TabIndex = 7
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEmail.Location = New System.Drawing.Point(3, 139)
        Me.lblEmail.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblEmail.Name = "lblEmail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEmail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEmail, Nothing)
        Me.lblEmail.Size = New System.Drawing.Size(45, 57)
        Me.lblEmail.TabIndex = 8
        Me.lblEmail.Text = "Email"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbEmail
        '
        Me.tbEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbEmail.Enabled = False
        Me.tbEmail.Location = New System.Drawing.Point(54, 135)
        Me.tbEmail.Name = "tbEmail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbEmail, "PrimaryEmailAddress")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbEmail, "CaseCureParty")
        Me.tbEmail.Size = New System.Drawing.Size(286, 20)
        Me.tbEmail.TabIndex = 9
        '
        'splTopMid
        '
        Me.splTopMid.BackColor = System.Drawing.Color.AliceBlue
        Me.splTopMid.Dock = System.Windows.Forms.DockStyle.Top
        Me.splTopMid.Location = New System.Drawing.Point(0, 145)
        Me.splTopMid.Name = "splTopMid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splTopMid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splTopMid, Nothing)
        Me.splTopMid.Size = New System.Drawing.Size(936, 3)
        Me.splTopMid.TabIndex = 2
        Me.splTopMid.TabStop = False
        '
        'ugbCurePartyDetails
        '
        Me.ugbCurePartyDetails.Controls.Add(Me.pnlMid1)
        Me.ugbCurePartyDetails.Dock = System.Windows.Forms.DockStyle.Left
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbCurePartyDetails.HeaderAppearance = Appearance1
        Me.ugbCurePartyDetails.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCurePartyDetails.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCurePartyDetails.Location = New System.Drawing.Point(0, 0)
        Me.ugbCurePartyDetails.Name = "ugbCurePartyDetails"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCurePartyDetails, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCurePartyDetails, Nothing)
        Me.ugbCurePartyDetails.Size = New System.Drawing.Size(432, 227)
        Me.ugbCurePartyDetails.TabIndex = 0
        Me.ugbCurePartyDetails.Text = "Cure Party Details"
        Me.ugbCurePartyDetails.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.VisualStudio2005
        '
        'ugbCureParties
        '
        Me.ugbCureParties.Controls.Add(Me.fgCureParties)
        Me.ugbCureParties.Controls.Add(Me.tsMain)
        Me.ugbCureParties.Dock = System.Windows.Forms.DockStyle.Top
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbCureParties.HeaderAppearance = Appearance2
        Me.ugbCureParties.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCureParties.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCureParties.Location = New System.Drawing.Point(0, 0)
        Me.ugbCureParties.Name = "ugbCureParties"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCureParties, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCureParties, Nothing)
        Me.ugbCureParties.Size = New System.Drawing.Size(936, 145)
        Me.ugbCureParties.TabIndex = 0
        Me.ugbCureParties.Text = "Cure Parties"
        Me.ugbCureParties.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.VisualStudio2005
        '
        'fgCureParties
        '
        Me.fgCureParties.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCureParties.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgCureParties.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCureParties.BackColor = System.Drawing.Color.AliceBlue
        Me.fgCureParties.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCureParties.ColumnInfo = resources.GetString("fgCureParties.ColumnInfo")
        Me.fgCureParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCureParties.ExtendLastCol = True
        Me.fgCureParties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCureParties.Location = New System.Drawing.Point(3, 46)
        Me.fgCureParties.Name = "fgCureParties"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCureParties, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCureParties, Nothing)
        Me.fgCureParties.Rows.Count = 1
        Me.fgCureParties.Rows.DefaultSize = 19
        Me.fgCureParties.Rows.MinSize = 20
        Me.fgCureParties.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCureParties.Size = New System.Drawing.Size(930, 96)
        Me.fgCureParties.StyleInfo = resources.GetString("fgCureParties.StyleInfo")
        Me.fgCureParties.TabIndex = 9
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddCure, Me.btnDeleteCure})
        Me.tsMain.Location = New System.Drawing.Point(3, 21)
        Me.tsMain.Name = "tsMain"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsMain, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsMain, Nothing)
        Me.tsMain.Size = New System.Drawing.Size(930, 25)
        Me.tsMain.TabIndex = 8
        Me.tsMain.Text = "ToolStrip1"
        '
        'btnAddCure
        '
        Me.btnAddCure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddCure.Image = My.Resources.Resources.Add_16
        Me.btnAddCure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddCure.Name = "btnAddCure"
        Me.btnAddCure.Size = New System.Drawing.Size(23, 22)
        Me.btnAddCure.Text = "Add Cure Party"
        Me.btnAddCure.ToolTipText = "Add Cure Party"
        '
        'btnDeleteCure
        '
        Me.btnDeleteCure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteCure.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteCure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteCure.Name = "btnDeleteCure"
        Me.btnDeleteCure.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteCure.Text = "Delete Cure Party"
        Me.btnDeleteCure.ToolTipText = "Delete Cure Party"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ugbCureDates
        '
        Me.ugbCureDates.Controls.Add(Me.pnlCureDates)
        Me.ugbCureDates.Dock = System.Windows.Forms.DockStyle.Left
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbCureDates.HeaderAppearance = Appearance3
        Me.ugbCureDates.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCureDates.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCureDates.Location = New System.Drawing.Point(0, 0)
        Me.ugbCureDates.Name = "ugbCureDates"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCureDates, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCureDates, Nothing)
        Me.ugbCureDates.Size = New System.Drawing.Size(432, 357)
        Me.ugbCureDates.TabIndex = 0
        Me.ugbCureDates.Text = "Cure Dates"
        Me.ugbCureDates.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.VisualStudio2005
        '
        'pnlCureDates
        '
        Me.pnlCureDates.AutoScroll = True
        Me.pnlCureDates.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlCureDates.ColumnCount = 2
        Me.pnlCureDates.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlCureDates.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlCureDates.Controls.Add(Me.pdbCurrentSaleDate, 1, 4)
        Me.pnlCureDates.Controls.Add(Me.lblCurrentSaleDate, 0, 4)
        Me.pnlCureDates.Controls.Add(Me.pdbCureGoodThroughDate, 1, 3)
        Me.pnlCureDates.Controls.Add(Me.lblCureGoodThroughDate, 0, 3)
        Me.pnlCureDates.Controls.Add(Me.pdbMaxDueDate, 1, 2)
        Me.pnlCureDates.Controls.Add(Me.lblMaxDueDate, 0, 2)
        Me.pnlCureDates.Controls.Add(Me.pdbMinDueDate, 1, 1)
        Me.pnlCureDates.Controls.Add(Me.lblMinDueDate, 0, 1)
        Me.pnlCureDates.Controls.Add(Me.pdbIntentToCureDate, 1, 0)
        Me.pnlCureDates.Controls.Add(Me.lblIntentToCureDate, 0, 0)
        Me.pnlCureDates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCureDates.Location = New System.Drawing.Point(3, 21)
        Me.pnlCureDates.Name = "pnlCureDates"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCureDates, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCureDates, Nothing)
        Me.pnlCureDates.RowCount = 5
        Me.pnlCureDates.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureDates.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureDates.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureDates.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureDates.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureDates.Size = New System.Drawing.Size(426, 333)
        Me.pnlCureDates.TabIndex = 0
        '
        'pdbCurrentSaleDate
        '
        Me.pdbCurrentSaleDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbCurrentSaleDate.Enabled = False
        Me.pdbCurrentSaleDate.IsInFrmScanBatch = False
        Me.pdbCurrentSaleDate.Location = New System.Drawing.Point(136, 111)
        Me.pdbCurrentSaleDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbCurrentSaleDate.MinDate = New Date(CType(0, Long))
        Me.pdbCurrentSaleDate.Name = "pdbCurrentSaleDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbCurrentSaleDate, "CurrentSaleDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbCurrentSaleDate, "CaseCure")
        Me.pdbCurrentSaleDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbCurrentSaleDate.TabIndex = 40
        Me.pdbCurrentSaleDate.Value = New Date(CType(0, Long))
        '
        'lblCurrentSaleDate
        '
        Me.lblCurrentSaleDate.AutoSize = True
        Me.lblCurrentSaleDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCurrentSaleDate.Location = New System.Drawing.Point(3, 115)
        Me.lblCurrentSaleDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblCurrentSaleDate.Name = "lblCurrentSaleDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCurrentSaleDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCurrentSaleDate, Nothing)
        Me.lblCurrentSaleDate.Size = New System.Drawing.Size(127, 211)
        Me.lblCurrentSaleDate.TabIndex = 39
        Me.lblCurrentSaleDate.Text = "Current Sale Date"
        Me.lblCurrentSaleDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbCureGoodThroughDate
        '
        Me.pdbCureGoodThroughDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbCureGoodThroughDate.IsInFrmScanBatch = False
        Me.pdbCureGoodThroughDate.Location = New System.Drawing.Point(136, 84)
        Me.pdbCureGoodThroughDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbCureGoodThroughDate.MinDate = New Date(CType(0, Long))
        Me.pdbCureGoodThroughDate.Name = "pdbCureGoodThroughDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbCureGoodThroughDate, "CureGoodThroughDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbCureGoodThroughDate, "CaseCure")
        Me.pdbCureGoodThroughDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbCureGoodThroughDate.TabIndex = 38
        Me.pdbCureGoodThroughDate.Value = New Date(CType(0, Long))
        '
        'lblCureGoodThroughDate
        '
        Me.lblCureGoodThroughDate.AutoSize = True
        Me.lblCureGoodThroughDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCureGoodThroughDate.Location = New System.Drawing.Point(3, 88)
        Me.lblCureGoodThroughDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblCureGoodThroughDate.Name = "lblCureGoodThroughDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCureGoodThroughDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCureGoodThroughDate, Nothing)
        Me.lblCureGoodThroughDate.Size = New System.Drawing.Size(127, 13)
        Me.lblCureGoodThroughDate.TabIndex = 37
        Me.lblCureGoodThroughDate.Text = "Cure Good Through Date"
        Me.lblCureGoodThroughDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbMaxDueDate
        '
        Me.pdbMaxDueDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbMaxDueDate.Enabled = False
        Me.pdbMaxDueDate.IsInFrmScanBatch = False
        Me.pdbMaxDueDate.Location = New System.Drawing.Point(136, 57)
        Me.pdbMaxDueDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbMaxDueDate.MinDate = New Date(CType(0, Long))
        Me.pdbMaxDueDate.Name = "pdbMaxDueDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbMaxDueDate, "MaxDueDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbMaxDueDate, "CaseCure")
        Me.pdbMaxDueDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbMaxDueDate.TabIndex = 36
        Me.pdbMaxDueDate.Value = New Date(CType(0, Long))
        '
        'lblMaxDueDate
        '
        Me.lblMaxDueDate.AutoSize = True
        Me.lblMaxDueDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMaxDueDate.Location = New System.Drawing.Point(3, 61)
        Me.lblMaxDueDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblMaxDueDate.Name = "lblMaxDueDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMaxDueDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMaxDueDate, Nothing)
        Me.lblMaxDueDate.Size = New System.Drawing.Size(127, 13)
        Me.lblMaxDueDate.TabIndex = 35
        Me.lblMaxDueDate.Text = "Max Due Date"
        Me.lblMaxDueDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbMinDueDate
        '
        Me.pdbMinDueDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbMinDueDate.Enabled = False
        Me.pdbMinDueDate.IsInFrmScanBatch = False
        Me.pdbMinDueDate.Location = New System.Drawing.Point(136, 30)
        Me.pdbMinDueDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbMinDueDate.MinDate = New Date(CType(0, Long))
        Me.pdbMinDueDate.Name = "pdbMinDueDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbMinDueDate, "MinDueDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbMinDueDate, "CaseCure")
        Me.pdbMinDueDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbMinDueDate.TabIndex = 34
        Me.pdbMinDueDate.Value = New Date(CType(0, Long))
        '
        'lblMinDueDate
        '
        Me.lblMinDueDate.AutoSize = True
        Me.lblMinDueDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMinDueDate.Location = New System.Drawing.Point(3, 34)
        Me.lblMinDueDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblMinDueDate.Name = "lblMinDueDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMinDueDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMinDueDate, Nothing)
        Me.lblMinDueDate.Size = New System.Drawing.Size(127, 13)
        Me.lblMinDueDate.TabIndex = 33
        Me.lblMinDueDate.Text = "Min Due Date"
        Me.lblMinDueDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbIntentToCureDate
        '
        Me.pdbIntentToCureDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbIntentToCureDate.IsInFrmScanBatch = False
        Me.pdbIntentToCureDate.Location = New System.Drawing.Point(136, 3)
        Me.pdbIntentToCureDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbIntentToCureDate.MinDate = New Date(CType(0, Long))
        Me.pdbIntentToCureDate.Name = "pdbIntentToCureDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbIntentToCureDate, "IntentToCureDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbIntentToCureDate, "CaseCure")
        Me.pdbIntentToCureDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbIntentToCureDate.TabIndex = 12
        Me.pdbIntentToCureDate.Value = New Date(CType(0, Long))
        '
        'lblIntentToCureDate
        '
        Me.lblIntentToCureDate.AutoSize = True
        Me.lblIntentToCureDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIntentToCureDate.Location = New System.Drawing.Point(3, 7)
        Me.lblIntentToCureDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblIntentToCureDate.Name = "lblIntentToCureDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblIntentToCureDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblIntentToCureDate, Nothing)
        Me.lblIntentToCureDate.Size = New System.Drawing.Size(127, 13)
        Me.lblIntentToCureDate.TabIndex = 11
        Me.lblIntentToCureDate.Text = "Intent to Cure Date"
        Me.lblIntentToCureDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ugbCureComments
        '
        Me.ugbCureComments.Controls.Add(Me.tbComments)
        Me.ugbCureComments.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Me.ugbCureComments.HeaderAppearance = Appearance4
        Me.ugbCureComments.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCureComments.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCureComments.Location = New System.Drawing.Point(435, 0)
        Me.ugbCureComments.Name = "ugbCureComments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCureComments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCureComments, Nothing)
        Me.ugbCureComments.Size = New System.Drawing.Size(501, 357)
        Me.ugbCureComments.TabIndex = 1
        Me.ugbCureComments.Text = "Comments"
        Me.ugbCureComments.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.VisualStudio2005
        '
        'tbComments
        '
        Me.tbComments.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbComments.Location = New System.Drawing.Point(3, 21)
        Me.tbComments.Multiline = True
        Me.tbComments.Name = "tbComments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbComments, "Comments")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbComments, "CaseCure")
        Me.tbComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbComments.Size = New System.Drawing.Size(495, 333)
        Me.tbComments.TabIndex = 48
        '
        'splMidBottom
        '
        Me.splMidBottom.BackColor = System.Drawing.Color.AliceBlue
        Me.splMidBottom.Dock = System.Windows.Forms.DockStyle.Top
        Me.splMidBottom.Location = New System.Drawing.Point(0, 375)
        Me.splMidBottom.Name = "splMidBottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splMidBottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splMidBottom, Nothing)
        Me.splMidBottom.Size = New System.Drawing.Size(936, 3)
        Me.splMidBottom.TabIndex = 12
        Me.splMidBottom.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.ugbCureComments)
        Me.pnlBottom.Controls.Add(Me.splDatesComments)
        Me.pnlBottom.Controls.Add(Me.ugbCureDates)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 378)
        Me.pnlBottom.Name = "pnlBottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBottom, Nothing)
        Me.pnlBottom.Size = New System.Drawing.Size(936, 357)
        Me.pnlBottom.TabIndex = 2
        '
        'splDatesComments
        '
        Me.splDatesComments.BackColor = System.Drawing.Color.AliceBlue
        Me.splDatesComments.Location = New System.Drawing.Point(432, 0)
        Me.splDatesComments.Name = "splDatesComments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splDatesComments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splDatesComments, Nothing)
        Me.splDatesComments.Size = New System.Drawing.Size(3, 357)
        Me.splDatesComments.TabIndex = 12
        Me.splDatesComments.TabStop = False
        '
        'pnlMid
        '
        Me.pnlMid.Controls.Add(Me.ugbCureStatement)
        Me.pnlMid.Controls.Add(Me.splPartyDetailsStatement)
        Me.pnlMid.Controls.Add(Me.ugbCurePartyDetails)
        Me.pnlMid.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMid.Location = New System.Drawing.Point(0, 148)
        Me.pnlMid.Name = "pnlMid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlMid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlMid, Nothing)
        Me.pnlMid.Size = New System.Drawing.Size(936, 227)
        Me.pnlMid.TabIndex = 1
        '
        'ugbCureStatement
        '
        Me.ugbCureStatement.Controls.Add(Me.pnlCureStatement)
        Me.ugbCureStatement.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Tahoma"
        Me.ugbCureStatement.HeaderAppearance = Appearance5
        Me.ugbCureStatement.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCureStatement.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCureStatement.Location = New System.Drawing.Point(435, 0)
        Me.ugbCureStatement.Name = "ugbCureStatement"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCureStatement, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCureStatement, Nothing)
        Me.ugbCureStatement.Size = New System.Drawing.Size(501, 227)
        Me.ugbCureStatement.TabIndex = 1
        Me.ugbCureStatement.Text = "Cure Statement"
        Me.ugbCureStatement.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.VisualStudio2005
        '
        'pnlCureStatement
        '
        Me.pnlCureStatement.AutoScroll = True
        Me.pnlCureStatement.ColumnCount = 2
        Me.pnlCureStatement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlCureStatement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlCureStatement.Controls.Add(Me.tbStatementAmount, 1, 6)
        Me.pnlCureStatement.Controls.Add(Me.lblStatementAmount, 0, 6)
        Me.pnlCureStatement.Controls.Add(Me.tbEstimatedPTFee, 1, 5)
        Me.pnlCureStatement.Controls.Add(Me.lblEstimatedPTFee, 0, 5)
        Me.pnlCureStatement.Controls.Add(Me.tbCureAmountDue, 1, 4)
        Me.pnlCureStatement.Controls.Add(Me.lblCureAmountDue, 0, 4)
        Me.pnlCureStatement.Controls.Add(Me.pdbFiguresReceivedDate, 1, 2)
        Me.pnlCureStatement.Controls.Add(Me.lblFiguresReceivedDate, 0, 2)
        Me.pnlCureStatement.Controls.Add(Me.pdbFiguresDue, 1, 1)
        Me.pnlCureStatement.Controls.Add(Me.lblFiguresDueFromAttorney, 0, 1)
        Me.pnlCureStatement.Controls.Add(Me.pdbDateFiguresRequested, 1, 0)
        Me.pnlCureStatement.Controls.Add(Me.lblDateFiguresRequested, 0, 0)
        Me.pnlCureStatement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCureStatement.Location = New System.Drawing.Point(3, 21)
        Me.pnlCureStatement.Name = "pnlCureStatement"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCureStatement, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCureStatement, Nothing)
        Me.pnlCureStatement.RowCount = 7
        Me.pnlCureStatement.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureStatement.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureStatement.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureStatement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlCureStatement.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureStatement.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureStatement.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCureStatement.Size = New System.Drawing.Size(495, 203)
        Me.pnlCureStatement.TabIndex = 0
        '
        'tbStatementAmount
        '
        Me.tbStatementAmount.Enabled = False
        Me.tbStatementAmount.Location = New System.Drawing.Point(142, 158)
        Me.tbStatementAmount.Name = "tbStatementAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbStatementAmount, "AmountOnStatement")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbStatementAmount, "CaseCure")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbStatementAmount, Global.Microsoft.VisualBasic.ChrW(67))
        Me.tbStatementAmount.Size = New System.Drawing.Size(180, 20)
        Me.tbStatementAmount.TabIndex = 57
        '
        'lblStatementAmount
        '
        Me.lblStatementAmount.AutoSize = True
        Me.lblStatementAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatementAmount.Location = New System.Drawing.Point(3, 162)
        Me.lblStatementAmount.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblStatementAmount.Name = "lblStatementAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatementAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatementAmount, Nothing)
        Me.lblStatementAmount.Size = New System.Drawing.Size(133, 34)
        Me.lblStatementAmount.TabIndex = 56
        Me.lblStatementAmount.Text = "Total Cure Amount Due"
        Me.lblStatementAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbEstimatedPTFee
        '
        Me.tbEstimatedPTFee.Location = New System.Drawing.Point(142, 131)
        Me.tbEstimatedPTFee.Name = "tbEstimatedPTFee"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbEstimatedPTFee, "EstimatedPTFeeAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbEstimatedPTFee, "CaseCure")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbEstimatedPTFee, Global.Microsoft.VisualBasic.ChrW(67))
        Me.tbEstimatedPTFee.Size = New System.Drawing.Size(180, 20)
        Me.tbEstimatedPTFee.TabIndex = 55
        '
        'lblEstimatedPTFee
        '
        Me.lblEstimatedPTFee.AutoSize = True
        Me.lblEstimatedPTFee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEstimatedPTFee.Location = New System.Drawing.Point(3, 135)
        Me.lblEstimatedPTFee.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblEstimatedPTFee.Name = "lblEstimatedPTFee"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEstimatedPTFee, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEstimatedPTFee, Nothing)
        Me.lblEstimatedPTFee.Size = New System.Drawing.Size(133, 13)
        Me.lblEstimatedPTFee.TabIndex = 54
        Me.lblEstimatedPTFee.Text = "Estimated PT Fee"
        Me.lblEstimatedPTFee.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbCureAmountDue
        '
        Me.tbCureAmountDue.Location = New System.Drawing.Point(142, 104)
        Me.tbCureAmountDue.Name = "tbCureAmountDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbCureAmountDue, "CureAmountDue")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbCureAmountDue, "CaseCure")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbCureAmountDue, Global.Microsoft.VisualBasic.ChrW(67))
        Me.tbCureAmountDue.Size = New System.Drawing.Size(180, 20)
        Me.tbCureAmountDue.TabIndex = 53
        '
        'lblCureAmountDue
        '
        Me.lblCureAmountDue.AutoSize = True
        Me.lblCureAmountDue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCureAmountDue.Location = New System.Drawing.Point(3, 108)
        Me.lblCureAmountDue.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblCureAmountDue.Name = "lblCureAmountDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCureAmountDue, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCureAmountDue, Nothing)
        Me.lblCureAmountDue.Size = New System.Drawing.Size(133, 13)
        Me.lblCureAmountDue.TabIndex = 52
        Me.lblCureAmountDue.Text = "Attorney Cure Amount Due"
        Me.lblCureAmountDue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbFiguresReceivedDate
        '
        Me.pdbFiguresReceivedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbFiguresReceivedDate.IsInFrmScanBatch = False
        Me.pdbFiguresReceivedDate.Location = New System.Drawing.Point(142, 57)
        Me.pdbFiguresReceivedDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbFiguresReceivedDate.MinDate = New Date(CType(0, Long))
        Me.pdbFiguresReceivedDate.Name = "pdbFiguresReceivedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbFiguresReceivedDate, "DateFiguresReceivedFromAttorney")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbFiguresReceivedDate, "CaseCure")
        Me.pdbFiguresReceivedDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbFiguresReceivedDate.TabIndex = 51
        Me.pdbFiguresReceivedDate.Value = New Date(CType(0, Long))
        '
        'lblFiguresReceivedDate
        '
        Me.lblFiguresReceivedDate.AutoSize = True
        Me.lblFiguresReceivedDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFiguresReceivedDate.Location = New System.Drawing.Point(3, 61)
        Me.lblFiguresReceivedDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblFiguresReceivedDate.Name = "lblFiguresReceivedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFiguresReceivedDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFiguresReceivedDate, Nothing)
        Me.lblFiguresReceivedDate.Size = New System.Drawing.Size(133, 13)
        Me.lblFiguresReceivedDate.TabIndex = 50
        Me.lblFiguresReceivedDate.Text = "Figures Received Date"
        Me.lblFiguresReceivedDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbFiguresDue
        '
        Me.pdbFiguresDue.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbFiguresDue.Enabled = False
        Me.pdbFiguresDue.IsInFrmScanBatch = False
        Me.pdbFiguresDue.Location = New System.Drawing.Point(142, 30)
        Me.pdbFiguresDue.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbFiguresDue.MinDate = New Date(CType(0, Long))
        Me.pdbFiguresDue.Name = "pdbFiguresDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbFiguresDue, "FiguresDue")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbFiguresDue, "CaseCure")
        Me.pdbFiguresDue.Size = New System.Drawing.Size(89, 20)
        Me.pdbFiguresDue.TabIndex = 49
        Me.pdbFiguresDue.Value = New Date(CType(0, Long))
        '
        'lblFiguresDueFromAttorney
        '
        Me.lblFiguresDueFromAttorney.AutoSize = True
        Me.lblFiguresDueFromAttorney.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFiguresDueFromAttorney.Location = New System.Drawing.Point(3, 34)
        Me.lblFiguresDueFromAttorney.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblFiguresDueFromAttorney.Name = "lblFiguresDueFromAttorney"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFiguresDueFromAttorney, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFiguresDueFromAttorney, Nothing)
        Me.lblFiguresDueFromAttorney.Size = New System.Drawing.Size(133, 13)
        Me.lblFiguresDueFromAttorney.TabIndex = 23
        Me.lblFiguresDueFromAttorney.Text = "Figures Due From Attorney"
        Me.lblFiguresDueFromAttorney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbDateFiguresRequested
        '
        Me.pdbDateFiguresRequested.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbDateFiguresRequested.Enabled = False
        Me.pdbDateFiguresRequested.IsInFrmScanBatch = False
        Me.pdbDateFiguresRequested.Location = New System.Drawing.Point(142, 3)
        Me.pdbDateFiguresRequested.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbDateFiguresRequested.MinDate = New Date(CType(0, Long))
        Me.pdbDateFiguresRequested.Name = "pdbDateFiguresRequested"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbDateFiguresRequested, "DatePTRequestedFigures")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbDateFiguresRequested, "CaseCure")
        Me.pdbDateFiguresRequested.Size = New System.Drawing.Size(89, 20)
        Me.pdbDateFiguresRequested.TabIndex = 22
        Me.pdbDateFiguresRequested.Value = New Date(CType(0, Long))
        '
        'lblDateFiguresRequested
        '
        Me.lblDateFiguresRequested.AutoSize = True
        Me.lblDateFiguresRequested.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDateFiguresRequested.Location = New System.Drawing.Point(3, 7)
        Me.lblDateFiguresRequested.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblDateFiguresRequested.Name = "lblDateFiguresRequested"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDateFiguresRequested, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDateFiguresRequested, Nothing)
        Me.lblDateFiguresRequested.Size = New System.Drawing.Size(133, 13)
        Me.lblDateFiguresRequested.TabIndex = 21
        Me.lblDateFiguresRequested.Text = "Date Figures Requested"
        Me.lblDateFiguresRequested.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'splPartyDetailsStatement
        '
        Me.splPartyDetailsStatement.Location = New System.Drawing.Point(432, 0)
        Me.splPartyDetailsStatement.Name = "splPartyDetailsStatement"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splPartyDetailsStatement, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splPartyDetailsStatement, Nothing)
        Me.splPartyDetailsStatement.Size = New System.Drawing.Size(3, 227)
        Me.splPartyDetailsStatement.TabIndex = 4
        Me.splPartyDetailsStatement.TabStop = False
        '
        'ucForeclosureCure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.splMidBottom)
        Me.Controls.Add(Me.pnlMid)
        Me.Controls.Add(Me.splTopMid)
        Me.Controls.Add(Me.ugbCureParties)
        Me.Name = "ucForeclosureCure"
        Me.Size = New System.Drawing.Size(936, 735)
        Me.pnlMid1.ResumeLayout(False)
        Me.pnlMid1.PerformLayout()
        CType(Me.ugbCurePartyDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCurePartyDetails.ResumeLayout(False)
        CType(Me.ugbCureParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCureParties.ResumeLayout(False)
        Me.ugbCureParties.PerformLayout()
        CType(Me.fgCureParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.ugbCureDates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCureDates.ResumeLayout(False)
        Me.pnlCureDates.ResumeLayout(False)
        Me.pnlCureDates.PerformLayout()
        CType(Me.ugbCureComments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCureComments.ResumeLayout(False)
        Me.ugbCureComments.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlMid.ResumeLayout(False)
        CType(Me.ugbCureStatement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCureStatement.ResumeLayout(False)
        Me.pnlCureStatement.ResumeLayout(False)
        Me.pnlCureStatement.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMid1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblLienor As System.Windows.Forms.Label
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents splTopMid As System.Windows.Forms.Splitter
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddCure As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteCure As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents tbLienorAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents tbPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents tbEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cboType As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents fgCureParties As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlCureDates As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pdbIntentToCureDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblIntentToCureDate As System.Windows.Forms.Label
    Friend WithEvents splMidBottom As System.Windows.Forms.Splitter
    Friend WithEvents tbComments As System.Windows.Forms.TextBox
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlMid As System.Windows.Forms.Panel
    Friend WithEvents splDatesComments As System.Windows.Forms.Splitter
    Friend WithEvents splPartyDetailsStatement As System.Windows.Forms.Splitter
    Friend WithEvents lblMinDueDate As System.Windows.Forms.Label
    Friend WithEvents pdbMinDueDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbMaxDueDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblMaxDueDate As System.Windows.Forms.Label
    Friend WithEvents pnlCureStatement As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pdbDateFiguresRequested As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblDateFiguresRequested As System.Windows.Forms.Label
    Friend WithEvents lblFiguresDueFromAttorney As System.Windows.Forms.Label
    Friend WithEvents pdbFiguresDue As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblFiguresReceivedDate As System.Windows.Forms.Label
    Friend WithEvents pdbFiguresReceivedDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents tbCureAmountDue As System.Windows.Forms.TextBox
    Friend WithEvents lblCureAmountDue As System.Windows.Forms.Label
    Friend WithEvents lblEstimatedPTFee As System.Windows.Forms.Label
    Friend WithEvents tbEstimatedPTFee As System.Windows.Forms.TextBox
    Friend WithEvents tbStatementAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblStatementAmount As System.Windows.Forms.Label
    Friend WithEvents lblCureGoodThroughDate As System.Windows.Forms.Label
    Friend WithEvents pdbCureGoodThroughDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbCurrentSaleDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblCurrentSaleDate As System.Windows.Forms.Label
    Private WithEvents ugbCurePartyDetails As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCureParties As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCureDates As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCureComments As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCureStatement As Infragistics.Win.Misc.UltraGroupBox
End Class
