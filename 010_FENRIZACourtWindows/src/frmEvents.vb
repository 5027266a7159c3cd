' Lists court events in a grouped grid and lets the user create a new event by double-clicking a
' group row. Load fetches the events for the judge given to the constructor, copies them into a
' DataTable built by CreateDataTable and filled by LoadTable, and binds that table to ugEvents. A
' double-click on a group-by row walks that row and its group-by ancestors through SetFields,
' which uses GetJudge and the global lookups to turn each group value into a field on a new
' cEvent. The new event is then added to mcEvents and the whole table is rebuilt.
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports CourtDataLayer
Imports Infragistics.Win.UltraWinGrid

Public Class frmEvents
    ''' <summary>
    ''' Judge passed to the constructor; it may be Nothing, in which case Load asks for events with
    ''' 0 instead of a party ID.
    ''' </summary>
    Private mcJudge As FENRIZA.Court.Business.cPartyJudge
    ''' <summary>
    ''' Event collection behind the grid, set in Load and later added to by double-click, so it must
    ''' be loaded before any double-click is handled.
    ''' </summary>
    Private mcEvents As FENRIZA.Court.Business.cEvents
    ''' <summary>
    ''' Group-by row last double-clicked, kept so it can be selected and expanded again after the
    ''' table is rebuilt.
    ''' </summary>
    Private CurrentGroupByRow As UltraGridGroupByRow

#Region " Windows Form Designer generated code "
    Public Sub New(ByRef pcJudge As FENRIZA.Court.Business.cPartyJudge)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        mcJudge = pcJudge
    End Sub

    ''' <summary>
    ''' Disposes the grid before the form closes.
    ''' </summary>
    Private Sub frmEvents_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ugEvents.Dispose()
    End Sub

#End Region

    Private Sub frmEvents_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If mcJudge Is Nothing Then
                mcEvents = FENRIZA.Court.Business.cEvents.GetEventsForJudge(0)
            Else
                mcEvents = FENRIZA.Court.Business.cEvents.GetEventsForJudge(mcJudge.PartyID)

            End If

            ' The table has to exist with its columns before LoadTable adds rows, and it is bound
            ' only after it is filled.
            Dim pDT As DataTable = CreateDataTable()
            LoadTable(pDT, mcEvents)
            ugEvents.DataSource = pDT

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub ugEvents_AfterColRegionSize(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ColScrollRegionEventArgs) Handles ugEvents.AfterColRegionSize

    End Sub

    Private Sub ugEvents_DoubleClickHeader(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickHeaderEventArgs) Handles ugEvents.DoubleClickHeader
        Try
            Dim pcEvent As New FENRIZA.Court.Business.cEvent(Database, CourtGlobal.Globals)
            Dim i As Integer
            ' lb is the index of the last group in band 0, so the array starts with one slot per
            ' group.
            Dim lb As Integer = ugEvents.DisplayLayout.Bands(0).Groups.Count - 1
            Dim aGroups(lb) As UltraGridGroup
            For i = 0 To lb
                aGroups(i) = ugEvents.DisplayLayout.Bands(0).Groups(i)
                ' Once the clicked header's group is found, the array is cut down to end at it,
                ' leaving that group and every group before it.
                If ugEvents.DisplayLayout.Bands(0).Groups(i).Equals(e.Header.Group) Then
                    ReDim Preserve aGroups(i)
                    Exit For
                End If
            Next
            For Each pGroup As UltraGridGroup In aGroups
                ' Only the Judge, Event Type and Court Room groups have a related object whose ID
                ' can be set.
                If InStr("|Judge|Event Type|Court Room|", "|" & pGroup.Header.Caption & "|") > 0 Then
                    Dim test = FENRIZALib.ObjectFactory.Create("c" & pGroup.Header.Caption.Replace(" ", ""))
                    Dim xtest As Court.Business.cPartyJudge = TryCast(test, Court.Business.cPartyJudge)
                    ' The field name is the caption without spaces plus "ID", so "Event Type" sets
                    ' EventTypeID, and it gets the group's Key.
                    pcEvent.FieldByName(pGroup.Header.Caption.Replace(" ", "") & "ID") = pGroup.Key
                End If
            Next

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Column names match the captions and keys that SetFields and the header handler test for, so
    ''' renaming one breaks those matches. On error the message is shown and the table is returned
    ''' as far as it was built.
    ''' </summary>
    Private Shared Function CreateDataTable() As DataTable
        Dim pDataTable As DataTable = Nothing
        Try

            pDataTable = New DataTable
            With pDataTable.Columns
                .Add("Judge", GetType(System.String))
                .Add("Event Type", GetType(System.String))
                .Add("Court Room", GetType(System.String))
                .Add("EventCountScheduled", GetType(System.Int32))
                .Add("EventCountMax", GetType(System.Int32))
                .Add("StartDateTime", GetType(System.String))
                .Add("EndDateTime", GetType(System.String))
                .Add("CreateByUserID", GetType(System.Int32))
                .Add("CreateDate", GetType(System.DateTime))
                .Add("ModifyByUserID", GetType(System.Int32))
                .Add("ModifyDate", GetType(System.DateTime))
                ' Holds the cEvent object itself, so each row keeps a reference to its source
                ' event.
                .Add("cEvent", GetType(FENRIZA.Court.Business.cEvent))
            End With

        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return pDataTable
    End Function
    ''' <summary>
    ''' Adds one row per event. If an error occurs, it is shown and the loop stops, leaving the rows
    ''' already added in the table.
    ''' </summary>
    Private Shared Sub LoadTable(ByRef pDT As DataTable, ByRef pcEvents As FENRIZA.Court.Business.cEvents)
        Try
            For Each pcEvent As FENRIZA.Court.Business.cEvent In pcEvents

                Dim pRow As DataRow = pDT.NewRow
                ' A missing judge, event type or court room becomes an empty string, so those
                ' events group under a blank value.
                If pcEvent.Judge Is Nothing Then
                    pRow("Judge") = ""
                Else
                    pRow("Judge") = pcEvent.Judge.DisplayName
                End If
                If pcEvent.EventType Is Nothing Then
                    pRow("Event Type") = ""
                Else
                    pRow("Event Type") = pcEvent.EventType.EventTypeDescription
                End If
                If pcEvent.CourtRoom Is Nothing Then
                    pRow("Court Room") = ""
                Else
                    pRow("Court Room") = pcEvent.CourtRoomCode
                End If
                pRow("EventCountScheduled") = pcEvent.EventCountScheduled
                pRow("EventCountMax") = pcEvent.EventCountMax
                ' Dates are stored as long date text, which drops the time of day.
                pRow("StartDateTime") = pcEvent.StartDateTime.ToLongDateString()
                pRow("EndDateTime") = pcEvent.EndDateTime.ToLongDateString()
                pRow("CreateByUserID") = pcEvent.CreateByUserID
                pRow("CreateDate") = pcEvent.CreateDate.ToLongDateString()
                pRow("ModifyByUserID") = pcEvent.ModifyByUserID
                pRow("ModifyDate") = pcEvent.ModifyDate.ToLongDateString()
                pRow("cEvent") = pcEvent
                pDT.Rows.Add(pRow)
            Next

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub ugEvents_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ugEvents.MouseDoubleClick

        Try
            If ugEvents.Selected.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Only the first selected row counts, and only when it is a group-by row; a
            ' double-click on a data row or with nothing selected does nothing.
            Dim pGroupByRow As UltraGridGroupByRow = TryCast(ugEvents.Selected.Rows(0), UltraGridGroupByRow)
            If pGroupByRow Is Nothing Then
                Exit Sub

            End If
            CurrentGroupByRow = pGroupByRow
            ' New event built with the global database and globals; its fields come only from the
            ' grouping chain above it.
            Dim pcEvent As New FENRIZA.Court.Business.cEvent(Database, CourtGlobal.Globals)

            SetFields(pcEvent, pGroupByRow)
            mcEvents.Add(pcEvent)
            Dim pDT As DataTable = CType(ugEvents.DataSource, DataTable)
            ' Clearing and reloading from mcEvents makes the new event appear in the grid along
            ' with the existing ones.
            pDT.Clear()
            LoadTable(pDT, mcEvents)

            CurrentGroupByRow.Selected = True
            CurrentGroupByRow.Expanded = True

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Splits the display name at the first comma and the last space. For example, "Smith, John A"
    ''' gives FirstName "Smith", LastName "John" and MiddleName "A", and the judge is looked up with
    ''' Smith as the last name and John as the first. A name with no comma is a last name alone.
    ''' Errors are shown and Nothing is returned.
    ''' </summary>
    Private Shared Function GetJudge(ByRef pGroupByRow As UltraGridGroupByRow) As FENRIZA.Court.Business.cPartyJudge
        Dim pJudge As FENRIZA.Court.Business.cPartyJudge = Nothing
        Try
            ' The group value is the judge's display name as LoadTable wrote it.
            Dim JudgeName As String = pGroupByRow.Value.ToString.Trim
            Dim ip = JudgeName.IndexOf(":")
            Dim ic = JudgeName.IndexOf(",")
            Dim FirstName As String = String.Empty
            Dim MiddleName As String = String.Empty
            Dim LastName As String = String.Empty
            ' The comma must exist and not be the last character for the name to be split.
            If ic >= 0 AndAlso ic < JudgeName.Length - 1 Then
                FirstName = JudgeName.Substring(0, ic)
                ' Removes the leading part and its comma, so "Smith, Mary Ann B" leaves "Mary Ann
                ' B".
                JudgeName = JudgeName.Replace(FirstName & ",", "").Trim
                ' The last space divides the rest: "Mary Ann B" gives LastName "Mary Ann" and
                ' MiddleName "B". With no space, "John" is taken whole as LastName.
                Dim issp = JudgeName.LastIndexOf(" ")
                If issp > 0 Then
                    LastName = JudgeName.Substring(0, issp)
                    If issp < JudgeName.Length - 1 Then
                        MiddleName = JudgeName.Substring(issp + 1)
                    End If
                Else
                    LastName = JudgeName
                    MiddleName = ""
                End If
            Else
                ' Reached when the comma is the last character or there is none.
                FirstName = JudgeName.TrimEnd(","c) ' Last name is missing a comma before the First name
            End If

            ' With no comma, LastName stays empty and the whole trimmed name goes in as FirstName.
            pJudge = CourtGlobal.Globals.PartyJudges.GetByName(LastName, FirstName, MiddleName)

        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return pJudge
    End Function
    ''' <summary>
    ''' Sets one field on pcEvent for this group row, then calls itself for each group-by parent.
    ''' For example, a double-click on "Hearing" under judge "Smith, John" sets EventTypeID and then
    ''' JudgeID.
    ''' </summary>
    Private Sub SetFields(ByRef pcEvent As FENRIZA.Court.Business.cEvent, ByRef pGroupByRow As UltraGridGroupByRow)
        Try
            If InStr("|Judge|Event Type|Court Room|", "|" & pGroupByRow.Column.Key & "|") > 0 Then

                Dim TypeName As String = String.Empty
                ' Court rooms live in the lookup table, so their class is "cLookup". The others
                ' use the column key without spaces, such as "cEventType".
                Select Case pGroupByRow.Column.Key
                    Case "Court Room"
                        TypeName = "Lookup" ' Court Room type is in the lookup table so just reference it by Classname of "Lookup"
                    Case Else
                        TypeName = pGroupByRow.Column.Key.Replace(" ", "")
                End Select
                ' The object created here only serves to pick a branch by type; each branch
                ' replaces it with the real object found from the group value.
                Dim pcField As FENRIZA.SharedRemoting.FENRIZABaseClassItem = CType(DataLayer.CreateClassByName("c" & TypeName), FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                If TypeOf (pcField) Is FENRIZA.Court.Business.cPartyJudge Then

                    pcField = GetJudge(pGroupByRow)
                ElseIf TypeOf (pcField) Is FENRIZA.Court.Business.cEventType Then
                    pcField = Globals.EventTypes.GetByEventTypeDescription(pGroupByRow.Value.ToString)
                ElseIf TypeOf (pcField) Is FENRIZA.Court.Business.cLookup Then
                    pcField = Globals.Lookups.GetByCodeLookupGroup(pGroupByRow.Value.ToString, "CourtRoom")
                End If
                ' "Court Room" becomes "CourtRoomID", even though its object comes from the lookup
                ' table. The blank group of events with none sets 0.
                pcEvent.FieldByName(pGroupByRow.Column.Key.Replace(" ", "").Replace(" ", "") & "ID") = If(pcField Is Nothing, 0, pcField.ID)
            Else

                ' Any other grouped column is set by its column key to the group value as trimmed
                ' text.
                pcEvent.FieldByName(pGroupByRow.Column.Key) = pGroupByRow.Value.ToString.Trim
            End If
            ' Recursion stops at the top group row or at a parent that is not a group-by row.
            If pGroupByRow.ParentRow IsNot Nothing Then
                If TypeOf (pGroupByRow.ParentRow) Is UltraGridGroupByRow Then
                    SetFields(pcEvent, DirectCast(pGroupByRow.ParentRow, UltraGridGroupByRow))
                End If

            End If
        Catch ex As Exception
            ' Errors go back to the double-click handler, which shows them and skips adding the
            ' event.
            Throw
        End Try
    End Sub

End Class
