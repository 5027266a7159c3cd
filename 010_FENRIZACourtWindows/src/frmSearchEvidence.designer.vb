<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchEvidence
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
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlNoResults = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ugResults = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlSearchCriteria = New System.Windows.Forms.Panel()
        Me.lblOR = New System.Windows.Forms.Label()
        Me.ugbPredetermined = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboPredetermined = New System.Windows.Forms.ComboBox()
        Me.ugbSearchCriteria = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cbxEvidenceType = New System.Windows.Forms.ComboBox()
        Me.cboComment = New System.Windows.Forms.ComboBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboDescription = New System.Windows.Forms.ComboBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtEvidenceType = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtEvidenceIDRange = New System.Windows.Forms.TextBox()
        Me.txtEvidenceID = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbxEventDescription = New System.Windows.Forms.TextBox()
        Me.picEvent = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbxCourtType = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtExhibitDateRange = New System.Windows.Forms.TextBox()
        Me.txtExhibitDate = New System.Windows.Forms.TextBox()
        Me.dtpExhibitDateRange = New System.Windows.Forms.DateTimePicker()
        Me.dtpExhibitDate = New System.Windows.Forms.DateTimePicker()
        Me.cboExhibit = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtExhibit = New System.Windows.Forms.TextBox()
        Me.cbxJudgeID = New System.Windows.Forms.ComboBox()
        Me.txtJudgeID = New System.Windows.Forms.TextBox()
        Me.txtEventID = New System.Windows.Forms.TextBox()
        Me.cbxCaseType = New System.Windows.Forms.ComboBox()
        Me.txtCaseTypeID = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCourtTypeID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCaseNumber = New System.Windows.Forms.TextBox()
        Me.cboCaseNumber = New System.Windows.Forms.ComboBox()
        Me.pnlBase.SuspendLayout()
        Me.pnlNoResults.SuspendLayout()
        CType(Me.ugResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlSearchCriteria.SuspendLayout()
        CType(Me.ugbPredetermined, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPredetermined.SuspendLayout()
        CType(Me.ugbSearchCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbSearchCriteria.SuspendLayout()
        CType(Me.picEvent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlNoResults)
        Me.pnlBase.Controls.Add(Me.ugResults)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Controls.Add(Me.pnlSearchCriteria)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(909, 541)
        Me.pnlBase.TabIndex = 0
        '
        'pnlNoResults
        '
        Me.pnlNoResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlNoResults.Controls.Add(Me.Label17)
        Me.pnlNoResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNoResults.Location = New System.Drawing.Point(0, 351)
        Me.pnlNoResults.Name = "pnlNoResults"
        Me.pnlNoResults.Size = New System.Drawing.Size(909, 150)
        Me.pnlNoResults.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(283, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(141, 29)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "No Results"
        '
        'ugResults
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugResults.DisplayLayout.Appearance = Appearance1
        Me.ugResults.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugResults.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugResults.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResults.DisplayLayout.MaxColScrollRegions = 1
        Me.ugResults.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugResults.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugResults.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResults.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResults.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugResults.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.ugResults.DisplayLayout.Override.CardAreaAppearance = Appearance5
        Me.ugResults.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugResults.DisplayLayout.Override.CellPadding = 0
        Appearance6.BackColor = System.Drawing.Color.White
        Appearance6.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Arial"
        Appearance6.FontData.SizeInPoints = 10.0!
        Appearance6.ForeColor = System.Drawing.Color.Black
        Appearance6.TextHAlignAsString = "Left"
        Me.ugResults.DisplayLayout.Override.HeaderAppearance = Appearance6
        Me.ugResults.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugResults.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance7.BackColor = System.Drawing.Color.White
        Appearance7.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugResults.DisplayLayout.Override.RowSelectorAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.ForeColor = System.Drawing.Color.Black
        Me.ugResults.DisplayLayout.Override.SelectedRowAppearance = Appearance8
        Me.ugResults.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResults.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResults.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugResults.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugResults.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugResults.Location = New System.Drawing.Point(0, 351)
        Me.ugResults.Name = "ugResults"
        Me.ugResults.Size = New System.Drawing.Size(909, 150)
        Me.ugResults.TabIndex = 3
        Me.ugResults.Text = "UltraGrid1"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 501)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(909, 40)
        Me.pnlButtons.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.AliceBlue
        Me.btnOK.Location = New System.Drawing.Point(735, 9)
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
        Me.btnCancel.Location = New System.Drawing.Point(827, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 80
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pnlSearchCriteria
        '
        Me.pnlSearchCriteria.Controls.Add(Me.lblOR)
        Me.pnlSearchCriteria.Controls.Add(Me.ugbPredetermined)
        Me.pnlSearchCriteria.Controls.Add(Me.ugbSearchCriteria)
        Me.pnlSearchCriteria.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearchCriteria.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearchCriteria.Name = "pnlSearchCriteria"
        Me.pnlSearchCriteria.Size = New System.Drawing.Size(909, 351)
        Me.pnlSearchCriteria.TabIndex = 0
        '
        'lblOR
        '
        Me.lblOR.AutoSize = True
        Me.lblOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOR.Location = New System.Drawing.Point(655, 55)
        Me.lblOR.Name = "lblOR"
        Me.lblOR.Size = New System.Drawing.Size(57, 31)
        Me.lblOR.TabIndex = 28
        Me.lblOR.Text = "OR"
        '
        'ugbPredetermined
        '
        Me.ugbPredetermined.Controls.Add(Me.Label5)
        Me.ugbPredetermined.Controls.Add(Me.cboPredetermined)
        Me.ugbPredetermined.Location = New System.Drawing.Point(565, 112)
        Me.ugbPredetermined.Name = "ugbPredetermined"
        Me.ugbPredetermined.Size = New System.Drawing.Size(272, 89)
        Me.ugbPredetermined.TabIndex = 27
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
        Me.cboPredetermined.Size = New System.Drawing.Size(260, 21)
        Me.cboPredetermined.TabIndex = 50
        Me.cboPredetermined.TabStop = False
        '
        'ugbSearchCriteria
        '
        Me.ugbSearchCriteria.Controls.Add(Me.cbxEvidenceType)
        Me.ugbSearchCriteria.Controls.Add(Me.cboComment)
        Me.ugbSearchCriteria.Controls.Add(Me.txtComment)
        Me.ugbSearchCriteria.Controls.Add(Me.Label7)
        Me.ugbSearchCriteria.Controls.Add(Me.cboDescription)
        Me.ugbSearchCriteria.Controls.Add(Me.txtDescription)
        Me.ugbSearchCriteria.Controls.Add(Me.Label8)
        Me.ugbSearchCriteria.Controls.Add(Me.Label9)
        Me.ugbSearchCriteria.Controls.Add(Me.txtEvidenceType)
        Me.ugbSearchCriteria.Controls.Add(Me.Label6)
        Me.ugbSearchCriteria.Controls.Add(Me.Label22)
        Me.ugbSearchCriteria.Controls.Add(Me.txtEvidenceIDRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtEvidenceID)
        Me.ugbSearchCriteria.Controls.Add(Me.Label19)
        Me.ugbSearchCriteria.Controls.Add(Me.Label16)
        Me.ugbSearchCriteria.Controls.Add(Me.cbxEventDescription)
        Me.ugbSearchCriteria.Controls.Add(Me.picEvent)
        Me.ugbSearchCriteria.Controls.Add(Me.Label15)
        Me.ugbSearchCriteria.Controls.Add(Me.cbxCourtType)
        Me.ugbSearchCriteria.Controls.Add(Me.Label14)
        Me.ugbSearchCriteria.Controls.Add(Me.txtExhibitDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtExhibitDate)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpExhibitDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpExhibitDate)
        Me.ugbSearchCriteria.Controls.Add(Me.cboExhibit)
        Me.ugbSearchCriteria.Controls.Add(Me.btnSearch)
        Me.ugbSearchCriteria.Controls.Add(Me.txtExhibit)
        Me.ugbSearchCriteria.Controls.Add(Me.cbxJudgeID)
        Me.ugbSearchCriteria.Controls.Add(Me.txtJudgeID)
        Me.ugbSearchCriteria.Controls.Add(Me.txtEventID)
        Me.ugbSearchCriteria.Controls.Add(Me.cbxCaseType)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCaseTypeID)
        Me.ugbSearchCriteria.Controls.Add(Me.Label13)
        Me.ugbSearchCriteria.Controls.Add(Me.Label12)
        Me.ugbSearchCriteria.Controls.Add(Me.Label11)
        Me.ugbSearchCriteria.Controls.Add(Me.Label10)
        Me.ugbSearchCriteria.Controls.Add(Me.Label4)
        Me.ugbSearchCriteria.Controls.Add(Me.Label3)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCourtTypeID)
        Me.ugbSearchCriteria.Controls.Add(Me.Label2)
        Me.ugbSearchCriteria.Controls.Add(Me.Label1)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCaseNumber)
        Me.ugbSearchCriteria.Controls.Add(Me.cboCaseNumber)
        Me.ugbSearchCriteria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugbSearchCriteria.Location = New System.Drawing.Point(12, 5)
        Me.ugbSearchCriteria.Name = "ugbSearchCriteria"
        Me.ugbSearchCriteria.Size = New System.Drawing.Size(492, 333)
        Me.ugbSearchCriteria.TabIndex = 1
        Me.ugbSearchCriteria.Text = "Search Criteria"
        '
        'cbxEvidenceType
        '
        Me.cbxEvidenceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxEvidenceType.FormattingEnabled = True
        Me.cbxEvidenceType.Location = New System.Drawing.Point(86, 260)
        Me.cbxEvidenceType.Name = "cbxEvidenceType"
        Me.cbxEvidenceType.Size = New System.Drawing.Size(126, 21)
        Me.cbxEvidenceType.TabIndex = 181
        Me.cbxEvidenceType.TabStop = False
        '
        'cboComment
        '
        Me.cboComment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComment.FormattingEnabled = True
        Me.cboComment.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboComment.Location = New System.Drawing.Point(247, 304)
        Me.cboComment.Name = "cboComment"
        Me.cboComment.Size = New System.Drawing.Size(121, 21)
        Me.cboComment.TabIndex = 185
        Me.cboComment.TabStop = False
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(86, 304)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(126, 20)
        Me.txtComment.TabIndex = 184
        Me.txtComment.Tag = "e.|string"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 307)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "Comment"
        '
        'cboDescription
        '
        Me.cboDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDescription.FormattingEnabled = True
        Me.cboDescription.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboDescription.Location = New System.Drawing.Point(247, 282)
        Me.cboDescription.Name = "cboDescription"
        Me.cboDescription.Size = New System.Drawing.Size(121, 21)
        Me.cboDescription.TabIndex = 183
        Me.cboDescription.TabStop = False
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(86, 282)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(126, 20)
        Me.txtDescription.TabIndex = 182
        Me.txtDescription.Tag = "e.|string"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 263)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 13)
        Me.Label8.TabIndex = 187
        Me.Label8.Text = "Type"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 285)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 186
        Me.Label9.Text = "Description"
        '
        'txtEvidenceType
        '
        Me.txtEvidenceType.Location = New System.Drawing.Point(86, 260)
        Me.txtEvidenceType.Name = "txtEvidenceType"
        Me.txtEvidenceType.Size = New System.Drawing.Size(126, 20)
        Me.txtEvidenceType.TabIndex = 180
        Me.txtEvidenceType.Tag = "e.|int"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 13)
        Me.Label6.TabIndex = 179
        Me.Label6.Text = "Evidence Fields"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(251, 240)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(68, 13)
        Me.Label22.TabIndex = 178
        Me.Label22.Text = "(optional) TO"
        '
        'txtEvidenceIDRange
        '
        Me.txtEvidenceIDRange.AcceptsReturn = True
        Me.txtEvidenceIDRange.Location = New System.Drawing.Point(331, 237)
        Me.txtEvidenceIDRange.Name = "txtEvidenceIDRange"
        Me.txtEvidenceIDRange.Size = New System.Drawing.Size(121, 20)
        Me.txtEvidenceIDRange.TabIndex = 176
        '
        'txtEvidenceID
        '
        Me.txtEvidenceID.Location = New System.Drawing.Point(86, 237)
        Me.txtEvidenceID.Name = "txtEvidenceID"
        Me.txtEvidenceID.Size = New System.Drawing.Size(125, 20)
        Me.txtEvidenceID.TabIndex = 175
        Me.txtEvidenceID.Tag = "e.|integer"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 240)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 13)
        Me.Label19.TabIndex = 177
        Me.Label19.Text = "EvidenceID"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(11, 158)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 13)
        Me.Label16.TabIndex = 174
        Me.Label16.Text = "Exhibit Fields"
        '
        'cbxEventDescription
        '
        Me.cbxEventDescription.Location = New System.Drawing.Point(87, 111)
        Me.cbxEventDescription.Name = "cbxEventDescription"
        Me.cbxEventDescription.Size = New System.Drawing.Size(183, 20)
        Me.cbxEventDescription.TabIndex = 173
        '
        'picEvent
        '
        Me.picEvent.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Symbol_Search_16
        Me.picEvent.Location = New System.Drawing.Point(273, 111)
        Me.picEvent.Name = "picEvent"
        Me.picEvent.Size = New System.Drawing.Size(19, 20)
        Me.picEvent.TabIndex = 172
        Me.picEvent.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 95)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 171
        Me.Label15.Text = "Event Fields"
        '
        'cbxCourtType
        '
        Me.cbxCourtType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCourtType.FormattingEnabled = True
        Me.cbxCourtType.Location = New System.Drawing.Point(87, 50)
        Me.cbxCourtType.Name = "cbxCourtType"
        Me.cbxCourtType.Size = New System.Drawing.Size(126, 21)
        Me.cbxCourtType.TabIndex = 6
        Me.cbxCourtType.TabStop = False
        Me.cbxCourtType.Tag = "ct.|string"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(11, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 170
        Me.Label14.Text = "Case Fields"
        '
        'txtExhibitDateRange
        '
        Me.txtExhibitDateRange.Location = New System.Drawing.Point(331, 198)
        Me.txtExhibitDateRange.Name = "txtExhibitDateRange"
        Me.txtExhibitDateRange.Size = New System.Drawing.Size(125, 20)
        Me.txtExhibitDateRange.TabIndex = 31
        Me.txtExhibitDateRange.Tag = "ce.|date"
        '
        'txtExhibitDate
        '
        Me.txtExhibitDate.Location = New System.Drawing.Point(87, 197)
        Me.txtExhibitDate.Name = "txtExhibitDate"
        Me.txtExhibitDate.Size = New System.Drawing.Size(125, 20)
        Me.txtExhibitDate.TabIndex = 30
        Me.txtExhibitDate.Tag = "ce.|date"
        '
        'dtpExhibitDateRange
        '
        Me.dtpExhibitDateRange.CustomFormat = "MM/dd/yyyy"
        Me.dtpExhibitDateRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExhibitDateRange.Location = New System.Drawing.Point(456, 198)
        Me.dtpExhibitDateRange.Name = "dtpExhibitDateRange"
        Me.dtpExhibitDateRange.Size = New System.Drawing.Size(17, 20)
        Me.dtpExhibitDateRange.TabIndex = 165
        Me.dtpExhibitDateRange.Tag = "cb.|date"
        '
        'dtpExhibitDate
        '
        Me.dtpExhibitDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpExhibitDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExhibitDate.Location = New System.Drawing.Point(212, 197)
        Me.dtpExhibitDate.Name = "dtpExhibitDate"
        Me.dtpExhibitDate.Size = New System.Drawing.Size(17, 20)
        Me.dtpExhibitDate.TabIndex = 164
        Me.dtpExhibitDate.TabStop = False
        Me.dtpExhibitDate.Tag = "cb.|date"
        '
        'cboExhibit
        '
        Me.cboExhibit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExhibit.FormattingEnabled = True
        Me.cboExhibit.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboExhibit.Location = New System.Drawing.Point(248, 175)
        Me.cboExhibit.Name = "cboExhibit"
        Me.cboExhibit.Size = New System.Drawing.Size(121, 21)
        Me.cboExhibit.TabIndex = 26
        Me.cboExhibit.TabStop = False
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.AliceBlue
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(382, 19)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(91, 52)
        Me.btnSearch.TabIndex = 45
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'txtExhibit
        '
        Me.txtExhibit.Location = New System.Drawing.Point(87, 175)
        Me.txtExhibit.Name = "txtExhibit"
        Me.txtExhibit.Size = New System.Drawing.Size(126, 20)
        Me.txtExhibit.TabIndex = 25
        Me.txtExhibit.Tag = "ce.|string"
        '
        'cbxJudgeID
        '
        Me.cbxJudgeID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxJudgeID.FormattingEnabled = True
        Me.cbxJudgeID.Location = New System.Drawing.Point(87, 134)
        Me.cbxJudgeID.Name = "cbxJudgeID"
        Me.cbxJudgeID.Size = New System.Drawing.Size(126, 21)
        Me.cbxJudgeID.TabIndex = 21
        Me.cbxJudgeID.TabStop = False
        '
        'txtJudgeID
        '
        Me.txtJudgeID.Location = New System.Drawing.Point(87, 134)
        Me.txtJudgeID.Name = "txtJudgeID"
        Me.txtJudgeID.Size = New System.Drawing.Size(126, 20)
        Me.txtJudgeID.TabIndex = 20
        Me.txtJudgeID.Tag = "ev.|int"
        '
        'txtEventID
        '
        Me.txtEventID.Location = New System.Drawing.Point(87, 112)
        Me.txtEventID.Name = "txtEventID"
        Me.txtEventID.Size = New System.Drawing.Size(126, 20)
        Me.txtEventID.TabIndex = 15
        Me.txtEventID.Tag = "ev.|int"
        '
        'cbxCaseType
        '
        Me.cbxCaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCaseType.FormattingEnabled = True
        Me.cbxCaseType.Location = New System.Drawing.Point(87, 72)
        Me.cbxCaseType.Name = "cbxCaseType"
        Me.cbxCaseType.Size = New System.Drawing.Size(126, 21)
        Me.cbxCaseType.TabIndex = 11
        Me.cbxCaseType.TabStop = False
        Me.cbxCaseType.Tag = "ctt.|string"
        '
        'txtCaseTypeID
        '
        Me.txtCaseTypeID.Location = New System.Drawing.Point(87, 72)
        Me.txtCaseTypeID.Name = "txtCaseTypeID"
        Me.txtCaseTypeID.Size = New System.Drawing.Size(126, 20)
        Me.txtCaseTypeID.TabIndex = 10
        Me.txtCaseTypeID.Tag = "c.|int"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 178)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 163
        Me.Label13.Text = "Exhibit"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 137)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 162
        Me.Label12.Text = "Judge"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 161
        Me.Label11.Text = "Case Type"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 115)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 160
        Me.Label10.Text = "Event"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(252, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "(optional) TO"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 201)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 148
        Me.Label3.Text = "Exhibit Date"
        '
        'txtCourtTypeID
        '
        Me.txtCourtTypeID.Location = New System.Drawing.Point(87, 50)
        Me.txtCourtTypeID.Name = "txtCourtTypeID"
        Me.txtCourtTypeID.Size = New System.Drawing.Size(126, 20)
        Me.txtCourtTypeID.TabIndex = 5
        Me.txtCourtTypeID.Tag = "c.|int"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 145
        Me.Label2.Text = "Case #"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "Court Type"
        '
        'txtCaseNumber
        '
        Me.txtCaseNumber.Location = New System.Drawing.Point(87, 28)
        Me.txtCaseNumber.Name = "txtCaseNumber"
        Me.txtCaseNumber.Size = New System.Drawing.Size(126, 20)
        Me.txtCaseNumber.TabIndex = 1
        Me.txtCaseNumber.Tag = "c.|string"
        '
        'cboCaseNumber
        '
        Me.cboCaseNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCaseNumber.FormattingEnabled = True
        Me.cboCaseNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboCaseNumber.Location = New System.Drawing.Point(248, 28)
        Me.cboCaseNumber.Name = "cboCaseNumber"
        Me.cboCaseNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboCaseNumber.TabIndex = 2
        Me.cboCaseNumber.TabStop = False
        '
        'frmSearchEvidence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(909, 541)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmSearchEvidence"
        Me.Text = "Search Evidence"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlNoResults.ResumeLayout(False)
        Me.pnlNoResults.PerformLayout()
        CType(Me.ugResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlSearchCriteria.ResumeLayout(False)
        Me.pnlSearchCriteria.PerformLayout()
        CType(Me.ugbPredetermined, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPredetermined.ResumeLayout(False)
        Me.ugbPredetermined.PerformLayout()
        CType(Me.ugbSearchCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbSearchCriteria.ResumeLayout(False)
        Me.ugbSearchCriteria.PerformLayout()
        CType(Me.picEvent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlSearchCriteria As System.Windows.Forms.Panel
    Friend WithEvents lblOR As System.Windows.Forms.Label
    Friend WithEvents ugbPredetermined As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPredetermined As System.Windows.Forms.ComboBox
    Friend WithEvents ugbSearchCriteria As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbxEvidenceType As System.Windows.Forms.ComboBox
    Friend WithEvents cboComment As System.Windows.Forms.ComboBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboDescription As System.Windows.Forms.ComboBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtEvidenceType As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtEvidenceIDRange As System.Windows.Forms.TextBox
    Friend WithEvents txtEvidenceID As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbxEventDescription As System.Windows.Forms.TextBox
    Friend WithEvents picEvent As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cbxCourtType As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtExhibitDateRange As System.Windows.Forms.TextBox
    Friend WithEvents txtExhibitDate As System.Windows.Forms.TextBox
    Friend WithEvents dtpExhibitDateRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpExhibitDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboExhibit As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtExhibit As System.Windows.Forms.TextBox
    Friend WithEvents cbxJudgeID As System.Windows.Forms.ComboBox
    Friend WithEvents txtJudgeID As System.Windows.Forms.TextBox
    Friend WithEvents txtEventID As System.Windows.Forms.TextBox
    Friend WithEvents cbxCaseType As System.Windows.Forms.ComboBox
    Friend WithEvents txtCaseTypeID As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCourtTypeID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCaseNumber As System.Windows.Forms.TextBox
    Friend WithEvents cboCaseNumber As System.Windows.Forms.ComboBox
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ugResults As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents pnlNoResults As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
