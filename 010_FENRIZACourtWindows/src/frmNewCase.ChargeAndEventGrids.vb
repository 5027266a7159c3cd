' Drives the new-case form's charge, case event and party grids. The charges grid is display-only
' at draw time: each cell's text is computed from the row's cCaseCharge. Columns 1–3 read the
' prosecutor fields when DirectFiling is True and the initial fields otherwise. Column 2 is
' skipped during navigation and blocked from editing. For events, DisplayCaseEvents fills rows
' from _case.CaseEvents. AfterEdit writes edited cells back into the row's cCaseEvent and calls
' HandleEventSearch to link a scheduled event once type, date, time and location are filled.
' _quickEventEntryMode decides which columns may be edited and when rows are redrawn. Party rows
' get a new cCaseParty when added, and starting an edit on a name cell launches a lookup instead.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports FENRIZA.Scheduling
Imports FENRIZA.DradaNo
Imports C1.Win
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion
Imports PT = FENRIZA.Court
Imports PA = FENRIZA.Accounting

Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Only the drawn text (e.Text) is replaced; the values stored in the cells are not changed.
    ''' Rows whose UserData is a cCaseCharge get translated text for columns 1, 2, 3 and 7, and
    ''' every row then gets the date blanking further down.
    ''' </summary>
    Private Sub fgCaseCharges_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fgCaseCharges.OwnerDrawCell
        ' The global SuppressBGUIUpdates flag is raised for the whole computation and lowered at
        ' the end of the handler.
        CourtGlobal.SuppressBGUIUpdates = True
        Dim oRowCharge As cCaseCharge


        ' TryCast gives Nothing for rows without a charge, such as the header or a blank row.
        ' Those rows skip the translations.
        oRowCharge = TryCast(fgCaseCharges.Rows(e.Row).UserData, cCaseCharge)
        If oRowCharge IsNot Nothing Then
            Select Case e.Col
                Case 3
                    If Not oRowCharge.DirectFiling Then
                        ' The status cell holds a code. It is shown as its description, looked up
                        ' by the charge's table name and the field chosen by DirectFiling.
                        e.Text = CourtGlobal.Globals.GetDescriptionForFieldValue(oRowCharge.InitialChargeStatus, oRowCharge.GetTableName, "InitialChargeStatus", True, "", False)
                    Else
                        e.Text = CourtGlobal.Globals.GetDescriptionForFieldValue(oRowCharge.ProsecutorChargeStatus, oRowCharge.GetTableName, "ProsecutorChargeStatus", True, "", False)
                    End If
                Case 1
                    If Not oRowCharge.DirectFiling Then
                        If oRowCharge.InitialStatute IsNot Nothing Then
                            ' When ShowChargeDescriptionInNewCase is False, only the user-defined
                            ' code is drawn. Otherwise the code, " - " and the short description
                            ' are joined, so code C with description D is drawn as "C - D".
                            If (CourtGlobal.Globals.Settings.ShowChargeDescriptionInNewCase = False) Then
                                e.Text = oRowCharge.InitialStatute.UserDefinedCode
                            Else
                                e.Text = oRowCharge.InitialStatute.UserDefinedCode & " - " & oRowCharge.InitialStatute.StatuteShortDescription
                            End If
                        Else
                            e.Text = ""
                        End If
                    Else
                        If oRowCharge.ProsecutorStatute IsNot Nothing Then
                            If (CourtGlobal.Globals.Settings.ShowChargeDescriptionInNewCase = False) Then
                                e.Text = oRowCharge.ProsecutorStatute.UserDefinedCode
                            Else
                                e.Text = oRowCharge.ProsecutorStatute.UserDefinedCode & " - " & oRowCharge.ProsecutorStatute.StatuteShortDescription
                            End If
                        Else
                            e.Text = ""
                        End If
                    End If
                Case 2
                    If Not oRowCharge.DirectFiling Then
                        If oRowCharge.InitialStatute IsNot Nothing Then
                            ' Column 2 uses the statute's ToString rather than its code.
                            e.Text = oRowCharge.InitialStatute.ToString
                        Else
                            e.Text = ""
                        End If
                    Else
                        If Not oRowCharge.ProsecutorStatute Is Nothing Then
                            e.Text = oRowCharge.ProsecutorStatute.ToString
                        Else
                            e.Text = ""
                        End If
                    End If
                Case 7
                    ' The arresting agency is translated the same way for every charge, whatever
                    ' DirectFiling is.
                    e.Text = CourtGlobal.Globals.GetDescriptionForFieldValue(oRowCharge.ArrestingAgencyID, oRowCharge.GetTableName, "ArrestingAgencyID", True, "", False)

            End Select
        End If
        ' A date-typed cell whose value converts to the default Date (Nothing) is drawn blank
        ' instead of showing that default date.
        If Me.fgCaseCharges.GetCellStyle(e.Row, e.Col) IsNot Nothing Then
            If Me.fgCaseCharges.GetCellStyle(e.Row, e.Col).DataType Is GetType(DateTime) Then
                If CDateFromObj(Me.fgCaseCharges.Item(e.Row, e.Col)) = Nothing Then
                    e.Text = ""
                End If
            End If
        End If
        CourtGlobal.SuppressBGUIUpdates = False
    End Sub


    ''' <summary>
    ''' Column 2 is never left as the current cell. If the previous column was lower, focus jumps to
    ''' column 3; otherwise it jumps to column 1. For example, tabbing from column 1 into 2 gives 1
    ''' &lt; 2, so column 3 is selected.
    ''' </summary>
    Private Sub fgCaseCharges_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCaseCharges.RowColChange
        If Me.fgCaseCharges.Col = 2 Then
            If _iChargePreviousCol < Me.fgCaseCharges.Col Then
                'Moved to the right via tab or double click
                Me.fgCaseCharges.Select(Me.fgCaseCharges.Row, 3)
            Else
                'Moved to the left via shift tab or double click
                Me.fgCaseCharges.Select(Me.fgCaseCharges.Row, 1)
            End If
        End If

        ' The position is recorded so the next change can tell which direction the user moved.
        _iChargePreviousCol = Me.fgCaseCharges.Col
        _iChargePreviousRow = Me.fgCaseCharges.Row
    End Sub

    Private Sub fgCaseCharges_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseCharges.BeforeEdit
        Dim oCharge As cCaseCharge
        ' The header row (0) and column 2 cannot be edited.
        If e.Row > 0 AndAlso e.Col <> 2 Then
            Select Case e.Col
                Case 3
                    If Me.fgCaseCharges.Rows(e.Row).UserData IsNot Nothing Then
                        ' The late-bound assignment requires UserData to be a cCaseCharge.
                        oCharge = Me.fgCaseCharges.Rows(e.Row).UserData
                        ' Column 3 is given the cell style named after the status field this row
                        ' displays, so the edit works against the same field that OwnerDrawCell
                        ' shows.
                        If Not oCharge.DirectFiling Then
                            Me.fgCaseCharges.SetCellStyle(e.Row, 3, Me.fgCaseCharges.Styles.Item("InitialChargeStatus"))
                        Else
                            Me.fgCaseCharges.SetCellStyle(e.Row, 3, Me.fgCaseCharges.Styles.Item("ProsecutorChargeStatus"))

                        End If
                    End If
            End Select
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The statute editor opens showing only the code, not the description. It is cleared when
    ''' there is no statute ID or the statute is not loaded, so nothing from a previous row remains.
    ''' The editor must be a FENRIZAIndTranslatedTextBox, or CType throws.
    ''' </summary>
    Private Sub fgCaseCharges_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseCharges.StartEdit
        Dim oCharge As cCaseCharge
        If e.Row > 0 AndAlso e.Col <> 2 Then
            Select Case e.Col
                Case 1
                    If Me.fgCaseCharges.Rows(e.Row).UserData IsNot Nothing Then
                        oCharge = Me.fgCaseCharges.Rows(e.Row).UserData
                        If Not oCharge.DirectFiling Then
                            ' A statute ID of 0 means no statute has been chosen yet.
                            If oCharge.InitialStatuteID = 0 Then
                                CType(Me.fgCaseCharges.Editor, FENRIZAIndTranslatedTextBox).Value = Nothing
                                Me.fgCaseCharges.Editor.Text = String.Empty
                            Else
                                If oCharge.InitialStatute Is Nothing Then
                                    CType(Me.fgCaseCharges.Editor, FENRIZAIndTranslatedTextBox).Value = Nothing
                                    Me.fgCaseCharges.Editor.Text = String.Empty
                                Else
                                    Me.fgCaseCharges.Editor.Text = oCharge.InitialStatute.UserDefinedCode
                                End If
                            End If
                        Else
                            If oCharge.ProsecutorStatuteID = 0 Then
                                CType(Me.fgCaseCharges.Editor, FENRIZAIndTranslatedTextBox).Value = Nothing
                                Me.fgCaseCharges.Editor.Text = String.Empty
                            Else
                                If oCharge.ProsecutorStatute Is Nothing Then
                                    CType(Me.fgCaseCharges.Editor, FENRIZAIndTranslatedTextBox).Value = Nothing
                                    Me.fgCaseCharges.Editor.Text = String.Empty
                                Else
                                    Me.fgCaseCharges.Editor.Text = oCharge.ProsecutorStatute.UserDefinedCode
                                End If
                            End If
                        End If
                    Else
                        ' A row that has no charge attached also starts with an empty editor.
                        CType(Me.fgCaseCharges.Editor, FENRIZAIndTranslatedTextBox).Value = Nothing
                        Me.fgCaseCharges.Editor.Text = String.Empty
                    End If
            End Select
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the events grid from the case: one row per case event, holding the event in
    ''' UserData, followed by the entry row from AddCaseEventRow.
    ''' </summary>
    Private Sub DisplayCaseEvents()


        ' Setting the count to 1 keeps only the fixed header row and drops all old data rows.
        Me.fgCaseEvents.Rows.Count = 1
        Dim oRow As C1.Win.C1FlexGrid.Row = Nothing
        For Each oCaseEvent As cCaseEvent In _case.CaseEvents
            oRow = Me.fgCaseEvents.Rows.Add
            oRow.UserData = oCaseEvent
            UpdateCaseEventRow(oRow)
        Next

        ' This call is made once after the loop, including when the case has no events.
        AddCaseEventRow()
    End Sub

    Private Sub SetColumnsVisibleInEventsGrid(ByVal ctp As cCourtTypePresentation)
        ' A Nothing presentation leaves the column's visibility as it was.
        If ctp IsNot Nothing Then
            Me.fgCaseEvents.Cols(miEventAppearanceReason).Visible = ctp.General_Events_AppearanceReason
        End If
    End Sub

    ''' <summary>
    ''' Runs when the event type code cell is edited. The cell text is converted with CIntFromObj
    ''' and used as a key into EventTypes. An unknown non-empty value is reported, then the cell is
    ''' cleared and the row redrawn. A known type opens a scheduling dialog to pick one event.
    ''' </summary>
    Private Sub fgCaseEvents_EventTypeCodeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs, ByVal row As C1.Win.C1FlexGrid.Row, ByVal tCaseEvent As cCaseEvent)
        ' An empty cell leaves the row and the case event untouched.
        If row(e.Col) Is Nothing Then
        Else
            Dim sEventCode = row(e.Col).ToString
            Dim oEventType As cEventType = Nothing
            If CourtGlobal.Globals.EventTypes.Contains(CIntFromObj(sEventCode)) Then
                oEventType = CourtGlobal.Globals.EventTypes.Item(CIntFromObj(sEventCode))
            End If

            ' In quick entry mode a known type only replaces the cell with its code. Event
            ' matching is then left to HandleEventSearch, which AfterEdit calls next.
            If _quickEventEntryMode AndAlso oEventType IsNot Nothing Then
                row(miEventTypeCode) = oEventType.EventTypeCode
                Exit Sub
            End If

            If oEventType Is Nothing Then
                If sEventCode <> String.Empty Then
                    MessageBox.Show(sEventCode & " is not a valid event type.", "Invalid Event Type", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                row(e.Col) = String.Empty
                UpdateCaseEventRow(row)
                Exit Sub
            End If

            'populate a default event

            Dim frmSchedule As frmNextEvent2 = Nothing


            ' Events of the "firstappearance" type open the dialog with no judge and court type 0.
            ' Other types pass the case's court type, plus the case's judge when JudgeID is
            ' greater than 0.
            If oEventType.EventTypeKey = "firstappearance" Then
                frmSchedule = New frmNextEvent2(Nothing, oEventType, 0, False)
            Else
                If _case.JudgeID > 0 Then
                    frmSchedule = New frmNextEvent2(CourtGlobal.Globals.PartyJudges.Item(_case.JudgeID), oEventType, _case.CourtTypeID, False)
                Else
                    frmSchedule = New frmNextEvent2(Nothing, oEventType, _case.CourtTypeID, False)
                End If
            End If

            Try
                Using (frmSchedule)
                    frmSchedule.CaseToScheduleEventFor = Me._case
                    frmSchedule.DisplayMode = frmNextEvent2.eDisplayMode.SelectSingleEvent
                    ' On OK, the first selected event's ID is stored on the case event, and that
                    ' event's scheduled count is incremented and saved. Cancelling leaves EventID
                    ' unchanged.
                    If frmSchedule.ShowDialog() = DialogResult.OK Then
                        tCaseEvent.EventID = frmSchedule.SelectedEvents.Items(0).EventID
                        frmSchedule.SelectedEvents.Items(0).EventCountScheduled += 1
                        frmSchedule.SelectedEvents.Items(0).Save()
                    End If
                End Using
            Catch ex As Exception
                ' Errors from the dialog or the save are shown to the user and not passed on to
                ' the caller.
                MessageBox.Show(ex.Message, "Benchmark", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Applies a cell edit to the row's case event. A row with no UserData (the blank entry row)
    ''' gets a new event from CaseFile.CaseEvents.CreateNew on its first edit. Edits to the type,
    ''' date, time or location column then go through HandleEventSearch.
    ''' </summary>
    Private Sub fgCaseEvents_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseEvents.AfterEdit
        Dim bUpdate As Boolean = False
        Dim oRow As C1.Win.C1FlexGrid.Row = Me.fgCaseEvents.Rows(e.Row)
        Dim oCaseEvent As cCaseEvent = Nothing
        If Me.fgCaseEvents.Rows(e.Row).UserData IsNot Nothing Then
            oCaseEvent = oRow.UserData
        Else
            oCaseEvent = Me.CaseFile.CaseEvents.CreateNew()
            oRow.UserData = oCaseEvent
        End If

        Select Case e.Col
            Case Me.miEventTypeCode
                fgCaseEvents_EventTypeCodeEdit(sender, e, oRow, oCaseEvent)
            Case Me.miEventAppearanceReason
                ' The appearance reason is stored only if the trimmed text equals the Code of some
                ' entry in Lookups. Unmatched text leaves the previous reason in place, and blank
                ' text clears it.
                If oRow.Item(e.Col) Is Nothing Then
                    Exit Sub
                End If
                Dim sAppearanceReason As String = CStrFromObj(Me.fgCaseEvents.Rows(e.Row).Item(Me.miEventAppearanceReason)).Trim
                If sAppearanceReason.Length > 0 Then
                    Dim oLookup As cLookup = CourtGlobal.Globals.Lookups.Where(Function(lookupItem As cLookup) lookupItem.Code = sAppearanceReason).FirstOrDefault()
                    If oLookup IsNot Nothing Then
                        oCaseEvent.AppearanceReason = oLookup.Code
                    End If
                    oLookup = Nothing
                Else
                    oCaseEvent.AppearanceReason = String.Empty
                End If
                ' The appearance reason column is not in colList, so this True is kept and the row
                ' is redrawn even in quick entry mode.
                bUpdate = True
            Case Me.miEventDate
                Dim dt As Date = oCaseEvent.CaseStartDateTime
                Dim dt2 As Date = CDateFromObj(oRow(e.Col))
                ' The date column replaces the whole CaseStartDateTime with the converted cell
                ' value.
                oCaseEvent.CaseStartDateTime = CDateFromObj(oRow(e.Col))
            Case Me.miEventTime
                Dim dt As Date = oCaseEvent.CaseStartDateTime
                Dim dt2 As Date = CDateFromObj(oRow(e.Col))
                ' The time column keeps the event's current date and takes the time from the cell.
                ' For example, day D at 09:00 edited to 14:30 becomes day D at 14:30.
                oCaseEvent.CaseStartDateTime = New Date(dt.Year, dt.Month, dt.Day, dt2.Hour, dt2.Minute, dt2.Second, dt2.Millisecond, DateTimeKind.Local)
        End Select

        ' Only these four columns feed event matching. For them bUpdate is overwritten by the
        ' search result.
        Dim colList As New System.Collections.Generic.List(Of Integer)(New Integer() {Me.miEventTypeCode, Me.miEventDate, Me.miEventTime, Me.miEventLocation})
        If colList.Contains(e.Col) Then
            bUpdate = HandleEventSearch(oCaseEvent, oRow, e.Col)
        End If

        ' Outside quick entry mode the row is always redrawn and AddCaseEventRow is called. In
        ' quick entry mode this happens only when bUpdate is True.
        If _quickEventEntryMode = False OrElse bUpdate Then
            UpdateCaseEventRow(oRow)
            AddCaseEventRow()
        End If
    End Sub

    ''' <summary>
    ''' Links the case event to a scheduled event once location, type code and date are all filled.
    ''' It fetches events for the combined date-time and type, then filters them in memory for
    ''' active rows at that start time in that courtroom. One match is attached directly, several
    ''' open a chooser, and none offer to create an event. Returns True whenever the fields were
    ''' complete, even if the user declined; returns False otherwise.
    ''' </summary>
    Private Function HandleEventSearch(tCaseEvent As cCaseEvent, row As C1.Win.C1FlexGrid.Row, colIndex As Integer) As Boolean
        Dim bResult As Boolean = False
        Dim strLocation As String = CStrFromObj(row(Me.miEventLocation))
        Dim strEventType As String = CStrFromObj(row(Me.miEventTypeCode))
        Dim dtPartA As DateTime = CDateFromObj(row(Me.miEventDate))
        Dim dtPartB As DateTime = CDateFromObj(row(Me.miEventTime))
        ' The date comes from the date cell and the time from the time cell. For example, day D
        ' from the first and 09:15 from the second gives day D at 09:15, local kind.
        Dim eventDateTime As DateTime = New DateTime(dtPartA.Year, dtPartA.Month, dtPartA.Day, dtPartB.Hour, dtPartB.Minute, dtPartB.Second, dtPartB.Millisecond, DateTimeKind.Local)

        ' A date equal to the default Date value fails this check and counts as not entered.
        If (Not String.IsNullOrEmpty(strLocation)) AndAlso (Not String.IsNullOrEmpty(strEventType)) AndAlso (eventDateTime.Date <> Nothing) Then
            ' The type is found by the code text in the cell, not by ID.
            Dim EventType As cEventType = CourtGlobal.Globals.EventTypes.GetByEventTypeCode(strEventType)
            Dim dt As DataTable = FENRIZA.Court.Business.cEvents.GetEventsByParameters(CourtGlobal.Globals.Database, eventDateTime, 0, EventType.EventTypeID)
            Dim sb As New System.Text.StringBuilder
            sb.Append("Active = 1")
            sb.Append(" AND ")
            ' StartDateTime is matched against the string form of eventDateTime.
            sb.Append(String.Format("StartDateTime = '{0}'", eventDateTime.ToString))
            sb.Append(" AND ")
            ' Single quotes are doubled so a quote in the location cannot end the filter's string
            ' literal.
            sb.Append(String.Format("CourtRoomCode = '{0}'", strLocation.Replace("'", "''")))

            Dim dra As DataRow()

            dra = dt.Select(sb.ToString)

            If Not dra Is Nothing AndAlso dra.Count > 0 Then
                'We have a result
                If dra.Count = 1 Then
                    ' An EventID that converts to 0 or less attaches nothing, but the function
                    ' still returns True.
                    Dim nEventID As Integer = CIntFromObj(dra.First.Item("EventID"))
                    If nEventID > 0 Then
                        Using eventObj As New cEvent(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                            eventObj.Load(nEventID)
                            'Attach event to case
                            tCaseEvent.EventID = nEventID
                            eventObj.EventCountScheduled += 1 ' tracks how many times this event has been used
                            eventObj.Save()
                        End Using
                    End If
                Else
                    ' With several matches, the chooser is pre-filled with the case event's start
                    ' time and the event type.
                    Dim objEvent As New cEvent(CourtGlobal.Database, CourtGlobal.Globals)
                    objEvent.StartDateTime = tCaseEvent.CaseStartDateTime
                    objEvent.EventTypeID = EventType.EventTypeID
                    Using frmSchedule As New frmNextEvent2(objEvent)
                        frmSchedule.CaseToScheduleEventFor = Me._case
                        frmSchedule.DisplayMode = frmNextEvent2.eDisplayMode.SelectSingleEvent
                        If frmSchedule.ShowDialog() = DialogResult.OK Then
                            tCaseEvent.EventID = frmSchedule.SelectedEvents.Items(0).EventID
                            frmSchedule.SelectedEvents.Items(0).EventCountScheduled += 1
                            frmSchedule.SelectedEvents.Items(0).Save()
                        End If
                    End Using
                End If
            Else
                ' With no match, the user may create a new event. Answering No still returns True.
                If MessageBox.Show(String.Format("No event matches found.{0}Do you want to create a new event?", Environment.NewLine), "Benchmark", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    ' The new event spans one hour from the combined start time and is placed in
                    ' the typed courtroom.
                    Dim e As cEvent = PopUpCreateEvent(EventType.EventTypeID, eventDateTime, strLocation)
                    If e IsNot Nothing Then
                        tCaseEvent.EventID = e.EventID
                        e.EventCountScheduled += 1 ' tracks how many times this event has been used
                        e.Save()
                    Else
                        MessageBox.Show("Event creation cancelled by user.", "Benchmark", MessageBoxButtons.OK)
                    End If
                End If
            End If
            ' Reached for every outcome above, including cancelled dialogs.
            bResult = True
        Else
            ' A missing field is reported only when the edited column's index is greater than that
            ' field's column index. This avoids prompting for fields the user may not have reached
            ' yet.
            If (String.IsNullOrEmpty(strEventType)) AndAlso (colIndex > miEventTypeCode) Then
                MessageBox.Show("Please enter a value for event type.", "Benchmark", MessageBoxButtons.OK)
            End If

            If (eventDateTime.Date = Nothing) AndAlso (colIndex > miEventDate) Then
                MessageBox.Show("Please enter values for event date and time.", "Benchmark", MessageBoxButtons.OK)
            End If

            If (String.IsNullOrEmpty(strLocation)) AndAlso (colIndex > miEventLocation) Then
                MessageBox.Show("Please enter a value for event location.", "Benchmark", MessageBoxButtons.OK)
            End If
            bResult = False
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Opens the special event dialog pre-filled with the type, a one-hour span, the courtroom and
    ''' the case's court type. On OK, the event is marked Active and saved before it is returned.
    ''' Cancelling returns Nothing.
    ''' </summary>
    Private Function PopUpCreateEvent(eventTypeId As Integer, startDateTime As DateTime, courtRoomCode As String) As cEvent
        Dim result As cEvent = Nothing
        Using addSpecialEvent As New frmAddSpecialEvent(eventTypeId, startDateTime, startDateTime.AddHours(1), courtRoomCode)
            addSpecialEvent.SpecialEventsControl.DisplayForCourtTypeID = Me.CaseFile.CourtTypeID
            If addSpecialEvent.ShowDialog() = DialogResult.OK Then
                result = addSpecialEvent.EventObject
                result.Active = True
                result.Save()
            End If
        End Using
        Return result
    End Function

    Private Sub fgCaseEvents_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCaseEvents.GotFocus
    End Sub

    Private Sub fgCaseEvents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgCaseEvents.KeyDown

        ' The DoLookup key on the type code column opens the editor of column 1, launches its
        ' lookup if that editor is a FENRIZAIndTranslatedTextBox, and then commits the edit.
        If e.KeyCode = CourtGlobal.CourtKeys.DoLookup Then
            If fgCaseEvents.Col = Me.miEventTypeCode Then
                fgCaseEvents.StartEditing(fgCaseEvents.Row, 1)
                Dim oTranslatedEdit As FENRIZAIndTranslatedTextBox = TryCast(Me.fgCaseEvents.Cols(1).Editor, FENRIZAIndTranslatedTextBox)
                If oTranslatedEdit IsNot Nothing Then
                    oTranslatedEdit.LaunchLookup()
                End If
                fgCaseEvents.FinishEditing()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The type code can always be edited. The appearance reason can be edited only once the row
    ''' has a type code. All other columns can be edited only in quick entry mode.
    ''' </summary>
    Private Sub fgCaseEvents_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseEvents.StartEdit
        Select Case e.Col
            Case miEventTypeCode
            Case miEventAppearanceReason
                If fgCaseEvents.Rows(e.Row).Item(miEventTypeCode) Is Nothing Then e.Cancel = True
            Case Else
                If _quickEventEntryMode = False Then
                    e.Cancel = True
                End If
        End Select
    End Sub

#Region "Parties"

    ''' <summary>
    ''' Starting an edit on the party name column is turned into a lookup. The attorney column is
    ''' handled the same way when UseAttorneyCodeInNewCase is False. The cell is selected, the edit
    ''' is finished, and fgParties_KeyDown is called with a synthetic DoLookup key.
    ''' </summary>
    Private Sub fgParties_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.StartEdit
        Dim bAddRow As Boolean = False
        ' The row must be a data row: at or after the fixed rows and within the row count.
        If e.Row >= fgParties.Rows.Fixed AndAlso
            e.Row < fgParties.Rows.Count Then
            If e.Col = miPartyName Then
                bAddRow = True
            ElseIf e.Col = miAttorney AndAlso CourtGlobal.Globals.Settings.UseAttorneyCodeInNewCase = False Then
                If bAddRow = False Then
                    bAddRow = True
                End If

            End If
        End If

        If bAddRow Then
            fgParties.Select(e.Row, e.Col)
            fgParties.FinishEditing()
            Dim oKeyE As New KeyEventArgs(CourtGlobal.CourtKeys.DoLookup)
            fgParties_KeyDown(fgParties, oKeyE)
        End If
    End Sub

    ''' <summary>
    ''' Each newly added party row gets the CasePartyType style on its party type cell and a new
    ''' cCaseParty from CaseParties.CreateNew as its UserData.
    ''' </summary>
    Private Sub fgPlaintiffs_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.AfterAddRow
        Dim cellRange As C1.Win.C1FlexGrid.CellRange
        cellRange = Me.fgParties.GetCellRange(e.Row, miPartyType) ' attempt to set cell type
        cellRange.Style = CType(Me.fgParties.Styles("CasePartyType"), C1.Win.C1FlexGrid.CellStyle)

        Dim oCaseParty As cCaseParty = Me.CaseParties.CreateNew
        Me.fgParties.Rows(e.Row).UserData = oCaseParty
    End Sub

    Private Sub fgParties_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgParties.Leave
        ' The grid is not touched while it is being disposed, because Leave can fire during form
        ' teardown.
        If Not Me.fgParties.IsDisposed AndAlso Me.fgParties.Disposing = False Then
            ' If there are data rows, the selection resets to the first data row, column 1.
            ' Otherwise Row = -1 clears the current row.
            If fgParties.Rows.Count > fgParties.Rows.Fixed Then
                'reset the selection to the first data cell
                Me.fgParties.Row = fgParties.Rows.Fixed
                Me.fgParties.Col = 1
            Else
                Me.fgParties.Row = -1
            End If
        End If
    End Sub
#End Region
End Class
