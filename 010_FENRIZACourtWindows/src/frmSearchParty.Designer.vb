<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchParty
    Inherits DradaNo.FENRIZAForm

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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchParty))
        Me.cboFirstName = New System.Windows.Forms.ComboBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.ug = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.pnlSearchCriteria = New System.Windows.Forms.Panel()
        Me.cboDOCNumber = New System.Windows.Forms.ComboBox()
        Me.txtDOCNumber = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboInmateID = New System.Windows.Forms.ComboBox()
        Me.txtInmateID = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTotalAmountOutstanding = New System.Windows.Forms.Label()
        Me.cboEmployer = New System.Windows.Forms.ComboBox()
        Me.txtEmployer = New System.Windows.Forms.TextBox()
        Me.lblEmployer = New System.Windows.Forms.Label()
        Me.txtSSN = New System.Windows.Forms.MaskedTextBox()
        Me.btnMergeSelected = New System.Windows.Forms.Button()
        Me.txtBadgeNumber = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkShowAllAddresses = New System.Windows.Forms.CheckBox()
        Me.btnEditParty = New System.Windows.Forms.Button()
        Me.cboRace = New System.Windows.Forms.ComboBox()
        Me.lblRace = New System.Windows.Forms.Label()
        Me.cboUserLogin = New System.Windows.Forms.ComboBox()
        Me.txtUserLogin = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboPartyCode = New System.Windows.Forms.ComboBox()
        Me.txtPartyCode = New System.Windows.Forms.TextBox()
        Me.lblPartyCode = New System.Windows.Forms.Label()
        Me.txtPartyID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pdbDOB = New FENRIZA.GalsaLix.CourtDateBox()
        Me.chkIncludeInactive = New System.Windows.Forms.CheckBox()
        Me.cboPartyTypeCodes = New System.Windows.Forms.ComboBox()
        Me.lblPartyType = New System.Windows.Forms.Label()
        Me.lblDirections = New System.Windows.Forms.Label()
        Me.lblExactMatch = New System.Windows.Forms.Label()
        Me.btnNewParty = New System.Windows.Forms.Button()
        Me.lblDOB = New System.Windows.Forms.Label()
        Me.lblDriversLicenseNumber = New System.Windows.Forms.Label()
        Me.txtDriversLicenseNumber = New System.Windows.Forms.TextBox()
        Me.lblSSN = New System.Windows.Forms.Label()
        Me.cboMiddleName = New System.Windows.Forms.ComboBox()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.lblMiddleName = New System.Windows.Forms.Label()
        Me.cboLastOrBusinessName = New System.Windows.Forms.ComboBox()
        Me.txtLastOrBusinessName = New System.Windows.Forms.TextBox()
        Me.lblLastOrBusinessName = New System.Windows.Forms.Label()
        Me.sstripStatus = New System.Windows.Forms.StatusStrip()
        Me.ttslText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.btnAdd = New System.Windows.Forms.Button()
        CType(Me.ug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearchCriteria.SuspendLayout()
        Me.sstripStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboFirstName
        '
        Me.cboFirstName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFirstName.FormattingEnabled = True
        Me.cboFirstName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboFirstName.Location = New System.Drawing.Point(416, 53)
        Me.cboFirstName.Name = "cboFirstName"
        Me.cboFirstName.Size = New System.Drawing.Size(121, 21)
        Me.cboFirstName.TabIndex = 7
        Me.cboFirstName.TabStop = False
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(117, 54)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(293, 20)
        Me.txtFirstName.TabIndex = 6
        Me.txtFirstName.Tag = "pn."
        '
        'ug
        '
        Me.ug.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.Color.White
        Me.ug.DisplayLayout.Appearance = Appearance1
        Me.ug.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridBand1.ScrollTipField = "PartyID"
        Me.ug.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ug.DisplayLayout.GroupByBox.Hidden = True
        Me.ug.DisplayLayout.MaxColScrollRegions = 1
        Me.ug.DisplayLayout.MaxRowScrollRegions = 1
        Me.ug.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ug.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ug.DisplayLayout.Override.AllowMultiCellOperations = CType((Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders Or Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.Cut), Infragistics.Win.UltraWinGrid.AllowMultiCellOperation)
        Me.ug.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ug.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.ug.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ug.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.ug.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ug.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Arial"
        Appearance3.FontData.SizeInPoints = 10.0!
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.ug.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance4.BackColor = System.Drawing.Color.White
        Appearance4.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug.DisplayLayout.Override.RowSelectorAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.ug.DisplayLayout.Override.SelectedRowAppearance = Appearance5
        Me.ug.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ug.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ug.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ug.DisplayLayout.Override.SummaryDisplayArea = CType(0, Infragistics.Win.UltraWinGrid.SummaryDisplayAreas)
        Me.ug.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Show
        Me.ug.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ug.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ug.Location = New System.Drawing.Point(0, 237)
        Me.ug.Name = "ug"
        Me.ug.Size = New System.Drawing.Size(771, 278)
        Me.ug.TabIndex = 26
        Me.ug.TabStop = False
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Location = New System.Drawing.Point(693, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 36)
        Me.btnSearch.TabIndex = 26
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.Location = New System.Drawing.Point(12, 57)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(57, 13)
        Me.lblFirstName.TabIndex = 6
        Me.lblFirstName.Text = "&First Name"
        '
        'pnlSearchCriteria
        '
        Me.pnlSearchCriteria.Controls.Add(Me.btnAdd)
        Me.pnlSearchCriteria.Controls.Add(Me.cboDOCNumber)
        Me.pnlSearchCriteria.Controls.Add(Me.txtDOCNumber)
        Me.pnlSearchCriteria.Controls.Add(Me.Label5)
        Me.pnlSearchCriteria.Controls.Add(Me.cboInmateID)
        Me.pnlSearchCriteria.Controls.Add(Me.txtInmateID)
        Me.pnlSearchCriteria.Controls.Add(Me.Label4)
        Me.pnlSearchCriteria.Controls.Add(Me.lblTotalAmountOutstanding)
        Me.pnlSearchCriteria.Controls.Add(Me.cboEmployer)
        Me.pnlSearchCriteria.Controls.Add(Me.txtEmployer)
        Me.pnlSearchCriteria.Controls.Add(Me.lblEmployer)
        Me.pnlSearchCriteria.Controls.Add(Me.txtSSN)
        Me.pnlSearchCriteria.Controls.Add(Me.btnMergeSelected)
        Me.pnlSearchCriteria.Controls.Add(Me.txtBadgeNumber)
        Me.pnlSearchCriteria.Controls.Add(Me.Label3)
        Me.pnlSearchCriteria.Controls.Add(Me.chkShowAllAddresses)
        Me.pnlSearchCriteria.Controls.Add(Me.btnEditParty)
        Me.pnlSearchCriteria.Controls.Add(Me.cboRace)
        Me.pnlSearchCriteria.Controls.Add(Me.lblRace)
        Me.pnlSearchCriteria.Controls.Add(Me.cboUserLogin)
        Me.pnlSearchCriteria.Controls.Add(Me.txtUserLogin)
        Me.pnlSearchCriteria.Controls.Add(Me.Label2)
        Me.pnlSearchCriteria.Controls.Add(Me.cboPartyCode)
        Me.pnlSearchCriteria.Controls.Add(Me.txtPartyCode)
        Me.pnlSearchCriteria.Controls.Add(Me.lblPartyCode)
        Me.pnlSearchCriteria.Controls.Add(Me.txtPartyID)
        Me.pnlSearchCriteria.Controls.Add(Me.Label1)
        Me.pnlSearchCriteria.Controls.Add(Me.pdbDOB)
        Me.pnlSearchCriteria.Controls.Add(Me.chkIncludeInactive)
        Me.pnlSearchCriteria.Controls.Add(Me.cboPartyTypeCodes)
        Me.pnlSearchCriteria.Controls.Add(Me.lblPartyType)
        Me.pnlSearchCriteria.Controls.Add(Me.lblDirections)
        Me.pnlSearchCriteria.Controls.Add(Me.lblExactMatch)
        Me.pnlSearchCriteria.Controls.Add(Me.btnNewParty)
        Me.pnlSearchCriteria.Controls.Add(Me.lblDOB)
        Me.pnlSearchCriteria.Controls.Add(Me.lblDriversLicenseNumber)
        Me.pnlSearchCriteria.Controls.Add(Me.txtDriversLicenseNumber)
        Me.pnlSearchCriteria.Controls.Add(Me.lblSSN)
        Me.pnlSearchCriteria.Controls.Add(Me.cboMiddleName)
        Me.pnlSearchCriteria.Controls.Add(Me.txtMiddleName)
        Me.pnlSearchCriteria.Controls.Add(Me.lblMiddleName)
        Me.pnlSearchCriteria.Controls.Add(Me.btnSearch)
        Me.pnlSearchCriteria.Controls.Add(Me.cboFirstName)
        Me.pnlSearchCriteria.Controls.Add(Me.txtFirstName)
        Me.pnlSearchCriteria.Controls.Add(Me.lblFirstName)
        Me.pnlSearchCriteria.Controls.Add(Me.cboLastOrBusinessName)
        Me.pnlSearchCriteria.Controls.Add(Me.txtLastOrBusinessName)
        Me.pnlSearchCriteria.Controls.Add(Me.lblLastOrBusinessName)
        Me.pnlSearchCriteria.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearchCriteria.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearchCriteria.Name = "pnlSearchCriteria"
        Me.pnlSearchCriteria.Size = New System.Drawing.Size(771, 231)
        Me.pnlSearchCriteria.TabIndex = 0
        '
        'cboDOCNumber
        '
        Me.cboDOCNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDOCNumber.FormattingEnabled = True
        Me.cboDOCNumber.ItemHeight = 13
        Me.cboDOCNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboDOCNumber.Location = New System.Drawing.Point(543, 100)
        Me.cboDOCNumber.Name = "cboDOCNumber"
        Me.cboDOCNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboDOCNumber.TabIndex = 59
        Me.cboDOCNumber.TabStop = False
        '
        'txtDOCNumber
        '
        Me.txtDOCNumber.Location = New System.Drawing.Point(416, 101)
        Me.txtDOCNumber.Name = "txtDOCNumber"
        Me.txtDOCNumber.Size = New System.Drawing.Size(121, 20)
        Me.txtDOCNumber.TabIndex = 58
        Me.txtDOCNumber.Tag = "p."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(375, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "DOC#"
        '
        'cboInmateID
        '
        Me.cboInmateID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInmateID.FormattingEnabled = True
        Me.cboInmateID.ItemHeight = 13
        Me.cboInmateID.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboInmateID.Location = New System.Drawing.Point(278, 99)
        Me.cboInmateID.Name = "cboInmateID"
        Me.cboInmateID.Size = New System.Drawing.Size(87, 21)
        Me.cboInmateID.TabIndex = 13
        Me.cboInmateID.TabStop = False
        '
        'txtInmateID
        '
        Me.txtInmateID.Location = New System.Drawing.Point(117, 101)
        Me.txtInmateID.MaxLength = 50
        Me.txtInmateID.Name = "txtInmateID"
        Me.txtInmateID.Size = New System.Drawing.Size(155, 20)
        Me.txtInmateID.TabIndex = 12
        Me.txtInmateID.Tag = "p."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "&Inmate ID"
        '
        'lblTotalAmountOutstanding
        '
        Me.lblTotalAmountOutstanding.AutoSize = True
        Me.lblTotalAmountOutstanding.Location = New System.Drawing.Point(387, 176)
        Me.lblTotalAmountOutstanding.Name = "lblTotalAmountOutstanding"
        Me.lblTotalAmountOutstanding.Size = New System.Drawing.Size(163, 13)
        Me.lblTotalAmountOutstanding.TabIndex = 56
        Me.lblTotalAmountOutstanding.Text = "Total Amount Outstanding: $0.00"
        '
        'cboEmployer
        '
        Me.cboEmployer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployer.FormattingEnabled = True
        Me.cboEmployer.ItemHeight = 13
        Me.cboEmployer.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboEmployer.Location = New System.Drawing.Point(278, 172)
        Me.cboEmployer.Name = "cboEmployer"
        Me.cboEmployer.Size = New System.Drawing.Size(87, 21)
        Me.cboEmployer.TabIndex = 21
        '
        'txtEmployer
        '
        Me.txtEmployer.Location = New System.Drawing.Point(117, 173)
        Me.txtEmployer.Name = "txtEmployer"
        Me.txtEmployer.Size = New System.Drawing.Size(155, 20)
        Me.txtEmployer.TabIndex = 20
        Me.txtEmployer.Tag = "p."
        '
        'lblEmployer
        '
        Me.lblEmployer.AutoSize = True
        Me.lblEmployer.Location = New System.Drawing.Point(12, 176)
        Me.lblEmployer.Name = "lblEmployer"
        Me.lblEmployer.Size = New System.Drawing.Size(50, 13)
        Me.lblEmployer.TabIndex = 53
        Me.lblEmployer.Text = "&Employer"
        '
        'txtSSN
        '
        Me.txtSSN.Location = New System.Drawing.Point(390, 127)
        Me.txtSSN.Mask = "000-00-0000"
        Me.txtSSN.Name = "txtSSN"
        Me.txtSSN.Size = New System.Drawing.Size(100, 20)
        Me.txtSSN.TabIndex = 16
        '
        'btnMergeSelected
        '
        Me.btnMergeSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMergeSelected.Location = New System.Drawing.Point(693, 47)
        Me.btnMergeSelected.Name = "btnMergeSelected"
        Me.btnMergeSelected.Size = New System.Drawing.Size(75, 23)
        Me.btnMergeSelected.TabIndex = 27
        Me.btnMergeSelected.Text = "&Merge Selected"
        Me.btnMergeSelected.UseVisualStyleBackColor = True
        '
        'txtBadgeNumber
        '
        Me.txtBadgeNumber.Location = New System.Drawing.Point(454, 150)
        Me.txtBadgeNumber.MaxLength = 10
        Me.txtBadgeNumber.Name = "txtBadgeNumber"
        Me.txtBadgeNumber.Size = New System.Drawing.Size(71, 20)
        Me.txtBadgeNumber.TabIndex = 19
        Me.txtBadgeNumber.Tag = "p."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(387, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "&Badge #"
        '
        'chkShowAllAddresses
        '
        Me.chkShowAllAddresses.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowAllAddresses.AutoSize = True
        Me.chkShowAllAddresses.Location = New System.Drawing.Point(553, 30)
        Me.chkShowAllAddresses.Name = "chkShowAllAddresses"
        Me.chkShowAllAddresses.Size = New System.Drawing.Size(119, 17)
        Me.chkShowAllAddresses.TabIndex = 25
        Me.chkShowAllAddresses.Text = "Sho&w All Addresses"
        Me.chkShowAllAddresses.UseVisualStyleBackColor = True
        '
        'btnEditParty
        '
        Me.btnEditParty.Location = New System.Drawing.Point(651, 184)
        Me.btnEditParty.Name = "btnEditParty"
        Me.btnEditParty.Size = New System.Drawing.Size(74, 30)
        Me.btnEditParty.TabIndex = 23
        Me.btnEditParty.Text = "&Edit"
        Me.btnEditParty.UseVisualStyleBackColor = True
        '
        'cboRace
        '
        Me.cboRace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRace.FormattingEnabled = True
        Me.cboRace.Location = New System.Drawing.Point(117, 149)
        Me.cboRace.Name = "cboRace"
        Me.cboRace.Size = New System.Drawing.Size(101, 21)
        Me.cboRace.TabIndex = 17
        '
        'lblRace
        '
        Me.lblRace.AutoSize = True
        Me.lblRace.Location = New System.Drawing.Point(12, 152)
        Me.lblRace.Name = "lblRace"
        Me.lblRace.Size = New System.Drawing.Size(33, 13)
        Me.lblRace.TabIndex = 22
        Me.lblRace.Text = "&Race"
        '
        'cboUserLogin
        '
        Me.cboUserLogin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUserLogin.FormattingEnabled = True
        Me.cboUserLogin.ItemHeight = 13
        Me.cboUserLogin.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboUserLogin.Location = New System.Drawing.Point(543, 75)
        Me.cboUserLogin.Name = "cboUserLogin"
        Me.cboUserLogin.Size = New System.Drawing.Size(121, 21)
        Me.cboUserLogin.TabIndex = 11
        Me.cboUserLogin.TabStop = False
        '
        'txtUserLogin
        '
        Me.txtUserLogin.Location = New System.Drawing.Point(416, 76)
        Me.txtUserLogin.Name = "txtUserLogin"
        Me.txtUserLogin.Size = New System.Drawing.Size(121, 20)
        Me.txtUserLogin.TabIndex = 10
        Me.txtUserLogin.Tag = "p."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(377, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Lo&gin"
        '
        'cboPartyCode
        '
        Me.cboPartyCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPartyCode.FormattingEnabled = True
        Me.cboPartyCode.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboPartyCode.Location = New System.Drawing.Point(416, 7)
        Me.cboPartyCode.Name = "cboPartyCode"
        Me.cboPartyCode.Size = New System.Drawing.Size(121, 21)
        Me.cboPartyCode.TabIndex = 3
        Me.cboPartyCode.TabStop = False
        Me.cboPartyCode.Tag = "p."
        '
        'txtPartyCode
        '
        Me.txtPartyCode.Location = New System.Drawing.Point(323, 8)
        Me.txtPartyCode.Name = "txtPartyCode"
        Me.txtPartyCode.Size = New System.Drawing.Size(87, 20)
        Me.txtPartyCode.TabIndex = 2
        Me.txtPartyCode.Tag = "p."
        '
        'lblPartyCode
        '
        Me.lblPartyCode.AutoSize = True
        Me.lblPartyCode.Location = New System.Drawing.Point(258, 11)
        Me.lblPartyCode.Name = "lblPartyCode"
        Me.lblPartyCode.Size = New System.Drawing.Size(59, 13)
        Me.lblPartyCode.TabIndex = 12
        Me.lblPartyCode.Text = "Part&y Code"
        '
        'txtPartyID
        '
        Me.txtPartyID.Location = New System.Drawing.Point(294, 150)
        Me.txtPartyID.MaxLength = 10
        Me.txtPartyID.Name = "txtPartyID"
        Me.txtPartyID.Size = New System.Drawing.Size(71, 20)
        Me.txtPartyID.TabIndex = 18
        Me.txtPartyID.Tag = "p."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(227, 153)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Party &ID"
        '
        'pdbDOB
        '
        Me.pdbDOB.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbDOB.IsInFrmScanBatch = False
        Me.pdbDOB.Location = New System.Drawing.Point(117, 126)
        Me.pdbDOB.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbDOB.MinDate = New Date(CType(0, Long))
        Me.pdbDOB.Name = "pdbDOB"
        Me.pdbDOB.Size = New System.Drawing.Size(89, 21)
        Me.pdbDOB.TabIndex = 14
        '
        'chkIncludeInactive
        '
        Me.chkIncludeInactive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeInactive.AutoSize = True
        Me.chkIncludeInactive.Location = New System.Drawing.Point(553, 9)
        Me.chkIncludeInactive.Name = "chkIncludeInactive"
        Me.chkIncludeInactive.Size = New System.Drawing.Size(137, 17)
        Me.chkIncludeInactive.TabIndex = 24
        Me.chkIncludeInactive.Text = "Include Inacti&ve Parties"
        Me.chkIncludeInactive.UseVisualStyleBackColor = True
        '
        'cboPartyTypeCodes
        '
        Me.cboPartyTypeCodes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPartyTypeCodes.FormattingEnabled = True
        Me.cboPartyTypeCodes.Location = New System.Drawing.Point(117, 8)
        Me.cboPartyTypeCodes.Name = "cboPartyTypeCodes"
        Me.cboPartyTypeCodes.Size = New System.Drawing.Size(135, 21)
        Me.cboPartyTypeCodes.TabIndex = 1
        '
        'lblPartyType
        '
        Me.lblPartyType.AutoSize = True
        Me.lblPartyType.Location = New System.Drawing.Point(12, 11)
        Me.lblPartyType.Name = "lblPartyType"
        Me.lblPartyType.Size = New System.Drawing.Size(58, 13)
        Me.lblPartyType.TabIndex = 1
        Me.lblPartyType.Text = "Party &Type"
        '
        'lblDirections
        '
        Me.lblDirections.AutoSize = True
        Me.lblDirections.Location = New System.Drawing.Point(5, 196)
        Me.lblDirections.Name = "lblDirections"
        Me.lblDirections.Size = New System.Drawing.Size(544, 13)
        Me.lblDirections.TabIndex = 41
        Me.lblDirections.Text = "To select a name, double click the desired row or press enter with the desired row" & _
            " highlighted.  Otherwise, click  ->"
        Me.lblDirections.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblExactMatch
        '
        Me.lblExactMatch.AutoSize = True
        Me.lblExactMatch.Location = New System.Drawing.Point(501, 129)
        Me.lblExactMatch.Name = "lblExactMatch"
        Me.lblExactMatch.Size = New System.Drawing.Size(149, 13)
        Me.lblExactMatch.TabIndex = 40
        Me.lblExactMatch.Text = "< - Exact Match Search Fields"
        '
        'btnNewParty
        '
        Me.btnNewParty.Location = New System.Drawing.Point(559, 191)
        Me.btnNewParty.Name = "btnNewParty"
        Me.btnNewParty.Size = New System.Drawing.Size(75, 23)
        Me.btnNewParty.TabIndex = 22
        Me.btnNewParty.Text = "New &Party"
        Me.btnNewParty.UseVisualStyleBackColor = True
        '
        'lblDOB
        '
        Me.lblDOB.AutoSize = True
        Me.lblDOB.Location = New System.Drawing.Point(12, 129)
        Me.lblDOB.Name = "lblDOB"
        Me.lblDOB.Size = New System.Drawing.Size(30, 13)
        Me.lblDOB.TabIndex = 15
        Me.lblDOB.Text = "D&OB"
        '
        'lblDriversLicenseNumber
        '
        Me.lblDriversLicenseNumber.AutoSize = True
        Me.lblDriversLicenseNumber.Location = New System.Drawing.Point(212, 130)
        Me.lblDriversLicenseNumber.Name = "lblDriversLicenseNumber"
        Me.lblDriversLicenseNumber.Size = New System.Drawing.Size(28, 13)
        Me.lblDriversLicenseNumber.TabIndex = 17
        Me.lblDriversLicenseNumber.Text = "&DL#"
        '
        'txtDriversLicenseNumber
        '
        Me.txtDriversLicenseNumber.Location = New System.Drawing.Point(246, 126)
        Me.txtDriversLicenseNumber.Name = "txtDriversLicenseNumber"
        Me.txtDriversLicenseNumber.Size = New System.Drawing.Size(103, 20)
        Me.txtDriversLicenseNumber.TabIndex = 15
        Me.txtDriversLicenseNumber.Tag = "p."
        '
        'lblSSN
        '
        Me.lblSSN.AutoSize = True
        Me.lblSSN.Location = New System.Drawing.Point(355, 130)
        Me.lblSSN.Name = "lblSSN"
        Me.lblSSN.Size = New System.Drawing.Size(29, 13)
        Me.lblSSN.TabIndex = 19
        Me.lblSSN.Text = "SS&N"
        '
        'cboMiddleName
        '
        Me.cboMiddleName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMiddleName.FormattingEnabled = True
        Me.cboMiddleName.ItemHeight = 13
        Me.cboMiddleName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboMiddleName.Location = New System.Drawing.Point(278, 76)
        Me.cboMiddleName.Name = "cboMiddleName"
        Me.cboMiddleName.Size = New System.Drawing.Size(87, 21)
        Me.cboMiddleName.TabIndex = 9
        Me.cboMiddleName.TabStop = False
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Location = New System.Drawing.Point(117, 77)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(155, 20)
        Me.txtMiddleName.TabIndex = 8
        Me.txtMiddleName.Tag = "pn."
        '
        'lblMiddleName
        '
        Me.lblMiddleName.AutoSize = True
        Me.lblMiddleName.Location = New System.Drawing.Point(12, 80)
        Me.lblMiddleName.Name = "lblMiddleName"
        Me.lblMiddleName.Size = New System.Drawing.Size(69, 13)
        Me.lblMiddleName.TabIndex = 9
        Me.lblMiddleName.Text = "&Middle Name"
        '
        'cboLastOrBusinessName
        '
        Me.cboLastOrBusinessName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLastOrBusinessName.FormattingEnabled = True
        Me.cboLastOrBusinessName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboLastOrBusinessName.Location = New System.Drawing.Point(416, 30)
        Me.cboLastOrBusinessName.Name = "cboLastOrBusinessName"
        Me.cboLastOrBusinessName.Size = New System.Drawing.Size(121, 21)
        Me.cboLastOrBusinessName.TabIndex = 5
        Me.cboLastOrBusinessName.TabStop = False
        '
        'txtLastOrBusinessName
        '
        Me.txtLastOrBusinessName.Location = New System.Drawing.Point(117, 31)
        Me.txtLastOrBusinessName.Name = "txtLastOrBusinessName"
        Me.txtLastOrBusinessName.Size = New System.Drawing.Size(293, 20)
        Me.txtLastOrBusinessName.TabIndex = 4
        Me.txtLastOrBusinessName.Tag = "pn."
        '
        'lblLastOrBusinessName
        '
        Me.lblLastOrBusinessName.AutoSize = True
        Me.lblLastOrBusinessName.Location = New System.Drawing.Point(12, 34)
        Me.lblLastOrBusinessName.Name = "lblLastOrBusinessName"
        Me.lblLastOrBusinessName.Size = New System.Drawing.Size(105, 13)
        Me.lblLastOrBusinessName.TabIndex = 3
        Me.lblLastOrBusinessName.Text = "&Last/Business Name"
        Me.lblLastOrBusinessName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'sstripStatus
        '
        Me.sstripStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ttslText, Me.ToolStripProgressBar1})
        Me.sstripStatus.Location = New System.Drawing.Point(0, 525)
        Me.sstripStatus.Name = "sstripStatus"
        Me.sstripStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.sstripStatus.Size = New System.Drawing.Size(771, 22)
        Me.sstripStatus.TabIndex = 2
        Me.sstripStatus.Text = "Status strip1"
        '
        'ttslText
        '
        Me.ttslText.Name = "ttslText"
        Me.ttslText.Size = New System.Drawing.Size(756, 17)
        Me.ttslText.Spring = True
        Me.ttslText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.MarqueeAnimationSpeed = 0
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ToolStripProgressBar1.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(693, 78)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 36)
        Me.btnAdd.TabIndex = 61
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'frmSearchParty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(771, 547)
        Me.Controls.Add(Me.sstripStatus)
        Me.Controls.Add(Me.ug)
        Me.Controls.Add(Me.pnlSearchCriteria)
        Me.EnterBehavesAsTab = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(736, 528)
        Me.Name = "frmSearchParty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Party"
        CType(Me.ug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearchCriteria.ResumeLayout(False)
        Me.pnlSearchCriteria.PerformLayout()
        Me.sstripStatus.ResumeLayout(False)
        Me.sstripStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboFirstName As System.Windows.Forms.ComboBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents ug As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents pnlSearchCriteria As System.Windows.Forms.Panel
    Friend WithEvents cboLastOrBusinessName As System.Windows.Forms.ComboBox
    Friend WithEvents txtLastOrBusinessName As System.Windows.Forms.TextBox
    Friend WithEvents lblLastOrBusinessName As System.Windows.Forms.Label
    Friend WithEvents cboMiddleName As System.Windows.Forms.ComboBox
    Friend WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents lblMiddleName As System.Windows.Forms.Label
    Private WithEvents lblDOB As System.Windows.Forms.Label
    Private WithEvents lblDriversLicenseNumber As System.Windows.Forms.Label
    Private WithEvents txtDriversLicenseNumber As System.Windows.Forms.TextBox
    Private WithEvents lblSSN As System.Windows.Forms.Label
    Friend WithEvents btnNewParty As System.Windows.Forms.Button
    Private WithEvents lblDirections As System.Windows.Forms.Label
    Private WithEvents lblExactMatch As System.Windows.Forms.Label
    Friend WithEvents lblPartyType As System.Windows.Forms.Label
    Friend WithEvents cboPartyTypeCodes As System.Windows.Forms.ComboBox
    Friend WithEvents chkIncludeInactive As System.Windows.Forms.CheckBox
    Friend WithEvents sstripStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents ttslText As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents txtPartyID As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPartyCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtPartyCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyCode As System.Windows.Forms.Label
    Friend WithEvents cboUserLogin As System.Windows.Forms.ComboBox
    Friend WithEvents txtUserLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboRace As System.Windows.Forms.ComboBox
    Friend WithEvents lblRace As System.Windows.Forms.Label
    Friend WithEvents btnEditParty As System.Windows.Forms.Button
    Friend WithEvents chkShowAllAddresses As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Private WithEvents txtBadgeNumber As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnMergeSelected As System.Windows.Forms.Button
    Friend WithEvents txtSSN As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cboEmployer As System.Windows.Forms.ComboBox
    Friend WithEvents txtEmployer As System.Windows.Forms.TextBox
    Friend WithEvents lblEmployer As System.Windows.Forms.Label
    Friend WithEvents lblTotalAmountOutstanding As System.Windows.Forms.Label
    Private WithEvents txtInmateID As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pdbDOB As GalsaLix.CourtDateBox
    Friend WithEvents cboInmateID As System.Windows.Forms.ComboBox
    Friend WithEvents cboDOCNumber As System.Windows.Forms.ComboBox
    Friend WithEvents txtDOCNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
End Class
