' A grid control that lists a case's compliance items and lets the user edit them in cells,
' through a details dialog, or in bulk from the toolbar, saving each change straight to the
' business objects. Columns come from the field defaults for tblCaseCompliance, and each data row
' holds its cCaseCompliance in UserData, which RefreshRow and RefreshRowColumn turn into display
' text. BindData rebuilds every row from the collection. Events from the parent case either
' refresh a single row or rebuild the whole control. The _loading flag is raised during rebuilds
' so edit, focus and child added or removed handlers skip their work, and _current is the single
' item that toolbar actions and the dialog act on.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports FENRIZALib
Imports FENRIZA.SharedRemoting

<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucCompliances
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC
    ''' <summary>
    ''' True while the grid is being cleared or filled; AfterEdit, LostFocus and the child added or
    ''' removed handlers exit early while it is set, so filling rows in code neither saves items nor
    ''' starts another rebuild.
    ''' </summary>
    Private _loading As Boolean = False

    Private Enum fgCol As Integer
        AssignedToPartyID
        ComplianceType
        CaseFee
        CaseCharge
        RequiredBy
        Hold
        Complete
        CompleteDate
        ComplianceAction
        DateActionOrdered
        DateActionIssued
    End Enum

    ''' <summary>
    ''' The compliance that Edit, Delete, ResendD6, the due-date calculator and double-click act on.
    ''' It is set when one row is selected, or to a new item that is not yet in the collection while
    ''' Add's dialog is open.
    ''' </summary>
    Private _current As FENRIZA.Court.Business.cCaseCompliance = Nothing
    ''' <summary>
    ''' Declared WithEvents so the parent case's ChildChanged, NewChildSaved and ChildRemoved events
    ''' reach the handlers below; CleanUp sets it to Nothing on dispose.
    ''' </summary>
    Private WithEvents _case As FENRIZA.Court.Business.cCase = Nothing
    ''' <summary>
    ''' Number of selected data rows, recounted on every selection change; a value above 1 turns
    ''' Delete and the due-date calculator into bulk operations over all selected rows.
    ''' </summary>
    Private _MultiCount As Integer = 0
    Private _MultiEdit As Boolean = False

    ''' <summary>
    ''' Lookup group used both to show a compliance type's description and to match a typed type
    ''' code when a cell is edited.
    ''' </summary>
    Private ComplianceLookupGroup As String = "ComplianceType"
    ''' <summary>
    ''' The case is set before InitializeFg because SetFgStyles fills the party combo from the
    ''' case's parties, and rows are bound only after the columns exist, since cells are filled by
    ''' column name.
    ''' </summary>
    Public Sub New(ByVal compliances As cCaseCompliances)
        MyBase.New(compliances)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        If Not compliances Is Nothing Then
            ' The collection is cast to its base type to reach ParentCase; assigning the
            ' WithEvents field also hooks up the case event handlers.
            Me.CaseObject = DirectCast(compliances, cBaseCaseCompliances).ParentCase
        Else
            Me.CaseObject = Nothing
        End If


        ' Add any initialization after the InitializeComponent() call.
        InitializeFg()

        BindData()
    End Sub

    Private Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            _case = value
        End Set
    End Property


    Public Property Compliances() As cCaseCompliances
        Get
            ' Reads and writes the base class's ClassObject, so this is the same collection
            ' BindData iterates and the toolbar saves.
            Return DirectCast(ClassObject, cCaseCompliances)
        End Get
        Set(ByVal value As cCaseCompliances)
            ClassObject = value
        End Set
    End Property

    ''' <summary>
    ''' Refreshes one row when a compliance on the case changes, but only when the changed property
    ''' has a grid column with the same name. For example, a change to Hold redraws the row if a
    ''' visible Hold column exists, while a change to a property with no visible column is ignored.
    ''' </summary>
    Private Sub _case_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _case.ChildChanged
        ' Case events can arrive while the control is being torn down, so nothing touches a
        ' disposed grid.
        If Me.fgCompliances.IsDisposed OrElse Me.fgCompliances.Disposing Then Exit Sub
        If TypeOf e.Item Is cCaseCompliance Then
            Dim _cs As cCaseCompliance = TryCast(e.Item, cCaseCompliance)
            If Not _cs Is Nothing Then
                If Me.fgCompliances.Cols.Contains(e.PropertyName) Then
                    Dim I As Integer = FindRow(_cs)
                    If I >= 0 Then
                        RefreshRow(I)
                        AutoSizeFG()
                    End If
                End If
            End If
            _cs = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Scans the rows linearly and matches UserData by reference, not by value, returning the row
    ''' index or -1; rows without a compliance in UserData, such as the header, never match.
    ''' </summary>
    Private Function FindRow(ByVal pcompliance As FENRIZA.Court.Business.cCaseCompliance) As Integer
        If Me.fgCompliances.IsDisposed OrElse Me.fgCompliances.Disposing Then Return -1
        Dim rowCompliance As FENRIZA.Court.Business.cCaseCompliance = Nothing
        For Each r As C1.Win.C1FlexGrid.Row In Me.fgCompliances.Rows
            rowCompliance = TryCast(r.UserData, cCaseCompliance)
            If Not rowCompliance Is Nothing AndAlso (rowCompliance Is pcompliance) Then
                rowCompliance = Nothing
                Return r.Index
            End If
        Next
        rowCompliance = Nothing
        Return -1
    End Function

    ''' <summary>
    ''' After a new compliance is saved on the case, the whole control is rebuilt through
    ''' RefreshControl from the case's own collection, which also rebuilds columns and the party
    ''' combo.
    ''' </summary>
    Public Sub HandleChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _case.NewChildSaved
        If _loading Then Exit Sub
        If TypeOf e.ItemAdded Is cCaseCompliance Then
            If Not Me.CaseObject Is Nothing Then
                RefreshControl(CaseObject.CaseCompliances)
            Else
                ' With no case, the control falls back to the collection it already holds.
                RefreshControl(DirectCast(Me._ClassObject, cCaseCompliances))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors HandleChildAdded: a removed compliance causes a full rebuild so its row disappears
    ''' and the remaining rows are sorted again.
    ''' </summary>
    Public Sub HandleChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _case.ChildRemoved
        If _loading Then Exit Sub
        If TypeOf e.ItemRemoved Is cCaseCompliance Then
            If Not Me.CaseObject Is Nothing Then
                RefreshControl(CaseObject.CaseCompliances)
            Else
                RefreshControl(DirectCast(Me._ClassObject, cCaseCompliances))
            End If
        End If
    End Sub

    Private Sub InitializeFgColumns()
        ' Drops every column after column 0, the fixed header column, so repeated calls from
        ' RefreshControl do not duplicate columns.
        Me.fgCompliances.Cols.RemoveRange(1, Me.fgCompliances.Cols.Count - 1)
        ' Only visible field defaults become columns, in DisplayOrder. Each column's Name is the
        ' field name, and RefreshRowColumn and fg_AfterEdit dispatch on that name.
        For Each c As cFieldDefault In Globals.FieldDefaults_GetByTablename("tblCaseCompliance").Where(Function(x) x.FieldVisible).[OrderBy](Function(z) z.DisplayOrder)
            Dim gridCol As C1.Win.C1FlexGrid.Column = Me.fgCompliances.Cols.Add()
            ' The two key fields are never editable, even when their field default is not marked
            ' read-only.
            gridCol.AllowEditing = Not c.FieldReadOnly AndAlso (Not c.FieldName = "CaseID") AndAlso (Not c.FieldName = "CaseComplianceID")
            gridCol.Visible = True
            gridCol.Caption = c.FieldQuestion
            gridCol.Name = c.FieldName
            gridCol.DataType = c.GetFieldTypeDataType()
            ' Date columns get a short-format date picker as their editor, preset to the
            ' database's current date and time.
            If gridCol.DataType.Name = "DateTime" Then
                Dim d As New System.Windows.Forms.DateTimePicker()
                d.Format = DateTimePickerFormat.Short
                d.Value = DataLayer.DataBase.GetCurrentDateTime()
                gridCol.Editor = d
            End If
            gridCol.Format = c.FieldFormat
        Next
    End Sub

    ''' <summary>
    ''' Columns must exist first because SetFgStyles looks up the AssignedToPartyID column by name.
    ''' </summary>
    Private Sub InitializeFg()
        InitializeFgColumns()
        SetFgStyles()
    End Sub

    ''' <summary>
    ''' Applies the stored column widths with a predicate that is False only for the Comment column;
    ''' the resize handler passes the same predicate.
    ''' </summary>
    Private Sub AutoSizeFG()
        PersistUI.SetCaseInformationGridColumnsWidth(Me.fgCompliances, Function(x As String) x <> "Comment")
    End Sub

    Private Sub fgCompliances_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCompliances.AfterResizeColumn
        PersistUI.SaveCaseInformationGridColumnWidth(Me.fgCompliances, e.Col, Function(x As String) x <> "Comment")
    End Sub

    Private Sub SetFgStyles()

        ' Exits at design time so the designer never reads user rights or case parties.
        If DesignMode Then Exit Sub
        Dim style As C1.Win.C1FlexGrid.CellStyle
        ' With the AssignPartiesToCompliances right, the AssignedToPartyID column is shown and
        ' edited through a combo of the case's parties; without it, the column is hidden.
        If CurrentUser.Rights.OnlyCanAccess("AssignPartiesToCompliances") Then
            Dim casePartyItems As New List(Of cComboItem)
            Dim c As cComboItem = Nothing
            ' A leading blank item with value 0 lets the user clear an assignment; 0 is also what
            ' RefreshRowColumn shows as a blank cell.
            c = New cComboItem("", 0)
            casePartyItems.Add(c)

            If Not Me.CaseObject Is Nothing Then
                ' Parties are listed by display name, and each party's ID is the combo value that
                ' fg_AfterEdit stores.
                Dim casepartylist As List(Of cCaseParty) = (From casepty In Me.CaseObject.CaseParties Order By casepty.DisplayName).ToList
                For Each cp As cCaseParty In casepartylist
                    c = New cComboItem(cp.DisplayName, cp.ID)
                    casePartyItems.Add(c)
                Next
            End If
            With Me.cboCaseParties
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = casePartyItems
            End With
            style = Me.fgCompliances.Styles.Add("CaseParty", "Normal")
            style.Editor = Me.cboCaseParties
            ' Not binds more loosely than =, so this test is true exactly when the column exists.
            If Not Me.fgCompliances.Cols.Contains("AssignedToPartyID") = False Then
                Me.fgCompliances.Cols("AssignedToPartyID").Style = style
                Me.fgCompliances.Cols("AssignedToPartyID").Visible = True
            End If
        Else
            If Not Me.fgCompliances.Cols.Contains("AssignedToPartyID") = False Then
                Me.fgCompliances.Cols("AssignedToPartyID").Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Takes a new collection and rebuilds columns, styles and rows, so the party combo reflects
    ''' the case's current parties; Nothing clears the grid instead.
    ''' </summary>
    Public Sub RefreshControl(ByVal pCaseCompliances As cCaseCompliances)
        If Not pCaseCompliances Is Nothing Then
            ClassObject = pCaseCompliances.ToBaseCollection
            CaseObject = pCaseCompliances.ParentCase
            InitializeFg()
            BindData()
        Else
            ClearData()
        End If
    End Sub

    Public Sub ClearData()
        ' Try/Finally ensures _loading is lowered again even if clearing the grid throws.
        Try
            _loading = True
            Me.ClassObject = Nothing
            _current = Nothing
            Me.ClearFG()
        Finally
            _loading = False
        End Try
    End Sub

    Private Sub ClearFG()
        If Me.fgCompliances.IsDisposed OrElse Me.fgCompliances.Disposing Then Exit Sub
        For i As Integer = 0 To Me.fgCompliances.Rows.Count - 1
            ' Clears the item reference on every row before the rows are trimmed.
            Me.fgCompliances.Rows(i).UserData = Nothing
        Next i
        ' Setting Count to Fixed removes all data rows and keeps only the header rows.
        Me.fgCompliances.Rows.Count = Me.fgCompliances.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Rebuilds every data row from Compliances. When selectrow is True, the first data row is then
    ''' selected, and afterwards tool states, widths and column order are reapplied.
    ''' </summary>
    Private Sub BindData(Optional ByVal selectrow As Boolean = True)

        Try
            _loading = True
            ' Exit Sub inside the Try still runs the Finally, so _loading is not left raised.
            If Me.fgCompliances.IsDisposed OrElse Me.fgCompliances.Disposing Then Exit Sub
            ClearFG()

            If Not Me.Compliances Is Nothing Then
                ' Sorting puts incomplete items (False) before completed ones, and each group by
                ' earliest RequiredBy. For example, an open item due on day 5 comes before an open
                ' item due on day 10, and both come before any completed item.
                Me.Compliances.Sort("Complete ASC,RequiredBy ASC")
                For i As Integer = 0 To Me.Compliances.Count - 1
                    Dim compliance As cCaseCompliance = Me.Compliances.Items(i)
                    Dim r As C1.Win.C1FlexGrid.Row = Me.fgCompliances.Rows.Add
                    ' UserData ties the row to its compliance; FindRow, RefreshRow, AfterEdit,
                    ' selection and delete all depend on this link.
                    r.UserData = compliance
                    RefreshRow(r.Index)
                Next
            End If
            _loading = False
            If selectrow Then
                If Me.fgCompliances.Rows.Count > Me.fgCompliances.Rows.Fixed Then
                    ' Setting Row to -1 first forces a real selection change, even when the first
                    ' data row was already selected, so AfterSelChange runs and sets _current to
                    ' that row's item.
                    Me.fgCompliances.Row = -1
                    Me.fgCompliances.Row = Me.fgCompliances.Rows.Fixed
                End If
            End If
            ' Tool states depend on whether the rebuilt collection has any items.
            SetToolPermissions()

            AutoSizeFG()

            SetColumnOrder(Me.fgCompliances)
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the data before the base repaint; errors are shown to the user instead of being
    ''' thrown.
    ''' </summary>
    Public Overloads Overrides Sub Refresh()
        Try
            Me.BindData()
            MyBase.Refresh()
        Catch ex As System.Exception
            ShowError(ex)
        End Try

    End Sub

    '******************************************************************************************************************************
    'Displays or refreshes the data for a row in the grid
    '******************************************************************************************************************************
    Private Sub RefreshRow(i As Integer)
        ' Row 0 is the header row and holds no compliance, so it is skipped.
        If i = 0 Then Exit Sub
        Dim gridRow As C1.Win.C1FlexGrid.Row = Me.fgCompliances.Rows(i)
        Dim cc As FENRIZA.Court.Business.cCaseCompliance = DirectCast(gridRow.UserData, cCaseCompliance)
        Dim gridCol As C1.Win.C1FlexGrid.Column

        ' Every column, including column 0, goes through RefreshRowColumn; a column whose name
        ' matches no special case and no field keeps its current cell value.
        For Each gridCol In Me.fgCompliances.Cols
            RefreshRowColumn(gridRow, gridCol, cc)
        Next
    End Sub

    ''' <summary>
    ''' Select Case True runs the first branch whose name test is true. Special columns are turned
    ''' into display text, and all others are copied as text from the field of the same name.
    ''' </summary>
    Private Sub RefreshRowColumn(ByRef row As C1.Win.C1FlexGrid.Row, ByVal col As C1.Win.C1FlexGrid.Column, ByVal cc As cCaseCompliance)
        Dim casecompliance As cCaseCompliance = cc
        Dim lu As cLookup
        Select Case True
            Case col.Name = "ComplianceType"
                ' A non-empty type code takes precedence over the ID. When there is a case, the
                ' code is matched case-insensitively against the lookups for that case's court
                ' type; otherwise it is looked up in the global lookup group.
                If Not DirectCast(cc, cBaseCaseCompliance).ComplianceType.Length = 0 Then
                    If Not CaseObject Is Nothing Then
                        lu = (From x As cLookup In Globals.GetCourtTypeLookupGroupLookups(ComplianceLookupGroup, CaseObject.CourtTypeCode) Where String.Compare(x.Code, casecompliance.ComplianceType, True) = 0).FirstOrDefault
                    Else
                        lu = Globals.Lookups.GetByCodeLookupGroup(casecompliance.ComplianceType, ComplianceLookupGroup)
                    End If

                    If lu IsNot Nothing Then
                        row.Item("ComplianceType") = lu.Description
                    Else
                        row.Item("ComplianceType") = ""
                    End If
                Else
                    ' With no code, the ID is used. A positive ID that is missing from
                    ' ComplianceTypes leaves the cell unchanged, while 0 blanks it.
                    If casecompliance.ComplianceTypeID > 0 Then
                        If Globals.ComplianceTypes.Contains(casecompliance.ComplianceTypeID) Then
                            row.Item("ComplianceType") = Globals.ComplianceTypes.Item(casecompliance.ComplianceTypeID).ComplianceTypeDescription
                        End If
                    Else
                        row.Item("ComplianceType") = ""
                    End If
                End If
            Case col.Name = "AssignedToPartyID"
                ' The party ID is shown as the name of the matching party on the case; an ID of 0,
                ' or a party not on the case, shows blank.
                If Not Me.CaseObject Is Nothing AndAlso casecompliance.AssignedToPartyID > 0 Then
                    Dim cp As cCaseParty = (From p As cCaseParty In _case.CaseParties Where p.ID = casecompliance.AssignedToPartyID).FirstOrDefault
                    If Not cp Is Nothing Then
                        row.Item("AssignedToPartyID") = cp.DisplayName
                    Else
                        row.Item("AssignedToPartyID") = ""
                    End If
                Else
                    row.Item("AssignedToPartyID") = ""
                End If
            Case col.Name = "CaseFeeID"
                ' ID 0 shows empty, an ID not found on the case shows the "does not exist" text,
                ' and any other ID shows a numbered description.
                row.Item("CaseFeeID") = GetCaseFeeDescription(casecompliance.CaseFeeID)
            Case col.Name = "CaseChargeID"
                row.Item("CaseChargeID") = GetCaseChargeDescription(casecompliance.CaseChargeID)
            Case col.Name = "RequiredBy"
                ' #12:00:00 AM# is the minimum date, which marks "not set", so unset dates show
                ' blank and set dates show as short date strings.
                row.Item("RequiredBy") = IIf(casecompliance.RequiredBy > #12:00:00 AM#, CDateFromObj(casecompliance.RequiredBy).ToShortDateString, Nothing)
            Case col.Name = "Hold"
                row.Item("Hold") = CBoolFromObj(casecompliance.Hold)
            Case col.Name = "Complete"
                row.Item("Complete") = CBoolFromObj(casecompliance.Complete)
            Case col.Name = "CompleteDate"
                ' The completion date is shown only when the item is complete and has a set date,
                ' and it is stored as a date value rather than as a string.
                row.Item("CompleteDate") = IIf(casecompliance.Complete And (casecompliance.CompleteDate > #12:00:00 AM#), casecompliance.CompleteDate, Nothing)
            Case col.Name = "Comment"
                row.Item("Comment") = casecompliance.Comment
            Case col.Name = "ComplianceAction"
                If casecompliance.ComplianceAction.Length > 0 Then
                    lu = Globals.Lookups.GetByCodeLookupGroup(casecompliance.ComplianceAction, "ComplianceAction")

                    If Not lu Is Nothing Then
                        row.Item("ComplianceAction") = lu.Description
                    Else
                        row.Item("ComplianceAction") = ""
                    End If
                Else
                    row.Item("ComplianceAction") = ""
                End If
            Case col.Name = "DateActionOrdered"
                row.Item("DateActionOrdered") = IIf(casecompliance.DateActionOrdered > #12:00:00 AM#, CDateFromObj(casecompliance.DateActionOrdered).ToShortDateString, Nothing)
            Case col.Name = "DateActionIssued"
                row.Item("DateActionIssued") = IIf(casecompliance.DateActionIssued > #12:00:00 AM#, CDateFromObj(casecompliance.DateActionIssued).ToShortDateString, Nothing)
            Case Else
                ' For any other column, the value comes from the field of the same name on the
                ' base item; a missing field leaves the cell unchanged.
                Dim c As FENRIZA.SharedRemoting.FENRIZABaseClassItem = casecompliance.ToBaseItem()
                If Not c.FieldByName(col.Name) Is Nothing Then
                    row.Item(col.Name) = c.FieldByName(col.Name).ToString()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Builds "count. statute description", so a charge with count 2 shows as "2. " followed by its
    ''' statute description. fg_AfterEdit compares against the exact "Charge does not exist" text to
    ''' reject IDs, so the two strings must stay identical.
    ''' </summary>
    Private Function GetCaseChargeDescription(ByVal id As Integer) As String
        If id = 0 Then
            Return String.Empty
        End If
        Dim description As String = String.Empty
        ' The charge is looked up through Compliances.ParentCase rather than CaseObject.
        Dim casecharge As FENRIZA.Court.Business.cCaseCharge = Compliances.ParentCase.CaseCharges.Item(id)
        If casecharge Is Nothing Then
            description = "Charge does not exist"
        Else
            description = String.Format("{0}. {1}", casecharge.ChargeCount.ToString(), casecharge.CurrentPhaseStatuteDescription)
        End If
        Return description
    End Function
    ''' <summary>
    ''' Numbers a fee by its position in the case's fee list plus one, so the third fee (index 2)
    ''' shows as "3. " followed by its short description. The "CaseFee does not exist" text is
    ''' matched in fg_AfterEdit and must stay identical.
    ''' </summary>
    Private Function GetCaseFeeDescription(ByVal id As Integer) As String
        If id = 0 Then
            Return String.Empty
        End If
        Dim description As String = String.Empty
        Dim casefee As FENRIZA.Court.Business.cCaseFee = Compliances.ParentCase.CaseFees.Item(id)
        If casefee Is Nothing Then
            description = "CaseFee does not exist"
        Else
            Dim index As Integer = Compliances.ParentCase.CaseFees.IndexOf(casefee)
            ' A case fee whose Fee is missing shows "Bad FeeID# " followed by its FeeID.
            If casefee.Fee Is Nothing Then
                description = "Bad FeeID# " & casefee.FeeID
            Else
                description = String.Format("{0}. {1}", (index + 1).ToString(), casefee.Fee.FeeShortDescription)
            End If
        End If
        Return description
    End Function

    ''' <summary>
    ''' Opens the details dialog on _current, and on OK saves the item with SuppressDirty turned
    ''' off. A new item needs a full rebind to get its own sorted row, while an edited item only
    ''' needs the selected row redrawn.
    ''' </summary>
    Private Sub ShowDetails(newItem As Boolean)
        Using dlg As New frmAddEditCompliance(Me._current, Me.CaseObject)
            dlg.ReadOnly = Me.ReadOnly

            ' Keeps the edited item so its row can be selected again after the dialog closes.
            Dim savedCurrent As cCaseCompliance = Nothing
            If Not _current Is Nothing Then
                savedCurrent = _current
            End If

            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If Not _current Is Nothing Then
                    _current.SuppressDirty = False
                    _current.Save()
                End If

                If newItem Then
                    Me.BindData()
                Else
                    ' Assumes the selected row is still the one whose item was edited.
                    RefreshRow(Me.fgCompliances.RowSel)
                End If
            Else
                ' A cancelled new item was made with CreateNewNoAdd and never joined the
                ' collection, so it is detached from the case and disposed, and the selected
                ' row's item is current again.
                If newItem Then
                    _current.CaseID = 0
                    _current.Dispose()
                    ' After a cancelled Add, _current goes back to the selected row's item, or to
                    ' Nothing when only the header row is selected.
                    _current = If(Me.fgCompliances.RowSel > 0, TryCast(Me.fgCompliances.Rows(Me.fgCompliances.RowSel).UserData, cCaseCompliance), Nothing)
                End If
            End If

            ' After editing an existing item, its row is selected again in the current column and
            ' that cell is redrawn, with _loading raised around the change.
            If Not savedCurrent Is Nothing AndAlso Not newItem Then
                For Each r As C1.Win.C1FlexGrid.Row In Me.fgCompliances.Rows
                    If Not r.UserData Is Nothing AndAlso DirectCast(r.UserData, cCaseCompliance) Is savedCurrent Then
                        _loading = True
                        Me.fgCompliances.Select(r.Index, Me.fgCompliances.Col)
                        RefreshRowColumn(r, Me.fgCompliances.Cols(Me.fgCompliances.Col), savedCurrent)
                        _loading = False
                        Exit For
                    End If
                Next
            End If
        End Using
    End Sub

    Private Sub ucCompliances_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Releases the reference to the current item on dispose.
        _current = Nothing
    End Sub

    Private Sub ucCompliances_ReadOnlyChanged(sender As Object, e As EventArgs) Handles Me.ReadOnlyChanged
        ' Switching read-only on or off recomputes which toolbar items are enabled.
        SetToolPermissions()
    End Sub

    ''' <summary>
    ''' Writes the edited cell back to the row's compliance and saves it at once. Cells that fail
    ''' validation are not saved, so the item keeps its old value while the cell keeps the typed
    ''' text until the next refresh.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCompliances.AfterEdit
        If _loading Then Exit Sub
        If Me.fgCompliances.IsDisposed OrElse Me.fgCompliances.Disposing Then Exit Sub
        Dim gridrow As C1.Win.C1FlexGrid.Row = Me.fgCompliances.Rows(e.Row)
        Dim currentcompliance As cCaseCompliance = DirectCast(gridrow.UserData, cCaseCompliance)
        ' Keeps the current item so its row can be selected again once the edit is saved.
        Dim savedcurrent As cCaseCompliance = Nothing
        If Not (Me._current Is Nothing) Then
            savedcurrent = Me._current
        End If

        Select Case True
            ' Checking Complete stamps the database's current time only when no completion date is
            ' set yet; unchecking resets the date to the minimum, which displays blank.
            Case Me.fgCompliances.Cols(e.Col).Name = "Complete"
                currentcompliance.Complete = CBoolFromObj(gridrow.Item("Complete"))
                If currentcompliance.Complete Then
                    If currentcompliance.CompleteDate = #12:00:00 AM# Then
                        currentcompliance.CompleteDate = CourtGlobal.Database.GetCurrentDateTime()
                    End If
                Else
                    currentcompliance.CompleteDate = #12:00:00 AM#
                End If
                currentcompliance.Save()
            ' Editing the completion date drives the Complete flag: any date after the minimum
            ' marks the item complete, and clearing the date marks it incomplete.
            Case Me.fgCompliances.Cols(e.Col).Name = "CompleteDate"
                currentcompliance.CompleteDate = CDateFromObj(gridrow.Item("CompleteDate"))
                currentcompliance.Complete = (currentcompliance.CompleteDate > #12:00:00 AM#)
                currentcompliance.Save()
            Case Me.fgCompliances.Cols(e.Col).Name = "AssignedToPartyID"
                ' The value comes from the combo's SelectedValue because the cell holds the
                ' party's display name; the blank item gives 0, which unassigns the party.
                Dim AssignedToPartyID As Integer = CIntFromObj(cboCaseParties.SelectedValue)
                currentcompliance.AssignedToPartyID = AssignedToPartyID
                currentcompliance.Save()
            Case Me.fgCompliances.Cols(e.Col).Name = "ComplianceType"
                ' The typed text is matched case-insensitively as a lookup code, else used as a
                ' raw ComplianceType code. A lookup match sets the lookup's code, plus the type ID
                ' when a ComplianceType has that code. With no lookup match, only an exact
                ' ComplianceType code is applied, and any other text is not saved. Empty text is
                ' ignored.
                If gridrow.Item("ComplianceType").ToString.Length > 0 Then
                    Dim lu As cLookup
                    If Not CaseObject Is Nothing Then
                        lu = (From x As cLookup In Globals.GetCourtTypeLookupGroupLookups(ComplianceLookupGroup, CaseObject.CourtTypeCode) Where String.Compare(x.Code, gridrow.Item("ComplianceType").ToString, True) = 0).FirstOrDefault
                    Else
                        lu = Globals.Lookups.GetByCodeLookupGroup(gridrow.Item("ComplianceType").ToString, ComplianceLookupGroup)
                    End If
                    Dim newCode As String = If(lu IsNot Nothing, lu.Code, gridrow.Item("ComplianceType").ToString)
                    Dim ct As cComplianceType = (From x As cComplianceType In Globals.ComplianceTypes Where x.ComplianceTypeCode = newCode).FirstOrDefault
                    If lu IsNot Nothing Then
                        currentcompliance.ComplianceType = lu.Code
                        If ct IsNot Nothing Then
                            currentcompliance.ComplianceTypeID = ct.ID
                        End If
                        currentcompliance.Save()
                    Else
                        If Not ct Is Nothing Then
                            currentcompliance.ComplianceType = ct.ComplianceTypeCode
                            currentcompliance.ComplianceTypeID = ct.ID
                            currentcompliance.Save()
                        End If
                    End If
                End If
            Case Me.fgCompliances.Cols(e.Col).Name = "ComplianceTypeID"
                ' An ID is accepted only when it is numeric and known to ComplianceTypes, and the
                ' code is then taken from that type.
                If IsNumeric(gridrow.Item("ComplianceTypeID")) AndAlso Globals.ComplianceTypes.Contains(CInt(gridrow.Item("ComplianceTypeID"))) Then
                    currentcompliance.ComplianceTypeID = CInt(gridrow.Item("ComplianceTypeID"))
                    currentcompliance.ComplianceType = (From x As cComplianceType In Globals.ComplianceTypes Where x.ID = CInt(gridrow.Item("ComplianceTypeID"))).FirstOrDefault.ComplianceTypeCode
                    currentcompliance.Save()
                End If
            Case Me.fgCompliances.Cols(e.Col).Name = "CaseFeeID"
                ' Validation reuses the description text, so entering 0 gives an empty
                ' description, passes the check and clears the link, while an unknown ID gives the
                ' "does not exist" text and is ignored. The same applies to charges below.
                If IsNumeric(gridrow.Item("CaseFeeID")) AndAlso GetCaseFeeDescription(CInt(gridrow.Item("CaseFeeID"))) <> "CaseFee does not exist" Then
                    currentcompliance.CaseFeeID = CInt(gridrow.Item("CaseFeeID"))
                    currentcompliance.Save()
                End If
            Case Me.fgCompliances.Cols(e.Col).Name = "CaseChargeID"
                If IsNumeric(gridrow.Item("CaseChargeID")) AndAlso GetCaseChargeDescription(CInt(gridrow.Item("CaseChargeID"))) <> "Charge does not exist" Then
                    currentcompliance.CaseChargeID = CInt(gridrow.Item("CaseChargeID"))
                    currentcompliance.Save()
                End If
            Case Me.fgCompliances.Cols(e.Col).Name = "ComplianceAction"
                ' An action is stored only when the text is a known code in the ComplianceAction
                ' lookup group.
                If gridrow.Item("ComplianceAction").ToString.Length > 0 Then
                    Dim lu As cLookup
                    lu = Globals.Lookups.GetByCodeLookupGroup(gridrow.Item("ComplianceAction").ToString, "ComplianceAction")

                    If Not lu Is Nothing Then
                        currentcompliance.ComplianceAction = lu.Code
                        currentcompliance.Save()
                    End If
                End If
            Case Else
                ' Other columns are written back to the field of the same name and saved through
                ' the base item.
                Dim item As FENRIZA.SharedRemoting.FENRIZABaseClassItem = currentcompliance.ToBaseItem
                If Not item.FieldByName(Me.fgCompliances.Cols(e.Col).Name) Is Nothing Then
                    item.FieldByName(Me.fgCompliances.Cols(e.Col).Name) = gridrow.Item(Me.fgCompliances.Cols(e.Col).Name)
                    item.Save()
                End If
        End Select
        ' Selects the previously current item's row again after the save.
        If Not savedcurrent Is Nothing Then
            For Each r As C1.Win.C1FlexGrid.Row In Me.fgCompliances.Rows
                If Not r.UserData Is Nothing AndAlso DirectCast(r.UserData, cCaseCompliance) Is savedcurrent Then
                    Me.fgCompliances.Select(r.Index, Me.fgCompliances.Col)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Counts the selected data rows. With one or none selected, _current becomes the item in the
    ''' top row of the new range (a header-row range leaves it unchanged), and Edit is shown. With
    ''' several selected, Edit and ResendD6 are hidden and _current keeps its last value.
    ''' </summary>
    Private Sub fg_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCompliances.AfterSelChange
        If Me.fgCompliances.IsDisposed OrElse Me.fgCompliances.Disposing Then Exit Sub
        _MultiCount = 0
        For Each r As C1.Win.C1FlexGrid.Row In Me.fgCompliances.Rows
            If r.Index >= Me.fgCompliances.Rows.Fixed Then
                If r.Selected Then
                    _MultiCount += 1
                End If
            End If
        Next
        If _MultiCount <= 1 Then
            If e.NewRange.r1 > 0 Then
                Dim r As C1.Win.C1FlexGrid.Row = Me.fgCompliances.Rows(e.NewRange.r1)
                _current = DirectCast(r.UserData, cCaseCompliance)
                If Not _current Is Nothing Then
                    ' ResendD6 is offered only when the item's D6 action value is 2; the resend
                    ' tool sets it to 1 and hides the button.
                    Me.ResendD6.Visible = DirectCast(_current, cBaseCaseCompliance).TCATSD6Action = 2
                Else
                    Me.ResendD6.Visible = False
                End If
            End If
            Me.Edit.Visible = True
        Else
            Me.ResendD6.Visible = False
            Me.Edit.Visible = False
        End If
    End Sub


    Private Sub fg_LostFocus(sender As Object, e As System.EventArgs) Handles fgCompliances.LostFocus
        If Me._loading OrElse Me.fgCompliances.IsDisposed OrElse Me.fgCompliances.Disposing Then Exit Sub
        ' Commits any pending cell edit when the grid loses focus, so AfterEdit writes it to the
        ' item.
        Me.fgCompliances.FinishEditing()
    End Sub

    Private Sub fg_DoubleClick(sender As Object, e As System.EventArgs) Handles fgCompliances.DoubleClick
        ' Double-click opens the dialog only in writable mode and only when a data row and a
        ' current item exist.
        If Me.ReadOnly Then Exit Sub
        If Me.fgCompliances.RowSel > 0 AndAlso Not _current Is Nothing Then
            ShowDetails(False)
        End If
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by the clicked item's name in lower case; nothing happens in
    ''' read-only mode.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        If Me.ReadOnly Then Exit Sub
        Select Case e.ClickedItem.Name.ToLower
            Case "add"
                ' The new item is created outside the collection and stamped with the creator,
                ' time and case. ShowDetails saves it on OK, or detaches and disposes it on
                ' Cancel; CaseObject must be set here.
                _current = Me.Compliances.CreateNewNoAdd
                With _current
                    .CreateByUserID = Globals.Database.CurrentUser.PartyID
                    .CreateDate = Globals.Database.GetCurrentDateTime()
                    .CaseID = CaseObject.CaseID
                End With
                ShowDetails(True)
            Case "edit"
                ' Edit falls back to the selected row's item when nothing is current.
                If _current Is Nothing Then
                    If Me.fgCompliances.RowSel > 0 Then
                        _current = DirectCast(Me.fgCompliances.Rows(Me.fgCompliances.RowSel).UserData, cCaseCompliance)
                    End If
                End If
                ShowDetails(False)
            Case "delete"
                ' With several rows selected, each selected item is deleted, then the collection
                ' is saved once and the grid rebuilt; otherwise only _current is deleted, after
                ' its own confirmation.
                If _MultiCount > 1 Then
                    If MessageBox.Show($"Are you sure you want to delete these {_MultiCount} compliances?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        Dim compliance As cCaseCompliance = Nothing
                        For Each r As C1.Win.C1FlexGrid.Row In Me.fgCompliances.Rows
                            If r.Index >= Me.fgCompliances.Rows.Fixed Then
                                If r.Selected Then
                                    compliance = TryCast(r.UserData, cCaseCompliance)
                                    If Not compliance Is Nothing Then compliance.Delete()
                                End If
                            End If
                        Next
                        Me.Compliances.Save()
                        BindData()
                    End If
                ElseIf Not _current Is Nothing AndAlso MessageBox.Show("Delete this compliance?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    _current.Delete()
                    Me.Compliances.Save()
                    BindData()
                End If
            Case "resendd6"
                If Not _current Is Nothing AndAlso MessageBox.Show("Are you sure you wish to resend D6?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' Sets the D6 action value to 1 and hides the button; it reappears only when
                    ' the value is 2 again at the next selection.
                    DirectCast(_current, cBaseCaseCompliance).TCATSD6Action = 1
                    Me.ResendD6.Visible = False
                End If
            Case "btncalculate"
                If Not _current Is Nothing Then
                    ' The calculator starts from the current item's CreateDate even when several
                    ' rows are selected, and the resulting due date is then applied to every
                    ' selected row.
                    Using ds As New CourtControls.frmDueDateCalculator(DirectCast(_current, cBaseCaseCompliance).CreateDate(), CourtGlobal.Globals)
                        ds.LabelEffectiveDateText = "CreateDate"
                        If ds.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            Dim compliance As cCaseCompliance = Nothing
                            If Me._MultiCount > 1 Then
                                For Each r As C1.Win.C1FlexGrid.Row In Me.fgCompliances.Rows
                                    If r.Index >= Me.fgCompliances.Rows.Fixed Then
                                        If r.Selected Then
                                            compliance = TryCast(r.UserData, cCaseCompliance)
                                            If Not compliance Is Nothing Then
                                                compliance.RequiredBy = ds.DueDate
                                            End If
                                        End If
                                    End If
                                    compliance = Nothing
                                Next
                                ' Bulk changes are saved through the collection in one call, and
                                ' the grid is rebuilt so rows are sorted again by the new dates.
                                Me.Compliances.Save()
                                compliance = Nothing
                                Me.BindData()
                            Else
                                With _current
                                    .RequiredBy = ds.DueDate
                                    .Save()
                                End With
                                ' A single item is saved on its own and its row is selected again,
                                ' without a rebuild.
                                For Each r As C1.Win.C1FlexGrid.Row In Me.fgCompliances.Rows
                                    If Not r.UserData Is Nothing AndAlso DirectCast(r.UserData, cCaseCompliance) Is _current Then
                                        Me.fgCompliances.Select(r.Index, Me.fgCompliances.Col)
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End Using
                End If
            Case "resort"
                ' Rebuilds with the Complete/RequiredBy sort applied but keeps the current
                ' selection instead of jumping to the first row.
                BindData(False)
        End Select
    End Sub

    ''' <summary>
    ''' Add needs write access and a collection; Delete also needs at least one item and the
    ''' DeleteCaseCompliance right; Edit needs only a non-empty collection.
    ''' </summary>
    Public Sub SetToolPermissions()
        Add.Enabled = Not Me.ReadOnly AndAlso (Not Compliances Is Nothing)
        Delete.Enabled = Not Me.ReadOnly AndAlso (Not Compliances Is Nothing) AndAlso Compliances.Count > 0 AndAlso CourtGlobal.Rights.CanAccess("DeleteCaseCompliance")
        Edit.Enabled = (Not Compliances Is Nothing) AndAlso Compliances.Count > 0
    End Sub

    Public Sub CleanUp(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Setting the WithEvents field to Nothing on dispose also removes its Handles
        ' subscriptions, so case events no longer reach this control.
        Me._case = Nothing
    End Sub
    Private Sub fgCompliances_AfterDragColumn(sender As Object, e As DragRowColEventArgs) Handles fgCompliances.AfterDragColumn
        ' Saves the new column order after the user drags a column.
        Call PersistUI.SaveCaseInformationColumnOrder(fgCompliances)
    End Sub
End Class
