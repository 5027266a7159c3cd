' Holds the case form's list actions and its alert flashing. Two list actions walk the selected,
' visible grid rows, run a stored procedure for each PartyID, send a registration email and report
' how many rows failed. Other actions change an event's judge, add a special event to the selected
' cases, send cited charges and edit the retention date. Handlers for events from the bound case
' keep read-only state, the file location text and the tab colour in step, and set FlashTimerText.
' Each FlashTimer tick then toggles the colours of the alert labels and stops the timer once there
' is nothing left to flash.
Imports CourtConstants
Imports FENRIZA.Core
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Messages
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion

Partial Public Class frmCaseInformation
    Inherits FENRIZAForm

#Region "Variables"

#End Region

#Region "Methods"

#Region "List Management Methods"

    ''' <summary>
    ''' Runs only after the user answers Yes. Each qualifying row gets its own connection and its
    ''' own Try, so a PartyID that throws is counted in failedRows and logged, and the loop moves on
    ''' to the next row. The email goes out only after the stored procedure returns without error.
    ''' </summary>
    Private Sub ActivateAttorneyRegistration()
        ' Create new list action "Activate Attorney Registration"
        If MessageBox.Show("Activate Registrations for selected rows?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ' The wait cursor is set first, and DoEvents pumps pending messages so the cursor
            ' shows before the loop blocks the UI thread with database calls.
            Application.UseWaitCursor = True
            Application.DoEvents()
            ' Disabling fgList keeps the user from changing the selection while the loop is
            ' reading Selected on each row.
            Me.fgList.Enabled = False
            ' Counts only rows whose procedure call, party load or email threw. Rows the filter
            ' below skips are not counted.
            Dim failedRows As Integer = 0
            Try
                Dim selRow As C1.Win.C1FlexGrid.Row = Nothing
                ' Starts at index 1, so row 0 is never processed. With the grid's default single
                ' fixed row, row 0 is the header.
                For i As Integer = 1 To Me.fgList.Rows.Count - 1
                    selRow = Me.fgList.Rows(i)
                    ' A row qualifies only when all of these hold: it is selected, it is visible,
                    ' the grid has a PartyID column and the value converts to a positive integer.
                    ' Selected rows that are hidden are skipped. A PartyID of 0 is skipped
                    ' silently and is not counted as failed.
                    If selRow.Selected AndAlso CType(selRow, C1.Win.C1FlexGrid.RowCol).IsVisible AndAlso Me.fgList.Cols.Contains("PartyID") AndAlso CIntFromObj(selRow("PartyID")) > 0 Then
                        'Activate selected attorney registration here..
                        Try
                            ' The nested Using blocks dispose the command and close the connection
                            ' when the block ends, and this also happens when ExecuteNonQuery
                            ' throws.
                            Using cn As New System.Data.SqlClient.SqlConnection(Globals.Database.GetConnectionStringFull)
                                cn.Open()
                                Using command As SqlClient.SqlCommand = New SqlClient.SqlCommand("Web_ActivateRegistration", cn)
                                    command.CommandType = CommandType.StoredProcedure
                                    Dim p As SqlClient.SqlParameter = command.CreateParameter
                                    p.ParameterName = "@PartyID"
                                    p.Value = CIntFromObj(selRow("PartyID"))
                                    p.DbType = DbType.Int32
                                    command.Parameters.Add(p)

                                    command.ExecuteNonQuery()
                                End Using
                            End Using
                            ' The party is loaded by the same PartyID only after the procedure
                            ' call and is disposed once the email is sent. This action passes
                            ' False to SendRegistrationEmail, while the reject action passes True.
                            Using p As New cParty(Globals.Database, Globals)
                                p.Load(CIntFromObj(selRow("PartyID")))
                                p.SendRegistrationEmail(False)
                            End Using
                        Catch ex As Exception
                            failedRows += 1
                            LogMessage(ex.Message, ex, TraceEventType.Error, False)
                        End Try
                    End If
                Next
            Catch ex As Exception
                'just in case.. this should NOT be possible
                LogMessage(ex.Message, ex, TraceEventType.Error, False)
            Finally
                ' This runs even after an error. The grid is enabled again and "Complete" is
                ' shown with the number of rows that failed, if any; details are in the log.
                Me.fgList.Enabled = True
                Application.UseWaitCursor = False
                Application.DoEvents()
                ' The warning variant appears only when at least one row threw. For example, three
                ' selected rows with one failing email gives "1 row(s) failed".
                If failedRows > 0 Then
                    MessageBox.Show(String.Format("List Action 'Activate Attorney Registration' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show(String.Format("List Action 'Activate Attorney Registration' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End Try
            ' Runs outside the Try, after the completion message is dismissed. The lists are
            ' redisplayed only when a query is set and it asks for a refresh after list actions;
            ' otherwise the grid keeps showing the values from before the action.
            If Me._query IsNot Nothing AndAlso Me._query.RefreshAfterListAction Then Me.DisplayLists(False, True)
        End If

    End Sub


    ''' <summary>
    ''' Follows the same flow as ActivateAttorneyRegistration, with a different stored procedure and
    ''' True passed to SendRegistrationEmail. The per-row Try keeps one failing PartyID from
    ''' stopping the remaining rows.
    ''' </summary>
    Private Sub RejectAttorneyRegistration()
        ' Create new list action "Reject Attorney Registration"
        If MessageBox.Show("Reject Attorney Registrations for selected rows?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Application.UseWaitCursor = True
            Application.DoEvents()
            Me.fgList.Enabled = False
            Dim failedRows As Integer = 0
            Try
                Dim selRow As C1.Win.C1FlexGrid.Row = Nothing
                For i As Integer = 1 To Me.fgList.Rows.Count - 1
                    selRow = Me.fgList.Rows(i)
                    ' Uses the same row filter as the activate action: the row must be selected
                    ' and visible, the PartyID column must exist and its value must be above zero.
                    If selRow.Selected AndAlso CType(selRow, C1.Win.C1FlexGrid.RowCol).IsVisible AndAlso Me.fgList.Cols.Contains("PartyID") AndAlso CIntFromObj(selRow("PartyID")) > 0 Then
                        'Reject selected attorney registration here..
                        Try
                            ' The rejection procedure runs before the email goes out. If the
                            ' procedure throws, the catch skips the email and that row stays
                            ' unrejected.
                            Using cn As New System.Data.SqlClient.SqlConnection(Globals.Database.GetConnectionStringFull)
                                cn.Open()
                                Using command As SqlClient.SqlCommand = New SqlClient.SqlCommand("Win_RejectAttorneyRegistration", cn)
                                    command.CommandType = CommandType.StoredProcedure
                                    Dim p As SqlClient.SqlParameter = command.CreateParameter
                                    p.ParameterName = "@PartyID"
                                    p.Value = CIntFromObj(selRow("PartyID"))
                                    p.DbType = DbType.Int32
                                    command.Parameters.Add(p)

                                    command.ExecuteNonQuery()
                                End Using
                            End Using

                            Using p As New cParty(Globals.Database, Globals)
                                p.Load(CIntFromObj(selRow("PartyID")))
                                ' Use notifications instead of modal messages here.. if this uses frmNewNotification we'll be printing to ptgsmtp first, which will circumvent the notifications. 
                                p.SendRegistrationEmail(True)
                            End Using

                        Catch ex As Exception
                            failedRows += 1
                            LogMessage(ex.Message, ex, TraceEventType.Error, False)
                        End Try
                    End If
                Next
            Catch ex As Exception
                'just in case.. this should NOT be possible
                LogMessage(ex.Message, ex, TraceEventType.Error, False)
            Finally
                Me.fgList.Enabled = True
                Application.UseWaitCursor = False
                Application.DoEvents()
                ' The failure count covers only per-row exceptions. A plain "Complete" can
                ' therefore also mean that no row passed the filter and nothing was processed.
                If failedRows > 0 Then
                    MessageBox.Show(String.Format("List Action 'Reject Attorney Registration' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show(String.Format("List Action 'Reject Attorney Registration' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End Try
            ' The refresh happens only after the user has dismissed the completion message.
            If Me._query IsNot Nothing AndAlso Me._query.RefreshAfterListAction Then Me.DisplayLists(False, True)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Requires a selected event. The judge dialog opens preset with that event's current judge,
    ''' and Cancel leaves every event unchanged.
    ''' </summary>
    Private Sub ChangeJudgeForEvent()
        'save changes in  db

        If CourtDocketManager.SelectedEvent IsNot Nothing Then
            Using frm As New frmSelectJudge(CourtDocketManager.SelectedEvent.Judge)
                If frm.ShowDialog = DialogResult.OK Then
                    CourtDocketManager.SelectedEvent.Judge = frm.Judge
                    ' Each event in SelectedEvents gets the new judge and is saved one at a time.
                    ' If a Save throws, the events before it stay saved and the ones after it keep
                    ' their old judge.
                    For Each evnt In CourtDocketManager.SelectedEvents
                        evnt.Judge = frm.Judge
                        evnt.Save()
                    Next
                    ' SelectedEvent is saved once more after the loop. Both labels then show its
                    ' JudgeName property rather than the dialog's value directly.
                    CourtDocketManager.SelectedEvent.Save()
                    Me.lblJudgeName.Text = CourtDocketManager.SelectedEvent.JudgeName
                    Me.btnJudge.Text = CourtDocketManager.SelectedEvent.JudgeName
                End If
            End Using
        Else
            MessageBox.Show("There is no event selected. Please select an event.", "Change Judge For Event", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Add Special Event to Cases
    ''' </summary>
    Private Sub AddSpecialEventToSelectedCases()

        ' Stops with a warning before any dialog opens when the form has no case loaded.
        If _case Is Nothing Then
            MessageBox.Show("Please select a case!", "No Case Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim evnt As cEvent = Nothing
        Dim aCase As cCase = Nothing

#Region "Ask for Event/Date/Time/Judge"
        Using frm As New frmAddSpecialEvent
            ' The special-event choices are limited to the current case's court type, and the
            ' event's judge defaults to the case's judge.
            frm.SpecialEventsControl.DisplayForCourtTypeID = CaseObject.CourtTypeID
            frm.EventObject.JudgeID = _case.JudgeID
            If frm.ShowDialog = DialogResult.OK Then
                evnt = frm.EventObject
                ' The event is marked active and saved once, before any case is touched. The same
                ' cEvent instance is then passed to ScheduleCaseEvent for each selected case.
                evnt.Active = True

                evnt.Save()

#Region "Create an Event for each selected case"
                ' Unlike the list actions, this uses For Each over every row and checks only
                ' Selected, not visibility. Each selected row's CaseID is looked up, and rows with
                ' no matching case are skipped.
                For Each row As C1.Win.C1FlexGrid.Row In fgList.Rows
                    If row.Selected Then
                        aCase = CourtDocketManager.GetCase(CIntFromObj((row("CaseID"))))
                        If aCase IsNot Nothing Then
                            aCase.ScheduleCaseEvent(evnt)
                            ' Each case's events are saved right after scheduling. There is no Try
                            ' here, so an exception stops the loop and leaves only the earlier
                            ' cases saved.
                            aCase.CaseEvents.Save()
                        End If
                    End If
                Next
                ' Disposal happens only on the OK path, after all the selected cases have been
                ' scheduled.
                evnt.Dispose()
#End Region
            End If
        End Using
#End Region
        aCase = Nothing
        evnt = Nothing
    End Sub

    ''' <summary>
    ''' Scans the current case's charges and stops at the first one whose CitationID is above zero.
    ''' For example, CitationIDs 0, 0 and 17 set hasCitations on the third charge. With no charges,
    ''' or none above zero, only the information message is shown.
    ''' </summary>
    Private Sub SendToTCATS()
        'Modification regarding Send to WCDS from Civil
        Dim hasCitations As Boolean
        For Each c As cCaseCharge In _case.CaseCharges
            If c.CitationID > 0 Then
                hasCitations = True
                Exit For
            End If
        Next
        If hasCitations Then
            Me.CaseObject.SendToTCATS()
        Else
            MessageBox.Show("There are no Charges that contain Citations, nothing to send.", "Nothing to Send", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub EditRetentionDate()
        'Only allow date selection for past dates
        Using frm As New frmGetDate("Retention", Me.CaseObject.RetentionDate)
            frm.AllowFutureDates = False
            ' Only OK writes the chosen date and saves the case. Cancel leaves RetentionDate as it
            ' was.
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                CaseObject.RetentionDate = frm.dtpDate.Value
                CaseObject.Save()
            End If
        End Using
    End Sub

#Region "Handle"

    ''' <summary>
    ''' Ignores events raised by any case whose CaseID differs from the form's case. When the
    ''' process has turned off and the case is hidden from the web, the user is asked whether to
    ''' un-hide it.
    ''' </summary>
    Private Sub HandleActiveProcess(ByVal sender As Object, ByVal e As EventArgs) Handles _case.ActiveProcessChanged
        Try
            Dim c As cCase = TryCast(sender, cCase)

            If c IsNot Nothing AndAlso c.CaseID = _case.CaseID Then
                ActiveProcess = c.ActiveProcess
                If c.ActiveProcess = False AndAlso c.CaseSecurity = CourtConstants.CaseSecurity.HideFromWeb Then
                    If MessageBox.Show("Do you want to un-hide this case from the web?", "Un-Hide Case From Web?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        c.UnHideCaseFromWeb()
                    End If
                End If
                ' FlashActiveProcessCode reads FlashTimerText on every tick, so the new process
                ' text shows on the next blink. Any exception is reported through ShowError with
                ' the case string rather than leaving the handler.
                FlashTimerText = c.ActiveProcessText
                CourtGlobal.HandleToMainForm.UpdateTabColor(Me)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling ActiveProcess for Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try
    End Sub

    ''' <summary>
    ''' Nothing changes unless the user's rights contain the key "editclosedfile" and the status has
    ''' a CaseStatus lookup. Otherwise ReadOnly keeps its previous value.
    ''' </summary>
    Private Sub _case_CaseStatusChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _case.CaseStatusChanged
        If CurrentUser.Rights.ContainsKey("editclosedfile") Then
            If Not Object.ReferenceEquals(Globals.Lookups.GetByCodeLookupGroup(_case.CaseStatus, "CaseStatus"), Nothing) Then
                If Globals.Lookups.GetByCodeLookupGroup(_case.CaseStatus, "CaseStatus").LookupKey = "closed" Then
                    ' A closed case is read-only when the user lacks EditClosedFile access or the
                    ' case itself is read-only. For example, access granted and the case not
                    ' read-only gives ReadOnly False. Any other status simply mirrors
                    ' _case.IsReadOnly.
                    Me.ReadOnly = Not CurrentUser.Rights.CanAccess("EditClosedFile") OrElse _case.IsReadOnly
                Else
                    Me.ReadOnly = _case.IsReadOnly
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the tab colour reacts here, and only for events from the form's own case.
    ''' </summary>
    Private Sub HandleActiveProbation(ByVal sender As Object, ByVal e As EventArgs) Handles _case.ActiveProbationChanged
        Try
            Dim c As cCase = TryCast(sender, cCase)
            If c IsNot Nothing AndAlso c.CaseID = _case.CaseID Then
                CourtGlobal.HandleToMainForm.UpdateTabColor(Me)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling ActiveProbation for Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try
    End Sub

    Private Sub HandleCaseFileLocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _case.CaseFileLocation_Changed
        If Not _case.CurrentCaseFileLocation Is Nothing Then
            ' The description is trimmed and upper-cased, so " Vault 3 " shows as "CASE FILE
            ' LOCATION: VAULT 3". When no location is set, the button shows NOT SET.
            btnCaseFileLocation.Text = "CASE FILE LOCATION: " & _case.CurrentCaseFileLocation.LocationDescription.Trim.ToUpper
        Else
            btnCaseFileLocation.Text = "CASE FILE LOCATION: NOT SET"
        End If
    End Sub

    Private Sub _case_CaseFileLocation_Changed2(ByVal location As String, ByVal e As EventArgs) Handles _case.CaseFileLocation_Changed2
        ' This event passes the location text directly, and it is shown as given, with no trimming
        ' or upper-casing.
        Me.btnCaseFileLocation.Text = String.Format("CASE FILE LOCATION: {0}", location)
    End Sub


    Private Sub FlashingActiveProcessCode(sender As Object, e As EventArgs) Handles FlashTimer.Tick
        'call all of the Flash blink methods so that they rotate through the processes
        Dim stopFlash As Boolean = False

        If _loadingCase = False Then  'Only perform the flashing routines if a case is not in the process of being loaded. This avoids locking up the UI. 
            ' Uses Or rather than OrElse, so all six calls run on every tick and each visible
            ' alert toggles even after an earlier one returns True. Passing False for freeze skips
            ' the SuspendLayout and ResumeLayout calls. stopFlash is True when at least one alert
            ' flashed.
            stopFlash = FlashActiveProcessCode(False) _
                        Or FlashActiveProcessOther(False) _
                        Or FlashJuvenileActiveProcessCode(False) _
                        Or FlashPartyDispAlert(False) _
                        Or FlashRedactionNeeded(False) _
                        Or FlashPartyAlerts(False)

            ' The timer stops only on a tick where none of the six alerts flashed. While a case is
            ' loading, the timer keeps ticking but neither flashes nor stops.
            If stopFlash = False Then FlashTimer.Stop()
        End If


    End Sub

    ''' <summary>
    ''' Toggles the sealed label between red text on black and black text on red, with
    ''' utbCaseSealed's background following. Nothing happens unless the label is visible, and the
    ''' return value reports whether a toggle took place. freeze defaults to True, which wraps the
    ''' change in SuspendLayout and ResumeLayout.
    ''' </summary>
    Private Function FlashCaseSealedAlert(Optional ByVal freeze As Boolean = True) As Boolean
        Try
            If lblCaseSealed.Visible Then
                If freeze = True Then utbCaseSealed.SuspendLayout()

                With lblCaseSealed
                    ' The current ForeColor is the only state kept. A label in any colour other
                    ' than red turns red on black on its first call.
                    If .ForeColor = Color.Red Then
                        .ForeColor = Color.Black
                        .BackColor = Color.Red
                        utbCaseSealed.BackColor = Color.Red
                    Else
                        .ForeColor = Color.Red
                        .BackColor = Color.Black
                        utbCaseSealed.BackColor = Color.Black
                    End If
                End With

                If freeze = True Then utbCaseSealed.ResumeLayout()
                Return True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling FlashCaseSealedAlert on Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try

        Return False
    End Function

    Private Function FlashCaseExpungedAlert(Optional ByVal freeze As Boolean = True) As Boolean
        Try
            If lblCaseExpunged.Visible Then
                ' The expunged alert toggles utbCaseSealed's background, the same panel the sealed
                ' alert uses.
                If freeze = True Then utbCaseSealed.SuspendLayout()

                With lblCaseExpunged
                    If .ForeColor = Color.Red Then
                        .ForeColor = Color.Black
                        .BackColor = Color.Red
                        utbCaseSealed.BackColor = Color.Red
                    Else
                        .ForeColor = Color.Red
                        .BackColor = Color.Black
                        utbCaseSealed.BackColor = Color.Black
                    End If
                End With

                If freeze = True Then utbCaseSealed.ResumeLayout()
                Return True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling FlashCaseExpungedAlert on Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try

        Return False
    End Function

    Private Function FlashCaseConfidentialAlert(Optional ByVal freeze As Boolean = True) As Boolean
        Try
            If lblCaseConfidential.Visible Then
                ' The confidential alert also toggles utbCaseSealed, so this panel's colour
                ' follows whichever of the three alerts ran last.
                If freeze = True Then utbCaseSealed.SuspendLayout()

                With lblCaseConfidential
                    If .ForeColor = Color.Red Then
                        .ForeColor = Color.Black
                        .BackColor = Color.Red
                        utbCaseSealed.BackColor = Color.Red
                    Else
                        .ForeColor = Color.Red
                        .BackColor = Color.Black
                        utbCaseSealed.BackColor = Color.Black
                    End If
                End With

                If freeze = True Then utbCaseSealed.ResumeLayout()
                Return True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling FlashCaseConfidentialAlert on Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try

        Return False
    End Function

    Private Function FlashPartyDispAlert(Optional ByVal freeze As Boolean = True) As Boolean
        Try
            ' Unlike the sealed check, this also runs when the label is hidden but has text. A
            ' hidden alert with text therefore still returns True and keeps FlashTimer running.
            If lblPartyDispositionAlert.Visible OrElse lblPartyDispositionAlert.Text.Length > 0 Then
                If freeze = True Then utbPartyDispositionAlert.SuspendLayout()

                With lblPartyDispositionAlert
                    If .ForeColor = Color.Red Then
                        .ForeColor = Color.Black
                        .BackColor = Color.Red
                        utbPartyDispositionAlert.BackColor = Color.Red
                    Else
                        .ForeColor = Color.Red
                        .BackColor = Color.Black
                        utbPartyDispositionAlert.BackColor = Color.Black
                    End If
                End With

                If freeze = True Then utbPartyDispositionAlert.ResumeLayout()
                Return True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling PartyDispAlertTimer on Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try

        Return False
    End Function

    Private Function FlashActiveProcessOther(Optional ByVal freeze As Boolean = True) As Boolean
        Try
            ' The same rule applies here: non-empty text alone is enough to flash and to return
            ' True.
            If lblOtherActiveProcess.Visible OrElse lblOtherActiveProcess.Text.Length > 0 Then
                If freeze = True Then utbOtherActiveProcess.SuspendLayout()

                With lblOtherActiveProcess
                    If .ForeColor = Color.Red Then
                        .ForeColor = Color.Black
                        .BackColor = Color.Red
                        utbOtherActiveProcess.BackColor = Color.Red
                    Else
                        .ForeColor = Color.Red
                        .BackColor = Color.Black
                        utbOtherActiveProcess.BackColor = Color.Black
                    End If
                End With

                If freeze = True Then utbOtherActiveProcess.ResumeLayout()
                Return True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling FlashTimerOther on Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try

        Return False
    End Function

    ''' <summary>
    ''' This method will flash/blink the text for ActiveProcessCode in the Alerts section of the form.
    ''' </summary>
    ''' <returns>True if actually did a flash, False if did nothing</returns>
    ''' <remarks>Called on every tick of FlashTimer. If you stop the timer then this code will not execute</remarks>
    Private Function FlashActiveProcessCode(Optional ByVal freeze As Boolean = True) As Boolean
        Try
            If lblActiveProcess.Visible Then
                If freeze = True Then utbActiveProcess.SuspendLayout()
                ' The label text is rewritten on every tick from FlashTimerText. Text that is
                ' blank or only whitespace shows "ACTIVE PROCESS (Undefined)" instead.
                If Not FlashTimerText.Trim() = "" Then
                    lblActiveProcess.Text = FlashTimerText
                Else
                    lblActiveProcess.Text = "ACTIVE PROCESS (Undefined)"
                End If
                With lblActiveProcess
                    ' Only the label's text colour toggles here; the background swap happens on
                    ' utbActiveProcess alone.
                    If .ForeColor = Color.Red Then
                        .ForeColor = Color.Black
                        utbActiveProcess.BackColor = Color.Red
                    Else
                        .ForeColor = Color.Red
                        utbActiveProcess.BackColor = Color.Black
                    End If

                End With
                ' Each flash forces utbActiveProcess and its surrounding panel visible.
                ' pnlHeader.Refresh then repaints the header at once rather than waiting for the
                ' next paint.
                Me.utbActiveProcess.Visible = True
                Me.pnl_utbActiveProcess_utbConfidentialAddress.Visible = True
                If freeze = True Then utbActiveProcess.ResumeLayout()
                pnlHeader.Refresh()

                Return True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling FlashingActiveProcessCode on Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try

        Return False
    End Function

    Private Function FlashJuvenileActiveProcessCode(Optional ByVal freeze As Boolean = True) As Boolean
        Try
            If lblJuvenile.Visible Then
                If freeze = True Then utbJuvenile.SuspendLayout()

                With lblJuvenile
                    ' The juvenile, redaction and party alerts blink in lime instead of red, using
                    ' the same toggle on ForeColor.
                    If .ForeColor = Color.Lime Then
                        .ForeColor = Color.Black
                        .BackColor = Color.Lime
                        utbJuvenile.BackColor = Color.Lime
                    Else
                        .ForeColor = Color.Lime
                        .BackColor = Color.Black
                        utbJuvenile.BackColor = Color.Black
                    End If
                End With
                ' Each flash also makes the shared juvenile, security and redaction panel visible.
                SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(True)
                If freeze = True Then utbJuvenile.ResumeLayout()
                pnlHeader.Refresh()

                Return True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling JuvenileFlashingActiveProcessCode on Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try

        Return False
    End Function



    Private Function FlashRedactionNeeded(Optional ByVal freeze As Boolean = True) As Boolean
        Try
            If lblRedactionNeeded.Visible Then
                If freeze = True Then utbRedactionNeeded.SuspendLayout()

                With lblRedactionNeeded
                    If .ForeColor = Color.Lime Then
                        .ForeColor = Color.Black
                        .BackColor = Color.Lime
                        utbRedactionNeeded.BackColor = Color.Lime
                    Else
                        .ForeColor = Color.Lime
                        .BackColor = Color.Black
                        utbRedactionNeeded.BackColor = Color.Black
                    End If
                End With
                ' The redaction alert sets the same shared panel visible as the juvenile alert.
                SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(True)
                If freeze = True Then utbRedactionNeeded.ResumeLayout()
                pnlHeader.Refresh()

                Return True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling JuvenileFlashingActiveProcessCode on Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try

        Return False
    End Function

    Private Function FlashPartyAlerts(Optional ByVal freeze As Boolean = True) As Boolean
        Try
            If lblPartyAlerts.Visible Then
                If freeze = True Then utbPartyAlert.SuspendLayout()

                With lblPartyAlerts
                    If .ForeColor = Color.Lime Then
                        .ForeColor = Color.Black
                        .BackColor = Color.Lime
                        utbPartyAlert.BackColor = Color.Lime
                    Else
                        .ForeColor = Color.Lime
                        .BackColor = Color.Black
                        utbPartyAlert.BackColor = Color.Black
                    End If
                End With

                ' The party alert box and its shared interpreter panel are forced visible on every
                ' flash.
                Me.utbPartyAlert.Visible = True
                SetV_pnl_utbInterpreter_utbPartyAlert(True)

                If freeze = True Then utbPartyAlert.ResumeLayout()
                pnlHeader.Refresh()

                Return True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Handling JuvenileFlashingActiveProcessCode on Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try

        Return False
    End Function

#End Region
    ''' <summary>
    ''' Passes the codefendant base to the main form along with False and 0. No value is assigned,
    ''' so the function returns the Boolean default, False.
    ''' </summary>
    Function AddNewCase(pCodefendantBase As Integer) As Boolean

        CourtGlobal.HandleToMainForm.AddNewCase(pCodefendantBase, False, 0)

    End Function

    Public Function AddNewCase() As Boolean
        ' Calls the overload with a codefendant base of 0, so it also returns False.
        Return AddNewCase(0)
    End Function

#End Region

End Class
