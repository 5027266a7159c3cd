<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeacrhNSFCheck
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.lblClearParty = New System.Windows.Forms.Label()
        Me.pbSearchParty = New System.Windows.Forms.PictureBox()
        Me.txtCheckPartyID = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboCheckName = New System.Windows.Forms.ComboBox()
        Me.txtCheckName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCaseSequenceNumberRange = New System.Windows.Forms.TextBox()
        Me.txtCaseOpenYearRange = New System.Windows.Forms.TextBox()
        Me.cbxCourtType = New System.Windows.Forms.ComboBox()
        Me.txtCaseOpenYear = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCaseSequenceNumber = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCourtTypeID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCashierDateRange = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCashierDate = New System.Windows.Forms.TextBox()
        Me.txtTransactionIDRange = New System.Windows.Forms.TextBox()
        Me.txtReceiptNumberRange = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboTransactionName = New System.Windows.Forms.ComboBox()
        Me.txtTransactionName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtReferenceNumber = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTransactionID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtReceiptNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboReferenceNumber = New System.Windows.Forms.ComboBox()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlNoResults = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ugTransactions = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.pnlBase.SuspendLayout()
        CType(Me.pbSearchParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlNoResults.SuspendLayout()
        CType(Me.ugTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.Transparent
        Me.pnlBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBase.Controls.Add(Me.lblClearParty)
        Me.pnlBase.Controls.Add(Me.pbSearchParty)
        Me.pnlBase.Controls.Add(Me.txtCheckPartyID)
        Me.pnlBase.Controls.Add(Me.Label16)
        Me.pnlBase.Controls.Add(Me.cboCheckName)
        Me.pnlBase.Controls.Add(Me.txtCheckName)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.Label15)
        Me.pnlBase.Controls.Add(Me.txtCaseSequenceNumberRange)
        Me.pnlBase.Controls.Add(Me.txtCaseOpenYearRange)
        Me.pnlBase.Controls.Add(Me.cbxCourtType)
        Me.pnlBase.Controls.Add(Me.txtCaseOpenYear)
        Me.pnlBase.Controls.Add(Me.Label10)
        Me.pnlBase.Controls.Add(Me.txtCaseSequenceNumber)
        Me.pnlBase.Controls.Add(Me.Label8)
        Me.pnlBase.Controls.Add(Me.txtCourtTypeID)
        Me.pnlBase.Controls.Add(Me.Label6)
        Me.pnlBase.Controls.Add(Me.btnSearch)
        Me.pnlBase.Controls.Add(Me.Label11)
        Me.pnlBase.Controls.Add(Me.txtCashierDateRange)
        Me.pnlBase.Controls.Add(Me.Label9)
        Me.pnlBase.Controls.Add(Me.txtCashierDate)
        Me.pnlBase.Controls.Add(Me.txtTransactionIDRange)
        Me.pnlBase.Controls.Add(Me.txtReceiptNumberRange)
        Me.pnlBase.Controls.Add(Me.Label7)
        Me.pnlBase.Controls.Add(Me.cboTransactionName)
        Me.pnlBase.Controls.Add(Me.txtTransactionName)
        Me.pnlBase.Controls.Add(Me.Label5)
        Me.pnlBase.Controls.Add(Me.txtReferenceNumber)
        Me.pnlBase.Controls.Add(Me.Label4)
        Me.pnlBase.Controls.Add(Me.txtTransactionID)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.txtReceiptNumber)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.cboReferenceNumber)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(812, 248)
        Me.pnlBase.TabIndex = 38
        '
        'lblClearParty
        '
        Me.lblClearParty.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.lblClearParty.Location = New System.Drawing.Point(265, 223)
        Me.lblClearParty.Name = "lblClearParty"
        Me.lblClearParty.Size = New System.Drawing.Size(32, 15)
        Me.lblClearParty.TabIndex = 83
        Me.lblClearParty.Text = "clear"
        '
        'pbSearchParty
        '
        Me.pbSearchParty.Image = My.Resources.Resources.Window_Search_16
        Me.pbSearchParty.Location = New System.Drawing.Point(236, 218)
        Me.pbSearchParty.Name = "pbSearchParty"
        Me.pbSearchParty.Size = New System.Drawing.Size(20, 20)
        Me.pbSearchParty.TabIndex = 82
        Me.pbSearchParty.TabStop = False
        '
        'txtCheckPartyID
        '
        Me.txtCheckPartyID.Location = New System.Drawing.Point(142, 218)
        Me.txtCheckPartyID.Name = "txtCheckPartyID"
        Me.txtCheckPartyID.ReadOnly = True
        Me.txtCheckPartyID.Size = New System.Drawing.Size(88, 20)
        Me.txtCheckPartyID.TabIndex = 81
        Me.txtCheckPartyID.Tag = "nsf.|integer"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(31, 221)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 80
        Me.Label16.Text = "Check Party"
        '
        'cboCheckName
        '
        Me.cboCheckName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCheckName.FormattingEnabled = True
        Me.cboCheckName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboCheckName.Location = New System.Drawing.Point(339, 196)
        Me.cboCheckName.Name = "cboCheckName"
        Me.cboCheckName.Size = New System.Drawing.Size(121, 21)
        Me.cboCheckName.TabIndex = 79
        Me.cboCheckName.TabStop = False
        '
        'txtCheckName
        '
        Me.txtCheckName.Location = New System.Drawing.Point(142, 196)
        Me.txtCheckName.Name = "txtCheckName"
        Me.txtCheckName.Size = New System.Drawing.Size(155, 20)
        Me.txtCheckName.TabIndex = 78
        Me.txtCheckName.Tag = "nsf.|string"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 199)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "Check Name"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(340, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 13)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "(optional) TO"
        '
        'txtCaseSequenceNumberRange
        '
        Me.txtCaseSequenceNumberRange.Location = New System.Drawing.Point(445, 39)
        Me.txtCaseSequenceNumberRange.Name = "txtCaseSequenceNumberRange"
        Me.txtCaseSequenceNumberRange.Size = New System.Drawing.Size(155, 20)
        Me.txtCaseSequenceNumberRange.TabIndex = 4
        '
        'txtCaseOpenYearRange
        '
        Me.txtCaseOpenYearRange.Location = New System.Drawing.Point(445, 17)
        Me.txtCaseOpenYearRange.Name = "txtCaseOpenYearRange"
        Me.txtCaseOpenYearRange.Size = New System.Drawing.Size(155, 20)
        Me.txtCaseOpenYearRange.TabIndex = 2
        '
        'cbxCourtType
        '
        Me.cbxCourtType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxCourtType.FormattingEnabled = True
        Me.cbxCourtType.Location = New System.Drawing.Point(142, 60)
        Me.cbxCourtType.Name = "cbxCourtType"
        Me.cbxCourtType.Size = New System.Drawing.Size(155, 21)
        Me.cbxCourtType.TabIndex = 5
        '
        'txtCaseOpenYear
        '
        Me.txtCaseOpenYear.Location = New System.Drawing.Point(142, 17)
        Me.txtCaseOpenYear.Name = "txtCaseOpenYear"
        Me.txtCaseOpenYear.Size = New System.Drawing.Size(155, 20)
        Me.txtCaseOpenYear.TabIndex = 1
        Me.txtCaseOpenYear.Tag = "c.|integer"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(31, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 71
        Me.Label10.Text = "Case Year"
        '
        'txtCaseSequenceNumber
        '
        Me.txtCaseSequenceNumber.Location = New System.Drawing.Point(142, 39)
        Me.txtCaseSequenceNumber.Name = "txtCaseSequenceNumber"
        Me.txtCaseSequenceNumber.Size = New System.Drawing.Size(155, 20)
        Me.txtCaseSequenceNumber.TabIndex = 3
        Me.txtCaseSequenceNumber.Tag = "c.|integer"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Case Sequence"
        '
        'txtCourtTypeID
        '
        Me.txtCourtTypeID.Location = New System.Drawing.Point(142, 61)
        Me.txtCourtTypeID.Name = "txtCourtTypeID"
        Me.txtCourtTypeID.Size = New System.Drawing.Size(155, 20)
        Me.txtCourtTypeID.TabIndex = 68
        Me.txtCourtTypeID.TabStop = False
        Me.txtCourtTypeID.Tag = "c.|integer"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(31, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "CourtType"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(499, 178)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(101, 38)
        Me.btnSearch.TabIndex = 59
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 58
        Me.Label11.Text = "Search By"
        '
        'txtCashierDateRange
        '
        Me.txtCashierDateRange.Location = New System.Drawing.Point(445, 127)
        Me.txtCashierDateRange.Name = "txtCashierDateRange"
        Me.txtCashierDateRange.Size = New System.Drawing.Size(155, 20)
        Me.txtCashierDateRange.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(31, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 13)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "Transaction Date"
        '
        'txtCashierDate
        '
        Me.txtCashierDate.Location = New System.Drawing.Point(142, 127)
        Me.txtCashierDate.Name = "txtCashierDate"
        Me.txtCashierDate.Size = New System.Drawing.Size(155, 20)
        Me.txtCashierDate.TabIndex = 15
        Me.txtCashierDate.Tag = "t.|date"
        '
        'txtTransactionIDRange
        '
        Me.txtTransactionIDRange.Location = New System.Drawing.Point(445, 105)
        Me.txtTransactionIDRange.Name = "txtTransactionIDRange"
        Me.txtTransactionIDRange.Size = New System.Drawing.Size(155, 20)
        Me.txtTransactionIDRange.TabIndex = 9
        '
        'txtReceiptNumberRange
        '
        Me.txtReceiptNumberRange.Location = New System.Drawing.Point(445, 83)
        Me.txtReceiptNumberRange.Name = "txtReceiptNumberRange"
        Me.txtReceiptNumberRange.Size = New System.Drawing.Size(155, 20)
        Me.txtReceiptNumberRange.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(340, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "(optional) TO"
        '
        'cboTransactionName
        '
        Me.cboTransactionName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTransactionName.FormattingEnabled = True
        Me.cboTransactionName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboTransactionName.Location = New System.Drawing.Point(339, 173)
        Me.cboTransactionName.Name = "cboTransactionName"
        Me.cboTransactionName.Size = New System.Drawing.Size(121, 21)
        Me.cboTransactionName.TabIndex = 26
        Me.cboTransactionName.TabStop = False
        '
        'txtTransactionName
        '
        Me.txtTransactionName.Location = New System.Drawing.Point(142, 173)
        Me.txtTransactionName.Name = "txtTransactionName"
        Me.txtTransactionName.Size = New System.Drawing.Size(155, 20)
        Me.txtTransactionName.TabIndex = 25
        Me.txtTransactionName.Tag = "t.|string"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Receipt Name"
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.Location = New System.Drawing.Point(142, 150)
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.Size = New System.Drawing.Size(155, 20)
        Me.txtReferenceNumber.TabIndex = 20
        Me.txtReferenceNumber.Tag = "tp.|string"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Check # (received)"
        '
        'txtTransactionID
        '
        Me.txtTransactionID.Location = New System.Drawing.Point(142, 105)
        Me.txtTransactionID.Name = "txtTransactionID"
        Me.txtTransactionID.Size = New System.Drawing.Size(155, 20)
        Me.txtTransactionID.TabIndex = 8
        Me.txtTransactionID.Tag = "t.|integer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Transaction ID"
        '
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.Location = New System.Drawing.Point(142, 83)
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.Size = New System.Drawing.Size(155, 20)
        Me.txtReceiptNumber.TabIndex = 6
        Me.txtReceiptNumber.Tag = "t.|integer"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Receipt #"
        '
        'cboReferenceNumber
        '
        Me.cboReferenceNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReferenceNumber.FormattingEnabled = True
        Me.cboReferenceNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboReferenceNumber.Location = New System.Drawing.Point(339, 150)
        Me.cboReferenceNumber.Name = "cboReferenceNumber"
        Me.cboReferenceNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboReferenceNumber.TabIndex = 21
        Me.cboReferenceNumber.TabStop = False
        '
        'pnlButtons
        '
        Me.pnlButtons.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlButtons.Controls.Add(Me.btnOk)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 437)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(812, 38)
        Me.pnlButtons.TabIndex = 40
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(629, 8)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 35
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(725, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 45
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlNoResults
        '
        Me.pnlNoResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlNoResults.Controls.Add(Me.Label14)
        Me.pnlNoResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNoResults.Location = New System.Drawing.Point(0, 248)
        Me.pnlNoResults.Name = "pnlNoResults"
        Me.pnlNoResults.Size = New System.Drawing.Size(812, 189)
        Me.pnlNoResults.TabIndex = 39
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(292, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(141, 29)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "No Results"
        '
        'ugTransactions
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Me.ugTransactions.DisplayLayout.Appearance = Appearance1
        Me.ugTransactions.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        Me.ugTransactions.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugTransactions.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTransactions.DisplayLayout.MaxColScrollRegions = 1
        Me.ugTransactions.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugTransactions.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTransactions.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugTransactions.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTransactions.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.ugTransactions.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTransactions.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugTransactions.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.ugTransactions.DisplayLayout.Override.CardAreaAppearance = Appearance5
        Me.ugTransactions.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugTransactions.DisplayLayout.Override.CellPadding = 0
        Appearance2.BackColor = System.Drawing.Color.White
        Appearance2.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Arial"
        Appearance2.FontData.SizeInPoints = 10.0!
        Appearance2.ForeColor = System.Drawing.Color.Black
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugTransactions.DisplayLayout.Override.HeaderAppearance = Appearance2
        Me.ugTransactions.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugTransactions.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugTransactions.DisplayLayout.Override.RowSelectorAppearance = Appearance3
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.ForeColor = System.Drawing.Color.Black
        Me.ugTransactions.DisplayLayout.Override.SelectedRowAppearance = Appearance4
        Me.ugTransactions.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTransactions.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTransactions.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugTransactions.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugTransactions.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugTransactions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugTransactions.Location = New System.Drawing.Point(0, 248)
        Me.ugTransactions.Name = "ugTransactions"
        Me.ugTransactions.Size = New System.Drawing.Size(812, 189)
        Me.ugTransactions.TabIndex = 41
        '
        'frmSeacrhNSFCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 475)
        Me.Controls.Add(Me.pnlNoResults)
        Me.Controls.Add(Me.ugTransactions)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.pnlBase)
        Me.KeyPreview = True
        Me.Name = "frmSeacrhNSFCheck"
        Me.Text = "Search NSF Checks"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        CType(Me.pbSearchParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlNoResults.ResumeLayout(False)
        Me.pnlNoResults.PerformLayout()
        CType(Me.ugTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCaseSequenceNumberRange As System.Windows.Forms.TextBox
    Friend WithEvents txtCaseOpenYearRange As System.Windows.Forms.TextBox
    Friend WithEvents cbxCourtType As System.Windows.Forms.ComboBox
    Friend WithEvents txtCaseOpenYear As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCaseSequenceNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCourtTypeID As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCashierDateRange As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCashierDate As System.Windows.Forms.TextBox
    Friend WithEvents txtTransactionIDRange As System.Windows.Forms.TextBox
    Friend WithEvents txtReceiptNumberRange As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboTransactionName As System.Windows.Forms.ComboBox
    Friend WithEvents txtTransactionName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtReferenceNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTransactionID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtReceiptNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboReferenceNumber As System.Windows.Forms.ComboBox
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlNoResults As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboCheckName As System.Windows.Forms.ComboBox
    Friend WithEvents txtCheckName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCheckPartyID As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pbSearchParty As System.Windows.Forms.PictureBox
    Friend WithEvents lblClearParty As System.Windows.Forms.Label
    Friend WithEvents ugTransactions As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
