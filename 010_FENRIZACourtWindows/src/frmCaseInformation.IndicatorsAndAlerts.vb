' Records which case tab the user opens and drives the case form's status indicators: other users
' viewing the case, a confidential address, the sealed, expunged or confidential security banner,
' and case alerts. A timer set up in SetActiveUsersIndicator polls for other logins on each Tick
' and passes them to SetV_pnl_utbActiveCaseUsers. All three security indicators are handled by one
' toolbar routine. Alerts flow from LoadCaseAlerts through LoadCaseAlertsGridRows into
' UpdateCaseAlertsLabel, which starts or stops a background thread that blinks the alerts button.
' The shared state is _case, _skipFlasherTillLater (which leaves panels untouched while set) and
' _workerThread, which is both the blink thread and its loop condition.
Imports FENRIZA.Court.Business
Imports System.Threading
Imports FENRIZA.DradaNo

Partial Public Class frmCaseInformation
    Inherits FENRIZAForm

    ''' <summary>
    ''' Maps a lowercased control name to a tracker key; unmatched names fall back to "casedetails|"
    ''' plus the lowercased name, e.g. "ucCaseFeesGrid" gives "casedetails|fees" while "ucOther"
    ''' gives "casedetails|ucother". A Nothing tabKey throws on ToLower.
    ''' </summary>
    Public Sub TrackTab(ByVal tabKey As String)
        Dim trackDetails As String = "casedetails|" & tabKey.ToLower
        Select Case tabKey.ToLower
            Case "uccasecharges"
                trackDetails = "casedetails|casecharges"
            Case "uccitationscontrol"
                trackDetails = "casedetails|citations"
            Case "uccasefeesgrid"
                trackDetails = "casedetails|fees"
            Case "uccasedocketgridcontrol"
                trackDetails = "casedetails|dockets"
            Case "uccaseprocessactions"
                trackDetails = "casedetails|processactions"
            Case "ucbondmanagement"
                trackDetails = "casedetails|bonds"
            Case "uccasecharges2"
                trackDetails = "casedetails|casecharges2"
            Case "uccasetasks"
                trackDetails = "casedetails|tasks"
            Case "ucappeal"
                trackDetails = "casedetails|appeal"
            Case "uccaseevidences"
                trackDetails = "casedetails|evidence"
            Case "uccasemotions"
                trackDetails = "casedetails|motionshearings"
            Case "uccivildisposition"
                trackDetails = "casedetails|disposition"
            Case "ucnotes"
                trackDetails = "casedetails|notes"
            Case "ucpaymentplans"
                trackDetails = "casedetails|paymentplan"
            Case "uccharges"
                trackDetails = "casedetails|charges"
            Case "general"
                trackDetails = "casedetails|general"
            Case "ucregistry"
                trackDetails = "casedetails|registry"
            Case "uccaseparties"
                trackDetails = "casedetails|parties"
            Case "ucdivorce"
                trackDetails = "casedetails|divorce"
            Case "ucforeclosure"
                trackDetails = "casedetails|foreclosure"
            Case "ucpetitions"
                trackDetails = "casedetails|petitions"
            Case "ucprobationofficermaintenance"
                trackDetails = "casedetails|probationdosagesanctions"
            Case "ucprobationpartymanagement"
                trackDetails = "casedetails|probationpartymaintenance"
            Case "ucprobationparentcaseinfo"
                trackDetails = "casedetails|probationparentcaseinfo"
            Case "ucprobationpsi"
                trackDetails = "casedetails|probationpsi"
            Case "uccaseexport"
                trackDetails = "casedetails|exports"
            Case "ucforeclosureparcel"
                trackDetails = "casedetails|foreclosureparcel"
            Case "ucforeclosureredemption"
                trackDetails = "casedetails|foreclosureredemption"
            Case "uccaseemails"
                trackDetails = "casedetails|emails"
            Case "ucnotifications"
                trackDetails = "casedetails|notifications"
            Case "uccaseprograms"
                trackDetails = "casedetails|programs"
        End Select
        ' The visit is recorded against table tblCase with the case ID as a string key.
        DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, trackDetails, "tblCase", Convert.ToString(CaseID))
    End Sub

    Public Function CurrentCaseString() As String
        Return cGlobal.GetCaseString(_case)
    End Function

#Region " Active Case Users "
    ''' <summary>
    ''' Timer Tick handler: asks the case's checker for other logins on every tick; with no case
    ''' loaded it does nothing and the panel keeps its last state.
    ''' </summary>
    Private Sub SetVisible_pnl_utbActiveCaseUsers(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _case IsNot Nothing Then
            Dim activeUserChecker As CaseOtherActiveUsersChecker = _case.GetOtherActiveUsersChecker
            Dim otherLogins As List(Of String) = Nothing
            otherLogins = activeUserChecker.GetOtherActiveCaseUsers
            SetV_pnl_utbActiveCaseUsers(True, otherLogins)
        End If
    End Sub
    ''' <summary>
    ''' The panel is shown only when visibility is True, a case is loaded, the form is in View mode
    ''' and at least one login exists; every other path hides it, except that _skipFlasherTillLater
    ''' returns without changing anything.
    ''' </summary>
    Private Sub SetV_pnl_utbActiveCaseUsers(ByVal visibility As Boolean, ByVal userLogins As List(Of String))
        If Me._skipFlasherTillLater Then Exit Sub
        If visibility AndAlso _case IsNot Nothing AndAlso ViewMode = frmCaseInformation.eViewMode.View Then
            ' A Nothing list makes the count Nothing, which the If treats as False, so the panel
            ' is hidden.
            If userLogins?.Count > 0 Then
                pnl_utbActiveCaseUsers.Visible = True
                Dim userLogin As String = userLogins.First
                Dim tooltipText As String = String.Format("Other Users Viewing Case:{0}{1}", Environment.NewLine, String.Join(Environment.NewLine, userLogins))
                ' With logins a, b and c the label reads "Other Users: a (3)" and the tooltip
                ' lists all three on separate lines; with one login the count suffix is omitted.
                lblActiveCaseUsers.Text = String.Format("Other Users: {0}{1}", userLogin, If(userLogins.Count > 1, String.Format(" ({0})", userLogins.Count), Nothing))
                lblActiveCaseUsers.ToolTipText = tooltipText
                Exit Sub
            End If
        End If
        pnl_utbActiveCaseUsers.Visible = False
    End Sub
    ''' <summary>
    ''' Does nothing unless OtherUsersTimer exists. With a case and the ViewOtherActiveCaseUsers
    ''' right, the timer runs at the configured interval; otherwise the timer is torn down and the
    ''' field is cleared, so later calls return immediately.
    ''' </summary>
    Private Sub SetActiveUsersIndicator()
        If OtherUsersTimer IsNot Nothing Then
            If _case IsNot Nothing AndAlso CurrentUser.Rights.OnlyCanAccess("ViewOtherActiveCaseUsers") Then
                Dim milliseconds As Int32 = 0
                Dim usersInCaseIntervalTimeSpan As New TimeSpan
                ' An unparsable or zero setting leaves milliseconds at 0, so the timer is never
                ' started; "00:00:30" gives 30000.
                If TimeSpan.TryParse(Globals.Settings.OtherUsersInCaseInterval, usersInCaseIntervalTimeSpan) Then
                    ' An interval longer than Int32 milliseconds (about 24.8 days) makes
                    ' Convert.ToInt32 throw OverflowException.
                    milliseconds = Convert.ToInt32(usersInCaseIntervalTimeSpan.TotalMilliseconds)
                End If
                If milliseconds > 0 Then
                    OtherUsersTimer.Interval = milliseconds
                    AddHandler OtherUsersTimer.Tick, AddressOf SetVisible_pnl_utbActiveCaseUsers
                    ' The panel is filled immediately instead of waiting for the first tick.
                    SetV_pnl_utbActiveCaseUsers(True, _case.GetActiveUsersInCase(False))
                    OtherUsersTimer.Start()
                End If
            Else
                If OtherUsersTimer IsNot Nothing Then
                    ' The empty Catch swallows teardown errors, and Finally still clears the field
                    ' so the timer is never reused.
                    Try
                        OtherUsersTimer.Stop()
                        RemoveHandler OtherUsersTimer.Tick, AddressOf SetVisible_pnl_utbActiveCaseUsers
                        OtherUsersTimer.Dispose()
                    Catch
                    Finally
                        OtherUsersTimer = Nothing
                    End Try
                End If
                SetV_pnl_utbActiveCaseUsers(False, Nothing)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The result is cached in _confidentialaddress; with no case the flag is reset to False.
    ''' </summary>
    Private Sub SetConfidentialAddressIndicator()
        If _case IsNot Nothing Then
            Me._confidentialaddress = cCaseParties.HasConfidentialAddress(_case.CaseID)
            SetV_pnl_utbActiveProcess_utbConfidentialAddress(_confidentialaddress)
        Else
            Me._confidentialaddress = False
            SetV_pnl_utbActiveProcess_utbConfidentialAddress(False)
        End If
    End Sub
    ''' <summary>
    ''' Sealed and expunged share SetCaseSealedToolbar, which re-evaluates all three security states
    ''' at once.
    ''' </summary>
    Private Sub SetCaseSealedIndicator()
        If _case IsNot Nothing Then
            SetCaseSealedToolbar()
        End If
    End Sub
    Private Sub SetCaseSealedToolbar()
        If Me._skipFlasherTillLater Then Exit Sub
        ' Each label contributes its width only when CaseSecurity matches it, so at most one label
        ' is visible and Width is that label's width or 0.
        Dim sealedWidth As Int32 = If(_case IsNot Nothing AndAlso _case.CaseSecurity = CourtConstants.CaseSecurity.Sealed, lblCaseSealed.Width, 0)
        Dim expungedWidth As Int32 = If(_case IsNot Nothing AndAlso _case.CaseSecurity = CourtConstants.CaseSecurity.Expunged, lblCaseExpunged.Width, 0)
        Dim confidentialWidth As Int32 = If(_case IsNot Nothing AndAlso _case.CaseSecurity = CourtConstants.CaseSecurity.Confidential, lblCaseConfidential.Width, 0)

        lblCaseExpunged.Visible = expungedWidth > 0
        lblCaseSealed.Visible = sealedWidth > 0
        lblCaseConfidential.Visible = confidentialWidth > 0
        Dim Width As Int32 = sealedWidth + expungedWidth + confidentialWidth
        ' The panel is the label width plus 30, e.g. an 80-pixel sealed label gives 110.
        pnl_utbCaseSealed.Width = Width + 30
        ' Centers the banner: a form 1000 wide with utbCaseSealed 120 wide gives a left spacer of
        ' 500 - 60 = 440.
        pnlSealedLeft.Width = CInt(Me.Width / 2) - CInt(utbCaseSealed.Width / 2)
        utbCaseSealed.Visible = Width > 0
        pnl_utbCaseSealed.Visible = Width > 0
        pnl_utbCaseSealed_base.Visible = Width > 0
        DisplayTopMostCaseTab()
    End Sub
    Private Sub SetCaseExpungedIndicator()
        If _case IsNot Nothing Then
            SetCaseSealedToolbar()
        End If
    End Sub

    ''' <summary>
    ''' With refreshAlerts the grid is rebuilt from a refreshed collection. The label is updated in
    ''' both cases, which is twice when refreshing, because the grid loader also updates it.
    ''' </summary>
    Private Sub LoadCaseAlerts(Optional ByVal refreshAlerts As Boolean = False)
        CaseAlertControl.CaseObject = _case
        If refreshAlerts Then
            LoadCaseAlertsGridRows(True)
        End If
        UpdateCaseAlertsLabel()
    End Sub
    ''' <summary>
    ''' The button shows the active count, e.g. "(2)". A positive count starts the blink thread if
    ''' none is running; zero stops it and restores the transparent color.
    ''' </summary>
    Private Sub UpdateCaseAlertsLabel()
        If _case IsNot Nothing Then
            With _case.CaseAlerts
                Dim activeAlertCount As Int32 = .Where(Function(x) x.Active).Count
                Me.btnCaseAlerts.Text = String.Format("({0})", activeAlertCount.ToString)
                If activeAlertCount > 0 Then
                    If _workerThread Is Nothing Then
                        _workerThread = New Threading.Thread(AddressOf UpdateAlertTimer_Callback)
                        _workerThread.Start()
                    End If
                Else
                    If _workerThread IsNot Nothing Then
                        _workerThread.Abort()
                        ' Clearing the field is also what ends the blink loop.
                        _workerThread = Nothing
                        btnCaseAlerts.BackColor = Color.Transparent
                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Toggles the button between Lime and Transparent every 700 ms, a full cycle of about 1.4
    ''' seconds. Color changes are marshalled to the UI thread through Invoke. Exceptions, including
    ''' Invoke failures while the form closes, are swallowed and the loop goes on until
    ''' _workerThread is cleared or the form is disposed.
    ''' </summary>
    Private Sub UpdateAlertTimer_Callback()
        Do While _workerThread IsNot Nothing
            If Me.IsDisposed OrElse Me.Disposing Then Exit Do
            Try
                If Not btnCaseAlerts.IsDisposed Then
                    If btnCaseAlerts.BackColor = Color.Transparent AndAlso _workerThread IsNot Nothing Then
                        Me.Invoke(Sub()
                                      btnCaseAlerts.BackColor = Color.Lime
                                  End Sub)
                    Else
                        Me.Invoke(Sub()
                                      btnCaseAlerts.BackColor = Color.Transparent
                                  End Sub)
                    End If
                End If
                Threading.Thread.Sleep(700)
            Catch
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Each time the grid becomes visible it is cleared and reloaded from a refreshed collection,
    ''' sorted with active alerts first and then newest first; the collection is already refreshed,
    ''' so the loader is told not to refresh again.
    ''' </summary>
    Private Sub fgAlerts_VisibleChanged() Handles fgAlerts.VisibleChanged
        If fgAlerts.Visible Then
            fgAlerts.Clear()
            If _case IsNot Nothing Then
                _case.CaseAlerts.Refresh()
                Dim alerts As cCaseAlerts = _case.CaseAlerts
                If alerts IsNot Nothing Then
                    alerts.Sort("Active DESC, CreateDate DESC")
                    LoadCaseAlertsGridRows(False, alerts)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The ByRef alerts parameter defaults to _case.CaseAlerts, so _case must be set when no
    ''' collection is passed.
    ''' </summary>
    Private Sub LoadCaseAlertsGridRows(Optional ByVal refreshAlerts As Boolean = False, Optional ByRef alerts As cCaseAlerts = Nothing)
        If alerts Is Nothing Then
            alerts = _case.CaseAlerts
        End If
        ' Keeps only the header row and drops all data rows before they are re-added.
        fgAlerts.Rows.Count = 1
        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        If refreshAlerts Then
            alerts.Refresh()
        End If
        For Each alert As cCaseAlert In alerts
            r = fgAlerts.Rows.Add
            ' The alert is stored on the row so the click handler can find it again.
            r.UserData = alert
            Dim cCaseAlertTypeCode As String = alert.CaseAlertType
            ' An alert type with no entry in the CaseAlertTypes lookup shows a blank description.
            Dim cCaseAlertTypeDescription As cLookup = Globals.Lookups.GetByCodeLookupGroup(cCaseAlertTypeCode, "CaseAlertTypes")
            If cCaseAlertTypeDescription IsNot Nothing Then
                r.Item(0) = cCaseAlertTypeDescription.Description
            Else
                r.Item(0) = ""
            End If
            cCaseAlertTypeDescription = Nothing
            r.Item(1) = alert.CreateDate
            ' Column 2 shows a delete icon for active alerts and the deactivation date for
            ' inactive ones.
            If alert.Active Then
                fgAlerts.SetCellImage(r.Index, 2, My.Resources.Delete_16)
            Else
                r.Item(2) = alert.DeactivationDate
            End If
        Next
        UpdateCaseAlertsLabel()
    End Sub
    ''' <summary>
    ''' Only a click in column 2 on a data row (row 0 is the header) of an active alert acts, and
    ''' never on a read-only form. The user also needs the DeleteCaseAlert right and must confirm.
    ''' Finally always clears the wait cursor.
    ''' </summary>
    Private Sub AlertGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgAlerts.MouseClick
        If Not Me.[ReadOnly] Then
            Try
                Dim MouseRow As Int32 = fgAlerts.MouseRow
                Select Case fgAlerts.MouseCol
                    Case 2 'Active
                        If MouseRow > 0 Then
                            Dim alert As cCaseAlert = CType(fgAlerts.Rows.Item(MouseRow).UserData, cCaseAlert)
                            If alert.Active Then
                                If CurrentUser.Rights.CanAccess("DeleteCaseAlert") Then
                                    If MessageBox.Show(String.Format("Are you sure? Deactivate Alert {0}", alert.CaseAlertType), "Deactivate Case Alert", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                        ' The deactivation time comes from the database clock, not
                                        ' the workstation.
                                        alert.DeactivationDate = DataLayer.DataBase.GetCurrentDateTime
                                        alert.Active = False
                                        alert.Save()
                                        ' Reloading with refresh rebuilds the grid and recounts
                                        ' the label, which can stop the blinking.
                                        LoadCaseAlerts(True)
                                    End If
                                Else
                                    MessageBox.Show("Insufficient rights to perform the desired action.", "Rights", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If
                        End If
                End Select
            Finally
                Application.UseWaitCursor = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The ByRef pCase defaults to the form's case. A confirmed dialog saves a new alert that is
    ''' active from the start.
    ''' </summary>
    Private Sub AddCaseAlert(Optional ByRef pCase As cCase = Nothing)
        If pCase Is Nothing Then
            pCase = _case
        End If
        Using f As New frmAddCaseAlert()
            If f.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim alert As cCaseAlert = pCase.CaseAlerts.CreateNew
                alert.CaseAlertType = f.SelectedItem.Code
                alert.Active = True
                alert.Save()
                ' Called without refresh, so only the alert control's case and the count label are
                ' updated here.
                LoadCaseAlerts()
            End If
        End Using
    End Sub
End Class
