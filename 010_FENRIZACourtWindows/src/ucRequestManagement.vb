' Polls the database on a timer for unprocessed item checkout requests, shows them in fg (group
' members in fgGroup), and repeats a system sound chosen by the priority stats until the user
' acknowledges new requests. Each poll collects the checkout IDs already shown in both grids,
' removes rows whose checkouts were deleted or processed, and stages the remaining new requests in
' NewRequests and NewRequestsGroupMembers. LoadFG then moves staged checkouts into the grids and
' into ItemCheckOuts and ItemCheckOutGroupMembers. Cases are opened once through Globals and
' shared between their checkouts, with a reference count per case ID and a map from checkout ID to
' case ID; row removals and ClearFG release references, and a case is closed when its count
' reaches zero. Toolbar actions fulfil, delete or print requests, change sound, frequency or
' filter settings, and then re-poll or redraw.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows.CourtGlobal
Imports FENRIZA.DradaNo
Imports System.Data.SqlClient
Imports System.Text
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win.UltraWinToolbars
Imports TXTextControl
Imports FENRIZALib.Conversion


Public Class ucRequestManagement
    Inherits FENRIZAUserControl
    ''' <summary>
    ''' Poll interval in milliseconds, built from the "PollFrequency" lookup code (seconds × 1000)
    ''' and set to 1000 when that lookup is missing or zero.
    ''' </summary>
    Private _pollFrequency As Integer = 0
    ''' <summary>
    ''' Configuration switch from the "EnableSounds" lookup; SoundTick plays nothing while it is
    ''' False.
    ''' </summary>
    Private _enableSounds As Boolean = False
    ''' <summary>
    ''' Acknowledgement flag. LoadFG sets it True when a new checkout reaches fg, and btnNewItems or
    ''' an emptied grid after a toolbar action sets it False. This mutes tmrSound without stopping
    ''' it.
    ''' </summary>
    Private _tempEnableSounds As Boolean = True
    ''' <summary>
    ''' Replaced by a new instance after the old one is disposed when the sound settings are changed
    ''' from the toolbar.
    ''' </summary>
    Private WithEvents _priorityStats As New cPriorityStats(Globals)
    Private _itemCheckouts As cItemCheckouts = Nothing
    ''' <summary>
    ''' Sound name that SoundTick reads on each tick; only the five names matched there make a
    ''' sound.
    ''' </summary>
    Private _soundtoplay As String = String.Empty
    ''' <summary>
    ''' Staging collection: filled by LoadNewRequests, handed to LoadFG, then emptied by
    ''' ClearNewRequests.
    ''' </summary>
    Private _newrequests As cItemCheckouts = Nothing
    ''' <summary>
    ''' Cases opened with Globals.OpenGlobalCase, keyed by case ID and shared by every loaded
    ''' checkout of that case.
    ''' </summary>
    Private _globalCases As New SortedList(Of Integer, cCase)
    ''' <summary>
    ''' Number of loaded checkouts holding each cached case; when a count drops to zero,
    ''' RemoveGlobalRef closes the case and removes it from _globalCases.
    ''' </summary>
    Private _globalCasesRefCount As New SortedList(Of Integer, Integer)
    ''' <summary>
    ''' Checkout ID to case ID map, used to find a row's cached case and to release its reference
    ''' when the row goes away.
    ''' </summary>
    Private _itemCheckout_CaseIDRef As New SortedList(Of Integer, Integer)
    ''' <summary>
    ''' Staging collection for checkouts whose storage item has group type MainItem; LoadFG moves
    ''' these into fgGroup.
    ''' </summary>
    Private _newgroupmemberrequests As cItemCheckouts = Nothing
    Private _itemCheckoutGroupMembers As cItemCheckouts = Nothing
    ''' <summary>
    ''' Group checkout ID to the storage item IDs of that group's members. DeleteRows and
    ''' FulfillRows use it to act on the member rows in fgGroup together with the group row.
    ''' </summary>
    Private _groups As New SortedList(Of Integer, List(Of Integer))
    ''' <summary>
    ''' True until the first poll finishes, so that poll alone selects the first data row.
    ''' </summary>
    Private _initialLoad As Boolean = True
    ''' <summary>
    ''' Location substring filter applied by LoadNewRequests; an empty string means no filtering.
    ''' </summary>
    Private _filter As String = String.Empty

    ''' <summary>
    ''' InitializePolling runs a first poll at once, so the grids are filled during construction,
    ''' before the Load event.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Stays hidden until LoadFG adds a new checkout to fg.
        btnNewItems.Visible = False
        InitializePolling()
    End Sub
#Region "Child Changed"
    ''' <summary>
    ''' Wired to the ChildChanged event of each cached case. When a checkout's out or in date
    ''' changes, every fg row that shows the same storage item is redrawn. Checkouts without a
    ''' ParentItemCheckouts are ignored, and fgGroup is not searched here.
    ''' </summary>
    Private Sub HandleChildChanged(ByVal sender As Object, ByVal e As SharedRemoting.BaseItemChangedEventArgs)
        If TypeOf e.Item Is cItemCheckout Then
            Dim ic As cItemCheckout = CType(e.Item, cItemCheckout)
            If ic.ParentItemCheckouts IsNot Nothing Then
                Select Case e.PropertyName
                    Case "CheckOutDate", "CheckInDate"
                        Dim rowIndexes As List(Of Integer) = FindRows(ic.StorageItemID)
                        For Each ri As Integer In rowIndexes
                            ' FindRows walks every row of fg, so the range check drops fixed-row
                            ' indexes before RefreshRow is called.
                            If Not IndexOutOfRange(ri) Then
                                RefreshRow(ri)
                            End If
                        Next
                End Select
            End If
        End If
    End Sub
#End Region
#Region "Update Sounds"
    ''' <summary>
    ''' When the field is Nothing it waits 100 ms once and then returns the field whether or not it
    ''' has been set, so callers get whatever the field holds after that single wait.
    ''' </summary>
    Private ReadOnly Property PriorityStats As cPriorityStats
        Get
            If _priorityStats Is Nothing Then
                Threading.Thread.Sleep(100)
            End If
            Return _priorityStats
        End Get
    End Property
    Private Property TempEnableSounds As Boolean
        Get
            Return _tempEnableSounds
        End Get
        Set(ByVal value As Boolean)
            _tempEnableSounds = value
        End Set
    End Property
    Private Property EnableSounds As Boolean
        Get
            Return _enableSounds
        End Get
        Set(ByVal value As Boolean)
            _enableSounds = value
        End Set
    End Property
    Private Property SoundToPlay As String
        Get
            Return _soundtoplay
        End Get
        Set(ByVal value As String)
            _soundtoplay = value
        End Set
    End Property
    ''' <summary>
    ''' A non-null stat restarts tmrSound with that stat's sound and period and plays the sound once
    ''' at once, so the first alert does not wait a whole interval. Nothing stops and disables the
    ''' timer. Example: Frequency 5000 with SoundName "Beep" beeps now and then every 5 seconds.
    ''' </summary>
    Private Sub StartStopSoundTimer(ByVal ps As cPriorityStat)
        If ps IsNot Nothing Then
            If tmrSound.Enabled = False Then
                tmrSound.Enabled = True
            End If

            ' The timer is stopped before Interval changes so that the new period counts from this
            ' moment.
            tmrSound.Stop()
            ' A Frequency of zero or less keeps the previous interval rather than setting an
            ' invalid one.
            If ps.Frequency > 0 Then
                tmrSound.Interval = ps.Frequency
            End If
            SoundToPlay = ps.SoundName
            tmrSound.Start()
            SoundTick()
        Else
            tmrSound.Stop()
            tmrSound.Enabled = False
        End If
    End Sub
    Private Sub tmrSound_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSound.Tick
        SoundTick()
    End Sub
    ''' <summary>
    ''' Sounds play only while both EnableSounds (configuration) and TempEnableSounds (not yet
    ''' acknowledged) are True. SoundToPlay is matched exactly and case-sensitively, so "Asterik" as
    ''' spelled here is the key for the Asterisk sound, and any other name stays silent.
    ''' </summary>
    Private Sub SoundTick()
        If EnableSounds Then
            If TempEnableSounds Then
                Select Case SoundToPlay
                    Case "Asterik"
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
                    Case "Beep"
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    Case "Exclamation"
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                    Case "Hand"
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
                    Case "Question"
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Question)
                End Select
            End If
        End If
    End Sub
#End Region
#Region "Update Data"
    ''' <summary>
    ''' Each tick runs a full poll cycle on the UI thread, including database queries and grid
    ''' updates.
    ''' </summary>
    Private Sub tmrPoll_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPoll.Tick
        QueryForNewRequestsAndDeletedRequests()
    End Sub
    ''' <summary>
    ''' The order matters. The ID list is captured once, stale rows are removed, and the same list
    ''' is then used as the NOT IN exclusion for new requests, so rows already shown are not loaded
    ''' again. Deleted or fulfilled IDs still in the list are no longer unprocessed, so excluding
    ''' them changes nothing.
    ''' </summary>
    Private Sub QueryForNewRequestsAndDeletedRequests()
        ' This is empty when fg is disposing or neither grid holds a checkout. The deleted and
        ' fulfilled queries then come back empty and are skipped, and the new-request query has no
        ' exclusion.
        Dim csvstring As String = GetCSVStringOfRequestIDsFromGrid()
        RemoveDeletedRecords(GetDeletedRequestsQuery(csvstring), csvstring)
        RemoveFulfilledRequests(GetFulfilledRequestsQuery(csvstring), csvstring)
        LoadNewRequests(GetNewRequestsQuery(csvstring))
        LoadFG(NewRequests, NewRequestsGroupMembers)

        ' Setting Row to -1 first makes assigning the first data row a real change of the current
        ' row, even if the grid already sits on that index.
        If _initialLoad Then
            fg.Row = -1
            If fg.Rows.Count > fg.Rows.Fixed Then
                fg.Row = fg.Rows.Fixed
            End If
            _initialLoad = False
        End If
        ' Updates the "Last Checked" and interval labels after every poll, including manual
        ' refreshes.
        SetLastChecked()
    End Sub
    Private Sub ClearNewRequests()
        NewRequests.Clear()
        NewRequestsGroupMembers.Clear()
    End Sub
    ''' <summary>
    ''' For each unprocessed request row, this parses the group type, applies the location filter,
    ''' and resolves the checkout through the shared case where it can. Otherwise it loads the
    ''' checkout on its own. The checkout is then added to the matching staging collection. Rows
    ''' that the filter rejects are left out of staging and are queried again on the next poll.
    ''' </summary>
    Private Sub LoadNewRequests(ByVal sql As String)
        ' A non-zero Length converts to True; GetNewRequestsQuery always returns SQL text, so the
        ' body always runs.
        If sql.Length Then
            Using dt As DataTable = Database.GetDataSet(sql, False).Tables(0)
                Dim caseid As Integer = 0
                Dim checkoutid As Integer = 0
                Dim itemid As Integer = 0
                Dim loc As String = String.Empty
                Dim gt As enumGroupType = Nothing

                Dim cas As cCase = Nothing
                Dim checkout As cItemCheckout = Nothing
                Dim ic As IPTGBaseClassCollection = Nothing
                Dim bby As Boolean = False
                Dim rowIdx As Integer = -1

                For Each dr As DataRow In dt.Rows
                    rowIdx += 1
                    bby = False
                    cas = Nothing

                    caseid = CIntFromObj(dr.Item("CaseID"))
                    itemid = CIntFromObj(dr.Item("EvidenceID"))
                    checkoutid = CIntFromObj(dr.Item("ItemCheckoutID"))
                    ' itemid, used for the group, case and checkout lookups below, holds the
                    ' StorageItemID column.
                    itemid = CIntFromObj(dr.Item("StorageItemID"))
                    loc = StringFromObject(dr.Item("Location"))
                    ' The integer column is turned into text and parsed back as the enum.
                    ' Enum.Parse accepts a numeric string, so a value of 2 becomes the
                    ' enumGroupType member whose value is 2.
                    gt = CType([Enum].Parse(GetType(enumGroupType), CIntFromObj(dr.Item("GroupType")).ToString()), enumGroupType)
                    Select Case gt
                        Case enumGroupType.None, enumGroupType.MainItem
                            ' None and MainItem rows are skipped only when a filter is set and the
                            ' location is non-empty and lacks the filter text. Example: filter
                            ' "VAULT" skips location "Shelf 3" but keeps an empty location.
                            If _filter.Length > 0 AndAlso loc.Length > 0 AndAlso loc.Contains(_filter) = False Then
                                bby = True
                            End If
                        ' A group passes once any member has an empty location or a location
                        ' containing the filter; with no filter, any member passes. A group with
                        ' no members never sets itemIsOk and is skipped. Member IDs are collected
                        ' for every member, even after the check has passed.
                        Case enumGroupType.Group
                            Dim group As New cStorageItem(Database, Globals)
                            group.Load(itemid)
                            Dim membersfound As New List(Of Integer)
                            Dim itemIsOk As Boolean = False
                            For Each member As cStorageItemGroup In group.StorageItemGroups
                                If Not itemIsOk Then
                                    Using si As New cStorageItem(Database, Globals)
                                        si.Load(member.MemberStorageItemID)
                                        'Do we want them all or just those with a location?
                                        If si.Location.Length > 0 Then
                                            If _filter.Length = 0 Then
                                                itemIsOk = True
                                            Else
                                                If _filter.Length > 0 AndAlso si.Location.Contains(_filter) Then
                                                    itemIsOk = True
                                                End If
                                            End If
                                        Else
                                            itemIsOk = True
                                        End If
                                    End Using
                                End If
                                membersfound.Add(member.MemberStorageItemID)
                            Next
                            ' Groups may already hold this checkout from an earlier poll, because
                            ' ClearFG(False) keeps it, so members are merged without duplicates.
                            If itemIsOk Then
                                'need a new collection for this record.
                                'but need to check for dupes.
                                If Not Groups.ContainsKey(checkoutid) Then
                                    Groups.Add(checkoutid, New List(Of Integer))
                                End If
                                For Each ms As Integer In membersfound
                                    If Not Groups(checkoutid).Contains(ms) Then
                                        Groups(checkoutid).Add(ms)
                                    End If
                                Next
                            Else
                                bby = True
                            End If
                    End Select
                    ' The checkout is resolved along case, then storage item, then checkout. Each
                    ' collection is refreshed once on a miss, and only after that does the code
                    ' load the checkout by ID as a standalone object. Reusing the case's own
                    ' instance ties the row to the case whose ChildChanged is wired below.
                    If Not bby Then
                        If caseid > 0 Then
                            ' Each call adds one reference for this checkout. Nothing is returned
                            ' when the case cannot be opened, and the checkout is then loaded
                            ' standalone.
                            cas = AddGlobalCase(caseid, checkoutid)
                            If cas IsNot Nothing Then
                                'fix for serious memory usage.
                                If Not cas.StorageItems.Contains(itemid) Then
                                    cas.StorageItems.Refresh()
                                End If

                                If cas.StorageItems.Contains(itemid) Then
                                    'fix for serious memory usage.
                                    If Not cas.StorageItems(itemid).ItemCheckouts.Contains(checkoutid) Then
                                        cas.StorageItems(itemid).ItemCheckouts.Refresh()
                                    End If

                                    If cas.StorageItems(itemid).ItemCheckouts.Contains(checkoutid) Then
                                        checkout = cas.StorageItems(itemid).ItemCheckouts(checkoutid)
                                        ' The collection reports the ID but yields Nothing, so the
                                        ' storage item is refreshed and the lookup retried before
                                        ' falling back to a standalone load.
                                        If checkout Is Nothing Then
                                            cas.StorageItems(itemid).Refresh()
                                            checkout = cas.StorageItems(itemid).ItemCheckouts(checkoutid)
                                            If checkout Is Nothing Then
                                                checkout = New cItemCheckout(Database, Globals)
                                                checkout.Load(checkoutid)
                                            End If
                                        End If
                                    Else
                                        checkout = New cItemCheckout(Database, Globals)
                                        checkout.Load(checkoutid)
                                    End If
                                Else
                                    checkout = New cItemCheckout(Database, Globals)
                                    checkout.Load(checkoutid)
                                End If
                            Else
                                checkout = New cItemCheckout(Database, Globals)
                                checkout.Load(checkoutid)
                            End If
                        Else
                            checkout = New cItemCheckout(Database, Globals)
                            checkout.Load(checkoutid)
                        End If
                        ' Add may change ParentCollection, so it is saved and restored. A checkout
                        ' that came from a case stays attached to that case's collection rather
                        ' than the staging one.
                        ic = checkout.ParentCollection
                        ' MainItem checkouts are shown in fgGroup; None and Group checkouts are
                        ' shown in fg.
                        If gt = enumGroupType.MainItem Then
                            NewRequestsGroupMembers.Add(checkout)
                        Else
                            NewRequests.Add(checkout)
                        End If
                        checkout.ParentCollection = ic
                        ' Removing before adding keeps exactly one subscription per case, even
                        ' though many checkouts of the same case pass through here.
                        If cas IsNot Nothing Then
                            RemoveHandler cas.ChildChanged, AddressOf HandleChildChanged
                            AddHandler cas.ChildChanged, AddressOf HandleChildChanged
                        End If
                    End If
                Next
                ic = Nothing
                cas = Nothing
                checkout = Nothing
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Opens a case on its first request and counts one reference per call after that. Example:
    ''' checkouts 10 and 11 of case 5 give a count of 2 and map entries 10→5 and 11→5. When
    ''' OpenGlobalCase returns Nothing, nothing is recorded and Nothing is returned.
    ''' </summary>
    Private Function AddGlobalCase(ByVal caseid As Integer, ByVal itemcheckoutid As Integer) As cCase
        Dim cas As cCase = Nothing
        If Not _globalCases.ContainsKey(caseid) Then
            cas = Globals.OpenGlobalCase(caseid)
            If cas IsNot Nothing Then
                _globalCasesRefCount.Add(caseid, 1)
                _globalCases.Add(caseid, cas)
            Else
                Return cas
            End If
        Else
            cas = _globalCases.Item(caseid)
            _globalCasesRefCount(caseid) += 1
        End If
        ' A checkout is mapped to its case only once, even if it is loaded again.
        If Not _itemCheckout_CaseIDRef.ContainsKey(itemcheckoutid) Then
            _itemCheckout_CaseIDRef.Add(itemcheckoutid, caseid)
        End If
        Return cas
    End Function
    ''' <summary>
    ''' Decrements the case's count; unknown case IDs are ignored. Example: a count of 2 falls to 1
    ''' and the case stays open; a count of 1 falls to 0 and the case is unhooked, closed with
    ''' CloseGlobalCase and removed from the cache.
    ''' </summary>
    Private Sub RemoveGlobalRef(ByVal caseid As Integer, ByVal itemcheckoutid As Integer)
        If _globalCasesRefCount.ContainsKey(caseid) Then
            _globalCasesRefCount(caseid) -= 1
            If _globalCasesRefCount(caseid) = 0 Then
                _globalCasesRefCount.Remove(caseid)
                ' The handler is removed before the case is closed, so the closed case no longer
                ' calls HandleChildChanged.
                RemoveHandler _globalCases(caseid).ChildChanged, AddressOf HandleChildChanged
                CourtGlobal.Globals.CloseGlobalCase(_globalCases(caseid), False)
                _globalCases.Remove(caseid)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The query returns those displayed IDs that still exist in tblItemCheckout, and any displayed
    ''' ID missing from the result is treated as deleted. The match is done on strings: IDs split
    ''' from the list are compared with dr(0) turned into text, so both sides must be written as
    ''' plain integers. Example: shown "10,11,12" and returned 10 and 12 means 11 is removed.
    ''' </summary>
    Private Sub RemoveDeletedRecords(ByVal sql As String, ByVal ids As String)
        If sql.Length Then
            Dim fids As New List(Of String)
            Dim requestids As List(Of Integer)
            Dim ic As cItemCheckout

            Using dt As DataTable = Database.GetDataSet(sql, False).Tables(0)
                For Each dr As DataRow In dt.Rows
                    fids.Add(StringFromObject(dr(0)))
                Next
            End Using
            requestids = New List(Of Integer)
            For Each id As String In Split(ids, ",")
                If Not fids.Contains(id) Then
                    requestids.Add(CIntFromObj(id))
                End If
            Next
            ic = Nothing
            For Each requestid As Integer In requestids
                ' The search runs bottom-up over data rows only and stops at the first match, so
                ' removing a row does not disturb the indexes still to be visited.
                For i As Integer = fg.Rows.Count - 1 To fg.Rows.Fixed Step -1
                    ic = TryCast(fg.Rows(i).UserData, cItemCheckout)
                    If ic IsNot Nothing Then
                        If ic.ItemCheckoutID = requestid Then
                            If _itemCheckout_CaseIDRef.ContainsKey(ic.ItemCheckoutID) Then
                                Dim caseid As Integer = _itemCheckout_CaseIDRef(ic.ItemCheckoutID)
                                RemoveGlobalRef(caseid, ic.ItemCheckoutID)
                            End If
                            fg.Rows.Remove(i)
                            Exit For
                        End If
                    End If
                Next
                ' The ID list covers both grids, so the ID may belong to a group member row in
                ' fgGroup instead.
                RemoveGroupMemberRow(requestid)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Removes rows in the same way as RemoveDeletedRecords, but the IDs come straight from the
    ''' query: displayed checkouts whose RequestNotProcessed is now 0. Example: shown 10, 11 and 12,
    ''' with 11 processed in another session, removes only 11's row and releases its case reference.
    ''' </summary>
    Private Sub RemoveFulfilledRequests(ByVal sql As String, ByVal ids As String)
        If sql.Length Then
            Dim requestids As List(Of Integer)
            Dim ic As cItemCheckout = Nothing
            Dim dt As DataTable = Database.GetDataSet(sql, False).Tables(0)

            requestids = New List(Of Integer)
            For Each dr As DataRow In dt.Rows
                requestids.Add(CIntFromObj(dr("ItemCheckoutID")))
            Next
            For Each requestid As Integer In requestids
                For i As Integer = fg.Rows.Count - 1 To fg.Rows.Fixed Step -1
                    ic = TryCast(fg.Rows(i).UserData, cItemCheckout)
                    If ic IsNot Nothing Then
                        If ic.ItemCheckoutID = requestid Then
                            If _itemCheckout_CaseIDRef.ContainsKey(ic.ItemCheckoutID) Then
                                Dim caseid As Integer = _itemCheckout_CaseIDRef(ic.ItemCheckoutID)
                                RemoveGlobalRef(caseid, ic.ItemCheckoutID)
                            End If
                            fg.Rows.Remove(i)
                            Exit For
                        End If
                    End If
                Next
                RemoveGroupMemberRow(requestid)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Releases the case reference only for checkouts mapped by AddGlobalCase; checkouts that were
    ''' loaded standalone hold none.
    ''' </summary>
    Private Sub ReleaseCaseRef(ByVal ic As cItemCheckout)
        If _itemCheckout_CaseIDRef.ContainsKey(ic.ItemCheckoutID) Then
            RemoveGlobalRef(_itemCheckout_CaseIDRef(ic.ItemCheckoutID), ic.ItemCheckoutID)
        End If
    End Sub
    ''' <summary>
    ''' Removes the first fgGroup row for the checkout ID. The checkout also leaves
    ''' ItemCheckOutGroupMembers, so later redraws and priority recounts leave it out.
    ''' </summary>
    Private Sub RemoveGroupMemberRow(ByVal requestid As Integer)
        Dim ic As cItemCheckout = Nothing
        For i As Integer = fgGroup.Rows.Count - 1 To fgGroup.Rows.Fixed Step -1
            ic = TryCast(fgGroup.Rows(i).UserData, cItemCheckout)
            If ic IsNot Nothing AndAlso ic.ItemCheckoutID = requestid Then
                ReleaseCaseRef(ic)
                ItemCheckOutGroupMembers.Remove(ic)
                fgGroup.Rows.Remove(i)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds a comma-separated list of ItemCheckoutIDs from every row of both grids that carries a
    ''' checkout; fixed rows have none and are skipped. Example: fg rows 10 and 11 plus fgGroup row
    ''' 12 give "10,11,12".
    ''' </summary>
    Private Function GetCSVStringOfRequestIDsFromGrid() As String
        If BugOff() Then Return String.Empty
        Dim sb As New StringBuilder
        Dim ir As Row
        Dim ic As cItemCheckout = Nothing

        'OK not the most efficent but a minor issue
        For Each ir In fg.Rows
            ic = TryCast(ir.UserData, cItemCheckout)
            If ic IsNot Nothing Then
                ' A comma is written only once something has been appended, so the list has no
                ' leading separator.
                sb.Append(String.Format("{0}{1}", IIf(sb.Length > 0, ",", ""), ic.ItemCheckoutID))
            End If
        Next
        For Each ir In fgGroup.Rows
            ic = TryCast(ir.UserData, cItemCheckout)
            If ic IsNot Nothing Then
                sb.Append(String.Format("{0}{1}", IIf(sb.Length > 0, ",", ""), ic.ItemCheckoutID))
            End If
        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Selects all unprocessed requests with the storage item details LoadNewRequests needs. The
    ''' left join to tblCase does not filter rows, and CaseID is read from tblStorageItem. NOLOCK
    ''' lets the poll read rows that are not yet committed.
    ''' </summary>
    Private Function GetNewRequestsQuery(ByVal notinIDs As String) As String
        Dim sb As New System.Text.StringBuilder

        sb.AppendLine("SELECT")
        sb.AppendLine("  ic.ItemCheckOutID")
        sb.AppendLine("  ,si.StorageItemID")
        sb.AppendLine("  ,si.CaseID")
        sb.AppendLine("  ,si.EvidenceID")
        sb.AppendLine("  ,si.GroupType")
        sb.AppendLine("  ,si.Location")
        sb.AppendLine("FROM tblItemCheckout ic WITH (NOLOCK)")
        sb.AppendLine("  INNER JOIN tblStorageItem si WITH (NOLOCK)")
        sb.AppendLine("    ON ic.StorageItemID = si.StorageItemID")
        sb.AppendLine("  LEFT OUTER JOIN tblCase c WITH (NOLOCK)")
        sb.AppendLine("    ON si.CaseID = c.CaseID")
        sb.AppendLine("WHERE")
        sb.AppendLine("    ic.RequestNotProcessed = 1")

        ' The ID list is inserted into the SQL text verbatim; an empty list means every
        ' unprocessed request is returned.
        If notinIDs.Length > 0 Then
            sb.AppendLine("  AND")
            sb.AppendLine(String.Format("    ic.ItemCheckoutID NOT IN ({0})", notinIDs))
        End If

        Return sb.ToString
    End Function
    ''' <summary>
    ''' Asks which of the given IDs still exist. An empty list returns an empty string, so the
    ''' caller runs no query instead of sending an empty IN () list.
    ''' </summary>
    Private Function GetDeletedRequestsQuery(ByVal notinIDs As String) As String
        If notinIDs.Length = 0 Then Return String.Empty

        Dim sb As New System.Text.StringBuilder

        sb.AppendLine("SELECT")
        sb.AppendLine("  ItemCheckoutID")
        sb.AppendLine("FROM tblItemCheckout WITH (NOLOCK)")
        sb.AppendLine("WHERE")
        ' The {0} placeholder is filled by String.Format on return, so the template must contain
        ' no other braces.
        sb.AppendLine("    ItemCheckOutID IN ({0})")
        Return String.Format(sb.ToString, notinIDs)
    End Function
    ''' <summary>
    ''' Asks which of the given IDs are now marked processed; an empty list gives an empty string
    ''' and no query.
    ''' </summary>
    Private Function GetFulfilledRequestsQuery(ByVal notinIDs As String) As String
        If notinIDs.Length = 0 Then Return String.Empty

        Dim sb As New System.Text.StringBuilder

        sb.AppendLine("SELECT")
        sb.AppendLine("  ItemCheckoutID")
        sb.AppendLine("FROM tblItemCheckout WITH (NOLOCK)")
        sb.AppendLine("WHERE")
        sb.AppendLine("    ItemCheckOutID IN ({0})")
        sb.AppendLine("  AND")
        sb.AppendLine("    RequestNotProcessed = 0")
        Return String.Format(sb.ToString, notinIDs)
    End Function
#End Region
#Region "Data"
    ''' <summary>
    ''' The same list is shared by LoadNewRequests, which fills it, and by DeleteRows, FulfillRows
    ''' and ClearFG(True), which drain it.
    ''' </summary>
    Private ReadOnly Property Groups As SortedList(Of Integer, List(Of Integer))
        Get
            Return _groups
        End Get
    End Property
    ''' <summary>
    ''' Created on first use; ClearNewRequests only empties it, so the instance lasts for the
    ''' control's lifetime.
    ''' </summary>
    Private ReadOnly Property NewRequestsGroupMembers() As cItemCheckouts
        Get
            If _newgroupmemberrequests Is Nothing Then
                _newgroupmemberrequests = New cItemCheckouts(Database, Globals)
            End If
            Return _newgroupmemberrequests
        End Get
    End Property
    Private ReadOnly Property NewRequests() As cItemCheckouts
        Get
            If _newrequests Is Nothing Then
                _newrequests = New cItemCheckouts(Database, Globals)
            End If
            Return _newrequests
        End Get
    End Property
#End Region
#Region "ItemCheckout Property Membera"
    ''' <summary>
    ''' Checkouts currently shown in fg. LoadFG() with no arguments redraws fg from this collection,
    ''' and ClearFG(True) releases their case references and empties it.
    ''' </summary>
    Public ReadOnly Property ItemCheckOuts() As cItemCheckouts
        Get
            If _itemCheckouts Is Nothing Then
                _itemCheckouts = New cItemCheckouts(Database, Globals)
            End If
            Return _itemCheckouts
        End Get
    End Property
    ''' <summary>
    ''' Checkouts currently shown in fgGroup, kept in the same way as ItemCheckOuts.
    ''' </summary>
    Public ReadOnly Property ItemCheckOutGroupMembers() As cItemCheckouts
        Get
            If _itemCheckoutGroupMembers Is Nothing Then
                _itemCheckoutGroupMembers = New cItemCheckouts(Database, Globals)
            End If
            Return _itemCheckoutGroupMembers
        End Get
    End Property
#End Region
#Region "Polling"
    ''' <summary>
    ''' Reads the "RequestManagement" lookups, matching descriptions without regard to case. The
    ''' PollFrequency code is in seconds and EnableSounds is read as a Boolean. Example: code "30"
    ''' gives 30000 ms. It then starts the timer and polls at once, so data appears without waiting
    ''' one interval.
    ''' </summary>
    Private Sub InitializePolling()
        Dim lookups As cLookups
        lookups = Globals.Lookups.GetLookups("RequestManagement", "", "")
        For Each I As cLookup In lookups
            If String.Compare(I.Description, "PollFrequency", True) = 0 Then
                _pollFrequency = CIntFromObj(I.Code) * 1000
            ElseIf String.Compare(I.Description, "EnableSounds", True) = 0 Then
                EnableSounds = CBoolFromObj(I.Code)
            End If
        Next
        tmrPoll.Enabled = True
        ' A Windows Forms timer rejects an Interval below 1, so a missing or zero setting falls
        ' back to one second.
        If _pollFrequency = 0 Then
            _pollFrequency = 1000
        End If
        tmrPoll.Interval = _pollFrequency
        tmrPoll.Start()
        QueryForNewRequestsAndDeletedRequests()
    End Sub
#End Region
#Region "Group Grid"
    ''' <summary>
    ''' When the current row moves to a data row, the group panel is shown or hidden for the
    ''' checkout on that row.
    ''' </summary>
    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As RangeEventArgs) Handles fg.AfterRowColChange
        If BugOff() Then Return
        If IndexOutOfRange(e.NewRange.r1) = False Then
            LoadGroupItems(e.NewRange.r1)
        End If
    End Sub
    ''' <summary>
    ''' Takes the storage item from the cached case when the checkout is mapped, and otherwise loads
    ''' it from the database. A Group item expands Panel2 and filters fgGroup down to its members;
    ''' any other group type collapses Panel2. When no item is found, the panel is left as it was.
    ''' </summary>
    Private Sub LoadGroupItems(ByVal rowIndex As Integer)
        Dim R As Row = fg.Rows(rowIndex)
        Dim ic As cItemCheckout = TryCast(R.UserData, cItemCheckout)
        If ic IsNot Nothing Then
            Dim gitem As cStorageItem = Nothing
            If Me._itemCheckout_CaseIDRef.ContainsKey(ic.ItemCheckoutID) Then
                Dim caseid As Integer = _itemCheckout_CaseIDRef(ic.ItemCheckoutID)
                Dim cas As cCase = Nothing
                cas = CType(_globalCases(caseid), cCase)
                If cas IsNot Nothing Then
                    gitem = cas.StorageItems.Item(ic.StorageItemID)
                End If
            Else
                gitem = New cStorageItem(Database, Globals)
                gitem.Load(ic.StorageItemID)
            End If

            If gitem IsNot Nothing Then
                If gitem.eGroupType = enumGroupType.Group Then
                    scGrids.Panel2Collapsed = False
                    Dim members As New List(Of Integer)
                    For Each m In gitem.StorageItemGroups
                        members.Add(m.MemberStorageItemID)
                    Next
                    ShowGroupMemberRows(members)
                Else
                    scGrids.Panel2Collapsed = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only visibility changes; rows stay in fgGroup. Rows without a checkout, such as fixed rows,
    ''' stay visible. Example: plist {7, 9} shows rows for storage items 7 and 9 and hides the rest.
    ''' </summary>
    Private Sub ShowGroupMemberRows(ByVal plist As List(Of Integer))
        Dim ic As cItemCheckout = Nothing
        For Each R As Row In fgGroup.Rows
            ic = TryCast(R.UserData, cItemCheckout)
            If ic IsNot Nothing Then
                R.Visible = plist.Contains(ic.StorageItemID)
            Else
                R.Visible = True
            End If
        Next
        ic = Nothing
    End Sub
#End Region
#Region "Utility Functions"
    ''' <summary>
    ''' Checked before touching fg from timer ticks and events, which can still arrive while the
    ''' control is being torn down.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function
    Private Function BugOffGroup() As Boolean
        Return fgGroup.IsDisposed OrElse fgGroup.Disposing
    End Function
    ''' <summary>
    ''' True for fixed header rows and for indexes past the last row. Example: with 1 fixed row and
    ''' a Count of 4, only indexes 1 to 3 are valid.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return (index < fg.Rows.Fixed) OrElse (index > fg.Rows.Count - 1)
    End Function
    Private Function IndexOutOfRangeGroup(ByVal index As Integer) As Boolean
        Return (index < fgGroup.Rows.Fixed) OrElse (index > fgGroup.Rows.Count - 1)
    End Function
    ''' <summary>
    ''' Column positions that RefreshRow uses for both grids; Comment (9) is written only when a
    ''' grid has more than 9 columns.
    ''' </summary>
    Private Enum fgCol
        RequestPriority = 0
        RequestDate = 1
        RequestToPartyID = 2
        RequestToLocation = 3
        StorageItemID = 4
        Location = 5
        CheckedOut = 6
        GroupType = 7
        GroupName = 8
        Comment = 9
    End Enum

#End Region

#Region "Populate Grid"
    ''' <summary>
    ''' Empties both grids down to their fixed rows, clearing UserData first. With True, the
    ''' default, it also releases every case reference held by displayed checkouts and empties both
    ''' collections and Groups, so the next poll reloads everything. With False, the collections and
    ''' references are kept so that LoadFG() can redraw from them.
    ''' </summary>
    Private Sub ClearFG(Optional ByVal ClearItemCheckouts As Boolean = True)
        If Not BugOff() Then
            For i = 0 To fg.Rows.Count - 1
                fg.Rows(i).UserData = Nothing
            Next
            fg.Rows.Count = fg.Rows.Fixed
        End If
        If Not BugOffGroup() Then
            For i = 0 To fgGroup.Rows.Count - 1
                fgGroup.Rows(i).UserData = Nothing
            Next
            fgGroup.Rows.Count = fgGroup.Rows.Fixed
        End If
        If ClearItemCheckouts Then
            For Each cc As cItemCheckout In ItemCheckOuts
                If _itemCheckout_CaseIDRef.ContainsKey(cc.ItemCheckoutID) Then
                    Dim caseid As Integer = _itemCheckout_CaseIDRef(cc.ItemCheckoutID)
                    RemoveGlobalRef(caseid, cc.ItemCheckoutID)
                End If
            Next
            ' The fields are used directly because the property reads in the loops above have
            ' already created them.
            _itemCheckouts.Clear()

            For Each cc As cItemCheckout In ItemCheckOutGroupMembers
                If _itemCheckout_CaseIDRef.ContainsKey(cc.ItemCheckoutID) Then
                    Dim caseid As Integer = _itemCheckout_CaseIDRef(cc.ItemCheckoutID)
                    RemoveGlobalRef(caseid, cc.ItemCheckoutID)
                End If
            Next
            _itemCheckoutGroupMembers.Clear()
            Groups.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Runs in two modes. With staged collections, it appends each staged checkout to its grid and
    ''' collection, and then empties the staging collections. With no arguments, it redraws both
    ''' grids from ItemCheckOuts and ItemCheckOutGroupMembers. The control is disabled while it
    ''' runs. When subcheckouts is iterated in the first mode it must not be Nothing. Priorities are
    ''' recounted and the sound timer restarted at the end.
    ''' </summary>
    Private Sub LoadFG(Optional ByVal checkouts As cItemCheckouts = Nothing, Optional ByVal subcheckouts As cItemCheckouts = Nothing)
        If BugOff() Then Return
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Dim iFgRow As Row = Nothing

        If checkouts IsNot Nothing Then
            Dim pc As IPTGBaseClassCollection = Nothing
            For Each ic In checkouts
                ' Only a new checkout in fg shows the button and re-arms the sounds; new group
                ' members on their own do neither.
                btnNewItems.Visible = True
                _tempEnableSounds = True
                ' The final priority counts come from RefreshPriorityStats below, which clears
                ' them and counts again from the collections.
                PriorityStats.AddPriority(ic.RequestPriority)
                iFgRow = fg.Rows.Add
                iFgRow.UserData = ic
                ' ParentCollection is saved and restored around Add, as in LoadNewRequests, so the
                ' checkout keeps its original parent.
                pc = ic.ParentCollection
                ItemCheckOuts.Add(ic)
                ic.ParentCollection = pc
                RefreshRow(iFgRow.Index)
            Next
            For Each ic In subcheckouts
                PriorityStats.AddPriority(ic.RequestPriority)
                iFgRow = fgGroup.Rows.Add
                iFgRow.UserData = ic
                pc = ic.ParentCollection
                ItemCheckOutGroupMembers.Add(ic)
                ic.ParentCollection = pc
                RefreshRow(iFgRow.Index, True)
            Next
            ' The staging collections are emptied after the move; the checkout objects live on in
            ' ItemCheckOuts and ItemCheckOutGroupMembers.
            ClearNewRequests()
            pc = Nothing
        Else
            For Each ic In ItemCheckOuts
                PriorityStats.AddPriority(ic.RequestPriority)
                iFgRow = fg.Rows.Add
                iFgRow.UserData = ic
                RefreshRow(iFgRow.Index)
            Next
            For Each ic In ItemCheckOutGroupMembers
                PriorityStats.AddPriority(ic.RequestPriority)
                iFgRow = fgGroup.Rows.Add
                iFgRow.UserData = ic
                RefreshRow(iFgRow.Index, True)
            Next
            ' In redraw mode the button is shown whether or not any rows were drawn.
            btnNewItems.Visible = True
        End If
        ' The group panel follows the last row added when it is an fg row, otherwise the current row.
        If iFgRow IsNot Nothing AndAlso iFgRow.Grid Is fg AndAlso IndexOutOfRange(iFgRow.Index) = False Then
            LoadGroupItems(iFgRow.Index)
        ElseIf IndexOutOfRange(fg.Row) = False Then
            LoadGroupItems(fg.Row)
        End If
        ' Recounts priorities from both collections, so rows removed since the last count are no
        ' longer included.
        RefreshPriorityStats()
        StartStopSoundTimer(PriorityStats.CurrentPriority)
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Clearing before counting prevents the same checkout from being counted twice across redraws.
    ''' </summary>
    Private Sub RefreshPriorityStats()
        PriorityStats.ClearPriorites()
        LoadPriorityStats()
    End Sub
    Private Sub LoadPriorityStats()
        For Each I In ItemCheckOuts
            PriorityStats.AddPriority(I.RequestPriority)
        Next
        For Each I In ItemCheckOutGroupMembers
            PriorityStats.AddPriority(I.RequestPriority)
        Next
    End Sub
    ''' <summary>
    ''' Fills one row of either grid from its checkout. Storage item columns come from the cached
    ''' case when the checkout is mapped, and from a fresh database load otherwise. A missing item
    ''' or a StorageItemID of 0 shows "No Item Specified". CheckedOut shows the item's current
    ''' checkout location, or "NO".
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer, Optional ByVal pfgGroup As Boolean = False)
        If pfgGroup Then
            If BugOffGroup() Then Return
            If IndexOutOfRangeGroup(index) Then Return
        Else
            If BugOff() Then Return
            If IndexOutOfRange(index) Then Return
        End If
        Dim ir As Row = Nothing

        If pfgGroup Then
            ir = fgGroup.Rows(index)
        Else
            ir = fg.Rows(index)
        End If
        Dim ic As cItemCheckout = TryCast(ir.UserData, cItemCheckout)
        Dim gitem As cStorageItem

        If ic IsNot Nothing Then
            With ic
                ir.Item(fgCol.RequestPriority) = .RequestPriority
                ir.Item(fgCol.RequestDate) = .RequestDate
                ir.Item(fgCol.RequestToPartyID) = .RequestorText
                ir.Item(fgCol.RequestToLocation) = .RequestToLocation
                ' fgCol.Comment is index 9, so the grid needs at least 10 columns to hold it.
                If ir.Grid.Cols.Count > 9 Then
                    ir.Item(fgCol.Comment) = .Comment
                End If
                If .StorageItemID > 0 Then
                    gitem = Nothing
                    If _itemCheckout_CaseIDRef.ContainsKey(ic.ItemCheckoutID) Then
                        Dim caseid As Integer = _itemCheckout_CaseIDRef(ic.ItemCheckoutID)
                        Dim cas As cCase = Nothing
                        cas = CType(_globalCases(caseid), cCase)
                        If cas IsNot Nothing Then
                            gitem = cas.StorageItems.Item(ic.StorageItemID)
                        End If
                    Else
                        gitem = New cStorageItem(Database, Globals)
                        gitem.Load(ic.StorageItemID)
                    End If
                    If gitem IsNot Nothing AndAlso gitem.StorageItemID > 0 Then
                        ir.Item(fgCol.StorageItemID) = gitem.StorageDescription
                        ir.Item(fgCol.Location) = gitem.CurrentLocation
                        If gitem.IsCheckedOut Then
                            ir.Item(fgCol.CheckedOut) = gitem.ItemCheckouts.CurrentLocation
                        Else
                            ir.Item(fgCol.CheckedOut) = "NO"
                        End If
                        ir.Item(fgCol.GroupType) = [Enum].GetName(GetType(enumGroupType), gitem.eGroupType)
                        ir.Item(fgCol.GroupName) = gitem.GroupName
                    Else
                        ir.Item(fgCol.StorageItemID) = "No Item Specified"
                        ir.Item(fgCol.Location) = "No Item Specified"
                        ir.Item(fgCol.GroupType) = String.Empty
                        ir.Item(fgCol.GroupName) = String.Empty
                    End If
                    gitem = Nothing
                Else
                    ir.Item(fgCol.StorageItemID) = "No Item Specified"
                    ir.Item(fgCol.Location) = "No Item Specified"
                    ir.Item(fgCol.GroupType) = String.Empty
                    ir.Item(fgCol.GroupName) = String.Empty
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Matches by object reference, not by ID; returns -1 when nothing matches, the checkout is
    ''' Nothing, or fg is disposing.
    ''' </summary>
    Private Function FindRow(ByVal pitemCheckout As cItemCheckout) As Integer
        Dim rowReturn As Integer = -1

        If Not BugOff() Then
            If pitemCheckout IsNot Nothing Then
                For Each r As Row In fg.Rows
                    If r.UserData Is pitemCheckout Then
                        rowReturn = r.Index
                        Exit For
                    End If
                Next
            End If
        End If
        Return rowReturn
    End Function
    ''' <summary>
    ''' One storage item can have several pending requests, so every matching fg row index is
    ''' returned. IDs of 0 or less give an empty list.
    ''' </summary>
    Private Function FindRows(ByVal storageitemid As Integer) As List(Of Integer)
        Dim rowReturn As New List(Of Integer)
        If BugOff() Then Return rowReturn

        If storageitemid > 0 Then
            Dim ic As cItemCheckout = Nothing

            For Each r As Row In fg.Rows
                ic = TryCast(r.UserData, cItemCheckout)
                If ic IsNot Nothing AndAlso ic.StorageItemID = storageitemid Then
                    rowReturn.Add(r.Index)
                End If
            Next
        End If
        Return rowReturn
    End Function
#End Region

#Region "Control Events"
    Private Sub ucRequestManagement_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Disposes whichever stats instance is current, including one recreated by the Sounds
        ' tool.
        PriorityStats.Dispose()
    End Sub
    ''' <summary>
    ''' Acknowledges new requests: sounds are muted without stopping tmrSound, and the next new
    ''' checkout in LoadFG turns them back on.
    ''' </summary>
    Private Sub btnNewItems_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNewItems.Click
        _tempEnableSounds = False
        btnNewItems.Visible = False
    End Sub
    ''' <summary>
    ''' Report tools print the query whose ID is the third underscore-separated part of the key, so
    ''' such keys need at least three parts, the third numeric. Fulfil and Delete change rows and
    ''' then re-poll, so the grids are refilled from the database.
    ''' </summary>
    Private Sub utmRequest_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmRequest.ToolClick
        Select Case e.Tool.SharedProps.Category.ToLower
            Case "report"
                'Due to a historical mishap "Print" has a toolkey
                'with the text "Report_" and the appropriate QueryId appended
                Dim parts() As String = e.Tool.Key.Split("_"c)
                Printing.ClearPrintVariables()
                PrintReport(CInt(parts(2)))
                Globals.PreserveUserEnteredValues = False
            Case Else
                Select Case e.Tool.Key
                    Case "Refresh"
                        QueryForNewRequestsAndDeletedRequests()
                    Case "Fulfill"
                        Me.Cursor = Cursors.WaitCursor
                        FulfillRows()
                        System.Threading.Thread.Sleep(250)
                        QueryForNewRequestsAndDeletedRequests()
                        Me.Cursor = Cursors.Default
                    Case "Delete"
                        Me.Cursor = Cursors.WaitCursor
                        DeleteRows()
                        System.Threading.Thread.Sleep(250)
                        QueryForNewRequestsAndDeletedRequests()
                        Me.Cursor = Cursors.Default
                End Select
        End Select

        ' A grid with at most one row is treated as empty, whatever its fixed row count: sounds
        ' are muted, the button is hidden and the timer is stopped.
        If fg.Rows.Count <= 1 Then
            _tempEnableSounds = False
            btnNewItems.Visible = False
            StartStopSoundTimer(Nothing)
            Return
        End If
        StartStopSoundTimer(PriorityStats.CurrentPriority)
    End Sub
    ''' <summary>
    ''' Sounds writes each dialog control's new lookup key, saves the lookups, rebuilds the priority
    ''' stats and redraws. Frequency saves the new value in seconds and sets the timer in
    ''' milliseconds; for example, 45 gives 45000. Filter opens the filter dialog.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "Sounds"
                Using frm As New frmRequestSounds
                    If frm.ShowDialog() = DialogResult.OK Then
                        Dim ucr As ucRequestSound = Nothing
                        For Each crCtr As Control In frm.pnlcontrols.Controls
                            ucr = TryCast(crCtr, ucRequestSound)
                            If ucr IsNot Nothing Then
                                Globals.Lookups.Item(ucr.Lookup.LookupID).LookupKey = ucr.NewLookupKey
                            End If
                        Next
                        Globals.Lookups.Save()
                        ' The old stats are disposed and a fresh instance is built from Globals
                        ' after the lookups have been saved.
                        PriorityStats.Dispose()
                        _priorityStats = New cPriorityStats(Globals)
                        ' False keeps the collections and case references, so LoadFG() redraws
                        ' without querying the database.
                        ClearFG(False)
                        LoadFG()
                    End If
                End Using
            Case "Frequency"
                Dim clke As cLookup = Globals.Lookups.GetByDescription("PollFrequency", "RequestManagement")
                Using frm As New frmRequestSettings(clke)
                    If frm.ShowDialog() = DialogResult.OK Then
                        clke.Code = frm.NewFrequency.ToString
                        clke.Save()
                        tmrPoll.Interval = frm.NewFrequency * 1000
                        ClearFG(False)
                        LoadFG()
                    End If
                End Using
                clke = Nothing
            Case "Filter"
                ShowFilters()
        End Select

        If fg.Rows.Count <= 1 Then
            _tempEnableSounds = False
            btnNewItems.Visible = False
            StartStopSoundTimer(Nothing)
            Return
        End If
        StartStopSoundTimer(PriorityStats.CurrentPriority)
    End Sub
    ''' <summary>
    ''' A new filter clears everything, case references included, and polls with an empty exclusion
    ''' list, so every unprocessed request is checked again against the new filter.
    ''' </summary>
    Private Sub ShowFilters()
        Using frm As New frmRequestFilter(_filter)
            If frm.ShowDialog() = DialogResult.OK Then
                _filter = frm.Filter
                ClearFG()
                QueryForNewRequestsAndDeletedRequests()
                UpdateFilterLabel()
            End If
        End Using
    End Sub
    ''' <summary>
    ''' The filter text is looked up as a description under "RequestFilter", and the label shows
    ''' that lookup's Code; an unmatched filter shows "Unknown".
    ''' </summary>
    Private Sub UpdateFilterLabel()
        If _filter.Length > 0 Then
            Dim cl As cLookup = Globals.Lookups.GetByDescription(_filter, "RequestFilter")
            If cl IsNot Nothing Then
                lblFilter.Text = String.Format("Filter: {0}", cl.Code)
            Else
                lblFilter.Text = String.Format("Filter: {0}", "Unknown")
            End If
        Else
            lblFilter.Text = String.Format("Filter: {0}", "None")
        End If
    End Sub
#End Region
#Region "Handle padiing events"
    ''' <summary>
    ''' Splits the poll interval into hours, minutes and seconds, leaving out zero parts. Example:
    ''' 3725000 ms gives 3725 s, then 5 s remaining and 62 total minutes, which is 2 minutes and 1
    ''' hour: "Interval set at 1 hours, 2 minutes, 5 seconds".
    ''' </summary>
    Private Function IntervalText() As String
        Dim totalsecs As Integer = CIntFromObj(tmrPoll.Interval / 1000)
        Dim secs As Integer = 0
        Dim mins As Integer = 0
        Dim hours As Integer = 0

        ' Only the remainder of DivRem is kept, in secs; the quotient is recomputed on the next
        ' line with Math.Floor.
        Math.DivRem(totalsecs, 60, secs)
        Dim totalmins As Integer = CIntFromObj(Math.Floor(totalsecs / 60))
        Math.DivRem(totalmins, 60, mins)
        hours = CIntFromObj(Math.Floor(totalmins / 60))

        Dim secssegment As String = $"{IIf(mins > 0 OrElse hours > 0, ", ", "")}{IIf(secs > 0, secs.ToString + " seconds", "")}"
        Dim minssegment As String = $"{IIf(hours > 0, ", ", "")}{IIf(mins > 0, mins.ToString + " minutes", "")}"
        Dim hourssegment As String = $"{IIf(hours > 0, hours.ToString + " hours", "")}"

        Return $"Interval set at {hourssegment}{minssegment}{secssegment}"
    End Function
    Private Sub SetIntervalText()
        lblInterval.Text = IntervalText()
    End Sub
    ''' <summary>
    ''' The time comes from DataLayer.DataBase.GetCurrentDateTime, not from the local clock.
    ''' </summary>
    Private Sub SetLastChecked()
        Dim tme As DateTime = DataLayer.DataBase.GetCurrentDateTime()
        lblLastChecked.Text = $"Last Checked {tme.ToShortDateString}   {tme.ToShortTimeString}"
        SetIntervalText()
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then deletes each selected checkout. A checkout tracked in
    ''' ItemCheckOuts also gives up its group members, its Groups entry and its case reference. For
    ''' each member storage item, it deletes the matching fgGroup checkouts and all of the current
    ''' user's unprocessed requests on that item. The rows are not removed one by one; the closing
    ''' ClearFG and LoadFG redraw.
    ''' </summary>
    Private Sub DeleteRows()
        Dim selectedcount As Integer = 0
        ' Every selected row is counted here, fixed rows included.
        For Each R As Row In fg.Rows
            If R.Selected Then
                selectedcount += 1
            End If
        Next
        If selectedcount = 0 Then
            MessageBox.Show("Please select a row to delete.", "No Row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure you wish to delete {0}?", IIf(selectedcount > 1, String.Format("these {0} requests", selectedcount), "this request")),
                                                     "Confirm Delete",
                                                     MessageBoxButtons.YesNo,
                                                     MessageBoxIcon.Question)
        ' The dialog offers only Yes and No, so anything other than No goes ahead.
        If result = DialogResult.No Then Return

        Dim iRow As Row = Nothing
        Dim ic As cItemCheckout = Nothing
        Dim itemstodelete As List(Of Integer)

        itemstodelete = New List(Of Integer)

        'Start from bottom up so we aren't trying to 
        'delete the selected row.
        For i As Integer = fg.Rows.Count - 1 To fg.Rows.Fixed Step -1
            iRow = fg.Rows(i)
            If iRow.Selected Then
                ic = TryCast(iRow.UserData, cItemCheckout)
                If ic IsNot Nothing Then
                    If ItemCheckOuts.Contains(ic) Then
                        'rem this is a group row that is deleted.
                        If Groups.ContainsKey(ic.ItemCheckoutID) Then
                            For Each mbr In Groups(ic.ItemCheckoutID)
                                If Not itemstodelete.Contains(mbr) Then
                                    itemstodelete.Add(mbr)
                                End If
                            Next
                            Groups.Remove(ic.ItemCheckoutID)
                        End If
                        ReleaseCaseRef(ic)
                        ItemCheckOuts.Remove(ic)
                    End If
                    ' The checkout is deleted whether or not it was found in ItemCheckOuts.
                    ic.Delete(True)
                End If
            End If
        Next
        Dim ic2 As cItemCheckout = Nothing
        For i = 0 To itemstodelete.Count - 1
            For j As Integer = fgGroup.Rows.Count - 1 To 0 Step -1
                ic2 = TryCast(fgGroup.Rows(j).UserData, cItemCheckout)
                If ic2 IsNot Nothing Then
                    If ic2.StorageItemID = itemstodelete(i) Then
                        ReleaseCaseRef(ic2)
                        ItemCheckOutGroupMembers.Remove(ic2)
                        ic2.Delete(True)
                        fgGroup.Rows(j).UserData = Nothing
                        fgGroup.Rows.Remove(j)
                    End If
                End If
            Next
            Dim si As New cStorageItem(Database, Globals)
            si.Load(itemstodelete(i))
            ' Runs backward by index, so any shrinking of the collection by Delete(False) does not
            ' shift entries not yet visited; Save then writes the changes.
            For j As Integer = si.ItemCheckouts.Count - 1 To 0 Step -1
                If si.ItemCheckouts.ElementAt(j).RequestNotProcessed Then
                    ' Only requests made by the current user are deleted; other parties' pending
                    ' requests on the member item remain.
                    If si.ItemCheckouts.ElementAt(j).RequestMadeByPartyID = CurrentUser.PartyID Then
                        si.ItemCheckouts.ElementAt(j).Delete(False)
                    End If
                End If
            Next
            si.ItemCheckouts.Save()
        Next

        iRow = Nothing
        ic = Nothing

        ' ClearFG() empties the collections, so LoadFG() draws no rows; the poll the caller runs
        ' next reloads the remaining unprocessed requests from the database.
        ClearFG()
        LoadFG()
    End Sub

    ''' <summary>
    ''' Fulfils every selected fg checkout, and the fgGroup checkouts of any selected group's
    ''' members, with one shared timestamp. It removes their rows and then clears and redraws,
    ''' leaving the caller's following poll to reload the rest.
    ''' </summary>
    Private Sub FulfillRows()
        Dim selectedcount As Integer = 0
        For Each R As Row In fg.Rows
            If R.Selected Then
                selectedcount += 1
            End If
        Next
        If selectedcount = 0 Then
            MessageBox.Show("Please select a row to fulfill.", "No Row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim iRow As Row = Nothing
        Dim ic As cItemCheckout = Nothing
        Dim rowstodelete As New List(Of Integer)
        Dim itemstoremove As New List(Of Integer)

        ' One timestamp from CourtGlobal.Database.GetCurrentDateTime is shared by group rows and
        ' member rows, so they all record the same fulfil time.
        Dim dt As DateTime = CourtGlobal.Database.GetCurrentDateTime
        'Start from bottom up so we aren't trying to 
        'delete the selected row.
        For i As Integer = fg.Rows.Count - 1 To fg.Rows.Fixed Step -1
            iRow = fg.Rows(i)
            If iRow.Selected Then
                ic = TryCast(iRow.UserData, cItemCheckout)
                If ic IsNot Nothing Then
                    ic.FulfillRequest(dt)
                    If Groups.ContainsKey(ic.ItemCheckoutID) Then
                        'rem this is a group row that is fulfilled.
                        For Each mbr In Groups(ic.ItemCheckoutID)
                            If Not itemstoremove.Contains(mbr) Then
                                itemstoremove.Add(mbr)
                            End If
                        Next
                        Groups.Remove(ic.ItemCheckoutID)
                    End If
                End If
                ' Selected rows are queued for removal even when they carry no checkout. Indexes
                ' are gathered bottom-up, so removing in that order keeps the rest valid. Example:
                ' selected rows 2 and 5 give the list {5, 2}, and removing 5 first leaves row 2 in
                ' place.
                rowstodelete.Add(i)
            End If
        Next
        iRow = Nothing
        ic = Nothing
        For Each R In rowstodelete
            fg.Rows.Remove(R)
        Next
        Dim ic2 As cItemCheckout = Nothing
        For i = 0 To itemstoremove.Count - 1
            ' The loop reaches index 0 and the fixed rows, but TryCast gives Nothing there, so
            ' they are passed over.
            For j As Integer = fgGroup.Rows.Count - 1 To 0 Step -1
                ic2 = TryCast(fgGroup.Rows(j).UserData, cItemCheckout)
                If ic2 IsNot Nothing Then
                    If ic2.StorageItemID = itemstoremove(i) Then
                        ic2.FulfillRequest(dt)
                        fgGroup.Rows(j).UserData = Nothing
                        fgGroup.Rows.Remove(j)
                    End If
                End If
            Next
        Next

        ' As in DeleteRows, the collections are emptied here and the caller's following poll
        ' rebuilds the grids.
        ClearFG()
        LoadFG()
    End Sub
#End Region

#Region "Run Report"
    ''' <summary>
    ''' Passes the report freshly loaded copies of the current row's checkout and storage item, so
    ''' disposing them afterwards leaves the cached case objects alone. With no data row current,
    ''' pcItems stays empty and the report runs without items unless the check below stops it.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Integer)
        Dim pcItems As New List(Of SharedRemoting.FENRIZABaseClassItem)
        Dim ic As cItemCheckout = Nothing
        Dim ic2 As cItemCheckout = Nothing
        Dim si As cStorageItem = Nothing
        Dim si2 As cStorageItem = Nothing
        ' A current row above the data rows means nothing is selected, and pcItems stays empty.
        If fg.Row < fg.Rows.Fixed Then

        Else
            ic = TryCast(fg.Rows(fg.Row).UserData, cItemCheckout)
            'Load the main item into ic2
            If ic IsNot Nothing Then
                ic2 = New cItemCheckout(Database, Globals)
                ic2.Load(ic.ID)
                pcItems.Add(ic2)
                If _itemCheckout_CaseIDRef.ContainsKey(ic.ItemCheckoutID) Then
                    Dim caseid As Integer = _itemCheckout_CaseIDRef(ic.ItemCheckoutID)
                    Dim cas As cCase = Nothing
                    cas = CType(_globalCases(caseid), cCase)
                    If cas IsNot Nothing Then
                        si = cas.StorageItems.Item(ic.StorageItemID)
                        ' si2 is loaded separately from the case's object even when the case is
                        ' cached, so the disposal below affects only this copy.
                        si2 = New cStorageItem(Database, Globals)
                        si2.Load(ic.StorageItemID)
                    End If
                Else
                    si2 = New cStorageItem(Database, Globals)
                    si2.Load(ic.StorageItemID)
                End If
                If si2 IsNot Nothing Then
                    pcItems.Add(si2)
                End If
            End If
        End If
        Dim rq As New cQuery(Database, Globals)
        rq.Load(piQueryID)

        'Make sure a row is selected in the case of the
        'report only requiring a storage Item.
        If rq.QueryFields.ContainsQueryFieldOfFieldObjectType(GetType(cStorageItemType)) Then
            ' The message appears only when the query has fields of both the storage item type and
            ' the item checkout type and no checkout copy was built.
            If si2 Is Nothing Then
                If rq.QueryFields.ContainsQueryFieldOfFieldObjectType(GetType(cItemCheckout)) Then
                    If ic2 Is Nothing Then
                        MessageBox.Show("Please select a row before printing.", "No row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return
                    End If
                End If
            End If
        End If

        Printing.Print(rq, pcItems.ToArray, Nothing, Nothing, Nothing, "", 1, True, False, False, Nothing)

        ' clean up
        pcItems.Clear()
        pcItems = Nothing
        ' Disposes only the objects created in this method; objects owned by cached cases are not
        ' disposed here.
        If rq IsNot Nothing Then rq.Dispose()
        If si2 IsNot Nothing Then si2.Dispose()
        If ic2 IsNot Nothing Then ic2.Dispose()
        si2 = Nothing
        ic2 = Nothing
        rq = Nothing
        si = Nothing
        ic = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Runs after the constructor's first poll; fills the request toolbar for "RequestManagement"
    ''' and shows the current filter on the label.
    ''' </summary>
    Private Sub ucRequestManagement_Load(sender As Object, e As EventArgs) Handles Me.Load
        PopulateFormsOnToolbar(utmRequest, "RequestManagement", 0)
        UpdateFilterLabel()
    End Sub
End Class
