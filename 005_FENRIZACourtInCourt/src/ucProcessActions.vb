' Lists the process actions of the selected cases in a grid, one row per action, with each row's
' UserData holding its cCaseProcessAction. A row is repainted whenever its action raises
' PropertyChanged. Setting Cases saves and empties the previous list, then reloads the grid.
' Selecting a row sets CurrentAction, which saves the previously current action and hands the new
' one to a detail control that is built on first use. Adding, editing and printing go out through
' events raised to the host, and after an add, edit or delete the UpdateTab callback passed to the
' constructor is invoked.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.Court.CourtControls
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel

Public Class ucProcessActions
    ''' <summary>
    ''' Column indexes written by RefreshRow; each value must match the column order of PAGrid, with
    ''' column 0 holding the action's CaseProcessActionID.
    ''' </summary>
    Private Enum eCol
        CaseProcessActionID = 0
        CaseNumber = 1
        WarrantNumber = 2
        Type = 3
        Reason = 4
        Ordered = 5
        Issued = 6
        StatusDate = 7
        Status = 8
    End Enum
    ''' <summary>
    ''' Callback supplied by the host through the constructor, invoked after an add, edit or delete
    ''' so the host can refresh.
    ''' </summary>
    Private _updateTab As Action
    Public Sub New(UpdateTab As Action)
        ' This call is required by the designer.
        InitializeComponent()
        _updateTab = UpdateTab
        ' Add any initialization after the InitializeComponent() call.
        CourtGlobals.SetGridColorsICP(PAGrid)
    End Sub
#Region "Events"
    Public Event ShowProcessAction(ByVal currentCase As cCase, ByVal processActionID As Integer, ByVal processActionTypeID As Integer)
    ''' <summary>
    ''' Relays the detail control's ShowCaseSearch; results is ByRef so the host's handler can hand
    ''' back the list the detail control receives.
    ''' </summary>
    Public Event ShowSearchCase(ByVal partyID As Integer, ByRef results As List(Of Integer))
    Public Event PrintCPA_Type(ByVal processAction As cCaseProcessAction, ByVal pshowDialog As Boolean)
    Public Event PrintInCourtFormWithItems(ByVal query As cQuery, ByVal items As List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem), ByVal pCase As cCase, ByVal pEvent As cEvent, ByVal pDestinationObject As FENRIZA.SharedRemoting.FENRIZABaseClassItem)
#End Region 'Events

#Region "Properties"
    Public Property CasesControl As ucCaseInfo
    Private _cases As List(Of cCase)
    ''' <summary>
    ''' The setter saves every case in the old list and clears that list in place before switching,
    ''' so any caller still holding the old list sees it empty; the grid is then reloaded from the
    ''' new list.
    ''' </summary>
    Public Property Cases() As List(Of cCase)
        Get
            Return _cases
        End Get
        Set(ByVal value As List(Of cCase))
            If _cases IsNot Nothing Then
                For Each pCase In _cases
                    pCase.Save()
                Next
                _cases.Clear()
            End If
            _cases = value
            SetupDisplay()
        End Set
    End Property
    Private _currentCPA As cCaseProcessAction = Nothing
    ''' <summary>
    ''' The setter saves the previously current action before replacing it, so moving the selection
    ''' persists edits; LoadGrid and ClearGrid set it to Nothing to get that save before rows go
    ''' away, and the detail control then receives Nothing.
    ''' </summary>
    Public Property CurrentAction() As cCaseProcessAction
        Get
            Return _currentCPA
        End Get
        Set(ByVal value As cCaseProcessAction)
            If _currentCPA IsNot Nothing Then
                SaveAction(_currentCPA)
            End If
            _currentCPA = value

            CreateBindings(_currentCPA)

            Details.ProcessAction = _currentCPA
        End Set
    End Property
    Private _detail As ucProcessAction_Touch = Nothing
    ''' <summary>
    ''' Built on first access and added to pnlDetail once, so ShowCaseSearch is wired only once; the
    ''' scrollable area is the control's size plus 20 pixels each way, e.g. a 600x400 control gives
    ''' 620x420.
    ''' </summary>
    Private ReadOnly Property Details() As ucProcessAction_Touch
        Get
            If _detail Is Nothing Then
                _detail = New ucProcessAction_Touch()
                _detail.Dock = DockStyle.None
                _detail.Location = New Point(0, 0)
                AddHandler _detail.ShowCaseSearch, AddressOf HandleShowSearchCase
                pnlDetail.Controls.Add(_detail)
                pnlDetail.AutoScroll = True
                pnlDetail.AutoScrollMinSize = New Size(_detail.Width + 20, _detail.Height + 20)
            End If
            Return _detail
        End Get
    End Property
#End Region 'Properties

#Region "Methods"
#Region "HandleEventsFirst"
    Private Sub HandleShowSearchCase(ByVal partyID As Integer, ByRef results As List(Of Integer))
        RaiseEvent ShowSearchCase(partyID, results)
    End Sub
    ''' <summary>
    ''' Reassigning Cases triggers saves of the old cases and a full grid reload; nothing happens
    ''' when CasesControl was never set.
    ''' </summary>
    Public Sub HandleCaseSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sw As New Stopwatch
        sw.Start()
        If CasesControl IsNot Nothing Then
            Me.Cases = CasesControl.SelectedCases
        End If
        sw = Nothing
    End Sub
#End Region 'HandleEventsFirst

    Private Sub SaveAction(ByVal pa As cCaseProcessAction)
        pa.Save()
    End Sub
    Private Sub SetupDisplay()
        LoadGrid()
    End Sub
#Region "Grid"
    Private Sub LoadGrid()
        ' Bugoff is true while the grid is being disposed or already disposed; touching it then
        ' would fail, so loading is skipped.
        If Me.Bugoff() Then
            Return
        End If
        PAGrid.SuspendLayout()
        Me.CurrentAction = Nothing
        ClearGrid()

        Dim r As Row = Nothing
        ' Rows follow case order, then each case's action order; each row's UserData is the action
        ' object itself, which FindRow and the selection handler rely on.
        For Each pCase In Me.Cases
            For Each pa In pCase.CaseProcessActions
                AddHandler pa.PropertyChanged, AddressOf HandlePropertyChanged
                r = PAGrid.Rows.Add
                r.UserData = pa
                RefreshRow(r)
            Next
        Next

        ' Put the cursor on the first data row (index Rows.Fixed) when any exist, otherwise -1 for
        ' no row.
        If PAGrid.Rows.Count > PAGrid.Rows.Fixed Then
            PAGrid.Row = PAGrid.Rows.Fixed
        Else
            PAGrid.Row = -1
        End If
        PAGrid.ResumeLayout()
        PAGrid.Update()
    End Sub
    ''' <summary>
    ''' Repaints the row whose action has the same ID as the sender, matching by ID rather than by
    ''' reference as FindRow does, and stops at the first match; any property change repaints the
    ''' whole row.
    ''' </summary>
    Private Sub HandlePropertyChanged(ByVal sender As Object, ByVal e As ComponentModel.PropertyChangedEventArgs)
        If Bugoff() Then
            Return
        End If
        Dim rr As Row
        If TypeOf (sender) Is cCaseProcessAction Then
            For Each row In PAGrid.Rows
                rr = TryCast(row, Row)
                If rr IsNot Nothing Then
                    If TypeOf (rr.UserData) Is cCaseProcessAction Then
                        If (TryCast(rr.UserData, cCaseProcessAction).ID = TryCast(sender, cCaseProcessAction).ID) Then
                            RefreshRow(rr.Index)
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    Private Function Bugoff() As Boolean
        Return PAGrid.Disposing OrElse PAGrid.IsDisposed
    End Function
    ''' <summary>
    ''' True for fixed header rows and for indexes past the end; e.g. with one fixed row and 5 rows
    ''' in total, only indexes 1 to 4 are valid.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return (index < PAGrid.Rows.Fixed) OrElse (index >= PAGrid.Rows.Count)
    End Function
    Private Sub RefreshRow(ByVal index As Integer)
        If Me.Bugoff() OrElse Me.IndexOutOfRange(index) Then
            Return
        End If
        RefreshRow(PAGrid.Rows(index))
    End Sub
    ''' <summary>
    ''' Copies the action's fields into the columns named by eCol, then invalidates the row from
    ''' column 0 to the last column so it repaints; updateGrid forces that repaint at once, as used
    ''' when a row is appended.
    ''' </summary>
    Private Sub RefreshRow(ByVal row As Row, Optional ByVal updateGrid As Boolean = False)
        Dim pa As cCaseProcessAction = Nothing
        If row IsNot Nothing Then
            pa = TryCast(row.UserData, cCaseProcessAction)
            If pa IsNot Nothing Then
                row(eCol.CaseProcessActionID) = pa.CaseProcessActionID
                ' The case number comes from the owning case, not from the action.
                row(eCol.CaseNumber) = pa.ParentCase.CaseNumber
                row(eCol.WarrantNumber) = pa.WarrantNumber
                row(eCol.Type) = pa.ProcessActionTypeDescription
                row(eCol.Reason) = pa.ProcessActionReasonCode
                row(eCol.Ordered) = pa.OrderDate
                row(eCol.Issued) = pa.IssueDate
                ' The status date column shows ExecuteDate.
                row(eCol.StatusDate) = pa.ExecuteDate
                row(eCol.Status) = pa.ExecuteStatusCode
            End If
        End If

        pa = Nothing
        PAGrid.Invalidate(row.Index, 0, row.Index, PAGrid.Cols.Count - 1)
        If updateGrid Then
            PAGrid.Update()
        End If
    End Sub
    ''' <summary>
    ''' Overload keyed by the action object: locates its row by reference and repaints it, doing
    ''' nothing if the action is not in the grid.
    ''' </summary>
    Private Sub RefreshRow(ByVal cpa As cCaseProcessAction)
        If Bugoff() Then
            Return
        End If
        If cpa Is Nothing Then
            Return
        End If
        Dim row As Row = FindRow(cpa)
        If row IsNot Nothing Then
            RefreshRow(row)
        End If
    End Sub
    ''' <summary>
    ''' Linear search comparing UserData by reference with Is, returning the first match or Nothing.
    ''' </summary>
    Private Function FindRow(ByVal cpa As cCaseProcessAction) As Row
        Dim result As Row = Nothing
        For Each r In PAGrid.Rows
            Dim trow As Row = TryCast(r, Row)
            If trow IsNot Nothing Then
                If trow.UserData Is cpa Then
                    result = trow
                    Exit For
                End If
            End If
        Next
        Return result
    End Function
    Private Sub ClearCharges()
        ClearGrid()
    End Sub
    ''' <summary>
    ''' Clears CurrentAction first so the selected action is saved, then detaches the
    ''' PropertyChanged handler from each row's action so removed actions no longer repaint this
    ''' grid, and finally truncates the grid back to its fixed header rows.
    ''' </summary>
    Private Sub ClearGrid()
        If Bugoff() Then
            Return
        End If
        Me.CurrentAction = Nothing
        For Each row In PAGrid.Rows
            Dim rr As Row = TryCast(row, Row)
            If rr IsNot Nothing Then
                If TypeOf (rr.UserData) Is cCaseProcessAction Then
                    RemoveHandler TryCast(rr.UserData, cCaseProcessAction).PropertyChanged, AddressOf HandlePropertyChanged
                End If
                rr.UserData = Nothing
            End If
        Next

        PAGrid.Rows.Count = PAGrid.Rows.Fixed
        PAGrid.Row = -1
    End Sub
    ''' <summary>
    ''' Appends rows for actions of the current cases that no row references yet, comparing by
    ''' reference; existing rows keep their place, so new actions land at the bottom. The cost grows
    ''' with actions times rows.
    ''' </summary>
    Private Sub EnsureAllActionsInGrid()
        If Bugoff() Then
            Return
        End If
        Dim found As Boolean = False
        For Each pCase In Me.Cases
            For Each pa In pCase.CaseProcessActions
                found = False
                For Each r In PAGrid.Rows
                    Dim arow As Row = TryCast(r, Row)
                    If arow IsNot Nothing Then
                        If TryCast(arow.UserData, cCaseProcessAction) Is pa Then
                            found = True
                            Exit For
                        End If
                    End If
                Next
                If Not found Then
                    AddHandler pa.PropertyChanged, AddressOf HandlePropertyChanged
                    Dim row As Row = PAGrid.Rows.Add
                    row.UserData = pa
                    RefreshRow(row, True)
                End If
            Next
        Next
    End Sub
#End Region

#Region " Process Action Types "
    ''' <summary>
    ''' Set by GetProcessActionType to the court type's default entry when one exists; btnAdd_Click
    ''' reads it right after that call to decide whether to build the action here from its defaults.
    ''' </summary>
    Private Property CTPATtoUse() As cCourtTypeProcessActionType = Nothing
    ''' <summary>
    ''' Returns the ProcessActionTypeID of the first entry for this court type marked
    ''' CourtTypeDefault. Without one, the user picks from a popup listing that court type's action
    ''' types, or all action types if the court type has none; a cancelled dialog or an empty
    ''' selection returns 0, and CTPATtoUse stays Nothing on this path.
    ''' </summary>
    Private Function GetProcessActionType(ByVal courtTypeID As Integer) As Integer
        Dim result As Integer = 0
        CTPATtoUse = Nothing
        For Each pt In CourtGlobals.Globals.CourtTypeProcessActionTypes
            If pt.CourtTypeID = courtTypeID Then
                If pt.CourtTypeDefault Then
                    CTPATtoUse = pt
                    result = pt.ProcessActionTypeID
                    Exit For
                End If
            End If
        Next

        ' A default entry whose ProcessActionTypeID is 0 is treated like no default: CTPATtoUse is
        ' cleared and the user is asked to pick.
        If result = 0 Then
            CTPATtoUse = Nothing
            'make a choice
            Using lkups As New cLookups(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                Dim lk As cLookup = Nothing
                For Each pt In CourtGlobals.Globals.CourtTypeProcessActionTypes
                    If pt.CourtTypeID = courtTypeID Then
                        lk = New cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                        lk.LookupID = pt.ProcessActionTypeID
                        lk.Code = pt.ProcessActionType.ProcessActionTypeCode
                        lk.Description = pt.ProcessActionType.ProcessActionTypeDescription
                        lk.Active = True
                        lk.ICPEnabled = True
                        lkups.Add(lk)
                    End If
                Next
                If lkups.Count = 0 Then
                    For Each pt In CourtGlobals.Globals.ProcessActionTypes
                        lk = New cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                        lk.LookupID = pt.ProcessActionTypeID
                        lk.Code = pt.ProcessActionTypeCode
                        lk.Description = pt.ProcessActionTypeDescription
                        lk.Active = True
                        lk.ICPEnabled = True
                        lkups.Add(lk)
                    Next
                End If

                lk = Nothing
                ' Only the first selected item is used.
                Using frm As New frmPopLookups("Select Process Action Type", lkups, False, False)
                    If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        If frm.SelectedItems.Count > 0 Then
                            result = frm.SelectedItems(0).LookupID
                        End If
                    End If
                End Using
            End Using
        End If
        Return result
    End Function
    ''' <summary>
    ''' Builds the Print popup list: each report query whose ProgramControl is caseprocessactions
    ''' (compared trimmed and lower-case), without duplicate IDs, plus one entry for the query keyed
    ''' by the current action's type code. That entry's Code carries the ~~TYPE~~_ prefix so
    ''' btnPrint_Click routes it to PrintCPA_Type instead of PrintReport. The list is empty when no
    ''' action is current.
    ''' </summary>
    Private Function GetReports() As cLookups
        Dim lkups As New cLookups(CourtGlobals.Globals.Database, CourtGlobals.Globals)
        Dim lk As cLookup
        If Me.CurrentAction IsNot Nothing Then
            lk = Nothing
            Dim l = (From x As cQuery In CourtGlobals.Globals.Queries Where x.QueryType.Trim.ToLower = "report" And x.ProgramControl.Trim.ToLower = "caseprocessactions").ToList
            For Each q In l
                Dim key = q.QueryKey
                ' Queries keyed by any action type code are left out of the general list because
                ' the current action's own type query is added separately below with the ~~TYPE~~
                ' marker.
                Dim codes = (From x In CourtGlobals.Globals.ProcessActionTypes Select x.ProcessActionTypeCode).ToList
                If (From x In lkups Where x.ID = q.ID).FirstOrDefault Is Nothing Then
                    If Not codes.Contains(key) Then
                        lk = New cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                        lk.SuppressDirty = True
                        lk.Active = True
                        lk.ICPEnabled = True
                        lk.ID = q.ID
                        ' Code holds the query ID as text, e.g. query 42 gets Code 42, so it can
                        ' never start with the ~~TYPE~~ marker.
                        lk.Code = q.ID.ToString
                        lk.Description = q.Description
                        lkups.Add(lk)
                    End If
                End If
            Next

            Dim actionTypeQuery = CourtGlobals.Globals.Queries.GetQueryByKey(Me.CurrentAction.ProcessActionType.ProcessActionTypeCode)
            If actionTypeQuery IsNot Nothing Then
                lk = New cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                lk.SuppressDirty = True
                lk.Active = True
                lk.ICPEnabled = True
                lk.ID = actionTypeQuery.ID
                lk.Code = "~~TYPE~~_" & actionTypeQuery.ID.ToString
                lk.Description = actionTypeQuery.Description
                lkups.Add(lk)
            End If

            l.Clear()
            l = Nothing
            actionTypeQuery = Nothing
        End If

        Return lkups
    End Function
    ''' <summary>
    ''' An r1 of -1 means no row, so CurrentAction is cleared (saving the previous one); fixed
    ''' header rows are ignored, and a row without an action in UserData leaves CurrentAction
    ''' unchanged.
    ''' </summary>
    Private Sub PAGrid_AfterSelChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles PAGrid.AfterSelChange
        If Me.Bugoff() Then
            Return
        End If
        If e.NewRange.r1 = -1 Then
            Me.CurrentAction = Nothing
            ClearControl()
        Else
            If Me.IndexOutOfRange(e.NewRange.r1) Then
                Return
            End If
            Dim row As Row = PAGrid.Rows(e.NewRange.r1)
            Dim pa As cCaseProcessAction = TryCast(row.UserData, cCaseProcessAction)
            If pa IsNot Nothing Then
                Me.CurrentAction = pa
            End If
            pa = Nothing
            row = Nothing
        End If
    End Sub
    Private Sub PAGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PAGrid.DoubleClick
        If Me.Bugoff() Then
            Return
        End If
        If Me.CurrentAction IsNot Nothing Then
            EditAction()
        End If
    End Sub
#End Region 'Process Action Types

#Region "Bindings"
    Private Sub ClearBindings()
    End Sub
    Private Sub CreateBindings(ByVal cpa As cCaseProcessAction)
        ClearBindings()
        If cpa Is Nothing Then
            Return
        End If
        Dim b As Binding = Nothing

        b = Nothing
    End Sub
#End Region 'Bindings

#Region "GridButtons"
    Private Sub ClearControl()

    End Sub
    ''' <summary>
    ''' Selected reports are handled in selection order: the ~~TYPE~~ entry raises PrintCPA_Type
    ''' with the dialog flag True, and the others go through PrintReport by query ID.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If Me.CurrentAction Is Nothing Then
            MessageBox.Show("Please select a process action first!", "No Process Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim lkups = GetReports()
            Using frm As New frmPopLookups("Reports", lkups, True, False)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    For Each r In frm.SelectedItems
                        If r.Code.StartsWith("~~TYPE~~") Then
                            RaiseEvent PrintCPA_Type(Me.CurrentAction, True)
                        Else
                            PrintReport(r.ID)
                        End If
                    Next
                End If
            End Using
            lkups.Dispose()
            lkups = Nothing
            btnPrint.Selected = False
        End If
    End Sub
    ''' <summary>
    ''' Gathers the context for one report: the current action as a base item, its parent case, the
    ''' case event linked to this action and that event's parent event, and an auto docket found for
    ''' the action and the report's query key. It then raises PrintInCourtFormWithItems with them,
    ''' and any of these may be Nothing; CurrentAction must be set.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Integer)
        Dim rept As cQuery = CourtGlobals.Globals.Queries.Item(piQueryID)

        Dim pCP As New List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
        pCP.Add(Me.CurrentAction.ToBaseItem)

        Dim pCase As cCase = Nothing
        If Me.CurrentAction.ParentCase IsNot Nothing Then pCase = Me.CurrentAction.ParentCase
        Dim pCE As cCaseEvent = Nothing
        Dim cd As cCaseDocket = Nothing
        If pCase IsNot Nothing Then
            pCE = pCase.CaseEvents.GetByCaseProcessAction(Me.CurrentAction)
            cd = pCase.CaseDockets.FindAutoDocket(Me.CurrentAction, rept.QueryKey)
        End If

        Dim pEv As cEvent = Nothing
        If pCE IsNot Nothing Then
            pEv = pCE.ParentEvent
        End If

        RaiseEvent PrintInCourtFormWithItems(rept, pCP, pCase, pEv, cd)

        rept = Nothing
        pCase = Nothing
        pCE = Nothing
        cd = Nothing
        pCP.Clear()
        pCP = Nothing
        pEv = Nothing
    End Sub
    ''' <summary>
    ''' Both the Add button and LookupButton1 land here. The case comes from the current action,
    ''' else from the case control's selected case. With a court-type default, the action is created
    ''' and saved here from its defaults, with one charge link per case charge; otherwise
    ''' ShowProcessAction is raised with ID -1 and the chosen type for the host to handle.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click, LookupButton1.Click
        Dim pCase As cCase = Nothing
        If Me.CurrentAction IsNot Nothing Then
            pCase = Me.CurrentAction.ParentCase
        Else
            pCase = Me.CasesControl.GetSelectedCase
        End If
        If pCase IsNot Nothing Then
            Dim pType As Integer = GetProcessActionType(pCase.CourtTypeID)
            Dim pCPA As cCaseProcessAction = Nothing
            Dim CPACC As cCaseProcessActionCaseCharge = Nothing
            ' One database timestamp fills the order, issue and execute dates, so all three match.
            Dim dt As Date = CourtGlobals.Globals.Database.GetCurrentDateTime()

            If Me.CTPATtoUse IsNot Nothing Then
                pCPA = pCase.CaseProcessActions.CreateNew()
                With Me.CTPATtoUse
                    pCPA.ProcessActionTypeID = .ProcessActionTypeID
                    pCPA.ExecuteStatusCode = .InitialStatusCode
                    ' The issued-to party and its current address are filled only when the default
                    ' names a party type and the case has a party of that type.
                    If .IssueToPartyType.Trim.Length > 0 Then
                        If pCase.CaseParties.GetByCasePartyType(.IssueToPartyType) IsNot Nothing Then
                            pCPA.IssuedToPartyID = pCase.CaseParties.GetByCasePartyType(.IssueToPartyType).PartyID
                            If pCase.CaseParties.GetByCasePartyType(.IssueToPartyType).CurrentAddress IsNot Nothing Then
                                pCPA.IssuedToPartyAddressID = pCase.CaseParties.GetByCasePartyType(.IssueToPartyType).CurrentAddress.PartyAddressID
                            End If
                        End If
                    End If
                    pCPA.ProcessActionReasonCode = .DefaultProcessActionReasonCode
                    pCPA.Method = .Method
                    pCPA.ExecuteAgencyPartyID = .ExecutingAgencyPartyID
                    pCPA.ExecuteOfficerPartyID = .ExecutingOfficerPartyID
                    pCPA.SetBondAmount = .BondAmount
                    pCPA.ReleaseOptions = .ReleaseOptions
                    pCPA.OrderDate = dt
                    pCPA.IssueDate = dt
                    pCPA.ExecuteDate = dt
                    ' The case event and its judge are linked only when the type requires a case
                    ' event and an event is selected in CasesControl.CDM.
                    If (pCPA.ProcessActionTypeID > 0) AndAlso (pCPA.ProcessActionType IsNot Nothing) Then
                        If (pCPA.ProcessActionType.RequireCaseEvent) AndAlso (Me.CasesControl.CDM.SelectedEvent IsNot Nothing) Then
                            Dim CE As cCaseEvent = pCase.CaseEvents.GetByEventID(Me.CasesControl.CDM.SelectedEvent.EventID)
                            If CE IsNot Nothing Then
                                pCPA.CaseEventID = CE.CaseEventID
                                If Not (CE.ParentEvent Is Nothing) Then
                                    pCPA.PartyJudgeID = CE.ParentEvent.JudgeID
                                End If
                            End If
                        End If
                    End If
                    ' The action is saved before its charge links are added, and the links are
                    ' then saved as one collection.
                    pCPA.Save()

                    For Each c In pCase.CaseCharges
                        CPACC = pCPA.AddCPACaseCharge(c)
                        CPACC.ExtraditionRadiusCode = .ChargeExtraditionRadius
                        CPACC.ReleaseOptionCode = .ChargeReleaseOptions
                    Next
                    pCPA.CaseProcessActionCaseCharges.Save()
                End With
            Else
                RaiseEvent ShowProcessAction(pCase, -1, pType)
            End If

            ' After the host refreshes, missing actions are appended; if no action was built here
            ' the last row is selected, which is where a newly appended action lands, otherwise
            ' the row whose ID matches the new action.
            _updateTab.Invoke()
            EnsureAllActionsInGrid()
            If pCPA Is Nothing AndAlso PAGrid.Rows.Count > PAGrid.Rows.Fixed Then
                PAGrid.Row = PAGrid.Rows.Count - 1
            Else
                For Each r In PAGrid.Rows
                    Dim rr As Row = TryCast(r, Row)
                    If rr IsNot Nothing Then
                        If TypeOf (rr.UserData) Is cCaseProcessAction Then
                            If (TryCast(rr.UserData, cCaseProcessAction).ID = pCPA.ID) Then
                                PAGrid.Row = rr.Index
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        End If

        pCase = Nothing
        btnAdd.Selected = False
    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Me.CurrentAction IsNot Nothing Then
            If MessageBox.Show("Are you sure you wish to delete this process action?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Works on the grid's cursor row. UserData is cleared and the cursor moved up one
                ' row, else down one, else to -1, before the row is removed; only then is the
                ' action deleted and the host refreshed.
                Dim r As Row = PAGrid.Rows(PAGrid.Row)
                Dim ind = r.Index
                Dim pa As cCaseProcessAction = TryCast(r.UserData, cCaseProcessAction)
                If pa IsNot Nothing Then
                    r.UserData = Nothing
                    If ind - 1 >= PAGrid.Rows.Fixed Then
                        PAGrid.Row = ind - 1
                    ElseIf ind + 1 < PAGrid.Rows.Count Then
                        PAGrid.Row = ind + 1
                    Else
                        PAGrid.Row = -1
                    End If
                    PAGrid.RemoveItem(ind)
                    pa.Delete(True)

                    _updateTab.Invoke()
                End If
            End If
        End If
        btnDelete.Selected = False
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click, LookupButton2.Click
        EditAction()
    End Sub
    ''' <summary>
    ''' Raises ShowProcessAction with the action's existing ID and type 0, then after the host
    ''' refresh repaints the current action's row so changes made through the event appear in the
    ''' grid; btnEdit shows as selected while this runs.
    ''' </summary>
    Private Sub EditAction()
        btnEdit.Selected = True

        If Me.CurrentAction IsNot Nothing Then
            RaiseEvent ShowProcessAction(Me.CurrentAction.ParentCase, Me.CurrentAction.CaseProcessActionID, 0)
            _updateTab.Invoke()
            Dim r As Row = FindRow(Me.CurrentAction)
            RefreshRow(r)
            r = Nothing
        End If

        btnEdit.Selected = False
    End Sub
#End Region

#End Region 'Methods

End Class
