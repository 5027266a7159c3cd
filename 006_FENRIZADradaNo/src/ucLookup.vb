' A searchable lookup control. LoadControl takes a data source, and GetDataSource narrows it to a
' DataTable holding only the needed fields, optionally cut down to an autocomplete list or to one
' field/value match. That table is bound through a BindingSource to an UltraGrid, and one search
' box is built for each column marked for search. DoSearch turns the columns' preset texts and the
' search boxes' texts into OR'd grid column filters, then selects the first visible row. A
' double-click, Space or Return runs an optional validation delegate and then raises
' SelectionChange with the chosen value and row, while keybinds on the hosting form close it, run
' a search or move focus.
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports FENRIZALib
Imports System.Windows.Forms

<System.ComponentModel.Description("Generic Lookup Control"), _
 System.Drawing.ToolboxBitmap(GetType(FENRIZAClassAssigner), "Window Search_16.bmp"), _
 System.ComponentModel.Category("FENRIZA")> _
Public Class ucLookup

   ''' <summary>
   ''' Sits between the data built by GetDataSource and the grid; SelectedValue and PushChosen read
   ''' its Current item, and Disposed disposes it.
   ''' </summary>
   Private mbs As New System.Windows.Forms.BindingSource

#Region "Declarations"
   ''' <summary>
   ''' Payload of SelectionChange: ChosenValue is SelectedValue at the moment of choosing, and
   ''' ChosenRow is the BindingSource's Current item (a DataRowView when the data is a DataTable).
   ''' </summary>
   Public Class LookupEventArgs : Inherits EventArgs
      Private _ChosenValue As Object
      Private _ChosenRow As Object

#Region "Properties"
      Public Property ChosenRow() As Object
         Get
            Return Me._ChosenRow
         End Get
         Set(ByVal value As Object)
            Me._ChosenRow = value
         End Set
      End Property
      Public Property ChosenValue() As Object
         Get
            Return Me._ChosenValue
         End Get
         Set(ByVal value As Object)
            Me._ChosenValue = value
         End Set
      End Property
#End Region
#Region "Constructors"
      Public Sub New(ByVal pChosenValue As Object, ByVal pChosenRow As Object)
         Me._ChosenValue = pChosenValue
         Me._ChosenRow = pChosenRow
      End Sub
#End Region

   End Class

   ''' <summary>
   ''' Builds the ordered, duplicate-free list of fields the lookup needs: grid column fields first,
   ''' then the non-blank autocomplete display, value and description fields, ValueFieldName, and
   ''' the non-blank MyLookupFields. Contains is case-sensitive, so "Code" and "code" would both be
   ''' kept. Example: columns Code and Name with ValueFieldName "Code" give {Code, Name}.
   ''' GetDataSource passes this list so the collection returns only these columns.
   ''' </summary>
   Public Function GridColumnsList() As List(Of String)
      Dim lstFields As New List(Of String)
      For Each ucol As FENRIZAColumnInfo In Me._GridColumns
         If Not lstFields.Contains(ucol.DataField) Then lstFields.Add(ucol.DataField)
      Next
      If Me.MyAutoCompleteSourceDisplayFieldName.Trim.Length > 0 AndAlso Not lstFields.Contains(Me.MyAutoCompleteSourceDisplayFieldName) Then lstFields.Add(Me.MyAutoCompleteSourceDisplayFieldName)
      If Me.MyAutoCompleteValueFieldName.Trim.Length > 0 AndAlso Not lstFields.Contains(Me.MyAutoCompleteValueFieldName) Then lstFields.Add(Me.MyAutoCompleteValueFieldName)

      If Me.MyAutoCompleteDescriptionFieldName.Trim.Length > 0 AndAlso Not lstFields.Contains(Me.MyAutoCompleteDescriptionFieldName) Then lstFields.Add(Me.MyAutoCompleteDescriptionFieldName)

      If Me.ValueFieldName.Trim.Length > 0 AndAlso Not lstFields.Contains(Me.ValueFieldName) Then lstFields.Add(Me.ValueFieldName)

      If Not (Me.MyLookupFields Is Nothing) Then
         For Each sf As String In Me.MyLookupFields
            If sf.Trim.Length > 0 AndAlso Not lstFields.Contains(sf) Then lstFields.Add(sf)
         Next
      End If

      Return lstFields
   End Function

   ''' <summary>
   ''' Turns DataSource into what the BindingSource shows. A collection implementing
   ''' IPTGBaseClassCollection is converted to a table of just the GridColumnsList fields; any other
   ''' object, including Nothing, passes through unchanged. A non-empty MyAutoCompleteSource takes
   ''' precedence over fenrizaFilter, so the filter is ignored whenever the autocomplete list has
   ''' entries.
   ''' </summary>
   Private Function GetDataSource(Optional ByVal fenrizaFilter As FENRIZAFilterValue = Nothing) As Object
      Dim answer As Object = Nothing
      Dim flds As List(Of String) = GridColumnsList()
      If Not Me.DataSource Is Nothing AndAlso GetType(IPTGBaseClassCollection).IsAssignableFrom(Me._DataSource.GetType) Then
         answer = CType(Me._DataSource, IPTGBaseClassCollection).GetDataTableWithSpecificFields(flds)
      Else
         answer = Me._DataSource
      End If
      flds.Clear()
      flds = Nothing


      ' Both narrowing steps apply only to DataTables; other sources are bound as given.
      If TypeOf (answer) Is DataTable Then

         If Not Me.MyAutoCompleteSource Is Nothing AndAlso Me.MyAutoCompleteSource.Count > 0 Then

            'Don't search based on the filter value given
            Dim answerTbl As DataTable = CType(answer, DataTable).Copy
            answer = answerTbl
            ' Walks backwards because RemoveAt shifts the later rows down. The rows are removed
            ' from a copy, so a DataTable given as DataSource keeps them.
            For iRow As Integer = answerTbl.Rows.Count - 1 To 0 Step -1
               ' Keeps a row only when its display-field value, as a string, is one of the
               ' autocomplete entries.
               If Not Me.MyAutoCompleteSource.Contains(CStrFromObj(answerTbl.Rows(iRow).Item(MyAutoCompleteSourceDisplayFieldName))) Then
                  answerTbl.Rows.RemoveAt(iRow)
               End If
            Next

         ElseIf Not fenrizaFilter Is Nothing AndAlso Not String.IsNullOrEmpty(fenrizaFilter.Field) AndAlso Not String.IsNullOrEmpty(fenrizaFilter.Value) AndAlso TypeOf (answer) Is DataTable AndAlso CType(answer, DataTable).Columns.Contains(fenrizaFilter.Field) Then
            'Must Filter Based on given Filter Value
            Dim filterString As String = fenrizaFilter.Field & " = '" & fenrizaFilter.Value.Replace("'", "''") & "'"

            Dim rows() As DataRow = CType(answer, DataTable).Select(filterString)
            ' Clone copies only the schema, so the matching rows are copied into a new table and
            ' the source table is left untouched.
            Dim newDT As DataTable = CType(answer, DataTable).Clone
            For Each row As DataRow In rows
               Dim newrow As DataRow = newDT.NewRow
               newrow.ItemArray = row.ItemArray
               newDT.Rows.Add(newrow)
            Next
            answer = newDT

         End If

      End If

      Return answer
   End Function


   <System.ComponentModel.Description("Fired when a choice is selected from the lookup")> _
   Public Event SelectionChange(ByVal sender As Object, ByVal e As LookupEventArgs)
   ''' <summary>
   ''' Re-raises the parent form's KeyDown (see DoParentKeyDown); the control handles it itself in
   ''' ucLookup_ParentKeyDown.
   ''' </summary>
   Public Event ParentKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

   ''' <summary>
   ''' Suffix that DoSearch appends to a preset search term when that term is a court-type lookup
   ''' group and the suffixed group exists in the lookup table.
   ''' </summary>
   Private _CourtTypeCode As String = String.Empty
   Public Property CourtTypeCode() As String
      Get
         Return Me._CourtTypeCode
      End Get
      Set(ByVal value As String)
         Me._CourtTypeCode = value
      End Set
   End Property

   <System.ComponentModel.Description("Field to return when item selected")> _
      Public Property ValueFieldName() As String
      Get
         Return Me._ValueFieldName
      End Get
      Set(ByVal value As String)
         Me._ValueFieldName = value

      End Set
   End Property
   Private _ValueFieldName As String = String.Empty

   <System.ComponentModel.Description("Data Source used for data")> _
   Public Property DataSource() As Object
      Get
         Return Me._DataSource
      End Get
      Set(ByVal value As Object)
         Me._DataSource = value
      End Set
   End Property
   Private _DataSource As Object = Nothing

   ''' <summary>
   ''' Returns the native handle with keyboard focus; Up/Down navigation uses it to find the inner
   ''' TextBox that has focus.
   ''' </summary>
   <System.Runtime.InteropServices.DllImport("user32.dll")> _
   Private Shared Function GetFocus() As IntPtr
   End Function
   <System.ComponentModel.Description("Currently Selected Item")> _
   <System.ComponentModel.Browsable(False)> _
   Public ReadOnly Property SelectedValue() As Object
      Get
         Dim val As Object
         If Not mbs Is Nothing AndAlso Not mbs.Current Is Nothing Then
            If TypeOf (Me.mbs.Current) Is DataRowView Then
               val = CType(Me.mbs.Current, DataRowView).Item(Me.ValueFieldName)
            Else
               val = FENRIZALib.[Shared].FieldByName(Me.mbs.Current, Me.ValueFieldName)
            End If
         Else
            val = Nothing
         End If
         Return val
      End Get
   End Property

   ''' <summary>
   ''' Upper bound, in pixels, to which ShowSearchControls lets the search panel grow.
   ''' </summary>
   Private _MaxDefaultSearchHeight As Integer = 150

   Private _ShowSearch As Boolean = True

#End Region
#Region "Properties"
   <System.ComponentModel.Description("Show or hide the Search Portion of the lookup"), _
   System.ComponentModel.DefaultValue(True), _
   System.ComponentModel.Category("FENRIZA")> _
   Public Property ShowSearch() As Boolean
      Get
         Return Me._ShowSearch
      End Get
      Set(ByVal value As Boolean)
         Me._ShowSearch = value
         Me.pnlSearch.Visible = value
      End Set
   End Property

   Private _ShowFilter As Boolean = False
   <System.ComponentModel.Description("Shows or hides the filter treeview"), _
   System.ComponentModel.Category("FENRIZA Lookup"), _
   System.ComponentModel.DefaultValueAttribute(False)> _
   Public Property ShowFilter() As Boolean
      Get
         Return Me._ShowFilter
      End Get
      Set(ByVal value As Boolean)
         Me._ShowFilter = value
         Me.tvwCategoryFilter.Visible = value
      End Set
   End Property
   Private _CategoryFilterField As String = String.Empty
   <System.ComponentModel.Description("Field to Create a Category Filter Treeview with"), _
    System.ComponentModel.Category("FENRIZA Lookup"), _
   System.ComponentModel.DefaultValueAttribute("")> _
   Public Property CategoryFilterField() As String
      Get
         Return Me._CategoryFilterField
      End Get
      Set(ByVal value As String)
         Me._CategoryFilterField = value
      End Set
   End Property

   <System.ComponentModel.Description("Lookup Columns Default")> _
   Public Property GridColumns() As FENRIZAColumnCollection
      Get
         Return Me._GridColumns
      End Get
      Set(ByVal value As FENRIZAColumnCollection)
         Me._GridColumns = value
      End Set
   End Property
   Private _GridColumns As New FENRIZAColumnCollection

   ReadOnly Property GridObject() As UltraGrid
      Get
         Return Me.ug
      End Get
   End Property


   ''' <summary>
   ''' Optional check that PushChosen calls with the control and the grid; when it returns False, no
   ''' SelectionChange is raised.
   ''' </summary>
   Private _delValidateSelection As StaticInfo.DelegateValidateSelection = Nothing
   Public Property delDelegateValidateSelection() As StaticInfo.DelegateValidateSelection
      Get
         Return Me._delValidateSelection
      End Get
      Set(ByVal value As StaticInfo.DelegateValidateSelection)
         Me._delValidateSelection = value
      End Set
   End Property
   ''' <summary>
   ''' Consulted per search term in DoSearch to decide whether CourtTypeCode should be appended;
   ''' when Nothing, terms are used as written.
   ''' </summary>
   Public _delIsCourtTypeLookupGroup As IsCourtTypeLookupGroup = Nothing

   Public Property MyAutoCompleteSource() As AutoCompleteStringCollection
      Get
         Return Me._MyAutoCompleteSource
      End Get
      Set(ByVal value As AutoCompleteStringCollection)
         Me._MyAutoCompleteSource = value
      End Set
   End Property
   Private _MyAutoCompleteSource As AutoCompleteStringCollection

   Public Property MyAutoCompleteSourceDisplayFieldName() As String = String.Empty
   Public Property MyAutoCompleteDisplayClass() As String = String.Empty
   Public Property MyAutoCompleteValueFieldName() As String = String.Empty
   Public Property MyAutoCompleteDescriptionFieldName() As String = String.Empty
   Public Property MyLookupFields() As List(Of String)
      Get
         Return Me._MyLookupFields
      End Get
      Set(ByVal value As List(Of String))
         Me._MyLookupFields = value
      End Set
   End Property
   Private _MyLookupFields As List(Of String)
#End Region

   ''' <summary>
   ''' True only when DataSource is an IPTGBaseClassCollection over the table "tblLookup" and it
   ''' holds an item whose LookupGroup equals the given value; every other source gives False.
   ''' </summary>
   Private Function DataSourceContainsLookupGroup(ByVal lookupGroup As String) As Boolean
      Dim answer As Boolean = False
      If TypeOf (Me.DataSource) Is IPTGBaseClassCollection Then
         Dim itemCheck As IPTGBaseClassCollection = CType(Me.DataSource, IPTGBaseClassCollection)
         If itemCheck.GetTableName = "tblLookup" Then
            answer = Not itemCheck.GetItemByFieldValue("LookupGroup", lookupGroup) Is Nothing
         End If
         itemCheck = Nothing
      End If
      Return answer
   End Function

   ''' <summary>
   ''' Rebuilds the search panel from scratch: one ucSearchBox for each column with ShowOnSearch,
   ''' taken in SearchPosition order. It then runs the initial DoSearch with the given filter and
   ''' focuses the last box added.
   ''' </summary>
   Public Sub ShowSearchControls(Optional ByVal givenFilter As FENRIZAFilterValue = Nothing)
      Me.pnlSearchControls.Controls.Clear()
      Dim totalHeight As Integer = 0
      Dim firstSearchBox As ucSearchBox = Nothing
      Dim infocusCtrl As Control = Nothing
      Dim iTabIndex As Integer = 0
      Dim searchControls() As FENRIZAColumnInfo = CType(Me._GridColumns.ToArray(GetType(FENRIZAColumnInfo)), FENRIZAColumnInfo())
      ' Array.Sort is not stable, so columns that share a SearchPosition may come out in any order
      ' relative to each other.
      Array.Sort(searchControls, New OrderFENRIZAColumnInfoorSearchPosition)
      For Each uCol As FENRIZAColumnInfo In searchControls
         If uCol.ShowOnSearch Then
            Dim searchB As New ucSearchBox
            searchB.TabIndex = iTabIndex
            iTabIndex += 1
            infocusCtrl = searchB

            searchB.SearchLabel = uCol.Caption
            searchB.SearchField = uCol.DataField
            searchB.ComparisonType = uCol.ComparisonType

            Dim dataType As Object = Nothing
            If Not dataType Is Nothing Then
               searchB.SearchType = dataType.GetType
            Else
               searchB.SearchType = GetType(String)
            End If

            If firstSearchBox Is Nothing Then firstSearchBox = searchB


            ' With Dock Top, WinForms docks the highest-index control first, so a box moved to
            ' index 0 by BringToFront is placed below the boxes already docked.
            searchB.Dock = DockStyle.Top
            searchB.ColumnInfo = uCol

            Me.pnlSearchControls.Controls.Add(searchB)
            If uCol.SearchPosition > 0 Then
               'resequence the new search box to that position on the control
               Me.pnlSearchControls.Controls.SetChildIndex(searchB, uCol.SearchPosition)

            End If
            searchB.BringToFront()

            ' The panel only grows, never shrinks, and is capped at _MaxDefaultSearchHeight.
            ' Example with 25-pixel boxes and a 60-pixel panel: the fourth box makes 75 > 60, so
            ' the panel becomes 75; a seventh box would need 175, which is capped at 150.
            If totalHeight + searchB.Height > Me.pnlSearch.Height Then
               Dim newsearchheight As Integer = totalHeight + searchB.Height
               If newsearchheight > Me._MaxDefaultSearchHeight Then newsearchheight = Me._MaxDefaultSearchHeight
               If Me.pnlSearch.Height < newsearchheight Then
                  Me.pnlSearch.Height = newsearchheight
               End If
            End If
            totalHeight += searchB.Height
         End If
      Next
      DoSearch(True, givenFilter)

      If Not infocusCtrl Is Nothing Then
         infocusCtrl.Focus()
      End If

   End Sub

   ''' <summary>
   ''' Order matters: the data source is stored and filtered first, the grid is unbound so it
   ''' rebuilds its columns, and search boxes are built (running an initial search) before column
   ''' captions, visibility and order are applied. A configured column whose field is absent from
   ''' the data throws an ApplicationException. When ShowSearch is False, no search boxes are built
   ''' and DoSearch is not run here.
   ''' </summary>
   Public Sub LoadControl(ByVal pDatasource As Object, Optional ByVal fenrizaFilter As FENRIZAFilterValue = Nothing)
      Me._DataSource = pDatasource
      Me.mbs.DataSource = GetDataSource(fenrizaFilter)
      Me.ug.DataSource = Nothing
      ' With no configured columns every data column is shown; otherwise new columns start hidden,
      ' and each configured one gets its own Hidden value below.
      Me.ug.DisplayLayout.NewColumnLoadStyle = IIf(Me._GridColumns.Count = 0, NewColumnLoadStyle.Show, NewColumnLoadStyle.Hide)
      Me.ug.DataSource = Me.mbs

      If Me.ShowSearch Then Me.ShowSearchControls(fenrizaFilter)

      If Me._GridColumns.Count > 0 Then
         Dim ct As Integer = 0
         For Each pgcInfo As FENRIZAColumnInfo In Me._GridColumns
            If Me.ug.DisplayLayout.Bands(0).Columns.Exists(pgcInfo.DataField) Then
               Dim col As UltraGridColumn = Me.ug.DisplayLayout.Bands(0).Columns(pgcInfo.DataField)
               col.Hidden = pgcInfo.Hidden
               col.Header.Caption = pgcInfo.Caption
               col.Format = pgcInfo.DataFormat
               col.Header.ToolTipText = pgcInfo.ToolTipText
               If pgcInfo.Width > 0 Then col.Width = pgcInfo.Width
               ' Visible position follows the column's place in _GridColumns, so the first
               ' configured column appears leftmost.
               col.Header.VisiblePosition = ct
            Else
               Throw New ApplicationException("Grid Column Field """ & pgcInfo.DataField & """ not found in data from """ & Me.DataSource.GetType.Name & """ make sure this column exists.")
            End If
            ct += 1
         Next
      End If

      Me.pnlSearch.Visible = Me.ShowSearch
      If _GridColumns.DefaultSortField <> "" Then
         Me.ug.DisplayLayout.Bands(0).SortedColumns.Clear()
         ' The second argument is the descending flag, so True sorts in descending order.
         Me.ug.DisplayLayout.Bands(0).SortedColumns.Add(Me._GridColumns.DefaultSortField, IIf(_GridColumns.SortDirection = System.ComponentModel.ListSortDirection.Descending, True, False))
      End If
      Me.ug.DataBind()


      If Me.ug.Rows.Count > 0 Then Me.ug.Rows(0).Selected = True

   End Sub

   ''' <summary>
   ''' Rebuilds all grid column filters. Pass one applies each column's preset SearchText where no
   ''' visible search box exists for that column; pass two applies each search box's text. In both
   ''' passes, terms separated by '|' are trimmed and OR'd on the same column, so "A | B" matches A
   ''' or B. Afterwards the first unfiltered row becomes selected and active, or a message says
   ''' nothing matched.
   ''' </summary>
   Public Sub DoSearch(Optional ByVal firstSetup As Boolean = False, Optional ByVal givenFilter As FENRIZAFilterValue = Nothing)
      Dim colFils As ColumnFiltersCollection = Me.ug.DisplayLayout.Bands(0).ColumnFilters
      Dim fil As ColumnFilter = Nothing
      colFils.ClearAllFilters()
      For Each pgi As FENRIZAColumnInfo In Me.GridColumns
         If Not Me.ShowSearch OrElse Not pgi.ShowOnSearch Then
            If pgi.SearchText <> "" Then
               ' On the initial search a preset text is cleared, and stays cleared on the column
               ' info, when a given filter carries a different value. Example: preset "A|B" with
               ' filter value "A" is cleared.
               If firstSetup AndAlso FiltersDoNotMatch(pgi.SearchText, givenFilter) Then
                  pgi.SearchText = ""
               Else
                  Dim SearchCt As Integer = 0
                  For Each st As String In pgi.SearchText.Split("|"c)
                     SearchCt += 1
                     st = st.Trim
                     If Not Me._delIsCourtTypeLookupGroup Is Nothing Then
                        ' Example: with CourtTypeCode "K", a group term "Grp" becomes "GrpK" only
                        ' if DataSourceContainsLookupGroup finds "GrpK"; otherwise "Grp" is used
                        ' as written.
                        If Me._delIsCourtTypeLookupGroup(st) AndAlso Me.DataSourceContainsLookupGroup(st & Me.CourtTypeCode) Then
                           st &= Me.CourtTypeCode
                        End If
                     End If


                     If Not String.IsNullOrEmpty(st) Then
                        fil = colFils.Item(pgi.DataField)
                        ' SearchCt counts empty terms too here, so conditions are cleared only
                        ' when the first split term is non-empty; ClearAllFilters above has
                        ' already emptied them in any case.
                        If SearchCt <= 1 Then
                           fil.ClearFilterConditions()
                        End If
                        fil.FilterConditions.Add(pgi.ComparisonType, st)
                        fil.LogicalOperator = FilterLogicalOperator.Or
                     End If
                  Next
               End If
            End If
         End If
         fil = Nothing
      Next
      For Each c As Control In Me.pnlSearchControls.Controls
         Dim ucSearchB As ucSearchBox = Nothing
         If TypeOf (c) Is ucSearchBox Then
            ucSearchB = CType(c, ucSearchBox)
            If ucSearchB.SearchText <> "" Then
               Dim SearchCt As Integer = 0
               For Each st As String In ucSearchB.SearchText.Split("|"c)
                  st = st.Trim
                  If Not String.IsNullOrEmpty(st) Then
                     SearchCt += 1
                     fil = colFils.Item(ucSearchB.SearchField)
                     ' Only non-empty terms are counted, so the first real term clears any
                     ' conditions that earlier steps placed on this column.
                     If SearchCt = 1 Then fil.ClearFilterConditions()
                     fil.FilterConditions.Add(ucSearchB.ComparisonType, st)
                     fil.LogicalOperator = FilterLogicalOperator.Or
                  End If
               Next
            End If
         End If
         fil = Nothing
      Next
      Me.ug.Focus()
      If Me.ug.Rows.VisibleRowCount > 0 Then
         Me.ug.Focus()
         For iRow As Integer = 0 To Me.ug.Rows.Count - 1
            If Not Me.ug.Rows(iRow).IsFilteredOut Then
               Me.ug.Rows(iRow).Selected = True
               Me.ug.ActiveRow = Me.ug.Rows(iRow)
               Exit For
            End If
         Next
      Else
         MessageBox.Show("No records found matching your criteria.", "No Records Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      ' Example: 1 visible row shows "Matched 1 item", and 3 show "Matched 3 items".
      Me.tsslCount.Text = "Matched " & Me.ug.Rows.VisibleRowCount.ToString & " item" & IIf(Me.ug.Rows.VisibleRowCount = 1, "", "s").ToString

   End Sub

   ''' <summary>
   ''' True only when both a non-blank column text and a filter are present and the text differs
   ''' from the filter's Value; String.Compare is case-sensitive, so "abc" and "ABC" differ.
   ''' </summary>
   Private Function FiltersDoNotMatch(ByVal colTextFilter As String, ByVal givenFilter As FENRIZAFilterValue) As Boolean
      If String.IsNullOrWhiteSpace(colTextFilter) OrElse givenFilter Is Nothing Then
         Return False
      End If

      Dim searchTextValue As String = givenFilter.Value
      If String.Compare(colTextFilter, searchTextValue) <> 0 Then
         Return True
      End If

      Return False
   End Function

   Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
      DoSearch()

   End Sub

   Private Sub ug_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ug.DoubleClickRow
      PushChosen()
   End Sub

   ''' <summary>
   ''' Space or Return chooses the active row only while the grid itself has focus.
   ''' </summary>
   Private Sub ug_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ug.KeyDown
      If e.KeyCode = Keys.Space OrElse e.KeyCode = Keys.Return Then
         If Me.ug.Focused Then PushChosen()
      End If
   End Sub

   ''' <summary>
   ''' Raises SelectionChange unless the validation delegate, when set, returns False.
   ''' </summary>
   Public Sub PushChosen()
      Dim bContinue As Boolean = True
      If Not IsNothing(Me.delDelegateValidateSelection) Then
         bContinue = Me.delDelegateValidateSelection.Invoke(Me, Me.ug)
      End If
      If bContinue Then
         Dim er As New LookupEventArgs(Me.SelectedValue, Me.mbs.Current)
         RaiseEvent SelectionChange(Me, er)
      End If
   End Sub

   ''' <summary>
   ''' Releases the references held by the control and disposes the BindingSource.
   ''' </summary>
   Private Sub ucLookup_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
      Me.mbs.Dispose()
      Me._DataSource = Nothing
      If Not Me._GridColumns Is Nothing Then Me._GridColumns.Clear()
      Me._GridColumns = Nothing
      Me.MyAutoCompleteSource = Nothing
      Me._delValidateSelection = Nothing

   End Sub

   ''' <summary>
   ''' Runs only when the control has no Site and a parent form, which skips hosting in the
   ''' designer. KeyPreview lets the form see keys before the focused child does, so lookup keybinds
   ''' work from any control. Each qualifying parent change adds one more handler.
   ''' </summary>
   Private Sub FENRIZABaseSingleUC_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged
      If Me.Site Is Nothing AndAlso Not Me.IsDisposed AndAlso Not Me.Disposing AndAlso Not Me.ParentForm Is Nothing Then
         Me.ParentForm.KeyPreview = True
         AddHandler Me.ParentForm.KeyDown, AddressOf DoParentKeyDown
      End If
   End Sub

   Public Sub DoParentKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
      RaiseEvent ParentKeyDown(sender, e)
   End Sub

   Private Sub ucLookup_ParentKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.ParentKeyDown
      ' Keybinds are compared with the full KeyData, including modifiers. If two names map to the
      ' same keys, the first Case wins.
      ' Keys left unset are Keys.None, which Mono raises for keys it cannot map, such as the
      ' Windows key: the lookup is not closed, searched or focused by them.
      If e.KeyData = Keys.None Then Exit Sub
      ' Each Case calls GetKeybindByName, so the current keybind settings are read on every key
      ' press.
      Select Case e.KeyData
         Case StaticInfo.GetKeybindByName("CancelOperation")
            Me.ParentForm.Close()
         Case StaticInfo.GetKeybindByName("DoLookup")
            If Me.ShowSearch Then
               Me.pnlSearchControls.Focus()
            End If
         Case StaticInfo.GetKeybindByName("FocusOnSearch")
            If Me.ShowSearch Then
               If Me.ug.Focused Then
                  'Select the first TextBox if none is selected
                  If Me.pnlSearchControls.Controls.Count > 0 Then CType(Me.pnlSearchControls.Controls.Item(Me.pnlSearchControls.Controls.Count - 1), ucSearchBox).txtSearch.Focus()
                  ' Exiting here stops the second Select below from seeing FocusOnSearch while the
                  ' grid is no longer focused and moving focus straight back to the grid.
                  Exit Sub
               Else
                  Me.ug.Focus()
               End If
            End If

      End Select
      ' These keys act only while focus is outside the grid, for example in a search box.
      If Not Me.ug.Focused AndAlso Me.ShowSearch Then
         Select Case e.KeyData
            Case StaticInfo.GetKeybindByName("FocusOnSearch")
               Me.ug.Focus()
            Case StaticInfo.GetKeybindByName("StartEdit")
               Me.DoSearch()
            Case Keys.Down, Keys.Up
               Dim LastTextbox As Windows.Forms.Control = Control.FromHandle(GetFocus())

               If TypeOf (LastTextbox) Is TextBox AndAlso Not LastTextbox.Parent Is Nothing AndAlso TypeOf (LastTextbox.Parent) Is ucSearchBox Then

                  Dim SearchForControl As ucSearchBox = CType(LastTextbox.Parent, ucSearchBox)
                  Dim PreviousControl As System.Windows.Forms.Control = Nothing
                  Dim NextControl As System.Windows.Forms.Control = Nothing

                  Dim bfoundCurrControlControl As Boolean = False
                  ' Walks the boxes in collection order. NextControl ends as the box after the
                  ' focused one, or the focused box itself when it is last; PreviousControl ends
                  ' as the box before it. So Up moves to the following box or stays put, and Down
                  ' moves to the preceding box, or to the grid when the focused box comes first.
                  For Each ctrl As ucSearchBox In Me.pnlSearchControls.Controls
                     If bfoundCurrControlControl Then
                        NextControl = ctrl
                        Exit For
                     End If

                     If ctrl.SearchField = SearchForControl.SearchField Then
                        bfoundCurrControlControl = True
                        NextControl = ctrl
                     Else
                        PreviousControl = ctrl
                     End If

                  Next
                  If e.KeyCode = Keys.Up Then
                     If Not NextControl Is Nothing Then
                        NextControl.Focus()
                     Else
                        Me.ug.Focus()
                     End If
                  End If
                  If e.KeyCode = Keys.Down Then
                     If Not PreviousControl Is Nothing Then
                        PreviousControl.Focus()
                     Else
                        Me.ug.Focus()
                     End If
                  End If
               End If
         End Select
      End If

   End Sub

   ''' <summary>
   ''' Orders column infos by ascending SearchPosition for ShowSearchControls; equal positions
   ''' compare as 0.
   ''' </summary>
   Public Class OrderFENRIZAColumnInfoorSearchPosition : Implements IComparer

      Public Function Compare(ByVal o1 As Object, ByVal o2 As Object) As Integer Implements System.Collections.IComparer.Compare
         Dim c1 As FENRIZAColumnInfo = CType(o1, FENRIZAColumnInfo)
         Dim c2 As FENRIZAColumnInfo = CType(o2, FENRIZAColumnInfo)

         If c1.SearchPosition < c2.SearchPosition Then Return -1
         If c1.SearchPosition > c2.SearchPosition Then Return 1
         Return 0
      End Function
   End Class

   ''' <summary>
   ''' Returns the band-0 column index for a field name, or -1 when the column is absent or any
   ''' exception is raised.
   ''' </summary>
   Public Function FindIndexInGridOfDbColumn(ByVal columnText As String) As Integer
      Dim answer As Integer = -1
      Try
         If Me.ug.DisplayLayout.Bands(0).Columns.Exists(columnText) Then answer = Me.ug.DisplayLayout.Bands(0).Columns(columnText).Index
      Catch ex As Exception
         answer = -1
      End Try
      Return answer
   End Function

End Class
