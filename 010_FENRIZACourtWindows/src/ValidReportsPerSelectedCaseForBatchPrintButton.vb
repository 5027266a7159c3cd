' Decides which report queries to offer for the cases selected in a grid, and whether a given
' report should be shown. MaintainStandingListOfValidReportsPerSelectedCase must run first: it
' collects the distinct court type IDs of the selected rows, builds a sorted key from them, and
' reloads the valid query IDs only when that key changes. Show then looks up a query ID in that
' per-instance set and in a court docket report set. The court docket set is shared by all
' instances and loaded once. While no valid query IDs are loaded, Show allows every report.
Imports C1.Win.C1FlexGrid
Imports CourtDataLayer.DataLayerConstants
Imports FENRIZA.Core.Environment.Core
Imports FENRIZA.Common.Extensions
Imports FENRIZA.Common.Frameworks.Parallel
Imports CourtConstants
Imports FENRIZA.Court.Business
Imports FENRIZA.Shared
Public Class ValidReportsPerSelectedCaseForBatchPrintButton
    ''' <summary>
    ''' Court type key from the previous call; it starts empty, so a first call with no selected
    ''' cases matches it and loads nothing.
    ''' </summary>
    Private _hashOfAllSelectedCourtTypesOnLastUse As String = String.Empty
    ''' <summary>
    ''' Shared by every instance and never cleared, so it is filled by the first load only and
    ''' reused afterwards.
    ''' </summary>
    Private Shared _ReportsOfTypeCourtDocket As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' Only the keys are used, as a set of valid query IDs; it is rebuilt on each reload.
    ''' </summary>
    Private _QueryIdOfReport As New Dictionary(Of Integer, String)

    Public Function MaintainStandingListOfValidReportsPerSelectedCase(
        ByVal fgList As C1.Win.C1FlexGrid.C1FlexGrid,
        ByVal courtDocketManager As cCourtDocketManager) As String

        ' Grids without a CaseID column leave all cached state unchanged.
        If Not fgList.Cols.Contains("CaseID") Then Return String.Empty

        '-----------------------------------
        'gather each selected row's case
        Dim objcase As cCase
        ' Used as a set of distinct court type IDs; the values are ignored.
        Dim selectedCourtTypeIDs As New Dictionary(Of Integer, Integer)

        'get all selected cases
        For Each row As C1.Win.C1FlexGrid.Row In fgList.Rows
            If row.Selected Then
                ' Rows whose case lookup returns Nothing add no court type.
                objcase = courtDocketManager.GetCase(FENRIZALib.Conversion.CIntFromObj(row("CaseID")))
                If Not objcase Is Nothing Then
                    If Not selectedCourtTypeIDs.ContainsKey(objcase.CourtTypeID) Then
                        selectedCourtTypeIDs.Add(objcase.CourtTypeID, 0)
                    End If
                End If
            End If
        Next
        '-----------------------------------

        Dim indexoflist As Integer = 0
        ' With no selected cases this array has length zero and the key stays empty.
        Dim iCourttypes(selectedCourtTypeIDs.Count - 1) As Integer
        For Each kvp As KeyValuePair(Of Integer, Integer) In selectedCourtTypeIDs
            iCourttypes(indexoflist) = kvp.Key
            indexoflist += 1
        Next
        ' Sorting makes the key independent of selection order: selecting types 2 then 1 gives
        ' "|1|2|", the same as 1 then 2.
        System.Array.Sort(iCourttypes)

        'build up hash of courttypeids
        'e.g.  |1|2|
        Dim partialHash As String = String.Empty
        Dim hashOfAllSelectedCourtTypes As String = String.Empty
        For Each courttypeid As Integer In iCourttypes
            partialHash = String.Format("|{0}|", courttypeid)
            If hashOfAllSelectedCourtTypes.Contains(partialHash) = False Then
                hashOfAllSelectedCourtTypes = String.Format("{0}{1}", hashOfAllSelectedCourtTypes, partialHash)
            End If
        Next

        ' The database is queried only when the set of selected court types has changed since the
        ' last call.
        If Not _hashOfAllSelectedCourtTypesOnLastUse = hashOfAllSelectedCourtTypes Then
            'save current state of hash
            _hashOfAllSelectedCourtTypesOnLastUse = hashOfAllSelectedCourtTypes

            LoadReportQueryId(iCourttypes)
        End If
        Return Nothing
    End Function
    Private Sub LoadReportQueryId(CourtIdList As Integer())
        _QueryIdOfReport.Clear()

        Dim queries As New FENRIZA.Court.Business.cQueries(CourtGlobal.Globals.Database, CourtGlobal.Globals)
        queries.Load("SELECT * FROM tblQuery WITH(NOLOCK) WHERE ProgramControl = 'caseevents' AND QueryType = 'Report'")

        'the above query will get all possible reports we could run
        'we need to filter out the reports that are not valid for the list of court type ids (CourtIDList)

        Dim shouldAdd As Boolean = False

        For Each query As FENRIZA.Court.Business.cQuery In queries
            shouldAdd = False
            ' A query with no court type links is valid for any court type; otherwise at least one
            ' linked court type must be in the list.
            If Not query.CourtTypeQueries.Count > 0 Then
                shouldAdd = True
            Else
                For Each courttypequery As FENRIZA.Court.Business.cCourtTypeQuery In query.CourtTypeQueries
                    If CourtIdList.Contains(courttypequery.CourtTypeID) Then
                        shouldAdd = True
                        Exit For
                    End If
                Next
            End If
            If shouldAdd AndAlso Not _QueryIdOfReport.ContainsKey(query.QueryID) Then
                _QueryIdOfReport.Add(query.QueryID, String.Empty)
            End If
        Next
        queries.Dispose()

        'lets add the reports for the courtdocket, which are always available
        If _ReportsOfTypeCourtDocket.Count = 0 Then
            Using queriesCourtDocketGenerated As New FENRIZA.Court.Business.cQueries(CourtGlobal.Database, CourtGlobal.Globals)
                queriesCourtDocketGenerated.Load("SELECT * FROM [tblQuery]  WITH(NOLOCK) WHERE [programcontrol] = 'courtdocket' AND [querytype]='Report'")
                For Each query As FENRIZA.Court.Business.cQuery In queriesCourtDocketGenerated
                    If Not _ReportsOfTypeCourtDocket.ContainsKey(query.QueryID) Then
                        _ReportsOfTypeCourtDocket.Add(query.QueryID, String.Empty)
                    End If
                Next
            End Using
        End If
    End Sub

    Public Function Show(ByVal QueryInfo As String()) As Boolean
        Dim ret As Boolean = True
        ' Show returns True when the array does not have exactly three elements or no valid IDs
        ' are loaded.
        If Not QueryInfo.Count = 3 Or Not _QueryIdOfReport.Count > 0 Then Return ret

        Dim selectedQueryID As Integer = 0
        ' The third element holds the query ID; if it is not an integer, the report is shown.
        If Not Integer.TryParse(QueryInfo(2), selectedQueryID) Then Return ret

        ' A report is hidden only when its ID is in neither set.
        If Not _QueryIdOfReport.ContainsKey(selectedQueryID) And Not _ReportsOfTypeCourtDocket.ContainsKey(selectedQueryID) Then
            ret = False
        Else
            ret = True 'default
        End If

        Return ret
    End Function

End Class
