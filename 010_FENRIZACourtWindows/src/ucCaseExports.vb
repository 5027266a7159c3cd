Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZALib
Imports System.Text
Imports Infragistics.Win.UltraWinTabControl

Public Class ucCaseExports
	Inherits FENRIZAUserControl

	''' <summary>
	''' CaseObject must be set before SetupDisplay, which reads CourtTypeID and binds each new grid
	''' with the case ID. The setter's refresh does nothing yet, because no tab exists: the grid
	''' lookup returns Nothing and both ClearFG and BindDataForFlexGrid skip Nothing.
	''' </summary>
	Public Sub New(pcase As cCase)
		MyBase.New()
		'initializing components
		InitializeComponent()

		'setting case which is used throughout this entire control
		Me.CaseObject = pcase

		'calling this to set stuff up
		SetupDisplay()
	End Sub

#Region " props "
	Private WithEvents _case As cCase = Nothing
	''' <summary>
	''' Setting the case reloads only the grid on the selected tab. Other tabs reload when they are
	''' selected, through utcCaseExports_SelectedTabChanged.
	''' </summary>
	Public Property CaseObject() As cCase
		Get
			Return _case
		End Get
		Set(value As cCase)
			_case = value

			RefreshSelectedExportGrid()
		End Set
	End Property
	Private ReadOnly Property SelectedTabKey As String
		Get
			Dim tmpSelectedTabKey As String = Nothing

			If utcCaseExports.SelectedTab IsNot Nothing Then tmpSelectedTabKey = utcCaseExports.SelectedTab.Key

			Return tmpSelectedTabKey
		End Get
	End Property
	''' <summary>
	''' The tab key is the export type's TableName, so this matches the type back by that name.
	''' Returns Nothing when no tab is selected or no export type has that table name.
	''' </summary>
	Private ReadOnly Property SelectedExportType As cExportType
		Get
			Dim tmpSelectedExportType As cExportType = Nothing

			'not sure if we even have a selected tab key...if we don't, then return nothing
			If String.IsNullOrEmpty(Me.SelectedTabKey) = False Then
				'getting selected export type based upon current selected tab...should be able to match this
				tmpSelectedExportType = (From x In Globals.ExportTypes Where x.TableName = Me.SelectedTabKey).FirstOrDefault
			End If

			Return tmpSelectedExportType
		End Get
	End Property
	''' <summary>
	''' The panel is found by the name "pnl" &amp; TableName, given in AddExportTypeTab. Renaming
	''' one side breaks this lookup.
	''' </summary>
	Private ReadOnly Property SelectedExportTypePanel As Panel
		Get
			Dim iIndex As Integer = utcCaseExports.Tabs.IndexOf(Me.SelectedTabKey)

			If iIndex < 0 Then Return Nothing

			Dim pctrl As Control = utcCaseExports.Tabs(iIndex).TabPage
			Dim iIndex2 As Integer = pctrl.Controls.IndexOfKey("pnl" & Me.SelectedTabKey)

			Return TryCast(pctrl.Controls(iIndex2), Panel)
		End Get
	End Property
	''' <summary>
	''' The grid is searched by the name "fg" &amp; TableName, given in InitFlexGrid. fg_AfterEdit
	''' also rebuilds the table name by stripping "fg" from this name.
	''' </summary>
	Private ReadOnly Property SelectedExportFlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
		Get
			If utcCaseExports.Tabs.IndexOf(Me.SelectedTabKey) < 0 Then
				Return Nothing
			End If

			Return TryCast((From x In SelectedExportTypePanel.Controls.Find("fg" & Me.SelectedTabKey, True)).FirstOrDefault(), C1.Win.C1FlexGrid.C1FlexGrid)
		End Get
	End Property
#End Region


#Region " methods "
	''' <summary>
	''' No tabs are built when the case or its court type is missing, or when no export type applies
	''' to the court type.
	''' </summary>
	Private Sub SetupDisplay()
		If Me.CaseObject Is Nothing Then Exit Sub
		If Me.CaseObject.CourtType Is Nothing Then Exit Sub

		Dim lstExportTypes As List(Of cExportType) = (From x In Globals.ExportTypes Where x.ShowExportTypeForCourtTypeID(Me.CaseObject.CourtTypeID)).ToList

		If lstExportTypes Is Nothing Then Exit Sub
		If lstExportTypes.Count < 1 Then Exit Sub

		For Each curExportType As cExportType In lstExportTypes
			'adding tab for export type
			AddExportTypeTab(curExportType)
		Next
	End Sub
	Private Sub AddExportTypeTab(exportType As cExportType)
		Dim ptpc As New UltraTabPageControl
		ptpc.Location = New Point(-10000, -10000)

		Dim t1 As New Infragistics.Win.UltraWinTabControl.UltraTab
		t1.Key = exportType.TableName

		t1.TabPage = ptpc

		t1.Text = exportType.Description

		'adding a panel to major control...that will hold the grid
		Dim pnl As New Panel
		pnl.BackColor = System.Drawing.Color.AliceBlue
		pnl.Name = "pnl" & exportType.TableName
		pnl.Dock = DockStyle.Fill
		pnl.Location = New Point(0, 0)

		ptpc.Controls.Add(pnl)

		' The page and tab must be added before AddExportTypeTable, which finds the panel through
		' Tabs.IndexOf(TableName).
		utcCaseExports.Controls.Add(ptpc)
		utcCaseExports.Tabs.Add(t1)

		AddExportTypeTable(exportType)
	End Sub
	Private Sub InitFlexGrid(fg As C1.Win.C1FlexGrid.C1FlexGrid, name As String)
		With fg
			.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross

			.Cols.RemoveRange(0, .Cols.Count)
			.Rows.RemoveRange(0, .Rows.Count)
			.Rows.Add()
			.Dock = DockStyle.Fill
			.Rows.Fixed = 1
			.Cols.Fixed = 1          'number of fixed cols

			.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus   'highlight text area cell with focus

			.Name = "fg" & name

			' These handlers are added once per grid and removed in DisposeUltraTabPageControl.
			' Keep both places in step.
			AddHandler fg.AfterEdit, AddressOf fg_AfterEdit
			AddHandler fg.CellButtonClick, AddressOf fg_CellButtonClick
		End With

		SetStylesForFlexGrid(fg)
	End Sub
	Private Sub SetStylesForFlexGrid(fg As C1.Win.C1FlexGrid.C1FlexGrid)
		With fg
			.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom

			.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus   'highlight text area cell with focus
			.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
			.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
			.Rows.MinSize = 20
			.Cols.MinSize = 25

			'define styles for text area
			Dim s As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("Normal")
			s.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
			s.ForeColor = SystemColors.ControlText
			s.Border.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
			s.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
			s.Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Both
			s.Border.Width = 1

			Dim s3 As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("Alternate")
			s3.BackColor = System.Drawing.Color.AliceBlue

			'define style for fixed area
			Dim s2 As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("Fixed")
			s2.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
			s2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(100, Byte), Integer))
			s2.Border.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
			s2.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
			s2.Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Both
			s2.Border.Width = 1

			' define style for highlighted cells
			Dim s4 As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("Highlight")
			s4.BackColor = System.Drawing.SystemColors.Highlight
			s4.ForeColor = System.Drawing.SystemColors.HighlightText
			s4.BackgroundImage = Nothing
			s4.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter

			' define the style for the empty area
			Dim s5 As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("EmptyArea")
			s5.BackColor = System.Drawing.Color.AliceBlue
			s5.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
			s5.Border.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
			s5.Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Both
		End With
	End Sub
	Private Sub AddExportTypeTable(exportType As cExportType)
		'getting control tab for export type
		Dim iIndex As Integer = utcCaseExports.Tabs.IndexOf(exportType.TableName)
		Dim pctrl As Control = utcCaseExports.Tabs(iIndex).TabPage

		Dim iIndex2 As Integer = pctrl.Controls.IndexOfKey("pnl" & exportType.TableName)
		Dim pnl As Panel = TryCast(pctrl.Controls(iIndex2), Panel)
		Dim fg As New C1.Win.C1FlexGrid.C1FlexGrid
		'setting fg up
		InitFlexGrid(fg, exportType.TableName)
		'adding to panel
		pnl.Controls.Add(fg)

		'adding count column as column one
		With fg
			' Column 0 is fixed and shows the grid row index set in RefreshRow. The header takes
			' row 0, so the first record shows 1.
			Dim col As C1.Win.C1FlexGrid.Column = .Cols.Add()
			col.Visible = True
			col.AllowEditing = False
			col.Name = "count"
			col.Width = 25
			.Cols.Fixed = 1
		End With

		'adding other columns...either static or based upon field defaults
		If exportType.FieldDefaults IsNot Nothing AndAlso exportType.FieldDefaults.Count > 0 Then
			SetupFgForExportUsingFieldDefaults(fg, exportType)
		End If

		'binding data to flex grid
		BindDataForFlexGrid(exportType, fg)
	End Sub
	''' <summary>
	''' Only a column named tblCaseDocket.CaseDocketID, compared case-insensitively, gets the
	''' document button. fg_CellButtonClick reads that cell as a CaseDocketID.
	''' </summary>
	Private Sub CheckToSetupImageLinkColumn(fg As C1.Win.C1FlexGrid.C1FlexGrid)
		For Each c As C1.Win.C1FlexGrid.Column In fg.Cols
			'not best way to do this, but works
			'we force our field for the document to be setup against the caseDocketID field for case image documents
			If String.Compare(c.Name, "tblCaseDocket.CaseDocketID", True) = 0 Then SetupColumnForImageLink(c)
		Next

	End Sub
	''' <summary>
	''' A ComboList of "..." makes the cell show a button that raises CellButtonClick instead of a
	''' drop-down. Editing must be allowed or the button does not appear. CellButtonImage is set on
	''' the whole grid, not on this column, and the extra 20 pixels leave room for the button.
	''' </summary>
	Private Sub SetupColumnForImageLink(col As C1.Win.C1FlexGrid.Column)
		col.ComboList = "..."
		col.AllowEditing = True

		col.Grid.CellButtonImage = My.Resources.Document_16

		col.Width += 20
	End Sub

#Region " combo lists "
	''' <summary>
	''' Column names are the lowercased FieldName. Each field also gets a cell style named by its
	''' FieldName, which RefreshRow applies per cell.
	''' </summary>
	Private Sub SetupFgForExportUsingFieldDefaults(fg As C1.Win.C1FlexGrid.C1FlexGrid, exportType As cExportType)
		Dim col As C1.Win.C1FlexGrid.Column, style As C1.Win.C1FlexGrid.CellStyle

		For Each fd As cFieldDefault In exportType.FieldDefaults
			'adding column
			col = fg.Cols.Add()
			col.AllowEditing = Not fd.FieldReadOnly
			col.Visible = fd.FieldVisible
			col.Caption = fd.FieldQuestion
			col.Name = fd.FieldName.ToLower
			col.DataType = fd.GetFieldTypeDataType

			col.Format = fd.FieldFormat

			style = fg.Styles.Add(fd.FieldName)

			If fd.FieldReadOnly = True Then
				style.ForeColor = Color.Gray
			End If

			Dim bComboHandled As Boolean = False

			'checking if combo is defined...and if so, setup combo options
			If fd.ComboListValue <> String.Empty Then
				'checking if we have pick list or sql statement
				If (fd.ComboListValue.Substring(0, 1) = "-") OrElse (fd.ComboListValue.Substring(0, 1) = "#") Then

					Dim values() As String = Split(fd.ComboListValue.Substring(1), "|")
					Dim sDisplayField As String
					If values(2).Contains(" AS ") Then
						sDisplayField = values(2).Substring(0, values(2).IndexOf(" AS "))
					Else
						sDisplayField = values(2)
					End If

					Dim dt As DataTable = Nothing

					'one result pick field lookups use distinct select since truncating values
					If values(1) = values(2) Then
						dt = Database.GetDataSet("SELECT DISTINCT " + values(1) + " FROM " + values(0) + " " + values(3) + " ORDER BY " + values(2), True).Tables(0)
					Else
						dt = Database.GetDataSet("SELECT " + values(1) + "," + values(2) + " FROM " + values(0) + " " + values(3) + " ORDER BY " + sDisplayField, True).Tables(0)
					End If

					' "#" builds a plain list from the first column. Each item gets a leading "|",
					' so the list starts with a pipe.
					If fd.ComboListValue.Substring(0, 1) = "#" Then
						'building list items manually to allow for display down in grid
						Dim strComboList As New StringBuilder
						For Each dr As DataRow In dt.Rows
							strComboList.Append("|")
							strComboList.Append(dr.Item(0))
						Next
						style.ComboList = strComboList.ToString
					Else
						' "-" maps stored values to display text. The display column is the alias
						' after " AS ": "Name AS Label" gives "Label", the text starting 4
						' characters past the index of " AS ".
						Dim sDisplayFields(0) As String
						If values(2).Contains(" AS ") Then
							sDisplayFields(0) = values(2).Substring(values(2).IndexOf(" AS ") + 4, values(2).Length - values(2).IndexOf(" AS ") - 4)
						Else
							sDisplayFields(0) = values(2)
						End If

						Dim sValueField As String = values(1)
						' A value field wrapped in CONVERT is reduced to the column name passed to
						' the dictionary.
						If sValueField.ToLower.Contains("convert") Then
							sValueField = StringUtils.GetTextWithin(sValueField, ",", ")")(0).Trim
						End If

						Dim mcd As New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, sValueField, sDisplayFields, 0)

						'setting values and hiding column to the right of it
						style.DataMap = mcd
					End If

					bComboHandled = True
				Else
					' Format "1;Open|2;Closed": key 1 is stored and "Open" is shown. Each item
					' needs a ";". Keys must parse as Int16 (-32768 to 32767) or CShort throws.
					If fd.ComboListValue.Contains(";") Then
						'mapped combo list...establishing map here
						Dim values() As String = Split(fd.ComboListValue, "|")

						Dim dt As New DataTable
						dt.Columns.Add("KeyValue", Type.GetType("System.Int16"))
						dt.Columns.Add("DisplayValue", Type.GetType("System.String"))

						Dim splitComboValue() As String
						For i As Integer = 0 To UBound(values)
							splitComboValue = Split(values(i), ";")

							Dim dr As DataRow = dt.Rows.Add()

							dr("KeyValue") = CShort(splitComboValue(0))
							dr("DisplayValue") = splitComboValue(1)
						Next

						Dim displayFieldNames(0) As String
						displayFieldNames(0) = "DisplayValue"

						Dim mcd As New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, "KeyValue", displayFieldNames, 0)

						'setting values and hiding column to the right of it
						style.DataMap = mcd
					Else
						' Without ";", the text is used as a ComboList as written.
						style.ComboList = fd.ComboListValue
					End If

					bComboHandled = True
				End If
			End If

			' A lookup group is used only when no combo list was set up above.
			If (bComboHandled = False) AndAlso (String.IsNullOrEmpty(fd.LookupGroup) = False) Then
				Dim lookupCombo As New ComboBox
				lookupCombo.ValueMember = fd.LookupValueField
				lookupCombo.DisplayMember = fd.LookupDisplayField
				lookupCombo.DataSource = Globals.Lookups.GetComboList(fd.LookupGroup)

				lookupCombo.DropDownStyle = ComboBoxStyle.DropDownList

				'setting column editor...for some reason setting style was not working
				CType(fg.Cols(fd.FieldName), C1.Win.C1FlexGrid.Column).Editor = lookupCombo
			End If

			'if flexgrid has rows, then set style for array
			If (fg.Rows.Count > 1) Then
				Dim rngCells As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col.Index, fg.Rows.Count - 1, col.Index)
				rngCells.Style = style
			End If

		Next
	End Sub
#End Region
	''' <summary>
	''' A Nothing export type makes this a no-op. Rows are read for the current _case, so the case
	''' must be set.
	''' </summary>
	Private Sub BindDataForFlexGrid(exportType As cExportType, fg As C1.Win.C1FlexGrid.C1FlexGrid)
		If exportType Is Nothing Then Exit Sub

		'getting further fields for table and binding data to flex grid
		Using dt As DataTable = exportType.GetExportDataTableForCaseID(_case.CaseID)
			'adding columns not set up by field defaults
			CheckToAddNonFieldDefaultColumns(exportType, fg, dt.Columns)

			'binding rows
			BindRowsForFlexGrid(fg, dt)
		End Using

		'auto sizing, but making sure the last visible column appears to always extend and use the full space of the grid
		With fg
			.AutoSizeCols()
			.ExtendLastCol = True
		End With

		CheckToSetupImageLinkColumn(fg)
	End Sub
	''' <summary>
	''' Runs only when the export type has no field defaults. These columns are read-only and named
	''' exactly as the DataColumn.
	''' </summary>
	Private Sub CheckToAddNonFieldDefaultColumns(exportType As cExportType, fg As C1.Win.C1FlexGrid.C1FlexGrid, columns As DataColumnCollection)
		'if we have field defaults, then all columns should've been setup in the flex grid based upon that
		If (exportType.FieldDefaults Is Nothing) OrElse (exportType.FieldDefaults.Count <= 0) Then
			'we do not...so we must add all columns not setup for fields from the base, etc
			Dim col As C1.Win.C1FlexGrid.Column
			For Each dc As DataColumn In columns
				If fg.Cols.Contains(dc.ColumnName) Then Continue For
				col = fg.Cols.Add()
				col.AllowEditing = False
				col.Visible = True
				col.Caption = dc.ColumnName
				col.Name = dc.ColumnName
				col.DataType = dc.DataType
			Next
		End If
	End Sub
	''' <summary>
	''' Each grid row keeps its DataRow in UserData; RefreshRow reads cell values from it.
	''' </summary>
	Private Sub BindRowsForFlexGrid(fg As C1.Win.C1FlexGrid.C1FlexGrid, dt As DataTable)
		'binding datarows to rows
		For Each dr As DataRow In dt.Rows
			Dim row As C1.Win.C1FlexGrid.Row = fg.Rows.Add()
			row.UserData = dr
			'setting row values
			RefreshRow(row.Index, fg, dt.Columns)
		Next
	End Sub
	''' <summary>
	''' Keeps the fixed header row and drops every row below it, after clearing UserData on all
	''' rows.
	''' </summary>
	Private Sub ClearFG(fg As C1.Win.C1FlexGrid.C1FlexGrid)
		If fg Is Nothing Then Exit Sub
		If fg.IsDisposed = True Then Exit Sub
		If fg.Disposing = True Then Exit Sub

		'clearing user data object
		For iRow As Integer = 0 To (fg.Rows.Count - 1)
			fg.Rows(iRow).UserData = Nothing
		Next

		'removing all rows below fixed
		fg.Rows.Count = fg.Rows.Fixed
	End Sub
	Private Sub RefreshSelectedExportGrid()
		ClearFG(Me.SelectedExportFlexGrid)
		BindDataForFlexGrid(Me.SelectedExportType, Me.SelectedExportFlexGrid)
	End Sub
	''' <summary>
	''' Data columns with no grid column of the same name are skipped. Out-of-range indexes and a
	''' Nothing grid return without change.
	''' </summary>
	Private Sub RefreshRow(index As Integer, fg As C1.Win.C1FlexGrid.C1FlexGrid, cols As DataColumnCollection)
		'checking to make sure index is within the rows of the flexgrid
		If fg Is Nothing Then Exit Sub
		If index < 0 Then Exit Sub
		If index >= fg.Rows.Count Then Exit Sub

		Dim row As C1.Win.C1FlexGrid.Row = fg.Rows(index)
		If row Is Nothing Then Exit Sub

		Dim dr As DataRow = TryCast(row.UserData, DataRow)

		'setting counter column
		row("count") = index

		For Each col As DataColumn In cols
			'setting value of cell

			If fg.Cols.Contains(col.ColumnName) Then
				row(col.ColumnName) = dr(col)

				'checking if we have a style for this column...
				Dim rngCells As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(row.Index, fg.Cols(col.ColumnName).Index, row.Index, fg.Cols(col.ColumnName).Index)
				rngCells.Style = fg.Styles(col.ColumnName)
			End If
		Next
	End Sub
	''' <summary>
	''' Selects the count cell of the last row, so after an add the selection lands on whichever
	''' record the data table lists last.
	''' </summary>
	Private Sub SelectLastRowOfSelectedFlexGrid()
		Dim iRow As Integer = SelectedExportFlexGrid.Rows.Count - 1

		Dim crng As New C1.Win.C1FlexGrid.CellRange
		crng.c1 = 0 : crng.c2 = 0 : crng.r1 = iRow : crng.r2 = iRow
		SelectedExportFlexGrid.Select(crng)
	End Sub
	Private Sub SetButtonAvailability()
		' The ID column is TableName & "ID". fg_AfterEdit and btnDeleteRow_Click read the same
		' column to find the record.
		Dim bHasIDField As Boolean = SelectedExportFlexGrid.Cols.Contains(Me.SelectedExportType.TableName & "ID")
		'adding and deleting rows only allowed on grids that have an ID
		btnAddRow.Enabled = bHasIDField
		btnDeleteRow.Enabled = bHasIDField
	End Sub
	''' <summary>
	''' Items are disposed before Clear because Clear only removes them from the collection. Print
	''' is enabled only when at least one report item was added.
	''' </summary>
	Private Sub SetPrintMenuItems()
		'clearing everything...but mostly getting rid of the drop down stuff it seems...so sad
		If btnPrint.DropDownItems IsNot Nothing AndAlso btnPrint.DropDownItems.Count > 0 Then
			For iTools As Integer = btnPrint.DropDownItems.Count - 1 To 0 Step -1
				btnPrint.DropDownItems(iTools).Dispose()
			Next

			btnPrint.DropDownItems.Clear()
		End If

		'populating items on the toolbar based upon quickname
		CourtGlobal.PopulateFormsOnToolbar(tsMain, "ReportType_" & Me.SelectedExportType.TableName, btnPrint, AddressOf btnPrint_DropDownItemClicked, AddressOf frmMain.HandleToolStripMenuItemDropDownOpened, _case.CourtTypeID)

		'disabling this if we don't have odds and ends to print
		btnPrint.Enabled = ((btnPrint.DropDownItems IsNot Nothing) AndAlso (btnPrint.DropDownItems.Count > 0))
	End Sub
	Private Sub SetToolstripItems()
		'adding button visibility
		SetButtonAvailability()
		'assigning reports based upon selected tab
		SetPrintMenuItems()
	End Sub
#End Region

#Region " events "
	''' <summary>
	''' Removing tabs during dispose changes the selection; the flag stops that from reloading grids
	''' that are being torn down.
	''' </summary>
	Private Sub utcCaseExports_SelectedTabChanged() Handles utcCaseExports.SelectedTabChanged
		If _disposingTabs = False Then
			SetToolstripItems()
			RefreshSelectedExportGrid()
		End If
	End Sub

	''' <summary>
	''' Item names are split on "_" and need at least three parts; the third is the query ID, so
	''' "a_b_42" runs query 42. Nothing prints while the control is ReadOnly.
	''' </summary>
	Private Sub btnPrint_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles btnPrint.DropDownItemClicked
		Try
			If [ReadOnly] = True Then Exit Sub

			'getting passed in string and breaking into properties that are passed in
			Dim values() As String = e.ClickedItem.Name.Split("_"c)

			If (values IsNot Nothing) AndAlso (values.Count > 2) Then
				'clearing out any set print variables
				Printing.ClearPrintVariables()

				'setting bit to save any user entered values during report run
				Globals.PreserveUserEnteredValues = True

				Try
					'printing form at index three after underscore
					PrintReport(CInt(values(2)))
				Finally
					'setting bit to save any user entered values during report run
					Globals.PreserveUserEnteredValues = False
				End Try
			End If
		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		End Try
	End Sub
	''' <summary>
	''' Runs only when a data row is selected, not the header. Every query field needs a grid column
	''' with its lowercased name. Otherwise a message is shown and no report opens.
	''' </summary>
	Public Overloads Sub PrintReport(ByVal piQueryID As Integer)
		'firing report
		Using q As cQuery = Globals.Queries.Item(piQueryID)
			Dim frp As frmReport

			'checking if user has selected a valid row...we cannot get data from fixed columns
			If Me.SelectedExportFlexGrid.RowSel > Me.SelectedExportFlexGrid.Rows.Fixed - 1 Then
				'looking at all query fields and creating variables for after fields for running reports
				If q.QueryFields IsNot Nothing AndAlso q.QueryFields.Count > 0 Then
					Dim lstFields As New List(Of String)

					'if we have query fields, then we need to make sure that we have a value for each one of them
					'user id should be available in grid always so should not error on that
					For Each qf As cQueryField In q.QueryFields
						If Me.SelectedExportFlexGrid.Cols.Contains(qf.FieldName.ToLower) = True Then
							qf.FieldValue = Me.SelectedExportFlexGrid.Rows.Item(Me.SelectedExportFlexGrid.Row).Item(qf.FieldName.ToLower)
						Else
							MessageBox.Show(String.Format("Unable to locate value in data set for query field: {0}.", qf.FieldName), "Error Running Report!", MessageBoxButtons.OK, MessageBoxIcon.Error)
							Exit Sub
						End If
					Next

				End If

				frp = New frmReport
				frp.Text = "Report > " & q.Description
				frp.Show()
				frp.RunReport(q, True, True, "", False)
			End If
		End Using
	End Sub

	''' <summary>
	''' The record ID comes from the TableName &amp; "ID" cell, so edits are saved only on grids
	''' that have that column.
	''' </summary>
	Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs)
		Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = TryCast(sender, C1.Win.C1FlexGrid.C1FlexGrid)

		If (fg IsNot Nothing) Then
			If e.Row >= fg.Rows.Fixed AndAlso (e.Row < fg.Rows.Count) Then
				Dim row As C1.Win.C1FlexGrid.Row = fg.Rows(e.Row)
				'getting field object and name from index
				Dim exportType As String = fg.Name.Replace("fg", "")

				If Not fg.Cols.Contains(exportType & "ID") Then Exit Sub
				If SelectedExportType Is Nothing OrElse SelectedExportType.FieldDefaults Is Nothing Then Exit Sub

				Dim id As Integer = CInt(row(exportType & "ID"))
				Dim colName As String = fg.Cols(e.Col).Name

				'display value for cell
				Dim value As String = row(e.Col).ToString

				'setting updated value
				Dim fd As cFieldDefault = (From x In SelectedExportType.FieldDefaults Where String.Compare(x.FieldName, colName, True) = 0).FirstOrDefault
				If fd Is Nothing Then Exit Sub

				' A numeric FieldFormat is a maximum length: "10" cuts "ABCDEFGHIJKL" to
				' "ABCDEFGHIJ". Any other FieldFormat is used as a Format pattern on the cell
				' value.
				If Not String.IsNullOrEmpty(fd.FieldFormat) Then
					Dim iFieldSize As Integer = 0
					If Integer.TryParse(fd.FieldFormat, iFieldSize) Then
						If value.Length > iFieldSize Then
							value = value.Substring(0, iFieldSize)
						End If
					Else
						value = Format(row(e.Col), fd.FieldFormat)
					End If
				End If

				' The formatted text is written back to the cell before saving, so the grid shows
				' what is sent to UpdateExportRecord.
				row(e.Col) = value

				Try
					SelectedExportType.UpdateExportRecord(id, colName, value)
				Catch ex As Exception
					CourtGlobal.ShowError(ex, "")
				End Try
			End If
		End If
	End Sub
	''' <summary>
	''' The clicked cell holds a CaseDocketID. It is looked up only within this case's dockets, and
	''' nothing opens when no docket matches.
	''' </summary>
	Private Sub fg_CellButtonClick(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs)
		Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = TryCast(sender, C1.Win.C1FlexGrid.C1FlexGrid)

		'if this happens to be disposing...we exit because otherwise, we end up seeing empty UserData row and throwing and exception...cannot figure exactly how this is
		'happening, but it is most likely related to the disposing of a usercontrol and happens in one of the base columns which I presume is getting DataChanged event
		'from multiple rows using the same dataview DataSource
		If fg.IsDisposed = True OrElse fg.Disposing = True Then Exit Sub

		If (fg IsNot Nothing) Then
			If e.Row >= fg.Rows.Fixed AndAlso (e.Row < fg.Rows.Count) Then
				'getting id of casedocket for this case
				Dim iCaseDocketID As Integer = CInt(fg.Rows(e.Row).Item(e.Col))

				'getting case docket based upon that id
				Dim cd As cCaseDocket = CaseObject.CaseDockets.GetByCaseDocketID(iCaseDocketID)

				If cd IsNot Nothing AndAlso cd.Documents IsNot Nothing AndAlso cd.Documents.Count > 0 Then
					'doing same thing we do when viewing the casedockets when a user clicks on an image...this likely needs refactoring at some point down the road
					Dim sTitle As String = String.Format("Case Docket: {0} - {1}", cd.DocketDate.ToShortDateString, cd.DocketText)
					Using fmiv As New frmModalImageViewer(sTitle, cd.Documents(0))
						fmiv.ShowDialog()
					End Using
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' The grid is reloaded from the data source after the add, so the new record appears with its
	''' saved values.
	''' </summary>
	Private Sub btnAddRow_Click(sender As Object, e As EventArgs) Handles btnAddRow.Click
		Me.SelectedExportType.CreateNewExportDataRowForCaseID(_case.CaseID)
		RefreshSelectedExportGrid()

		SelectLastRowOfSelectedFlexGrid()
	End Sub

	Private Sub btnDeleteRow_Click(sender As Object, e As EventArgs) Handles btnDeleteRow.Click
		Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = Me.SelectedExportFlexGrid

		Dim iRow As Integer = fg.RowSel

		' Row index above Fixed - 1 means a data row is selected; the header row cannot be
		' deleted.
		If iRow > fg.Rows.Fixed - 1 Then
			If MessageBox.Show("Are you sure you want to delete the selected export record?", "Delete Export Record?", _
				  MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then

				Dim id As Integer = CInt(fg.Rows.Item(iRow).Item(Me.SelectedExportType.TableName.ToLower & "id"))
				' Delete needs both the record ID and the caseid column from the selected row.
				Dim caseID As Integer = CInt(fg.Rows.Item(iRow).Item("caseid"))

				Me.SelectedExportType.DeleteExportDataRow(id, caseID)

				RefreshSelectedExportGrid()
			End If
		Else
			MessageBox.Show("To delete an export record, please select a row from the grid before clicking on the delete button.", "Invalid Export Record Selection!", _
				   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If
	End Sub
#End Region

#Region " overrides "
	''' <summary>
	''' True only while DisposeMyStuff removes pages and tabs; see
	''' utcCaseExports_SelectedTabChanged.
	''' </summary>
	Private _disposingTabs As Boolean = False

	''' <summary>
	''' Children are handled first: grid handlers are removed, then each control is removed and
	''' disposed. Loops run backwards because each removal shrinks the collection.
	''' </summary>
	Private Sub DisposeUltraTabPageControl(utpc As UltraTabPageControl)
		'disposing...will dispose controls within the control
		If utpc IsNot Nothing Then
			'going through controls...
			If utpc.Controls IsNot Nothing AndAlso utpc.Controls.Count > 0 Then
				For iPanel As Integer = (utpc.Controls.Count - 1) To 0 Step -1
					Dim ctrlPanel As Control = utpc.Controls(iPanel)

					If ctrlPanel IsNot Nothing Then
						'going through the controls within the panel...really only one control here...the flex grid stored on it...
						If ctrlPanel.Controls IsNot Nothing AndAlso ctrlPanel.Controls.Count > 0 Then
							For iFg As Integer = (ctrlPanel.Controls.Count - 1) To 0 Step -1
								Dim ctrlFg As Control = ctrlPanel.Controls(iFg)

								'removing handlers

								'flex grids need to be dealt with
								If TypeOf ctrlFg Is C1.Win.C1FlexGrid.C1FlexGrid Then
									RemoveHandler CType(ctrlFg, C1.Win.C1FlexGrid.C1FlexGrid).AfterEdit, AddressOf fg_AfterEdit
									RemoveHandler CType(ctrlFg, C1.Win.C1FlexGrid.C1FlexGrid).CellButtonClick, AddressOf fg_CellButtonClick
								End If

								'removing control from collection
								ctrlPanel.Controls.Remove(ctrlFg)

								'disposing instance
								ctrlFg.Dispose()
								ctrlFg = Nothing
							Next
						End If

						'removing control from collection
						utpc.Controls.Remove(ctrlPanel)

						'disposing instance
						ctrlPanel.Dispose()
						ctrlPanel = Nothing
					End If
				Next

				'taking pagecontrol off of the tabcontrol
				utcCaseExports.Controls.Remove(utpc)

				'calling to dispose
				utpc.Dispose()
				utpc = Nothing
			End If
		End If
	End Sub
	Private Sub DisposeUltraTabPageControls()
		'getting page controls
		For i As Integer = (utcCaseExports.Controls.Count - 1) To 0 Step -1
			Dim tmpControl As Control = utcCaseExports.Controls.Item(i)

			If tmpControl IsNot Nothing Then
				If TypeOf tmpControl Is UltraTabPageControl Then
					DisposeUltraTabPageControl(TryCast(tmpControl, UltraTabPageControl))
				End If
			End If
		Next
	End Sub
	''' <summary>
	''' Tabs are removed from last to first so the indexes still to be visited stay valid.
	''' </summary>
	Private Sub DisposeUltraTabs()
		Dim tab As UltraTab

		'taking off all of the ultra tabs
		For i As Integer = (utcCaseExports.Tabs.Count - 1) To 0 Step -1
			tab = utcCaseExports.Tabs.Item(i)

			If tab IsNot Nothing Then
				utcCaseExports.Tabs.Remove(tab)

				tab.Dispose()
				tab = Nothing
			End If
		Next
	End Sub
	''' <summary>
	''' Called from Dispose before the base class disposes. The Finally resets the flag even if
	''' teardown throws.
	''' </summary>
	Private Sub DisposeMyStuff()
		'cleanup stuff here
		If (utcCaseExports IsNot Nothing) AndAlso (utcCaseExports.Controls IsNot Nothing) AndAlso (utcCaseExports.Controls.Count > 0) Then
			Try
				_disposingTabs = True

				DisposeUltraTabPageControls()
				DisposeUltraTabs()
			Finally
				_disposingTabs = False
			End Try
		End If
	End Sub

#End Region

	Private Sub UltraTabSharedControlsPage1_Move(sender As Object, e As System.EventArgs) Handles UltraTabSharedControlsPage1.TabIndexChanged
		BindDataForFlexGrid(Me.SelectedExportType, Me.SelectedExportFlexGrid)


	End Sub
End Class
