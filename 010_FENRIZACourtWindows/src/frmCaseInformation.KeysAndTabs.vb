' Handles keyboard shortcuts and tab movement on the case information form, and keeps each case
' tab loaded and saved as the user moves between tabs. The key handler matches the full key
' combination, modifiers included, and runs one action per shortcut. When the tab control is about
' to change, the outgoing tab's user control data is saved, leaving the fees tab can be blocked,
' and the incoming page is refreshed. After the change, the case is saved if it can be updated,
' and a loader is chosen from the lowercased tab key. Helpers pick the payment plan tab's flag
' image and the appeals tab's text color from the case's collections.
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.InCourt
Imports FENRIZA.SharedRemoting
Imports Infragistics
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTree
Imports FENRIZA.DradaNo
Imports FENRIZA.Core
Imports FENRIZA.Win
Imports FENRIZALib

Partial Public Class frmCaseInformation
    Inherits FENRIZAForm

#Region " Fields "

#End Region

#Region " Methods "

    ''' <summary>
    ''' e.KeyData carries the modifiers, so each Case matches only that exact combination. For
    ''' example, Ctrl+Alt+Down matches none of them. Any exception is shown with the key name and
    ''' the current case string.
    ''' </summary>
    Private Sub frmCaseInformation_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyData
                Case Keys.Control Or Keys.Shift Or Keys.Z
                    ' Only on a loaded, editable case: adds a docket with code 13, the database's
                    ' current time, and text built from the new docket's DocketSequenceNumber.
                    If _case IsNot Nothing AndAlso _case.IsReadOnly = False Then
                        Dim docket As cCaseDocket = _case.CaseDockets.CreateNew()
                        docket.DocketCodeID = 13
                        docket.DocketDate = DataLayer.DataBase.GetCurrentDateTime
                        docket.DocketText = "TEST DOCKET #" & docket.DocketSequenceNumber
                    End If
                Case CourtKeys.ViewAuditTree
                    ShowAuditTree(_case)
                Case Keys.Control Or Keys.Down
                    ' Moving through the list is disabled in Maintenance mode. PerformClick runs
                    ' the navigator's own button handling.
                    If OpenMode <> eOpenMode.Maintenance Then
                        bnList2.MoveNextItem.PerformClick()
                    End If
                Case Keys.Control Or Keys.Up
                    If OpenMode <> eOpenMode.Maintenance Then
                        bnList2.MovePreviousItem.PerformClick()
                    End If
                Case Keys.Control Or Keys.Left
                    ' Index must be above 0 so that index - 1 stays inside Tabs.
                    If utcCase.SelectedTab.Index > 0 Then
                        Dim index As Integer
                        index = utcCase.SelectedTab.Index - 1
                        utcCase.SelectedTab = utcCase.Tabs(index)

                        'Make sure you are on the tab that you want to be looking at
                        If utcCase.SelectedTab Is Nothing Then
                            ' If the assignment did not take, step further left until a tab is
                            ' selected or index 0 is reached. For example, starting at 3 with tab
                            ' 2 refusing, it tries 1 and then 0.
                            While utcCase.SelectedTab Is Nothing AndAlso index <> 0
                                index -= 1
                                utcCase.SelectedTab = utcCase.Tabs(index)
                            End While
                        End If
                        ' Marked handled only when a move was attempted, so the arrow key is not
                        ' also passed on as ordinary input.
                        e.Handled = True
                    End If
                Case Keys.Control Or Keys.Right
                    ' With 5 tabs, the last index is 4, so Ctrl+Right on tab 4 does nothing.
                    If utcCase.SelectedTab IsNot Nothing AndAlso utcCase.SelectedTab.Index < utcCase.Tabs.Count - 1 Then
                        Dim index As Integer
                        index = utcCase.SelectedTab.Index + 1
                        utcCase.SelectedTab = utcCase.Tabs(index)

                        'Make sure you are on the tab that you want to be looking at
                        If utcCase.SelectedTab Is Nothing Then
                            ' Mirrors the leftward walk, stopping at the last tab index.
                            While utcCase.SelectedTab Is Nothing AndAlso index <> utcCase.Tabs.Count - 1
                                index += 1
                                utcCase.SelectedTab = utcCase.Tabs(index)
                            End While
                        End If
                        e.Handled = True
                    End If
                Case CourtKeys.SetTabColor
                    Dim dlgColor As New ColorDialog
                    If dlgColor.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        ' The chosen color is stored as an ARGB integer on the court type found by
                        ' the case's CourtTypeID and saved there, not on the case.
                        Dim ct As cCourtType = CourtGlobal.Globals.CourtTypes(_case.CourtTypeID)
                        ct.TabColorArgb = dlgColor.Color.ToArgb
                        ct.Save()
                    End If
                Case CourtKeys.ToggleDetails
                    ' Toggles only in List mode, or in CourtDocket mode when an event is selected.
                    If OpenMode = eOpenMode.List OrElse (OpenMode = eOpenMode.CourtDocket AndAlso CourtDocketManager.SelectedEvent IsNot Nothing) Then
                        ToggleListDetail("")
                    End If
                Case Keys.Control Or Keys.Pause
                    ' This shortcut only switches auto-posting off. Nothing here turns it back on.
                    If _AutoPost Then
                        _AutoPost = False
                    End If
                Case Keys.F3
                    ' F3 steps to the next match only when a search grid exists and has results.
                    If _searchGrid IsNot Nothing AndAlso _searchGrid.HasResults Then
                        _searchGrid.NextResult()
                    End If
            End Select
        Catch ex As Exception
            ShowError(New ApplicationException("Error Handling Keyboard Request for (" & StringUtils.GetString(e.KeyData.ToString, "") & " for Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Shown modally. Using disposes the form once it closes.
        Using frm As New frmColorTest
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub utbMainToolbar_Click(sender As Object, e As EventArgs) Handles _
        utbMainToolbar.Click, utbCourtDocket.Click,
        utbTCATS.Click, utbList.Click, utbInterpreter.Click,
        utbPartyAlert.Click, utbActiveProcess.Click,
        utbOtherActiveProcess.Click, utbConfidentialAddress.Click,
        utbPartyDispositionAlert.Click, utbJuvenile.Click,
        utbCaseSecurity.Click, utbRedactionNeeded.Click,
        utbMultipleCases.Click, utbCaseSealed.Click

        ' Moves focus to whichever toolbar was clicked. TryCast yields Nothing when the sender is
        ' not a Control.
        Me.ActiveControl = TryCast(sender, Control)
    End Sub

    ''' <summary>
    ''' Here SelectedTab is still the outgoing tab and e.Tab is the incoming one. The steps run in
    ''' order: save, then the fees check (which can cancel), then refresh. Data is therefore saved
    ''' even when the change is then cancelled.
    ''' </summary>
    Public Sub utcCase_SelectedTabChanging(sender As Object, e As SelectedTabChangingEventArgs) Handles utcCase.SelectedTabChanging
        Try
            If utcCase.SelectedTab Is Nothing Then Exit Sub
            If _case Is Nothing Then Exit Sub

            'When Tabs change check to see if the current controls are User Controls that we need to check data in
            If utcCase.SelectedTab.Key.ToLower.StartsWith("uc") Then
                ' Layout is suspended while saving, and ResumeLayout(True) applies any pending
                ' layout in one pass.
                utcCase.SuspendLayout()
                SaveCollectionControl(utcCase.SelectedTab.Key)
                utcCase.ResumeLayout(True)
            End If

            'Verify that the effective sections all have content before leaving the fees tab
            If String.Compare(utcCase.SelectedTab.Key, "ucCaseFeesGrid") = 0 Then
                If pnlGridFeesControl.Controls.Count > 0 Then
                    ' Only the first control in the fees panel is checked. When it reports missing
                    ' effective dates, e.Cancel keeps the user on the fees tab.
                    If DirectCast(pnlGridFeesControl.Controls(0), ucCaseFeesGrid).EffectiveDatesMissing(True) Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If

            ' The incoming page is refreshed only when it differs from the current tab.
            If e.Tab IsNot Nothing AndAlso utcCase.SelectedTab IsNot Nothing Then
                If e.Tab.Key <> utcCase.SelectedTab.Key Then
                    RefreshTabPage(e.Tab.TabPage)
                End If
            End If
        Catch ex As Exception
            ShowError(New ApplicationException("Error changing/Saving Tabs for Tab " & utcCase.SelectedTab.Key & " for Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try
    End Sub

    Private Sub RefreshTabPage(ByVal tPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl)
        ' Acts only on pages holding exactly one Panel, which itself holds exactly one control.
        ' Other layouts are left untouched.
        If tPage IsNot Nothing AndAlso
            tPage.Controls.Count = 1 AndAlso
            TypeOf tPage.Controls(0) Is Panel AndAlso
            tPage.Controls(0).Controls.Count = 1 Then
            ' The class inherits FENRIZAForm, so this test always holds and the base
            ' SaveControlData always runs before the refresh.
            If TypeOf Me Is FENRIZAForm Then MyBase.SaveControlData()
            tPage.Controls(0).Controls(0).Refresh()
            ' Records the key of the page just refreshed.
            TrackTab(tPage.Tab.Key)
        End If
    End Sub

    Private Sub UpdateDocketTabText(sender As Object, e As System.EventArgs)
    End Sub

#End Region

#Region " Handles "

    Private Sub utcCase_SelectedTabChanged(sender As Object, e As SelectedTabChangedEventArgs) Handles utcCase.SelectedTabChanged
        Try
            ' Nothing loads for a missing case or one whose ID is 0. Since this is inside Try, the
            ' Finally still clears the wait cursor.
            If _case Is Nothing OrElse _case.ID = 0 Then Exit Sub
            ' The case is saved before the new tab loads, so that tab sees the saved state.
            If _case.CanUpdate Then SaveCase(True)
            mCurrentTab = e.Tab
            If e.Tab IsNot Nothing Then
                Application.UseWaitCursor = True
                ' Lowercasing makes the key match case-insensitive. The keys in the first list
                ' share DisplayTab, which receives the original key; the others have their own
                ' loaders.
                Select Case e.Tab.Key.ToLower
                    Case "uccasecharges", "uccitationscontrol", "uccasefeesgrid", "uccasedocketgridcontrol", "uccaseprocessactions", "ucbondmanagement", "uccasecharges2", "uccasetasks", "ucappeal", "uccaseevidences", "uccasemotions"
                        DisplayTab(e.Tab.Key)
                        UpdateDocketTabText(Me, System.EventArgs.Empty)
                        ' Opening the appeal tab hides the appeal button.
                        If e.Tab.Key.ToLower = "ucappeal" Then
                            btnAppealCase.Visible = False
                        End If
                    Case "uccivildisposition"
                        LoadCivilDisposition()
                    Case "ucnotes"
                        LoadNotes()
                    Case "ucpaymentplans"
                        LoadPaymentPlanTab()
                    Case "uccharges"
                        LoadChargesTab()
                    Case "general"
                        DisplayCaseInformationTab()
                    Case "ucregistry"
                        DisplayRegistryTab()
                    Case "ucgarnishment"
                        DisplayGarnishmentTab()
                    Case "uccaseparties"
                        DisplayCasePartiesTab()
                    Case "uccasepartieshistory"
                        DisplayCasePartiesHistoryTab()
                    Case "ucdivorce"
                        DisplayDivorceTab()
                    Case "ucforeclosure"
                        DisplayForeclosureTab()
                    Case "ucpetitions"
                        DisplayPetitionsTab()
                    Case "ucmarriage"
                        DisplayMarriageTab()
                    Case "ucprobationofficermaintenance"
                        DisplayProbationDosageSanctionsTab()
                    Case "ucprobationpartymanagement"
                        DisplayProbationPartyMaintenanceTab()
                    Case "ucprobationparentcaseinfo"
                        DisplayProbationParentCaseInfo()
                    Case "ucprobationpsi"
                        DisplayProbationPsi()
                    Case "uccaseholdingaccounts"
                        DisplayHoldingAccountTab()
                    Case "uccaseexports"
                        DisplayExportsTab()
                    Case "ucforeclosureparcel"
                        DisplayForeclosureParcelTab()
                    Case "ucforeclosureredemption"
                        DisplayForeclosureRedemptionTab()
                    Case "ucforeclosurecure"
                        DisplayForeclosureCureTab()
                    Case "uccaseemails"
                        DisplayEmailsTab()
                    Case "ucnotifications"
                        DisplayNotificationsTab()
                    Case "uccaseprograms"
                        DisplayProgramsTab()
                    Case "ucsupremecourtreport"
                        DisplaySupremeCourtReportTab()
                    Case "ucuniformcasereporting"
                        DisplayUniformCaseReportingTab()
                    Case Else
                        ' Unknown keys are logged as warnings rather than raised. Empty keys are
                        ' ignored.
                        If e.Tab.Key <> String.Empty Then
                            LogMessage("Unknown Case Information Tab: " & e.Tab.Key, Nothing, TraceEventType.Warning, False)
                        End If
                End Select
            End If
        Catch ex As Exception
            Dim curTab As String = "(None)"
            If e.Tab IsNot Nothing Then curTab = e.Tab.Key & " (" & e.Tab.Text & ")"
            ' The error is shown only when a case is loaded and has a case string. Otherwise it is
            ' dropped.
            If _case Is Nothing Or CurrentCaseString() = "(None)" Then
            Else
                ShowError(New ApplicationException("Error changed/Saving Tabs for Tab " & curTab & " for Case " & CurrentCaseString() & " " & ex.Message, ex), "")
            End If
        Finally
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Sub

#End Region

#Region "Charges"

    ''' <summary>
    ''' Selects the charges tab and then tells its details to show the court tab.
    ''' </summary>
    Private Sub SelectCourtTab()
        utcCase.SelectedTab = utcCase.Tabs("ucCharges")
        ' Selecting the tab may already have loaded it through the changed handler. That handler
        ' exits for a case with ID 0, though, so _ucCharges is built here if still missing, before
        ' Details is used.
        If _ucCharges Is Nothing Then
            LoadChargesTab()
        End If
        utcCase.ActiveTab = utcCase.Tabs("ucCharges")
        utcCase.ActiveTab.Selected = True
        _ucCharges.Details.ShowCourtTab()
    End Sub

#End Region

#Region "Case Info"

#End Region

#Region "Payment Plan"

    ''' <summary>
    ''' Red takes precedence: any plan sent to collections gives red. Failing that, any plan whose
    ''' current status allows payment gives green. Otherwise, including when there are no plans, the
    ''' flag is black. For example, one plan in collections plus one payable plan gives red.
    ''' </summary>
    Private Function GetFlagForPaymentPlanTab() As System.Drawing.Bitmap
        Dim flagForTab As Drawing.Bitmap
        flagForTab = My.Resources.Status_Flag_Black

        If _case IsNot Nothing AndAlso _case.PaymentPlans IsNot Nothing AndAlso _case.PaymentPlans.Count > 0 Then
            If _case.PaymentPlans.Where(Function(pp) pp.SentToCollections).Count > 0 Then
                flagForTab = My.Resources.Status_Flag_Red
            ElseIf _case.PaymentPlans.Where(Function(pp) pp.CurrentStatus IsNot Nothing AndAlso pp.CurrentStatus.AllowPayment).Count > 0 Then
                flagForTab = My.Resources.Status_Flag_Green
            End If
        End If

        Return flagForTab
    End Function

    ''' <summary>
    ''' Red if any appeal lacks a disposition or has a MinValue disposition date, green if every
    ''' appeal has both, and black with no appeals. For example, two appeals where one has no date
    ''' gives red.
    ''' </summary>
    Private Function GetTextColorForAppealsTab() As System.Drawing.Color
        Dim colorForTab As System.Drawing.Color
        colorForTab = Drawing.Color.Black
        If _case IsNot Nothing AndAlso _case.Appeals IsNot Nothing AndAlso _case.Appeals.Count > 0 Then
            If _case.Appeals.Where(Function(caseAppeal) String.IsNullOrEmpty(caseAppeal.AppealDisposition) OrElse caseAppeal.AppealDispositionDate = Date.MinValue).Count > 0 Then
                colorForTab = Drawing.Color.Red
            Else
                colorForTab = Drawing.Color.Green
            End If
        End If

        Return colorForTab
    End Function

    Private Sub LoadPaymentPlanTab()
        ' Records the payment plan view for the current user against the case ID.
        DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|paymentplan", "tblCase", Convert.ToString(Me.CaseID))
        ' The control is built only on first load, docked to fill the panel, with its saved UI
        ' state loaded. Later loads just rebind it to the current case.
        If pnlPaymentPlan.Controls.Count = 0 Then
            pnlPaymentPlan.SuspendLayout()
            _ucPaymentPlans = New ucPaymentPlans(_case)
            _ucPaymentPlans.Dock = DockStyle.Fill
            pnlPaymentPlan.Controls.Add(_ucPaymentPlans)
            PersistUI.PersistLoadControlData(_ucPaymentPlans, String.Empty)
        Else
            _ucPaymentPlans.CaseObject = _case
        End If
        ' Text replacement runs on every load, after the control has been created or rebound.
        MyBase.ReplaceTextInControls(_ucPaymentPlans)
        pnlPaymentPlan.ResumeLayout()
        ' The flag is recomputed on each load, so it follows the case's current plans.
        utcCase.Tabs("ucPaymentPlans").Appearance.Image = GetFlagForPaymentPlanTab()
    End Sub

#End Region

End Class
