<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseJudgeHistory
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
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CaseJudgeAssignmentHistoryID", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("JudgeDisplayName")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AssignedDate")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnassignedDate")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ModifyByDisplayName")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ModifyDate")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CaseJudgeAssignmentHistoryID")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("JudgeDisplayName")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("AssignedDate")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("UnassignedDate")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ModifyByDisplayName")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ModifyDate")
        Me.JudgeHistoryUltraGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.JudgeHistoryUltraDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.AllowEditButton = New System.Windows.Forms.Button()
        Me.UnassignReasonFenrizaTranslatedTextBox = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.UnassignCommentTextBox = New System.Windows.Forms.TextBox()
        Me.UnassignFenrizaDateBox = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.JudgeFenrizaTranslatedTextBox = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.AssignFenrizaDateBox = New FENRIZA.GalsaLix.CourtDateBox()
        Me.AssignReasonFenrizaTranslatedTextBox = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.AssignCommentTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.JudgeNameFenrizaTranslatedLabel = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.JudgeHistoryFenrizaClassAssigner = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        CType(Me.JudgeHistoryUltraGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JudgeHistoryUltraDataSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'JudgeHistoryUltraGrid
        '
        Me.JudgeHistoryUltraGrid.DataSource = Me.JudgeHistoryUltraDataSource
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.JudgeHistoryUltraGrid.DisplayLayout.Appearance = Appearance1
        Me.JudgeHistoryUltraGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 5
        UltraGridColumn1.Hidden = True
        UltraGridColumn1.Width = 88
        UltraGridColumn2.Header.Caption = "Judge"
        UltraGridColumn2.Header.VisiblePosition = 0
        UltraGridColumn2.Width = 160
        UltraGridColumn4.Header.Caption = "Assigned"
        UltraGridColumn4.Header.VisiblePosition = 1
        UltraGridColumn4.Width = 162
        UltraGridColumn12.Header.Caption = "Unassigned"
        UltraGridColumn12.Header.VisiblePosition = 2
        UltraGridColumn12.Width = 134
        UltraGridColumn6.Header.Caption = "Modified By"
        UltraGridColumn6.Header.VisiblePosition = 3
        UltraGridColumn6.Width = 184
        UltraGridColumn5.Header.Caption = "Modified"
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 139
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn4, UltraGridColumn12, UltraGridColumn6, UltraGridColumn5})
        UltraGridBand1.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        UltraGridBand1.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridBand1.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridBand1.Override.RowEditTemplateUIType = Infragistics.Win.UltraWinGrid.RowEditTemplateUIType.[Default]
        Me.JudgeHistoryUltraGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.JudgeHistoryUltraGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.JudgeHistoryUltraGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.JudgeHistoryUltraGrid.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.JudgeHistoryUltraGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.JudgeHistoryUltraGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.JudgeHistoryUltraGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.JudgeHistoryUltraGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.JudgeHistoryUltraGrid.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.CellAppearance = Appearance8
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.RowAppearance = Appearance11
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.JudgeHistoryUltraGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.JudgeHistoryUltraGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.JudgeHistoryUltraGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.JudgeHistoryUltraGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.JudgeHistoryUltraGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JudgeHistoryUltraGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JudgeHistoryUltraGrid.Location = New System.Drawing.Point(0, 0)
        Me.JudgeHistoryUltraGrid.Name = "JudgeHistoryUltraGrid"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.JudgeHistoryUltraGrid, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.JudgeHistoryUltraGrid, Nothing)
        Me.JudgeHistoryUltraGrid.Size = New System.Drawing.Size(800, 475)
        Me.JudgeHistoryUltraGrid.TabIndex = 0
        Me.JudgeHistoryUltraGrid.Text = "UltraGrid1"
        '
        'JudgeHistoryUltraDataSource
        '
        Me.JudgeHistoryUltraDataSource.AllowAdd = False
        Me.JudgeHistoryUltraDataSource.AllowDelete = False
        Me.JudgeHistoryUltraDataSource.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[False]
        Me.JudgeHistoryUltraDataSource.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn1.DataType = GetType(Integer)
        UltraDataColumn1.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn2.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn4.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn6.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn12.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn5.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        Me.JudgeHistoryUltraDataSource.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn4, UltraDataColumn6, UltraDataColumn12, UltraDataColumn5})
        Me.JudgeHistoryUltraDataSource.Band.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.MainSplitContainer.IsSplitterFixed = True
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainer.Name = "MainSplitContainer"
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.JudgeHistoryUltraGrid)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.MainSplitContainer.Panel1, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.MainSplitContainer.Panel1, Nothing)
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.AllowEditButton)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.UnassignReasonFenrizaTranslatedTextBox)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.UnassignCommentTextBox)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.UnassignFenrizaDateBox)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Label1)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Label8)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Label9)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Label2)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Label10)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.JudgeFenrizaTranslatedTextBox)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.AssignFenrizaDateBox)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.AssignReasonFenrizaTranslatedTextBox)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.AssignCommentTextBox)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Label6)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Label4)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Label7)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Label5)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.JudgeNameFenrizaTranslatedLabel)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.MainSplitContainer.Panel2, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.MainSplitContainer.Panel2, Nothing)
        Me.MainSplitContainer.Panel2Collapsed = True
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.MainSplitContainer, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.MainSplitContainer, Nothing)
        Me.MainSplitContainer.Size = New System.Drawing.Size(800, 475)
        Me.MainSplitContainer.SplitterDistance = 385
        Me.MainSplitContainer.TabIndex = 1
        '
        'AllowEditButton
        '
        Me.AllowEditButton.BackgroundImage = Global.FENRIZA.Court.Windows.My.Resources.Resources.Edit_16
        Me.AllowEditButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AllowEditButton.Location = New System.Drawing.Point(373, 9)
        Me.AllowEditButton.Name = "AllowEditButton"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.AllowEditButton, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.AllowEditButton, Nothing)
        Me.AllowEditButton.Size = New System.Drawing.Size(30, 25)
        Me.AllowEditButton.TabIndex = 26
        Me.AllowEditButton.UseVisualStyleBackColor = True
        '
        'UnassignReasonFenrizaTranslatedTextBox
        '
        Me.UnassignReasonFenrizaTranslatedTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.UnassignReasonFenrizaTranslatedTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.UnassignReasonFenrizaTranslatedTextBox.DisplayClassObject = Nothing
        Me.UnassignReasonFenrizaTranslatedTextBox.Location = New System.Drawing.Point(142, 296)
        Me.UnassignReasonFenrizaTranslatedTextBox.Name = "UnassignReasonFenrizaTranslatedTextBox"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.UnassignReasonFenrizaTranslatedTextBox, "UnassignedReason")
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.UnassignReasonFenrizaTranslatedTextBox, "SelectedHistory")
        Me.UnassignReasonFenrizaTranslatedTextBox.FENRIZADisplayClass = "tblCaseJudgeAssignmentHistory.UnassignedReason"
        Me.UnassignReasonFenrizaTranslatedTextBox.FENRIZADisplayMember = "Code"
        Me.UnassignReasonFenrizaTranslatedTextBox.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equals
        Me.UnassignReasonFenrizaTranslatedTextBox.FENRIZAFilter.Field = Nothing
        Me.UnassignReasonFenrizaTranslatedTextBox.FENRIZAFilter.Value = Nothing
        Me.UnassignReasonFenrizaTranslatedTextBox.FENRIZAValueMember = "Code"
        Me.UnassignReasonFenrizaTranslatedTextBox.ReadOnly = True
        Me.UnassignReasonFenrizaTranslatedTextBox.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.UnassignReasonFenrizaTranslatedTextBox.Size = New System.Drawing.Size(241, 20)
        Me.UnassignReasonFenrizaTranslatedTextBox.TabIndex = 25
        Me.UnassignReasonFenrizaTranslatedTextBox.Value = ""
        '
        'UnassignCommentTextBox
        '
        Me.UnassignCommentTextBox.Location = New System.Drawing.Point(142, 327)
        Me.UnassignCommentTextBox.Multiline = True
        Me.UnassignCommentTextBox.Name = "UnassignCommentTextBox"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.UnassignCommentTextBox, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.UnassignCommentTextBox, Nothing)
        Me.UnassignCommentTextBox.ReadOnly = True
        Me.UnassignCommentTextBox.Size = New System.Drawing.Size(263, 101)
        Me.UnassignCommentTextBox.TabIndex = 24
        '
        'UnassignFenrizaDateBox
        '
        Me.UnassignFenrizaDateBox.BackColor = System.Drawing.Color.AliceBlue
        Me.UnassignFenrizaDateBox.IsInFrmScanBatch = False
        Me.UnassignFenrizaDateBox.Location = New System.Drawing.Point(142, 266)
        Me.UnassignFenrizaDateBox.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.UnassignFenrizaDateBox.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.UnassignFenrizaDateBox.MinDate = New Date(CType(0, Long))
        Me.UnassignFenrizaDateBox.Name = "UnassignFenrizaDateBox"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.UnassignFenrizaDateBox, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.UnassignFenrizaDateBox, Nothing)
        Me.UnassignFenrizaDateBox.ReadOnly = True
        Me.UnassignFenrizaDateBox.Size = New System.Drawing.Size(103, 20)
        Me.UnassignFenrizaDateBox.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 43)
        Me.Label1.Name = "Label1"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(119, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Assignment Information:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(33, 299)
        Me.Label8.Name = "Label8"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(106, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Unassigned Reason:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 330)
        Me.Label9.Name = "Label9"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(113, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Unassigned Comment:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 244)
        Me.Label2.Name = "Label2"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Unassignment Information:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(47, 270)
        Me.Label10.Name = "Label10"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(92, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Unassigned Date:"
        '
        'JudgeFenrizaTranslatedTextBox
        '
        Me.JudgeFenrizaTranslatedTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.JudgeFenrizaTranslatedTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.JudgeFenrizaTranslatedTextBox.DisplayClassObject = Nothing
        Me.JudgeFenrizaTranslatedTextBox.Location = New System.Drawing.Point(46, 12)
        Me.JudgeFenrizaTranslatedTextBox.Name = "JudgeFenrizaTranslatedTextBox"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.JudgeFenrizaTranslatedTextBox, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.JudgeFenrizaTranslatedTextBox, Nothing)
        Me.JudgeFenrizaTranslatedTextBox.FENRIZADisplayClass = "tblCaseJudgeAssignmentHistory.JudgeID"
        Me.JudgeFenrizaTranslatedTextBox.FENRIZADisplayMember = "PartyCode"
        Me.JudgeFenrizaTranslatedTextBox.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equals
        Me.JudgeFenrizaTranslatedTextBox.FENRIZAFilter.Field = Nothing
        Me.JudgeFenrizaTranslatedTextBox.FENRIZAFilter.Value = Nothing
        Me.JudgeFenrizaTranslatedTextBox.FENRIZAShowLookupButton = False
        Me.JudgeFenrizaTranslatedTextBox.FENRIZAValueMember = "PartyID"
        Me.JudgeFenrizaTranslatedTextBox.ReadOnly = True
        Me.JudgeFenrizaTranslatedTextBox.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.JudgeFenrizaTranslatedTextBox.Size = New System.Drawing.Size(96, 20)
        Me.JudgeFenrizaTranslatedTextBox.TabIndex = 10
        Me.JudgeFenrizaTranslatedTextBox.Value = ""
        '
        'AssignFenrizaDateBox
        '
        Me.AssignFenrizaDateBox.BackColor = System.Drawing.Color.AliceBlue
        Me.AssignFenrizaDateBox.IsInFrmScanBatch = False
        Me.AssignFenrizaDateBox.Location = New System.Drawing.Point(129, 67)
        Me.AssignFenrizaDateBox.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.AssignFenrizaDateBox.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.AssignFenrizaDateBox.MinDate = New Date(CType(0, Long))
        Me.AssignFenrizaDateBox.Name = "AssignFenrizaDateBox"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.AssignFenrizaDateBox, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.AssignFenrizaDateBox, Nothing)
        Me.AssignFenrizaDateBox.ReadOnly = True
        Me.AssignFenrizaDateBox.Size = New System.Drawing.Size(116, 20)
        Me.AssignFenrizaDateBox.TabIndex = 12
        '
        'AssignReasonFenrizaTranslatedTextBox
        '
        Me.AssignReasonFenrizaTranslatedTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.AssignReasonFenrizaTranslatedTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.AssignReasonFenrizaTranslatedTextBox.DisplayClassObject = Nothing
        Me.AssignReasonFenrizaTranslatedTextBox.Location = New System.Drawing.Point(129, 97)
        Me.AssignReasonFenrizaTranslatedTextBox.Name = "AssignReasonFenrizaTranslatedTextBox"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.AssignReasonFenrizaTranslatedTextBox, "AssignedReason")
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.AssignReasonFenrizaTranslatedTextBox, "SelectedHistory")
        Me.AssignReasonFenrizaTranslatedTextBox.FENRIZADisplayClass = "tblCaseJudgeAssignmentHistory.AssignedReason"
        Me.AssignReasonFenrizaTranslatedTextBox.FENRIZADisplayMember = "Code"
        Me.AssignReasonFenrizaTranslatedTextBox.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equals
        Me.AssignReasonFenrizaTranslatedTextBox.FENRIZAFilter.Field = Nothing
        Me.AssignReasonFenrizaTranslatedTextBox.FENRIZAFilter.Value = Nothing
        Me.AssignReasonFenrizaTranslatedTextBox.FENRIZAValueMember = "Code"
        Me.AssignReasonFenrizaTranslatedTextBox.ReadOnly = True
        Me.AssignReasonFenrizaTranslatedTextBox.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.AssignReasonFenrizaTranslatedTextBox.Size = New System.Drawing.Size(254, 20)
        Me.AssignReasonFenrizaTranslatedTextBox.TabIndex = 14
        Me.AssignReasonFenrizaTranslatedTextBox.Value = ""
        '
        'AssignCommentTextBox
        '
        Me.AssignCommentTextBox.Location = New System.Drawing.Point(129, 128)
        Me.AssignCommentTextBox.Multiline = True
        Me.AssignCommentTextBox.Name = "AssignCommentTextBox"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.AssignCommentTextBox, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.AssignCommentTextBox, Nothing)
        Me.AssignCommentTextBox.ReadOnly = True
        Me.AssignCommentTextBox.Size = New System.Drawing.Size(276, 101)
        Me.AssignCommentTextBox.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(33, 101)
        Me.Label6.Name = "Label6"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.Label6, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label6, Nothing)
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Assigned Reason:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 15)
        Me.Label4.Name = "Label4"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Judge:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 131)
        Me.Label7.Name = "Label7"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Assigned Comment:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(47, 71)
        Me.Label5.Name = "Label5"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Assigned Date:"
        '
        'JudgeNameFenrizaTranslatedLabel
        '
        Me.JudgeNameFenrizaTranslatedLabel.AutoSize = True
        Me.JudgeNameFenrizaTranslatedLabel.Location = New System.Drawing.Point(148, 15)
        Me.JudgeNameFenrizaTranslatedLabel.Name = "JudgeNameFenrizaTranslatedLabel"
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassField(Me.JudgeNameFenrizaTranslatedLabel, "JudgeID")
        Me.JudgeHistoryFenrizaClassAssigner.SetFENRIZAClassProperty(Me.JudgeNameFenrizaTranslatedLabel, "SelectedHistory")
        Me.JudgeNameFenrizaTranslatedLabel.FENRIZADisplayClass = "tblCaseJudgeAssignmentHistory.JudgeID"
        Me.JudgeNameFenrizaTranslatedLabel.FENRIZADisplayField = "DisplayName"
        Me.JudgeNameFenrizaTranslatedLabel.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equals
        Me.JudgeNameFenrizaTranslatedLabel.FENRIZAFilter.Field = Nothing
        Me.JudgeNameFenrizaTranslatedLabel.FENRIZAFilter.Value = Nothing
        Me.JudgeNameFenrizaTranslatedLabel.FENRIZAValueMember = "PartyID"
        Me.JudgeNameFenrizaTranslatedLabel.Size = New System.Drawing.Size(67, 13)
        Me.JudgeNameFenrizaTranslatedLabel.TabIndex = 9
        Me.JudgeNameFenrizaTranslatedLabel.Text = "Judge Name"
        Me.JudgeNameFenrizaTranslatedLabel.Value = Nothing
        '
        'JudgeHistoryFenrizaClassAssigner
        '
        Me.JudgeHistoryFenrizaClassAssigner.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.JudgeHistoryFenrizaClassAssigner.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucCaseJudgeHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MainSplitContainer)
        Me.MinimumSize = New System.Drawing.Size(800, 475)
        Me.Name = "ucCaseJudgeHistory"
        Me.ReadOnly = True
        Me.Size = New System.Drawing.Size(800, 475)
        CType(Me.JudgeHistoryUltraGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JudgeHistoryUltraDataSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.PerformLayout()
        Me.MainSplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JudgeHistoryUltraGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents AssignCommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AssignReasonFenrizaTranslatedTextBox As FENRIZA.DradaNo.FENRIZATranslatedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents AssignFenrizaDateBox As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents JudgeNameFenrizaTranslatedLabel As FENRIZA.DradaNo.FENRIZATranslatedLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents JudgeFenrizaTranslatedTextBox As FENRIZA.DradaNo.FENRIZATranslatedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UnassignFenrizaDateBox As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents UnassignReasonFenrizaTranslatedTextBox As FENRIZA.DradaNo.FENRIZATranslatedTextBox
    Friend WithEvents UnassignCommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents JudgeHistoryUltraDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents AllowEditButton As System.Windows.Forms.Button
    Friend WithEvents JudgeHistoryFenrizaClassAssigner As FENRIZA.DradaNo.FENRIZAClassAssigner
End Class
