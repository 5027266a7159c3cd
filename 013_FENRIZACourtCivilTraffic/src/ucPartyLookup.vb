' A user control that shows party search results in a grid and turns a chosen row into a loaded
' party. The constructor routes the ucPartyGrid.Search event into HandleSearchRequest, which calls
' bPartySearch.SearchParty. The rows come back through the shared bPartySearch.ShowResults event
' into ShowResults, which binds them and raises HaveResults, or raises HideResults when there are
' none. Enter, F4 or a double-click loads the selected party and raises the shared PartySelected;
' Escape raises it with Nothing. DisposeMyStuff detaches both handlers the constructor attached.
Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucPartyLookup
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        ' The shared ShowResults subscription holds this instance until DisposeMyStuff removes it,
        ' so every live instance receives each search's results.
        AddHandler ucPartyGrid.Search, AddressOf HandleSearchRequest
        AddHandler bPartySearch.ShowResults, AddressOf ShowResults

    End Sub


#Region "Events"

    Public Event HaveResults(sender As Object, e As EventArgs)
    Public Event HideResults(sender As Object, e As EventArgs)
    Public Shared Event PartySelected(ByVal sender As cParty, e As EventArgs)

#End Region

#Region "Enums"


    ''' <summary>
    ''' Values are grid column indexes, and member names are looked up as field names in the field
    ''' defaults. An index with no member, such as 0, yields its number as the name.
    ''' </summary>
    Private Enum ePartyCol
        'Party Name
        PartyID = 1
        LastOrBusinessName = 2
        FirstName = 3
        MiddleName = 4
        DOB = 5
        Gender = 6
        Address = 7
        DriversLicenseNumber = 8
        PhoneNumber = 9
        DefaultParentPartyID = 10
        PrimaryPartyType = 11
    End Enum


#End Region

#Region "Methods / Procedures"
    Public Sub FocusGrid()
        fgResults.Focus()
    End Sub

    ''' <summary>
    ''' The grid is sent back first so stale rows are hidden. New results arrive through ShowResults
    ''' during the SearchParty call, and a failure hides the results and shows the message instead.
    ''' </summary>
    Public Sub HandleSearchRequest(ByVal sender As cPartyParams, ByVal e As EventArgs)
        fgResults.SendToBack()
        Try
            Cursor = Cursors.WaitCursor

            bPartySearch.SearchParty(sender)
        Catch ex As Exception
            Cursor = Cursors.Default
            RaiseEvent HideResults(Me, EventArgs.Empty)
            MessageBox.Show(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try


    End Sub

    Public Sub SelectParty()
        ' SelectPartyFromGrid ignores row 0, so row 1 is the first row it can load.
        fgResults.RowSel = 1
        fgResults.Focus()
    End Sub

    ''' <summary>
    ''' Takes an Object to fit a thread-start signature. Any exception is discarded, so a failed
    ''' search here raises neither HaveResults nor HideResults.
    ''' </summary>
    Private Sub BackgroundGetResults(params As Object)
        Try
            bPartySearch.SearchParty(DirectCast(params, cPartyParams))
        Catch ex As Exception
        End Try
    End Sub


#Region "Grid Styling"
    Private Sub ControlResultsColumnVisibility()
        Dim tableName As String = "tblParty"
        Dim defaults As FENRIZA.Court.Business.cFieldDefaults = CourtGlobals.Globals.FieldDefaults_GetByTablename(tableName)
        If defaults IsNot Nothing AndAlso defaults.Count() > 0 Then
            For Each _column As C1.Win.C1FlexGrid.Column In fgResults.Cols
                ' For example, column 7 becomes "Address" and is looked up in the tblParty field
                ' defaults. A column with no matching default keeps its current visibility.
                Dim ePartyResultsCol As ePartyCol = CType(_column.Index, ePartyCol)

                Dim fieldName As String = ePartyResultsCol.ToString()
                Dim fieldVisibility As FENRIZA.Court.Business.cFieldDefault = defaults.GetByFieldNameFieldTableName(fieldName, tableName)
                If fieldVisibility IsNot Nothing Then
                    _column.Visible = fieldVisibility.FieldVisible
                End If
            Next
        End If
    End Sub

#End Region
    Public Sub ShowResults(sender As cPartyResults, e As EventArgs)
        ' Both Nothing and an empty result set are treated as no results.
        If sender IsNot Nothing AndAlso sender.Count > 0 Then
            ControlResultsColumnVisibility()
            BindResults(sender)
            fgResults.BringToFront()
            RaiseEvent HaveResults(Me, EventArgs.Empty)
        Else
            RaiseEvent HideResults(Me, EventArgs.Empty)
            fgResults.SendToBack()
        End If
    End Sub

    Private Sub BindResults(results As FENRIZA.Court.Business.cPartyResults)
        Try
            ' Returns early on a disposed grid; the Finally block still resets the cursor.
            If fgResults.IsDisposed Or fgResults.Disposing Then
                Return
            End If
            fgResults.SuspendLayout()
            fgResults.DataSource = results
            fgResults.Refresh()
            fgResults.ResumeLayout()
        Catch ex As Exception
            Throw
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Events"
    Private Sub fgResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgResults.KeyDown
        If e.KeyCode = Keys.F4 Or e.KeyCode = Keys.Enter Then
            SelectPartyFromGrid()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape is marked handled and signals a cancel by passing Nothing as the party.
            e.Handled = True
            RaiseEvent PartySelected(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub fgResults_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgResults.MouseDoubleClick
        SelectPartyFromGrid()
    End Sub

    Private Sub SelectPartyFromGrid()
        If fgResults.Selection.r1 > 0 Then
            ' Column 1 holds the PartyID, matching ePartyCol.PartyID. With several rows selected,
            ' only the top row r1 is loaded.
            Dim party As cParty = bPartySearch.GetParty(Convert.ToInt32(fgResults.Rows(fgResults.Selection.r1)(1)))

            RaiseEvent PartySelected(party, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Without this, the shared bPartySearch event keeps referencing the control and keeps
    ''' delivering results to it.
    ''' </summary>
    Private Sub DisposeMyStuff()
        RemoveHandler ucPartyGrid.Search, AddressOf HandleSearchRequest
        RemoveHandler bPartySearch.ShowResults, AddressOf ShowResults
    End Sub
#End Region

End Class
