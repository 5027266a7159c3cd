' Provides a find bar for a C1FlexGrid: the user types text, picks which columns to search and how
' to match, then steps through matching cells with Next and Previous, wrapping at either end.
' Assigning the grid through fg rebuilds the column choices from that grid and clears any earlier
' search. SearchGrid collects at most one matching cell per visible row into SearchResults and
' selects the first, and the Next and Previous handlers move through that list by index.
' CurrentResultIndex doubles as the display state: -2 before any search, -1 after a search with no
' matches, 0 or more while a match is shown, and each change to it refreshes button and label
' visibility.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports FENRIZALib.Conversion


Public Class ucSearchGrid

    ' ** Public Methods **
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        lblNoResults.Visible = False
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' True only after a search that found at least one cell; false before any search and after a
    ''' search with no matches.
    ''' </summary>
    Public ReadOnly Property HasResults() As Boolean
        Get
            Return SearchResults IsNot Nothing AndAlso SearchResults.Count > 0
        End Get
    End Property

    Private _grid As C1FlexGrid = Nothing
    ' ** Public Properties **
    Public Property fg() As C1FlexGrid
        Get
            Return _grid
        End Get
        Set(ByVal value As C1FlexGrid)
            _grid = value
            ' Any grid assignment resets the search text, the results and the field choices,
            ' because the column indexes held in SelectedFields refer to the grid that was
            ' assigned before.
            SetupDisplay()
        End Set
    End Property

    ' ** Private **
    ' ** Private Properties **
    Private Class GridSearchResult
        ''' <summary>
        ''' One match: the grid row and column that SelectCell selects.
        ''' </summary>
        Property Row() As Integer = 0
        Property Column As Integer = 0
        Sub New(ByVal irow As Integer, ByVal icol As Integer)
            Row = irow
            Column = icol
        End Sub
    End Class
    ''' <summary>
    ''' Choices for the field dialog: the entry with code "-1" stands for all columns, and every
    ''' other code is a grid column index written as text.
    ''' </summary>
    Private Property Fields() As cLookups = Nothing
    ''' <summary>
    ''' Column indexes to search, parsed from the chosen lookup codes; -1 means every visible
    ''' column, and Nothing means no field is chosen, so a search finds nothing.
    ''' </summary>
    Private Property SelectedFields() As List(Of Integer) = Nothing
    Private Property SearchResults() As List(Of GridSearchResult) = Nothing
    ' Text of the last search run, and whether a search from Validating, as focus left the box for
    ' NEXT, already showed match 0 so that NEXT's click should not move past it.
    Private _lastSearchText As String = Nothing
    Private _showFirstOnNext As Boolean = False

    ''' <summary>
    ''' Starts at -2, the no-search-yet state handled in SetControls.
    ''' </summary>
    Private _cri As Integer = -2 ' current result index
    Private Property CurrentResultIndex() As Integer
        Get
            Return _cri
        End Get
        Set(ByVal value As Integer)
            ' Every assignment, including the relative ones made in SelectCell, passes through
            ' here, so the buttons and label always follow the index.
            _cri = value
            SetControls()
        End Set
    End Property
    ''' <summary>
    ''' The implicit values 0, 1 and 2 match the codes built in btnSearchType_Click, which converts
    ''' SearchType to an integer to preselect the current type.
    ''' </summary>
    Private Enum eSearchType
        StartsWith
        EndsWith
        Contains
    End Enum

    Private _searchType As eSearchType = eSearchType.Contains
    Private Property SearchType() As eSearchType
        Get
            Return _searchType
        End Get
        Set(ByVal value As eSearchType)
            _searchType = value
            btnSearchType.Text = _searchType.ToString
        End Set
    End Property

    ' ** Private Methods **
    Private Sub SetupDisplay()

        txtSearch.Text = String.Empty
        _lastSearchText = Nothing
        If SearchResults IsNot Nothing Then
            SearchResults.Clear()
            SearchResults = Nothing
        End If
        ' Returns to the no-search state, which hides Next, Previous and the no-results label.
        CurrentResultIndex = -2
        CreateFieldLookups()

    End Sub
    Private Sub CreateFieldLookups()

        ' The previous list is disposed before a new one is built for the newly assigned grid.
        If Fields IsNot Nothing Then
            Fields.Dispose()
            Fields = Nothing
        End If
        Fields = New cLookups(Globals.Database, Globals)
        If fg IsNot Nothing Then
            Dim lu As cLookup = Nothing
            lu = New cLookup(Globals.Database, Globals)
            With lu
                .BaseObjectReadOnly = True
                ' The ALL entry is the only one with DisplayOrder 1, so the query after the loop
                ' picks it as the default search field.
                .LookupID = 1
                .Code = "-1"
                .Description = "ALL"
                .Active = True
                .ICPEnabled = True
                .DisplayOrder = 1
            End With
            Fields.Add(lu)
            For col As Integer = 0 To fg.Cols.Count - 1
                ' Only visible, non-fixed columns with a non-blank caption are offered; for
                ' example, a column at index 3 captioned "Name" gets LookupID 5 and code "3".
                If col >= fg.Cols.Fixed AndAlso fg.Cols(col).IsVisible AndAlso _
                        fg.Cols(col).Caption.Trim.Length > 0 Then
                    lu = New cLookup(Globals.Database, Globals)
                    With lu
                        .BaseObjectReadOnly = True
                        .LookupID = col + 2
                        .Code = col.ToString
                        .Description = fg.Cols(col).Caption
                        .Active = True
                        .ICPEnabled = True
                        .DisplayOrder = 2
                    End With
                    Fields.Add(lu)
                End If
            Next
        End If
        ' With no grid assigned the list stays empty, so the field becomes "None Selected".
        If Fields.Count > 0 Then
            SetSearchField((From x As cLookup In Fields Where x.DisplayOrder = 1).ToList)
        Else
            SetSearchField(Nothing)
        End If

    End Sub

    Private Sub SearchGrid(ByVal searchText As String)

        ' Kept so txtSearch_Validating can tell whether the text has changed since the last
        ' search.
        _lastSearchText = searchText
        If SearchResults IsNot Nothing Then
            SearchResults.Clear()
            SearchResults = Nothing
        End If
        SearchResults = New List(Of GridSearchResult)
        If SelectedFields IsNot Nothing Then
            If SelectedFields.Contains(-1) Then
                ' ALL scans every visible non-fixed column, including uncaptioned ones that the
                ' field dialog never offers.
                For row As Integer = 0 To fg.Rows.Count - 1
                    If row >= fg.Rows.Fixed AndAlso fg.Rows(row).IsVisible Then
                        For col As Integer = 0 To fg.Cols.Count - 1
                            If col >= fg.Cols.Fixed AndAlso fg.Cols(col).IsVisible Then
                                If TextMatch(searchText, CStrFromObj(fg.Rows(row)(col))) Then
                                    SearchResults.Add(New GridSearchResult(row, col))
                                    ' Exit For leaves only the column loop, so each row yields at
                                    ' most one result: its first matching column in column order.
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Next
            Else
                If SelectedFields.Count > 0 Then
                    For row As Integer = 0 To fg.Rows.Count - 1
                        If row >= fg.Rows.Fixed AndAlso fg.Rows(row).IsVisible Then
                            ' Columns are tried in the order of SelectedFields, which follows the
                            ' order of the dialog's selection, and no visibility check is made on
                            ' them.
                            For Each col As Integer In SelectedFields
                                If TextMatch(searchText, CStrFromObj(fg.Rows(row)(col))) Then
                                    SearchResults.Add(New GridSearchResult(row, col))
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            End If
        End If
        If SearchResults.Count > 0 Then
            CurrentResultIndex = 0
            ' The index was just set to 0, so the modifier is 0.
            SelectCell(SearchResults(0), 0)
        Else
            CurrentResultIndex = -1 ' no results
        End If

    End Sub
    Private Sub SetControls()

        If CurrentResultIndex = -2 Then ' no search has been run yet
            btnNext.Visible = False
            btnPrevious.Visible = False
            lblNoResults.Visible = False
        ElseIf CurrentResultIndex = -1 Then ' no matches
            btnNext.Visible = False
            btnPrevious.Visible = False
            lblNoResults.Visible = True
        ElseIf CurrentResultIndex >= 0 Then ' has match(es)
            btnNext.Visible = True
            btnPrevious.Visible = True
            lblNoResults.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Compares case-insensitively by lowering both strings; an empty search text matches every
    ''' cell, so each visible row yields a result at its first searched column.
    ''' </summary>
    Private Function TextMatch(ByVal searchText As String, ByVal cellText As String) As Boolean

        Select Case SearchType
            Case eSearchType.StartsWith
                Return cellText.ToLower.StartsWith(searchText.ToLower)
            Case eSearchType.EndsWith
                Return cellText.ToLower.EndsWith(searchText.ToLower)
            Case eSearchType.Contains
                Return cellText.ToLower.Contains(searchText.ToLower)
        End Select
        ' Only reached for a value outside the enum; Nothing converts to False here.
        Return Nothing

    End Function
    ' ** Private Handlers **
    Private Sub ucSearchGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If DesignMode Then Exit Sub
        Center()

    End Sub
    ''' <summary>
    ''' Centres the control panel horizontally, e.g. Width 500 and panel width 300 give diff 100, so
    ''' the panel sits at x 100; when the control is no wider than the panel, the panel is left
    ''' where it is.
    ''' </summary>
    Public Sub Center()

        Dim diff As Integer = CInt((Me.Width - pnlControls.Width) / 2)
        If diff > 0 Then
            pnlControls.Location = New Point(diff, 0)
        End If

    End Sub
    Private Sub btnSearchField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchField.Click

        Dim selItems As List(Of cLookup) = Nothing
        If SelectedFields IsNot Nothing Then
            ' The current choice is preselected by matching lookup codes against SelectedFields.
            selItems = (From x As cLookup In Fields Where SelectedFields.Contains(CInt(x.Code))).ToList
        Else
            selItems = New List(Of cLookup)
        End If
        ' A cancelled dialog returns that preselection, leaving the choice unchanged; the search
        ' itself is not re-run until the next search.
        selItems = PopLookups("Select Field", Fields, selItems, True)

        If selItems.Count > 0 Then
            SetSearchField(selItems)
        Else
            SetSearchField(Nothing)
        End If
        txtSearch.Focus()
        txtSearch.SelectAll()

    End Sub
    Private Sub SetSearchField(ByVal lus As List(Of cLookup))

        If lus IsNot Nothing AndAlso lus.Count > 0 Then
            ' For example, choosing only ALL gives SelectedFields {-1} and button text "ALL", and
            ' choosing two columns gives "2 selected".
            SelectedFields = (From x As cLookup In lus Select CInt(x.Code)).ToList
            btnSearchField.Text = If(lus.Count = 1, lus.ElementAt(0).Description, lus.Count.ToString & " selected")
        Else
            SelectedFields = Nothing
            btnSearchField.Text = "None Selected"
        End If

    End Sub
    Private Function PopLookups(ByVal title As String, ByVal lookups As cLookups, _
                                ByVal selected As List(Of cLookup), ByVal multi As Boolean, _
                                   Optional ByVal doublewidthbuttons As Boolean = False) As List(Of cLookup)

        Dim retval As List(Of cLookup) = Nothing
        ' Returns the dialog's selection on OK and the passed-in selection on any other result.
        Using frm As New CourtControls.frmPopLookups(title, lookups, multi, doublewidthbuttons)
            frm.SelectLookupsSilent(selected)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                retval = frm.SelectedItems
            Else
                retval = selected
            End If
        End Using
        Return retval

    End Function

    Public Sub NextResult()
        ' PerformClick raises Click only when the button can be selected, so nothing happens while
        ' Next is hidden.
        btnNext.PerformClick()
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Validating already ran the search and showed match 0, so this click is swallowed once
        ' instead of skipping past it.
        If _showFirstOnNext Then
            _showFirstOnNext = False
            Exit Sub
        End If
        Dim gsr As GridSearchResult = Nothing
        ' At the last result it wraps to the first: with 3 results at index 2, modifier -2 brings
        ' the index to 0, and with a single result the index is already 0, so the modifier is 0.
        If CurrentResultIndex = SearchResults.Count - 1 Then
            gsr = SearchResults(0)
            SelectCell(gsr, If(CurrentResultIndex = 0, 0, -1 * (SearchResults.Count - 1)))
        Else
            gsr = SearchResults(CurrentResultIndex + 1)
            SelectCell(gsr, 1)
        End If

    End Sub

    ''' <summary>
    ''' The index is shifted by a relative modifier rather than set, so callers pass the difference
    ''' between the new and the current index.
    ''' </summary>
    Private Sub SelectCell(ByVal result As GridSearchResult, ByVal indexModifier As Integer)

        fg.Select(result.Row, result.Column)
        CurrentResultIndex = CurrentResultIndex + indexModifier

    End Sub
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click

        ' Cleared so a later Next click is not swallowed after the user has moved backwards.
        _showFirstOnNext = False
        Dim gsr As GridSearchResult = Nothing
        ' At the first result it wraps to the last: with 3 results at index 0, modifier +2 brings
        ' the index to 2.
        If CurrentResultIndex = 0 Then
            gsr = SearchResults(SearchResults.Count - 1)
            SelectCell(gsr, SearchResults.Count - 1)
        Else
            gsr = SearchResults(CurrentResultIndex - 1)
            SelectCell(gsr, -1)
        End If

    End Sub

    Private Sub btnSearchType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchType.Click

        Dim lus As New cLookups(Globals.Database, Globals)
        Dim selItems As List(Of cLookup) = Nothing
        Dim lu As cLookup = Nothing
        lu = New cLookup(Globals.Database, Globals)
        With lu
            .BaseObjectReadOnly = True
            .LookupID = 1
            .Code = "0"
            .Description = "STARTS WITH"
            .Active = True
            .ICPEnabled = True
        End With
        lus.Add(lu)
        lu = New cLookup(Globals.Database, Globals)
        With lu
            .BaseObjectReadOnly = True
            .LookupID = 2
            .Code = "1"
            .Description = "ENDS WITH"
            .Active = True
            .ICPEnabled = True
        End With
        lus.Add(lu)
        lu = New cLookup(Globals.Database, Globals)
        With lu
            .BaseObjectReadOnly = True
            .LookupID = 3
            .Code = "2"
            .Description = "CONTAINS"
            .Active = True
            .ICPEnabled = True
        End With
        lus.Add(lu)
        ' Preselects the current type, e.g. Contains converts to 2 and matches code "2".
        selItems = (From x As cLookup In lus Where x.Code = CIntFromObj(SearchType).ToString).ToList
        selItems = PopLookups("Search Type", lus, selItems, False)
        If selItems.Count > 0 Then
            Select Case selItems(0).Code
                Case "0"
                    SearchType = eSearchType.StartsWith
                Case "1"
                    SearchType = eSearchType.EndsWith
                Case "2"
                    SearchType = eSearchType.Contains
            End Select
        Else
            ' A dialog closed with nothing selected falls back to StartsWith; existing results are
            ' not re-searched with the new type.
            SearchType = eSearchType.StartsWith
        End If
        lus.Dispose()

    End Sub
    ' ** Private Handlers **
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyData = Keys.Enter Then
            e.Handled = True
            ' The Enter press is marked handled, the search runs, and focus moves to Next for
            ' stepping through the results.
            SearchGrid(txtSearch.Text)
            btnNext.Focus()
        End If
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If CStr(e.KeyChar) = vbCrLf Then
        End If
    End Sub
    Private Sub txtSearch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSearch.Validating
        ' After an Enter search the text already equals _lastSearchText, so the flag stays false;
        ' the search below runs on every validation and resets the position to match 0.
        _showFirstOnNext = (txtSearch.Text <> _lastSearchText) AndAlso Me.ActiveControl Is btnNext
        SearchGrid(txtSearch.Text)
    End Sub
End Class
