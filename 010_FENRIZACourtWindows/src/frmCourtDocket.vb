' Lets the user filter court events by judge, date range, event type and clerk, runs the stored
' "EventSelect" query with a WHERE clause built from those filters, and hands back the chosen
' event through SelectedEvent. Load sets up the three lookup boxes and then defaults both dates to
' the database's current date. The lookup boxes and date pickers feed the Selected* properties and
' the mbDateSet flag, which SelectQuery reads. DoSearch wraps NarrowChoices, which either binds
' the grid or auto-selects a lone result. Setting SelectedEvent to an event with a positive ID
' sets DialogResult to OK, which ends a modal ShowDialog call.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.GalsaLix
Imports FENRIZA.SharedRemoting
Imports FENRIZALib
Imports System.Text

Public Class frmCourtDocket
    ''' <summary>
    ''' Started and stopped around each search; Start is never preceded by Reset, so elapsed time
    ''' adds up across searches.
    ''' </summary>
    Protected _SearchStopwatch As New Stopwatch
    ''' <summary>
    ''' Holds the text of the last query run, shown by Ctrl+Shift+S.
    ''' </summary>
    Protected _LastSQL As String = ""
    Private mcSelectedJudge As cPartyJudge = Nothing
    ''' <summary>
    ''' A Date set to Nothing is Date.MinValue, and that value is treated as "no date" throughout.
    ''' </summary>
    Private mdSelectedDateMax As Date = Nothing
    Private mcSelectedEventType As cEventType = Nothing
    Private mcSelectedEvent As cEvent = Nothing
    ''' <summary>
    ''' True while the lookup boxes are being set up, so their ValueChanged handlers return early.
    ''' </summary>
    Private mbInitializingTTBs As Boolean = False
    Private mcSelectedClerk As cParty = Nothing
    ''' <summary>
    ''' Turns the date filter on in SelectQuery; it goes back to False only when both dates are
    ''' cleared.
    ''' </summary>
    Private mbDateSet As Boolean = False
    Private mdSelectedDateMin As Date
    ''' <summary>
    ''' True during Load, so the date pickers' ValueChanged handlers do not feed the values back
    ''' into the properties.
    ''' </summary>
    Private mbLoading As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Property SelectedJudge() As cPartyJudge
        Get
            ' An empty judge is created on demand so SelectQuery can read PartyID without a null
            ' check; a PartyID of 0 or less adds no judge filter.
            If mcSelectedJudge Is Nothing Then
                mcSelectedJudge = New cPartyJudge(CourtGlobal.Database, CourtGlobal.Globals)
            End If
            Return mcSelectedJudge
        End Get
        Set(ByVal value As cPartyJudge)
            mcSelectedJudge = value
        End Set
    End Property

    Public Property SelectedEventType() As cEventType
        Get
            If mcSelectedEventType Is Nothing Then
                mcSelectedEventType = New cEventType(CourtGlobal.Database, CourtGlobal.Globals)
            End If
            Return mcSelectedEventType
        End Get
        Set(ByVal value As cEventType)
            mcSelectedEventType = value
        End Set
    End Property

    Public Property SelectedClerk() As cParty
        Get
            If mcSelectedClerk Is Nothing Then
                mcSelectedClerk = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
            End If
            Return mcSelectedClerk
        End Get
        Set(ByVal value As cParty)
            mcSelectedClerk = value
        End Set
    End Property

    Public Property SelectedDateMax() As Date
        Get
            Return mdSelectedDateMax
        End Get
        Set(ByVal value As Date)
            mdSelectedDateMax = value
            ' A real date is pushed into the picker and turns the date filter on; clearing it
            ' turns the filter off only if the minimum is also empty. For example, clearing Max
            ' while Min is still set leaves mbDateSet True.
            If mdSelectedDateMax <> Nothing Then
                ptgdbDateTo.Value = mdSelectedDateMax
                mbDateSet = True
            Else
                If SelectedDateMin = Nothing Then
                    mbDateSet = False
                End If
            End If
        End Set
    End Property

    Public Property SelectedDateMin() As Date
        Get
            Return mdSelectedDateMin
        End Get
        Set(ByVal value As Date)
            mdSelectedDateMin = value
            If mdSelectedDateMin <> Nothing Then
                ptgdbDateFrom.Value = mdSelectedDateMin
                mbDateSet = True
            Else
                If SelectedDateMax = Nothing Then
                    mbDateSet = False
                End If
            End If
        End Set
    End Property

    Public Property SelectedEvent() As cEvent
        Get
            Return mcSelectedEvent
        End Get
        Set(ByVal value As cEvent)
            mcSelectedEvent = value
            ' Only an event with a positive ID sets OK; Nothing or an unloaded event with ID 0
            ' leaves the dialog open.
            If mcSelectedEvent IsNot Nothing AndAlso mcSelectedEvent.EventID > 0 Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End Set
    End Property

    Private Sub frmCourtDocket_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clear all the data here.
        mcSelectedClerk = Nothing
        mcSelectedEvent = Nothing
        mcSelectedJudge = Nothing
        mcSelectedEventType = Nothing
    End Sub

    Private Sub frmCourtDocket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            ' Ctrl+Shift+S shows the last query for inspection; the RefreshScreen key reruns the
            ' search.
            Case Keys.Control Or Keys.Shift Or Keys.S
                DradaNo.InfoBox.ShowInfoBox(_LastSQL, "Last Search SQL")
            Case CourtGlobal.CourtKeys.RefreshScreen
                DoSearch()
        End Select
    End Sub

    Private Sub frmCourtDocket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The property setters below write to the pickers, which raises their ValueChanged;
            ' this flag makes those handlers return early.
            mbLoading = True
            Me.InitializeTranslatedTextBoxes()

            CourtGlobal.SetGridColors(fgEvents, "")

            ' Defaults apply only when the caller did not set the dates before showing the form.
            ' Max defaults to Min, so the starting range is the single current day.
            If Me.SelectedDateMin = Nothing Then
                Me.SelectedDateMin = CourtGlobal.Database.GetCurrentDateTime()
            End If
            If Me.SelectedDateMax = Nothing Then
                Me.SelectedDateMax = SelectedDateMin
            End If
            mbLoading = False
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            ' Reset again here so an exception cannot leave the date handlers disabled.
            mbLoading = False
        End Try
    End Sub

    Public Sub InitializeTranslatedTextBoxes()
        Try
            ' Any ValueChanged raised while the boxes are configured returns early and so does not
            ' replace the Selected objects.
            mbInitializingTTBs = True

            'Init the Judge TTB.
            Me.ttbJudge.FENRIZASelectedObject = Me.SelectedJudge
            Me.ttbJudge.FENRIZAValueFieldName = "PartyID"
            Me.ttbJudge.SetTranslationFromFieldDefaults(CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("JudgeID", "tblEvent"))
            Me.ttbJudge.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyJudges
            Me.ttbJudge.FENRIZALookupDisplayField = "PartyCode"
            Me.ttbJudge.FENRIZALookupValueField = "PartyID"
            ' Restricts the judge box to parties whose Active field equals True.
            Me.ttbJudge.FENRIZAFilter.Field = "Active"
            Me.ttbJudge.FENRIZAFilter.Value = "True"
            Me.ttbJudge.FENRIZAFilter.ComparisonType = ComparisonTypes.Equal

            Me.ttbJudge.Init()

            'Event Type TTB
            Me.ttbEventType.FENRIZASelectedObject = Me.SelectedEventType
            Me.ttbEventType.FENRIZAValueFieldName = "EventTypeID"
            Me.ttbEventType.SetTranslationFromFieldDefaults(CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("EventTypeID", "tblEvent"))
            Me.ttbEventType.FENRIZADisplayClassObject = CourtGlobal.Globals.EventTypes
            Me.ttbEventType.FENRIZALookupDisplayField = "EventTypeCode"
            Me.ttbEventType.FENRIZALookupValueField = "EventTypeID"
            Me.ttbEventType.Init()

            'Clerk TTB
            Me.ttbClerk.FENRIZASelectedObject = Me.SelectedClerk
            Me.ttbClerk.FENRIZAValueFieldName = "PartyID"
            Me.ttbClerk.SetTranslationFromFieldDefaults(CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("PrimaryClerkID", "tblEvent"))
            Me.ttbClerk.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyClerks
            Me.ttbClerk.FENRIZALookupDisplayField = "DisplayName"
            Me.ttbClerk.FENRIZALookupValueField = "PartyID"
            Me.ttbClerk.Init()

            mbInitializingTTBs = False
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            mbInitializingTTBs = False
        End Try
    End Sub

    Private Sub NarrowChoices()
        Try
            Dim lsSQL As String = SelectQuery()
            ' An empty string skips the search entirely and leaves the grid and status text as
            ' they were.
            If lsSQL = "" Then
                Exit Sub
            End If
            _LastSQL = lsSQL
            _SearchStopwatch.Start()
            Dim ltDataTable As DataTable = CourtGlobal.Database.GetDataSet(lsSQL, False).Tables(0)
            Dim iRowCount As Integer = ltDataTable.Rows.Count
            ' When the query returns one row and that row has at least one case, the event is
            ' loaded and selected at once; via SelectedEvent this sets DialogResult OK, and the
            ' grid is not rebound.
            If iRowCount = 1 AndAlso CIntFromObj(ltDataTable.Rows(0).Item("NumberCases")) > 0 Then
                'If there's only one case left, then choose it anyway.
                Dim lcEvent As New cEvent(CourtGlobal.Database, CourtGlobal.Globals)
                lcEvent.Load(CIntFromObj(ltDataTable.Rows(0).Item("EventID")))
                Me.SelectedEvent = lcEvent
            Else
                fgEvents.DataSource = ltDataTable
            End If
            _SearchStopwatch.Stop()
            ' Gives "1 Record Found" or, for example, "3 Records Found"; the text is also set when
            ' a single event was auto-selected.
            Me.tsslText.Text = iRowCount & " Record" & IIf(iRowCount = 1, "", "s").ToString & " Found "

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        ' Also reached after an exception, so the timer stops on failure; stopping an already
        ' stopped Stopwatch does nothing.
        _SearchStopwatch.Stop()
    End Sub

    Private Function SelectQuery() As String
        Dim lcQuery As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("EventSelect")
        ' The exception is caught by NarrowChoices and reported, so no search runs.
        If lcQuery Is Nothing Then Throw New NullReferenceException("Query Table is Missing QueryKey for EventSelect!  Cannot Search Events!")

        ' Four flags, indexes 0 to 3, each deciding whether the matching entry of llsStringParts
        ' goes into the WHERE clause: judge, date, event type, clerk.
        Dim lbWhere(3) As Boolean
        If Me.SelectedJudge.PartyID > 0 Then
            lbWhere(0) = True
        End If
        If mbDateSet Then
            lbWhere(1) = True
        End If
        If Me.SelectedEventType.EventTypeID > 0 Then
            lbWhere(2) = True
        End If
        If Not Me.SelectedClerk Is Nothing AndAlso Me.SelectedClerk.ID > 0 Then
            lbWhere(3) = True
        End If


        Dim lsBuilder As New StringBuilder
        Dim llsStringParts(3) As String

        Dim lsDateLine As String = ""
        ' The date clause reads the pickers, while mbDateSet only decides whether it is used.
        ' Dates are written as invariant yyyyMMdd literals, and the upper bound is "before the day
        ' after To", so the whole To day is included whatever its time. When From and To fall on
        ' the same day, the clause covers exactly that day.
        If Me.ptgdbDateFrom.Value <> Nothing AndAlso Me.ptgdbDateTo.Value <> Nothing Then
            lsDateLine = " e.StartDatetime >= '" & Me.ptgdbDateFrom.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND e.StartDatetime < DATEADD(day,1,'" & Me.ptgdbDateTo.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "')"
        Else
            ' Only one picker has a value here, so at most one of these two assignments applies
            ' and gives a one-sided range.
            If Me.ptgdbDateFrom.Value <> Nothing Then
                lsDateLine = " e.StartDatetime >= '" & Me.ptgdbDateFrom.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
            End If
            If Me.ptgdbDateTo.Value <> Nothing Then
                lsDateLine = " e.StartDatetime < DATEADD(day,1,'" & Me.ptgdbDateTo.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "')"
            End If
        End If

        ' All four parts are built every time; only those flagged in lbWhere are used, so an
        ' unused part like "vp.PartyID = 0" never reaches the query.
        llsStringParts(0) = " vp.PartyID = " & Me.SelectedJudge.PartyID.ToString
        llsStringParts(1) = lsDateLine
        llsStringParts(2) = " e.EventTypeId = " & Me.SelectedEventType.EventTypeID.ToString
        Dim lsClerkLine As String = ""
        If Not Me.SelectedClerk Is Nothing Then
            lsClerkLine = " (e.PrimaryClerkID = " & Me.SelectedClerk.ID.ToString & " OR e.SecondaryClerkID = " & Me.SelectedClerk.ID.ToString & ")"
        End If
        llsStringParts(3) = lsClerkLine

        ' The first flagged part is prefixed with WHERE and each later one with AND. For example,
        ' with judge 5 and clerk 9 flagged this gives " WHERE vp.PartyID = 5 AND (e.PrimaryClerkID
        ' = 9 OR e.SecondaryClerkID = 9)".
        Dim lbNeedAnd As Boolean = False
        For i As Integer = 0 To 3
            If lbWhere(i) Then
                If lbNeedAnd Then
                    lsBuilder.Append(" AND")
                Else
                    lsBuilder.Append(" WHERE")
                End If
                lsBuilder.Append(llsStringParts(i))
                lbNeedAnd = True
            End If
        Next

        ' The clause is appended directly to the stored query text.
        SelectQuery = lcQuery.QueryText & lsBuilder.ToString
    End Function

    Private Sub ttbJudge_LookupRequested(ByVal sender As Object, ByVal e As Court.CourtControls.FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbJudge.LookupRequested
        ' A hidden, unsearchable Active = True column keeps the lookup form limited to active
        ' judges, matching the box's own filter.
        Dim lcColumn As DradaNo.FENRIZAColumnInfo = New DradaNo.FENRIZAColumnInfo("Active")
        lcColumn.ComparisonType = ComparisonTypes.Equal
        lcColumn.SearchText = "True"
        lcColumn.Hidden = True
        lcColumn.ShowOnSearch = False
        e.LookupForm.Text = "Select Active Judge"
        e.LookupForm.LookupControl.GridColumns.Add(lcColumn)
    End Sub

    Private Sub ttbJudge_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbJudge.ValueChanged
        Try
            If mbInitializingTTBs Then Exit Sub
            ' The judge is taken from the global judge collection by the box's value; when none is
            ' found, the label is cleared and SelectedJudge becomes Nothing, so its getter later
            ' returns a new empty judge.
            Dim lcParty As cPartyJudge = CType(CourtGlobal.Globals.PartyJudges(CIntFromObj(ttbJudge.Value)), cPartyJudge)
            If lcParty IsNot Nothing Then
                lblJudgeName.Text = lcParty.DisplayName
            Else
                lblJudgeName.Text = ""
            End If
            Me.SelectedJudge = lcParty
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub ttbEventType_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbEventType.ValueChanged
        Try
            If mbInitializingTTBs Then Exit Sub
            ' A new event type object is loaded from the database on every change rather than
            ' taken from the global list.
            Dim lcEventType As New cEventType(CourtGlobal.Database, CourtGlobal.Globals)
            lcEventType.Load(CIntFromObj(ttbEventType.Value))
            Me.SelectedEventType = lcEventType
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub ptgdbDateTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ptgdbDateTo.ValueChanged
        Try
            If mbLoading Then Exit Sub
            ' Copies the picker value into SelectedDateMax, which keeps mbDateSet in step; skipped
            ' during Load.
            Me.SelectedDateMax = ptgdbDateTo.Value
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub ptgdbDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ptgdbDateFrom.ValueChanged
        Try
            If mbLoading Then Exit Sub
            ' Same as for the To picker, through SelectedDateMin.
            Me.SelectedDateMin = Me.ptgdbDateFrom.Value
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' The grid's row count includes its fixed header row, so a count of 1 or less means
            ' there is no event to pick.
            If Me.fgEvents.Rows.Count <= 1 Then
                Exit Sub
            End If
            ' Reads the EventID column of the grid's current row.
            Dim liEventID As Integer = CIntFromObj(fgEvents.Rows(fgEvents.Row).Item("EventID"))
            If liEventID > 0 Then
                Dim lcEvent As New cEvent(CourtGlobal.Database, CourtGlobal.Globals)
                lcEvent.Load(liEventID)
                Me.SelectedEvent = lcEvent
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Clears the selection before cancelling, so callers reading SelectedEvent get
            ' Nothing.
            Me.SelectedEvent = Nothing
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        DoSearch()
    End Sub

    Private Sub fgEvents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEvents.DoubleClick
        Try
            ' Leaves when no row is current, which the grid reports as a negative Row.
            If fgEvents.Row < 0 Or fgEvents.Row > fgEvents.Rows.Count - 1 Then Exit Sub
            Dim liEventID As Integer = CIntFromObj(fgEvents.Rows(fgEvents.Row).Item("EventID"))
            If liEventID > 0 Then
                Dim lcEvent As New cEvent(CourtGlobal.Database, CourtGlobal.Globals)
                lcEvent.Load(liEventID)
                Me.SelectedEvent = lcEvent
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Public Sub DoSearch()
        ' NarrowChoices catches its own exceptions, so the button and cursor are restored even
        ' when the search fails.
        Application.UseWaitCursor = True
        btnSearch.Enabled = False
        btnSearch.Text = "Searching..."
        NarrowChoices()
        btnSearch.Text = "&Search"
        btnSearch.Enabled = True
        Application.UseWaitCursor = False
    End Sub

End Class
