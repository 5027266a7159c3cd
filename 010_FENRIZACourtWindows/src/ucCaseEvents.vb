' Lists a case's events as a stack of ucCaseEvent controls inside pnlCaseEvents. On load,
' LoadCaseDockets sorts the case's event collection by CreateDate and adds one child control and
' one splitter per event. Refresh disposes every panel child and rebuilds them the same way. The
' add path first creates a record in the collection, then lets the user pick an existing event
' from a lookup dialog, and deletes the record again if the user cancels or an error occurs.
Imports FENRIZA
Imports FENRIZA.FENRIZALib
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZA.FENRIZALib.Conversion

Public Class ucCaseEvents
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    Private mcCase As Business.cCase = Nothing
    Private mcCaseEvents As Business.cCaseEvents = Nothing
    Public Property CaseEvents() As Business.cCaseEvents
        Get
            Return mcCaseEvents
        End Get
        Set(ByVal value As Business.cCaseEvents)
            mcCaseEvents = value
        End Set
    End Property

    Public Sub New(ByRef pcCase As cCase)
        ' The case and its CaseEvents collection must already exist, because the collection is
        ' read before any field is set.
        MyBase.New(pcCase.CaseEvents)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mcCase = pcCase
        mcCaseEvents = mcCase.CaseEvents
    End Sub

    Private Sub AddCaseEvent()
        Dim lcCaseEvent As Business.cCaseEvent = Nothing
        Try
            ' The record is created before the user chooses anything, so both the cancel branch
            ' and the Catch must delete it.
            lcCaseEvent = CaseEvents.CreateNew
            lcCaseEvent.CaseID = mcCase.CaseID

            Dim lsSql As New System.Text.StringBuilder
            lsSql.Append("SELECT e.EventID,e.StartDateTime , c.CourtRoomDescription , et.EventTypeDescription ")
            ' The query depends on whether the case has a judge. With JudgeID 7 it keeps only rows
            ' ending in "WHERE e.JudgeID = 7" and has no judge column. With JudgeID 0 or less it
            ' lists all events, joins tblJudge to show LastName, and inner-join rules drop events
            ' that have no matching judge row.
            If mcCase.JudgeID <= 0 Then
                lsSql.Append(", j.LastName ")
            End If
            lsSql.Append(" FROM tblEvent e WITH (NOLOCK) INNER JOIN tblCourtRoom c WITH (NOLOCK) ON e.CourtRoomID = c.CourtRoomID ")
            lsSql.Append("INNER JOIN tblEventType et WITH (NOLOCK) ON e.EventTypeID = et.EventTypeID ")
            If mcCase.JudgeID <= 0 Then
                lsSql.Append("INNER JOIN tblJudge j WITH (NOLOCK) ON e.JudgeID = j.JudgeID ")
            End If
            If mcCase.JudgeID > 0 Then
                lsSql.Append("WHERE e.JudgeID = " & mcCase.JudgeID.ToString)
            End If

            'This methods utilizes a dataset to populate the lookup
            Using lfrmLookup As New frmLookup("", Nothing)
                Dim ldt As DataTable = CourtGlobal.Database.GetDataSet(lsSql.ToString, False).Tables(0)
                lfrmLookup.DataSource = ldt
                ' This test must match the JudgeID tests on the query, because the grid column is
                ' bound to LastName, which is only selected when there is no judge.
                If mcCase.JudgeID <= 0 Then
                    Dim lColumnInfoJudge As New FENRIZA.DradaNo.FENRIZAColumnInfo("LastName")
                    lColumnInfoJudge.Caption = "Judge"
                    lfrmLookup.LookupControl.GridColumns.Add(lColumnInfoJudge)
                End If
                Dim lColumnInfoEventType As New FENRIZA.DradaNo.FENRIZAColumnInfo("EventTypeDescription")
                lColumnInfoEventType.Caption = "Event Type"
                Dim lColumnInfoDate As New FENRIZA.DradaNo.FENRIZAColumnInfo("StartDateTime")
                lColumnInfoDate.Caption = "Date"
                Dim lColumnInfoRoom As New FENRIZA.DradaNo.FENRIZAColumnInfo("CourtRoomDescription")
                lColumnInfoRoom.Caption = "Room"
                ' EventID is hidden in the grid but is the ValueFieldName, so SelectedValue
                ' returns the chosen row's EventID.
                Dim lColumnInfoEventID As New FENRIZA.DradaNo.FENRIZAColumnInfo("EventID")
                lColumnInfoEventID.Hidden = True
                lfrmLookup.LookupControl.GridColumns.Add(lColumnInfoEventType)
                lfrmLookup.LookupControl.GridColumns.Add(lColumnInfoDate)
                lfrmLookup.LookupControl.GridColumns.Add(lColumnInfoRoom)
                lfrmLookup.LookupControl.GridColumns.Add(lColumnInfoEventID)
                lfrmLookup.LookupControl.ValueFieldName = "EventID"
                lfrmLookup.LookupControl.ShowSearch = True
                If lfrmLookup.ShowDialog() = DialogResult.OK Then
                    lcCaseEvent.EventID = CIntFromObj(lfrmLookup.SelectedValue)
                Else
                    'If the user cancels we want to clean up
                    lcCaseEvent.Delete(False)
                    ' Leaving inside Using still disposes the lookup form.
                    Exit Sub
                End If
            End Using

            AddCaseEvent(lcCaseEvent)

        Catch ex As Exception
            ' lcCaseEvent is still Nothing if CreateNew itself threw, so there is no record to
            ' delete.
            If lcCaseEvent IsNot Nothing Then
                lcCaseEvent.Delete(False)
            End If
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the visible control for one event, both for new events and for events loaded in
    ''' LoadCaseDockets.
    ''' </summary>
    Private Sub AddCaseEvent(ByRef pcCaseEvent As Business.cCaseEvent)
        Dim lucaseEvent As New ucCaseEvent(pcCaseEvent)
        Try
            ' Painting is frozen while the control and splitter are added, and the Finally turns
            ' it back on even when adding fails.
            CourtGlobal.FreezePainting(Me, True)
            With lucaseEvent
                .Name = "ucCaseEvent" & lucaseEvent.CaseEvent.ID.ToString
                .Dock = DockStyle.Top
                .BackColor = Color.LightSteelBlue
                pnlCaseEvents.Controls.Add(lucaseEvent)
                ' Top-docked controls are laid out starting from the back of the z-order. Each
                ' SendToBack therefore places this control, and then its splitter, above
                ' everything added earlier.
                .SendToBack()
                Dim lSplitter As New Splitter
                lSplitter.Dock = DockStyle.Top
                lSplitter.Name = "spl" & lucaseEvent.Name
                pnlCaseEvents.Controls.Add(lSplitter)
                lSplitter.SendToBack()
            End With
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            CourtGlobal.FreezePainting(Me, False)
        End Try
    End Sub

    Public Sub LoadCaseDockets()
        Try

            ' Sorting first fixes the stacking order, so the event with the latest CreateDate ends
            ' up at the top.
            mcCase.CaseEvents.Sort("CreateDate")
            For Each lcCaseEvent As Business.cCaseEvent In mcCase.CaseEvents
                AddCaseEvent(lcCaseEvent)
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub ucCaseEvents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            LoadCaseDockets()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            AddCaseEvent()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Public Overrides Sub Refresh()
        Try
            ' The children are copied to an array before disposing them, so disposal never walks
            ' the live collection. With no children the array is empty and nothing is disposed.
            ' Splitters are disposed along with the event controls.
            Dim laOld(pnlCaseEvents.Controls.Count - 1) As Control
            pnlCaseEvents.Controls.CopyTo(laOld, 0)
            pnlCaseEvents.Controls.Clear()
            For Each lOld As Control In laOld
                lOld.Dispose()
            Next
            LoadCaseDockets()
            MyBase.Refresh()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
End Class
