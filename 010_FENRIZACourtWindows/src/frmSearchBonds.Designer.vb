<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchBonds
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlNoResults = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ugCaseBonds = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlSearchCriteria = New System.Windows.Forms.Panel()
        Me.ugbSearchCriteria = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtReleasedDateRange = New System.Windows.Forms.TextBox()
        Me.txtReleasedDate = New System.Windows.Forms.TextBox()
        Me.txtForfeitDateRange = New System.Windows.Forms.TextBox()
        Me.txtForfeitDate = New System.Windows.Forms.TextBox()
        Me.txtPostDateRange = New System.Windows.Forms.TextBox()
        Me.txtPostDate = New System.Windows.Forms.TextBox()
        Me.dtpReleasedDateRange = New System.Windows.Forms.DateTimePicker()
        Me.dtpForfeitDateRange = New System.Windows.Forms.DateTimePicker()
        Me.dtpReleasedDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpForfeitDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpPostDateRange = New System.Windows.Forms.DateTimePicker()
        Me.dtpPostDate = New System.Windows.Forms.DateTimePicker()
        Me.cboBondStatus = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtBondStatus = New System.Windows.Forms.TextBox()
        Me.cboLastOrBusinessName = New System.Windows.Forms.ComboBox()
        Me.txtLastOrBusinessName = New System.Windows.Forms.TextBox()
        Me.cboDepositorName = New System.Windows.Forms.ComboBox()
        Me.txtDepositorName = New System.Windows.Forms.TextBox()
        Me.cboDefendantName = New System.Windows.Forms.ComboBox()
        Me.txtDefendantName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboBondNumber = New System.Windows.Forms.ComboBox()
        Me.txtBondNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBookingNumber = New System.Windows.Forms.TextBox()
        Me.cboBookingNumber = New System.Windows.Forms.ComboBox()
        Me.lblOR = New System.Windows.Forms.Label()
        Me.ugbPredetermined = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboPredetermined = New System.Windows.Forms.ComboBox()
        Me.pnlBase.SuspendLayout()
        Me.pnlNoResults.SuspendLayout()
        CType(Me.ugCaseBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlSearchCriteria.SuspendLayout()
        CType(Me.ugbSearchCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbSearchCriteria.SuspendLayout()
        CType(Me.ugbPredetermined, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPredetermined.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlNoResults)
        Me.pnlBase.Controls.Add(Me.ugCaseBonds)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Controls.Add(Me.pnlSearchCriteria)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(745, 457)
        Me.pnlBase.TabIndex = 0
        '
        'pnlNoResults
        '
        Me.pnlNoResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlNoResults.Controls.Add(Me.Label14)
        Me.pnlNoResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNoResults.Location = New System.Drawing.Point(0, 229)
        Me.pnlNoResults.Name = "pnlNoResults"
        Me.pnlNoResults.Size = New System.Drawing.Size(745, 188)
        Me.pnlNoResults.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(283, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(141, 29)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "No Results"
        '
        'ugCaseBonds
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugCaseBonds.DisplayLayout.Appearance = Appearance1
        Me.ugCaseBonds.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugCaseBonds.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugCaseBonds.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCaseBonds.DisplayLayout.MaxColScrollRegions = 1
        Me.ugCaseBonds.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugCaseBonds.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugCaseBonds.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCaseBonds.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCaseBonds.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugCaseBonds.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugCaseBonds.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.ugCaseBonds.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugCaseBonds.DisplayLayout.Override.CellPadding = 0
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Arial"
        Appearance3.FontData.SizeInPoints = 10.0!
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlignAsString = "Left"
        Me.ugCaseBonds.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.ugCaseBonds.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugCaseBonds.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance4.BackColor = System.Drawing.Color.White
        Appearance4.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugCaseBonds.DisplayLayout.Override.RowSelectorAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.ugCaseBonds.DisplayLayout.Override.SelectedRowAppearance = Appearance5
        Me.ugCaseBonds.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCaseBonds.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCaseBonds.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugCaseBonds.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugCaseBonds.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugCaseBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugCaseBonds.Location = New System.Drawing.Point(0, 229)
        Me.ugCaseBonds.Name = "ugCaseBonds"
        Me.ugCaseBonds.Size = New System.Drawing.Size(745, 188)
        Me.ugCaseBonds.TabIndex = 2
        Me.ugCaseBonds.Text = "UltraGrid1"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 417)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(745, 40)
        Me.pnlButtons.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.AliceBlue
        Me.btnOK.Location = New System.Drawing.Point(571, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 70
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.AliceBlue
        Me.btnCancel.Location = New System.Drawing.Point(663, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 80
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pnlSearchCriteria
        '
        Me.pnlSearchCriteria.Controls.Add(Me.ugbSearchCriteria)
        Me.pnlSearchCriteria.Controls.Add(Me.lblOR)
        Me.pnlSearchCriteria.Controls.Add(Me.ugbPredetermined)
        Me.pnlSearchCriteria.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearchCriteria.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearchCriteria.Name = "pnlSearchCriteria"
        Me.pnlSearchCriteria.Size = New System.Drawing.Size(745, 229)
        Me.pnlSearchCriteria.TabIndex = 0
        '
        'ugbSearchCriteria
        '
        Me.ugbSearchCriteria.Controls.Add(Me.txtReleasedDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtReleasedDate)
        Me.ugbSearchCriteria.Controls.Add(Me.txtForfeitDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtForfeitDate)
        Me.ugbSearchCriteria.Controls.Add(Me.txtPostDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtPostDate)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpReleasedDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpForfeitDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpReleasedDate)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpForfeitDate)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpPostDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpPostDate)
        Me.ugbSearchCriteria.Controls.Add(Me.cboBondStatus)
        Me.ugbSearchCriteria.Controls.Add(Me.btnSearch)
        Me.ugbSearchCriteria.Controls.Add(Me.txtBondStatus)
        Me.ugbSearchCriteria.Controls.Add(Me.cboLastOrBusinessName)
        Me.ugbSearchCriteria.Controls.Add(Me.txtLastOrBusinessName)
        Me.ugbSearchCriteria.Controls.Add(Me.cboDepositorName)
        Me.ugbSearchCriteria.Controls.Add(Me.txtDepositorName)
        Me.ugbSearchCriteria.Controls.Add(Me.cboDefendantName)
        Me.ugbSearchCriteria.Controls.Add(Me.txtDefendantName)
        Me.ugbSearchCriteria.Controls.Add(Me.Label13)
        Me.ugbSearchCriteria.Controls.Add(Me.Label12)
        Me.ugbSearchCriteria.Controls.Add(Me.Label11)
        Me.ugbSearchCriteria.Controls.Add(Me.Label10)
        Me.ugbSearchCriteria.Controls.Add(Me.Label9)
        Me.ugbSearchCriteria.Controls.Add(Me.Label8)
        Me.ugbSearchCriteria.Controls.Add(Me.Label7)
        Me.ugbSearchCriteria.Controls.Add(Me.Label6)
        Me.ugbSearchCriteria.Controls.Add(Me.Label4)
        Me.ugbSearchCriteria.Controls.Add(Me.Label3)
        Me.ugbSearchCriteria.Controls.Add(Me.cboBondNumber)
        Me.ugbSearchCriteria.Controls.Add(Me.txtBondNumber)
        Me.ugbSearchCriteria.Controls.Add(Me.Label2)
        Me.ugbSearchCriteria.Controls.Add(Me.Label1)
        Me.ugbSearchCriteria.Controls.Add(Me.txtBookingNumber)
        Me.ugbSearchCriteria.Controls.Add(Me.cboBookingNumber)
        Me.ugbSearchCriteria.Location = New System.Drawing.Point(10, 3)
        Me.ugbSearchCriteria.Name = "ugbSearchCriteria"
        Me.ugbSearchCriteria.Size = New System.Drawing.Size(492, 220)
        Me.ugbSearchCriteria.TabIndex = 0
        Me.ugbSearchCriteria.Text = "Search Criteria"
        '
        'txtReleasedDateRange
        '
        Me.txtReleasedDateRange.Location = New System.Drawing.Point(331, 192)
        Me.txtReleasedDateRange.Name = "txtReleasedDateRange"
        Me.txtReleasedDateRange.Size = New System.Drawing.Size(125, 20)
        Me.txtReleasedDateRange.TabIndex = 41
        Me.txtReleasedDateRange.Tag = "cb.|date"
        '
        'txtReleasedDate
        '
        Me.txtReleasedDate.Location = New System.Drawing.Point(87, 192)
        Me.txtReleasedDate.Name = "txtReleasedDate"
        Me.txtReleasedDate.Size = New System.Drawing.Size(125, 20)
        Me.txtReleasedDate.TabIndex = 40
        Me.txtReleasedDate.Tag = "cb.|date"
        '
        'txtForfeitDateRange
        '
        Me.txtForfeitDateRange.Location = New System.Drawing.Point(331, 171)
        Me.txtForfeitDateRange.Name = "txtForfeitDateRange"
        Me.txtForfeitDateRange.Size = New System.Drawing.Size(125, 20)
        Me.txtForfeitDateRange.TabIndex = 36
        Me.txtForfeitDateRange.Tag = "cb.|date"
        '
        'txtForfeitDate
        '
        Me.txtForfeitDate.Location = New System.Drawing.Point(87, 170)
        Me.txtForfeitDate.Name = "txtForfeitDate"
        Me.txtForfeitDate.Size = New System.Drawing.Size(125, 20)
        Me.txtForfeitDate.TabIndex = 35
        Me.txtForfeitDate.Tag = "cb.|date"
        '
        'txtPostDateRange
        '
        Me.txtPostDateRange.Location = New System.Drawing.Point(331, 149)
        Me.txtPostDateRange.Name = "txtPostDateRange"
        Me.txtPostDateRange.Size = New System.Drawing.Size(125, 20)
        Me.txtPostDateRange.TabIndex = 31
        Me.txtPostDateRange.Tag = "cb.|date"
        '
        'txtPostDate
        '
        Me.txtPostDate.Location = New System.Drawing.Point(87, 148)
        Me.txtPostDate.Name = "txtPostDate"
        Me.txtPostDate.Size = New System.Drawing.Size(125, 20)
        Me.txtPostDate.TabIndex = 30
        Me.txtPostDate.Tag = "cb.|date"
        '
        'dtpReleasedDateRange
        '
        Me.dtpReleasedDateRange.CustomFormat = "MM/dd/yyyy"
        Me.dtpReleasedDateRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReleasedDateRange.Location = New System.Drawing.Point(456, 192)
        Me.dtpReleasedDateRange.Name = "dtpReleasedDateRange"
        Me.dtpReleasedDateRange.Size = New System.Drawing.Size(17, 20)
        Me.dtpReleasedDateRange.TabIndex = 169
        Me.dtpReleasedDateRange.Tag = "cb.|date"
        '
        'dtpForfeitDateRange
        '
        Me.dtpForfeitDateRange.CustomFormat = "MM/dd/yyyy"
        Me.dtpForfeitDateRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpForfeitDateRange.Location = New System.Drawing.Point(456, 170)
        Me.dtpForfeitDateRange.Name = "dtpForfeitDateRange"
        Me.dtpForfeitDateRange.Size = New System.Drawing.Size(17, 20)
        Me.dtpForfeitDateRange.TabIndex = 167
        Me.dtpForfeitDateRange.Tag = "cb.|date"
        '
        'dtpReleasedDate
        '
        Me.dtpReleasedDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpReleasedDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReleasedDate.Location = New System.Drawing.Point(212, 192)
        Me.dtpReleasedDate.Name = "dtpReleasedDate"
        Me.dtpReleasedDate.Size = New System.Drawing.Size(17, 20)
        Me.dtpReleasedDate.TabIndex = 168
        Me.dtpReleasedDate.TabStop = False
        Me.dtpReleasedDate.Tag = "cb.|date"
        '
        'dtpForfeitDate
        '
        Me.dtpForfeitDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpForfeitDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpForfeitDate.Location = New System.Drawing.Point(212, 170)
        Me.dtpForfeitDate.Name = "dtpForfeitDate"
        Me.dtpForfeitDate.Size = New System.Drawing.Size(17, 20)
        Me.dtpForfeitDate.TabIndex = 166
        Me.dtpForfeitDate.TabStop = False
        Me.dtpForfeitDate.Tag = "cb.|date"
        '
        'dtpPostDateRange
        '
        Me.dtpPostDateRange.CustomFormat = "MM/dd/yyyy"
        Me.dtpPostDateRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPostDateRange.Location = New System.Drawing.Point(456, 149)
        Me.dtpPostDateRange.Name = "dtpPostDateRange"
        Me.dtpPostDateRange.Size = New System.Drawing.Size(17, 20)
        Me.dtpPostDateRange.TabIndex = 165
        Me.dtpPostDateRange.Tag = "cb.|date"
        '
        'dtpPostDate
        '
        Me.dtpPostDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpPostDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPostDate.Location = New System.Drawing.Point(212, 148)
        Me.dtpPostDate.Name = "dtpPostDate"
        Me.dtpPostDate.Size = New System.Drawing.Size(17, 20)
        Me.dtpPostDate.TabIndex = 164
        Me.dtpPostDate.TabStop = False
        Me.dtpPostDate.Tag = "cb.|date"
        '
        'cboBondStatus
        '
        Me.cboBondStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBondStatus.FormattingEnabled = True
        Me.cboBondStatus.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboBondStatus.Location = New System.Drawing.Point(248, 126)
        Me.cboBondStatus.Name = "cboBondStatus"
        Me.cboBondStatus.Size = New System.Drawing.Size(121, 21)
        Me.cboBondStatus.TabIndex = 26
        Me.cboBondStatus.TabStop = False
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.AliceBlue
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(384, 50)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(91, 52)
        Me.btnSearch.TabIndex = 45
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'txtBondStatus
        '
        Me.txtBondStatus.Location = New System.Drawing.Point(87, 126)
        Me.txtBondStatus.Name = "txtBondStatus"
        Me.txtBondStatus.Size = New System.Drawing.Size(126, 20)
        Me.txtBondStatus.TabIndex = 25
        Me.txtBondStatus.Tag = "cb.|string"
        '
        'cboLastOrBusinessName
        '
        Me.cboLastOrBusinessName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLastOrBusinessName.FormattingEnabled = True
        Me.cboLastOrBusinessName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboLastOrBusinessName.Location = New System.Drawing.Point(248, 104)
        Me.cboLastOrBusinessName.Name = "cboLastOrBusinessName"
        Me.cboLastOrBusinessName.Size = New System.Drawing.Size(121, 21)
        Me.cboLastOrBusinessName.TabIndex = 21
        Me.cboLastOrBusinessName.TabStop = False
        '
        'txtLastOrBusinessName
        '
        Me.txtLastOrBusinessName.Location = New System.Drawing.Point(87, 104)
        Me.txtLastOrBusinessName.Name = "txtLastOrBusinessName"
        Me.txtLastOrBusinessName.Size = New System.Drawing.Size(126, 20)
        Me.txtLastOrBusinessName.TabIndex = 20
        Me.txtLastOrBusinessName.Tag = "ptynm.|string"
        '
        'cboDepositorName
        '
        Me.cboDepositorName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepositorName.FormattingEnabled = True
        Me.cboDepositorName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboDepositorName.Location = New System.Drawing.Point(248, 82)
        Me.cboDepositorName.Name = "cboDepositorName"
        Me.cboDepositorName.Size = New System.Drawing.Size(121, 21)
        Me.cboDepositorName.TabIndex = 16
        Me.cboDepositorName.TabStop = False
        '
        'txtDepositorName
        '
        Me.txtDepositorName.Location = New System.Drawing.Point(87, 82)
        Me.txtDepositorName.Name = "txtDepositorName"
        Me.txtDepositorName.Size = New System.Drawing.Size(126, 20)
        Me.txtDepositorName.TabIndex = 15
        Me.txtDepositorName.Tag = "cb.|string"
        '
        'cboDefendantName
        '
        Me.cboDefendantName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefendantName.FormattingEnabled = True
        Me.cboDefendantName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboDefendantName.Location = New System.Drawing.Point(248, 60)
        Me.cboDefendantName.Name = "cboDefendantName"
        Me.cboDefendantName.Size = New System.Drawing.Size(121, 21)
        Me.cboDefendantName.TabIndex = 11
        Me.cboDefendantName.TabStop = False
        '
        'txtDefendantName
        '
        Me.txtDefendantName.Location = New System.Drawing.Point(87, 60)
        Me.txtDefendantName.Name = "txtDefendantName"
        Me.txtDefendantName.Size = New System.Drawing.Size(126, 20)
        Me.txtDefendantName.TabIndex = 10
        Me.txtDefendantName.Tag = "cb.|string"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 129)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 163
        Me.Label13.Text = "Status"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 107)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 162
        Me.Label12.Text = "Insurer"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 63)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 161
        Me.Label11.Text = "Defendant"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 160
        Me.Label10.Text = "Depositor"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(252, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 159
        Me.Label9.Text = "(optional) TO"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 196)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 156
        Me.Label8.Text = "Release Date"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(252, 174)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 155
        Me.Label7.Text = "(optional) TO"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 152
        Me.Label6.Text = "Forfeit Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(252, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "(optional) TO"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 148
        Me.Label3.Text = "Post Date"
        '
        'cboBondNumber
        '
        Me.cboBondNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBondNumber.FormattingEnabled = True
        Me.cboBondNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboBondNumber.Location = New System.Drawing.Point(248, 38)
        Me.cboBondNumber.Name = "cboBondNumber"
        Me.cboBondNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboBondNumber.TabIndex = 6
        Me.cboBondNumber.TabStop = False
        '
        'txtBondNumber
        '
        Me.txtBondNumber.Location = New System.Drawing.Point(87, 38)
        Me.txtBondNumber.Name = "txtBondNumber"
        Me.txtBondNumber.Size = New System.Drawing.Size(126, 20)
        Me.txtBondNumber.TabIndex = 5
        Me.txtBondNumber.Tag = "cb.|string"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 145
        Me.Label2.Text = "Booking #"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "Bond #"
        '
        'txtBookingNumber
        '
        Me.txtBookingNumber.Location = New System.Drawing.Point(87, 16)
        Me.txtBookingNumber.Name = "txtBookingNumber"
        Me.txtBookingNumber.Size = New System.Drawing.Size(126, 20)
        Me.txtBookingNumber.TabIndex = 1
        Me.txtBookingNumber.Tag = "cb.|string"
        '
        'cboBookingNumber
        '
        Me.cboBookingNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBookingNumber.FormattingEnabled = True
        Me.cboBookingNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboBookingNumber.Location = New System.Drawing.Point(248, 16)
        Me.cboBookingNumber.Name = "cboBookingNumber"
        Me.cboBookingNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboBookingNumber.TabIndex = 2
        Me.cboBookingNumber.TabStop = False
        '
        'lblOR
        '
        Me.lblOR.AutoSize = True
        Me.lblOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOR.Location = New System.Drawing.Point(589, 45)
        Me.lblOR.Name = "lblOR"
        Me.lblOR.Size = New System.Drawing.Size(57, 31)
        Me.lblOR.TabIndex = 26
        Me.lblOR.Text = "OR"
        '
        'ugbPredetermined
        '
        Me.ugbPredetermined.Controls.Add(Me.Label5)
        Me.ugbPredetermined.Controls.Add(Me.cboPredetermined)
        Me.ugbPredetermined.Location = New System.Drawing.Point(518, 101)
        Me.ugbPredetermined.Name = "ugbPredetermined"
        Me.ugbPredetermined.Size = New System.Drawing.Size(210, 89)
        Me.ugbPredetermined.TabIndex = 1
        Me.ugbPredetermined.Text = "Predetermined Searches"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Please choose a search"
        '
        'cboPredetermined
        '
        Me.cboPredetermined.FormattingEnabled = True
        Me.cboPredetermined.Location = New System.Drawing.Point(6, 38)
        Me.cboPredetermined.Name = "cboPredetermined"
        Me.cboPredetermined.Size = New System.Drawing.Size(197, 21)
        Me.cboPredetermined.TabIndex = 50
        Me.cboPredetermined.TabStop = False
        '
        'frmSearchBonds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(745, 457)
        Me.Controls.Add(Me.pnlBase)
        Me.EnterBehavesAsTab = False
        Me.KeyPreview = True
        Me.Name = "frmSearchBonds"
        Me.Text = "Search Bonds"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlNoResults.ResumeLayout(False)
        Me.pnlNoResults.PerformLayout()
        CType(Me.ugCaseBonds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlSearchCriteria.ResumeLayout(False)
        Me.pnlSearchCriteria.PerformLayout()
        CType(Me.ugbSearchCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbSearchCriteria.ResumeLayout(False)
        Me.ugbSearchCriteria.PerformLayout()
        CType(Me.ugbPredetermined, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPredetermined.ResumeLayout(False)
        Me.ugbPredetermined.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlSearchCriteria As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ugCaseBonds As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblOR As System.Windows.Forms.Label
    Friend WithEvents ugbPredetermined As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPredetermined As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents pnlNoResults As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ugbSearchCriteria As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboBondStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtBondStatus As System.Windows.Forms.TextBox
    Friend WithEvents cboLastOrBusinessName As System.Windows.Forms.ComboBox
    Friend WithEvents txtLastOrBusinessName As System.Windows.Forms.TextBox
    Friend WithEvents cboDepositorName As System.Windows.Forms.ComboBox
    Friend WithEvents txtDepositorName As System.Windows.Forms.TextBox
    Friend WithEvents cboDefendantName As System.Windows.Forms.ComboBox
    Friend WithEvents txtDefendantName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboBondNumber As System.Windows.Forms.ComboBox
    Friend WithEvents txtBondNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBookingNumber As System.Windows.Forms.TextBox
    Friend WithEvents cboBookingNumber As System.Windows.Forms.ComboBox
    Friend WithEvents dtpPostDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpReleasedDateRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpForfeitDateRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpReleasedDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpForfeitDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpPostDateRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPostDate As System.Windows.Forms.TextBox
    Friend WithEvents txtReleasedDateRange As System.Windows.Forms.TextBox
    Friend WithEvents txtReleasedDate As System.Windows.Forms.TextBox
    Friend WithEvents txtForfeitDateRange As System.Windows.Forms.TextBox
    Friend WithEvents txtForfeitDate As System.Windows.Forms.TextBox
    Friend WithEvents txtPostDateRange As System.Windows.Forms.TextBox
End Class
