' Reacts to events raised by the loaded case (`_case`) and runs the form's case actions: cashier,
' consolidation, notes, history, related cases, exports and docket printing. It also tears the
' form down. Most case events end in the shared redisplay helpers `DisplayTopMostCaseTab` and
' `DisplayCaseInformationTab`. Party changes call `SetOtherActiveProcessCases` only when the party
' has a type class and a positive `PartyID`. The image control can be moved into a floating window
' and back by `Flyout_Flyin`, which toggles on whether `flyoutForm` is set; closing that window is
' cancelled and turned into a fly-in. `DisposeAllOfThisJunk` unhooks handlers, stops timers and
' releases each part in a fixed order, then hides the form and detaches it from its MDI parent.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid
Imports CourtConstants
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinEditors
Imports FENRIZA.Court.Business.cAppUser
Imports Infragistics.Win.Misc
Imports System.Drawing.Printing
Imports Aspose.Words
Imports C1.C1Excel
Imports FENRIZA.DradaNo.Images
Imports Infragistics.Win.UltraWinToolbars
Imports GAWeaponsLicense2
Imports FENRIZA.Court.Business.cGlobal
Imports CitationScanTransmitterInternal
Imports TXTextControl
Imports Infragistics.Win.UltraWinGrid.ChildRows

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Sets `ActiveProcess` from the case behind the selected list row. Nothing happens while
    ''' `_LoadingList` is set. If the grid has no `CaseID` column, `ActiveProcess` is cleared. Any
    ''' exception is caught and ignored, leaving `ActiveProcess` as it was.
    ''' </summary>
    Private Sub UpdateActiveProcess()
        Try
            If _LoadingList Then Exit Sub
            If fgList.Cols.Contains("CaseID") = False Then
                ActiveProcess = False
                Exit Sub
            End If

            ' `r1` is the top row of the selection, and rows at index 0 or below leave
            ' `ActiveProcess` unchanged. Example: selecting row 3, whose `CaseID` cell holds 1207,
            ' looks up the key "1207" in `mCurrentListCases`.
            Dim lSelection As Integer = fgList.Selection.r1
            If lSelection > 0 Then
                Dim c As cCase
                Dim liCaseID As Integer = FENRIZALib.Conversion.CIntFromObj(fgList.Rows(lSelection)("CaseID"))
                c = mCurrentListCases.Item(liCaseID.ToString())
                ' If the lookup gives Nothing, `ActiveProcess` keeps its previous value rather
                ' than being cleared.
                If c Is Nothing Then Exit Sub
                ActiveProcess = c.ActiveProcess
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Does nothing when there is no case or it has no `CaseID` yet (0). The case is saved before
    ''' the hand-off. If a Cashier tab already exists, `CashierMe` is raised with the case;
    ''' otherwise the main form opens a cashier form for it.
    ''' </summary>
    Private Sub OpenCashierForm()
        If _case Is Nothing OrElse _case.CaseID = 0 Then Exit Sub
        _case.Save()
        If CourtGlobal.HandleToMainForm.DoesTabExist("Cashier") = True Then
            RaiseEvent CashierMe(_case)
        Else
            CourtGlobal.HandleToMainForm.ShowCashierForm(_case)
        End If
    End Sub

    ''' <summary>
    ''' Only an OK result refreshes this form and opens the target case chosen in the consolidation
    ''' dialog. Cancel leaves everything as it was.
    ''' </summary>
    Private Sub ConsolidateCase()
        Using lConsolidateCases As New frmConsolidateCases(_case)
            If lConsolidateCases.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Refresh()
                CourtGlobal.HandleToMainForm.OpenSingleCase(lConsolidateCases.TargetCaseID)
            End If
        End Using

    End Sub

    Private Sub ugbCharges2_DoubleClick(sender As Object, e As EventArgs)
        utcCase.Tabs("uccharges").Selected = True
    End Sub

    Private Sub _case_CaseStyleChanged(sender As Object, e As EventArgs) Handles _case.MyCaseStyleChanged
        DisplayTopMostCaseTab()
    End Sub

    ''' <summary>
    ''' Besides redrawing the top tab, a number change passes the case again to `AddMROCase` on the
    ''' main form.
    ''' </summary>
    Private Sub _case_CaseNumberChanged(sender As Object, e As EventArgs) Handles _case.CaseNumberChanged
        DisplayTopMostCaseTab()
        CourtGlobal.HandleToMainForm.AddMROCase(_case)

    End Sub

    ''' <summary>
    ''' A saved party counts only once it has a party type class and a positive `PartyID`; only then
    ''' are the other active-process cases recomputed.
    ''' </summary>
    Private Sub _case_NewChildSaved(sender As Object, e As ItemAddedEventArgs) Handles _case.NewChildSaved
        If TypeOf e.ItemAdded Is cCaseParty Then
            Dim lparty As cCaseParty = e.ItemAdded
            If lparty.CasePartyTypeClass IsNot Nothing AndAlso lparty.PartyID > 0 Then
                SetOtherActiveProcessCases(_case)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same party rule as `NewChildSaved`, so one qualifying party can trigger
    ''' `SetOtherActiveProcessCases` both when added and when saved. Added alerts refresh the alert
    ''' label.
    ''' </summary>
    Private Sub _case_ChildAdded(sender As Object, e As ItemAddedEventArgs) Handles _case.ChildAdded
        If TypeOf e.ItemAdded Is cCaseParty Then
            Dim lparty As cCaseParty = e.ItemAdded
            If lparty.CasePartyTypeClass IsNot Nothing AndAlso lparty.PartyID > 0 Then
                SetOtherActiveProcessCases(_case)
            End If
        End If
        If TypeOf e.ItemAdded Is cCaseAlert Then
            UpdateCaseAlertsLabel()
        End If
    End Sub


    ''' <summary>
    ''' Mirrors `_case_ChildAdded` for removals: qualifying parties recompute the active-process
    ''' cases, and removed alerts refresh the alert label.
    ''' </summary>
    Private Sub _case_ChildRemoved(sender As Object, e As ItemRemovedEventArgs) Handles _case.ChildRemoved
        If TypeOf e.ItemRemoved Is cCaseParty Then
            Dim lparty As cCaseParty = e.ItemRemoved
            If lparty.CasePartyTypeClass IsNot Nothing AndAlso lparty.PartyID > 0 Then
                SetOtherActiveProcessCases(_case)
            End If
        End If
        If TypeOf e.ItemRemoved Is cCaseAlert Then
            UpdateCaseAlertsLabel()
        End If
    End Sub

    ''' <summary>
    ''' Each block tests the changed item's type in turn, so one change runs only the block for its
    ''' type. Process-action property names are compared case-insensitively; the party and charge
    ''' blocks match names through `Select Case`.
    ''' </summary>
    Private Sub _case_ChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _case.ChildChanged
        If TypeOf e.Item Is cPartyName Then
            Dim lpartyname As cPartyName = e.Item
            ' Only a name belonging to the first defendant or first plaintiff, with
            ' `PartyNameType` 0, is redrawn. Example: a name of type 1 for the first plaintiff
            ' changes nothing on screen.
            If lpartyname.PartyID = _case.FirstDefendantID OrElse lpartyname.PartyID = _case.FirstPlaintiffID Then
                If lpartyname.PartyNameType = 0 Then
                    DisplayTopMostCaseTab()
                    ' The case information tab is rebuilt only while the General tab is showing.
                    If utcCase.SelectedTab IsNot Nothing AndAlso utcCase.SelectedTab.Key.ToLower = "general" Then _
                        DisplayCaseInformationTab()
                End If
            End If
        End If

        If TypeOf e.Item Is cCaseProcessAction Then
            ' A change of action type or execute status updates `FlashTimerText` from the case's
            ' current `ActiveProcessText`.
            If String.Compare(e.PropertyName, "ProcessActionTypeID", True) = 0 OrElse String.Compare(e.PropertyName, "ExecuteStatusCode", True) = 0 Then
                FlashTimerText = _case.ActiveProcessText
            End If
        End If

        If TypeOf e.Item Is cCaseParty Then
            Select Case e.PropertyName
                Case "DispositionCode"
                    SetPartyDispositionAlerts()
                Case "CasePartyType", "PartyID"
                    Dim lparty As cCaseParty = e.Item
                    If lparty.CasePartyTypeClass IsNot Nothing AndAlso lparty.PartyID > 0 Then
                        SetOtherActiveProcessCases(_case)
                    End If
            End Select
        End If

        If TypeOf e.Item Is cCaseCharge Then
            Select Case e.PropertyName
                Case "ArrestPartyNameID"
                    ' The arrest name only affects display when the court type uses it as the
                    ' display name or its case style format mentions `ArrestName`. Even then, only
                    ' the charge with prosecutor sequence 1 triggers a redraw of the top tab and
                    ' the parties area.
                    If _case.CourtType.UseArrestNameAsDisplayName OrElse _case.CourtType.CaseStyleFormat.Contains("ArrestName") Then
                        If CType(e.Item, cCaseCharge).ProsecutorSequenceNumber = 1 Then
                            DisplayTopMostCaseTab(_case)
                            General.Refresh(ucGeneralScreen.GeneralArea.Parties)
                        End If
                    End If
            End Select
        End If

        If TypeOf e.Item Is cCaseAlert Then
            UpdateCaseAlertsLabel()
        End If

    End Sub

    ''' <summary>
    ''' Handles both judge and division changes, so both captions are refreshed on either event.
    ''' </summary>
    Private Sub UpdateJudgeDistrict(ByVal sender As Object, ByVal e As System.EventArgs) Handles _case.JudgeIDChanged, _case.DivisionIDChanged
        ' A `JudgeID` of 0 or less shows "JUDGE NOT SET". A positive ID whose judge is not found
        ' leaves the previous captions in place.
        If _case.JudgeID > 0 Then
            ' The judge object from the lookup is disposed as soon as its display name has been
            ' copied.
            Using judge As cPartyJudge = Globals.PartyJudges.GetByID(_case.JudgeID)
                If judge IsNot Nothing Then
                    lblJudgeName.Text = judge.DisplayName
                    btnJudge.Text = judge.DisplayName
                End If
            End Using
        Else
            lblJudgeName.Text = "JUDGE NOT SET"
            btnJudge.Text = "JUDGE NOT SET"
        End If

        If _case.Division IsNot Nothing Then
            btnDistrict_Case.Text = _case.Division.DivisionName
        Else
            btnDistrict_Case.Text = "DIVISION NOT SET"
        End If

    End Sub

    ''' <summary>
    ''' Defendant-side changes redraw the top tab, and redraw the information tab only when General
    ''' is the selected tab.
    ''' </summary>
    Private Sub _case_FirstDefendantIDChanged(sender As Object, e As EventArgs) Handles _case.FirstDefendantIDChanged, _case.DefendantAttorneyIDChanged
        DisplayTopMostCaseTab()
        If utcCase.SelectedTab IsNot Nothing AndAlso utcCase.SelectedTab.Key.ToLower = "general" Then _
            DisplayCaseInformationTab()
    End Sub

    ''' <summary>
    ''' Plaintiff-side changes, including plaintiff attorney and agency, follow the same rule as the
    ''' defendant-side handler.
    ''' </summary>
    Private Sub _case_FirstPlaintiffIDChanged(sender As Object, e As EventArgs) Handles _case.FirstPlaintiffIDChanged, _case.PlaintiffAttorneyIDChanged, _case.AgencyIDChanged
        DisplayTopMostCaseTab()
        If utcCase.SelectedTab IsNot Nothing AndAlso utcCase.SelectedTab.Key.ToLower = "general" Then _
            DisplayCaseInformationTab()
    End Sub



    ''' <summary>
    ''' Resolves the case's `SchoolElection` code to a lookup. Only the "schoolelect" key does any
    ''' work; the other listed keys, a missing lookup and unknown keys fall through. The information
    ''' tab is rebuilt in every case.
    ''' </summary>
    Private Sub _case_SchoolElectionChanged(sender As Object, e As EventArgs) Handles _case.SchoolElectionChanged
        Dim lLookup As cLookup = Globals.Lookups.GetByLookupGroupCode("SchoolElection", _case.SchoolElection)
        If lLookup IsNot Nothing Then
            Select Case lLookup.LookupKey
                Case "schoolcomplete"
                Case "schoolelect"

                    ' Prompting needs all of these: the court type has an affidavit fee (ID above
                    ' 0), that fee is not yet on the case, `SkipAffadavit` is false, and the case
                    ' has not been prompted before.
                    If _case.CourtType.AffidavitFeeID > 0 AndAlso _case.CaseFees.GetByFeeID(_case.CourtType.AffidavitFeeID) Is Nothing Then
                        If SkipAffadavit = False Then
                            If Not _case.PromptedToPrintSchoolAffidavit Then
                                ' The flag is set before the question is asked, so the prompt
                                ' appears once per case whether the user answers Yes or No.
                                _case.PromptedToPrintSchoolAffidavit = True
                                If MessageBox.Show("Do you wish to print a school affidavit?", "Print School Affidavit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    ' Answering Yes adds the affidavit fee first, so the fee is
                                    ' added even if finding or printing the report fails
                                    ' afterwards.
                                    _case.AddAffidavitFee(True)
                                    Try
                                        Application.UseWaitCursor = True
                                        Dim lAffidavitSpecialUseCode As Int16
                                        ' The report is found by its special-use code when the
                                        ' "AFFIDAVIT" description maps to a positive code.
                                        ' Otherwise it falls back to the "DrivingSchoolAffidavit"
                                        ' report query. If neither is found, nothing prints and no
                                        ' message is shown.
                                        lAffidavitSpecialUseCode = FENRIZALib.Conversion.CInt16FromObj(CourtGlobal.Globals.Lookups.GetCodeFromDescription("AFFIDAVIT", "QuerySpecialUseCodes"))
                                        Dim lQuery As cQuery = Nothing
                                        If lAffidavitSpecialUseCode > 0 Then
                                            lQuery = Globals.Queries.GetByCourtTypeSpecialUseCode(_case.CourtTypeID, lAffidavitSpecialUseCode)
                                        Else
                                            lQuery = Globals.Queries.GetByQueryKeyQueryType("DrivingSchoolAffidavit", "Report")
                                        End If

                                        If lQuery IsNot Nothing Then
                                            Dim lreport As New cReport(lQuery)
                                            Dim lcaseparty As cCaseParty = Nothing
                                            ' `lcaseparty` stays Nothing when the first defendant
                                            ' is not among the case parties, and is passed to the
                                            ' report that way.
                                            If _case.CaseParties.ContainsPartyID(_case.FirstDefendantID) Then
                                                lcaseparty = _case.CaseParties.GetByPartyIDCasePartyType(_case.FirstDefendantID, "DEF")
                                            End If

                                            ' The current user's own party record is loaded so the
                                            ' report can include it along with the case and
                                            ' defendant.
                                            Dim lparty As New cParty(Database, Globals)
                                            lparty.Load(Database.CurrentUser.PartyID)

                                            lreport.AddBaseItem(_case)
                                            lreport.AddBaseItem(lcaseparty)
                                            lreport.AddBaseItem(lparty, True)

                                            Application.UseWaitCursor = True

                                            Printing.Print(lreport, _case)

                                            lQuery = Nothing
                                            lparty = Nothing

                                        End If
                                    Catch ex As Exception
                                        ' Errors while building or printing the report are shown
                                        ' to the user; the wait cursor is always turned off in
                                        ' `Finally`.
                                        ShowError(ex)
                                    Finally
                                        Application.UseWaitCursor = False
                                    End Try
                                End If
                            End If
                        End If
                    End If
                Case "schoolfailedtocomply"
                Case "schoolineligible"
                Case "schoolordered"
            End Select
        End If

        DisplayCaseInformationTab()

    End Sub

    Private Sub _case_TCATSFlags_Changed(sender As Object, e As EventArgs) Handles _case.TCATSFlags_Changed
        UpdateTCATSFlags()
    End Sub

    Private Sub _case_CaseSecurityChanged(sender As Object, e As EventArgs) Handles _case.CaseSecurityChanged
        SetCaseSecurity()
    End Sub

    ''' <summary>
    ''' `HideFromWeb` and `VORRequired` both set `_casesecurity`, show the security button and turn
    ''' on the shared panel helper. The label text tells the two apart. `Sealed` only switches the
    ''' toolbar and leaves `_casesecurity` false.
    ''' </summary>
    Private Sub SetCaseSecurity()
        If _case IsNot Nothing Then
            _casesecurity = (_case.CaseSecurity = CaseSecurity.HideFromWeb) OrElse (_case.CaseSecurity = CaseSecurity.VORRequired)
            utbCaseSecurity.Visible = (_case.CaseSecurity = CaseSecurity.HideFromWeb) OrElse (_case.CaseSecurity = CaseSecurity.VORRequired)
            SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(_case.CaseSecurity = CaseSecurity.HideFromWeb OrElse _case.CaseSecurity = CaseSecurity.VORRequired)
            If _case.CaseSecurity = CaseSecurity.HideFromWeb Then lblHiddenFromWeb.Text = " HIDDEN FROM WEB"
            If _case.CaseSecurity = CaseSecurity.VORRequired Then lblHiddenFromWeb.Text = " VOR REQUIRED"
            If _case.CaseSecurity = CaseSecurity.Sealed Then
                SetCaseSealedToolbar()
            End If
        Else
            ' With no case loaded, the security, juvenile and redaction panel helper is turned
            ' off.
            SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(False)
        End If

    End Sub

    ''' <summary>
    ''' Runs only for users whose rights contain "editclosedfile". For a case whose status lookup
    ''' key is "closed", the form becomes read-only unless the user can access "EditClosedFile".
    ''' Other statuses, and users without that key, leave `ReadOnly` untouched; it is never cleared
    ''' here.
    ''' </summary>
    Private Sub SetReadOnlyBasedOnCaseStatus()
        If _case Is Nothing Then Exit Sub

        If CurrentUser.Rights.ContainsKey("editclosedfile") = True Then
            Dim lCaseStatus As cLookup = Globals.Lookups.GetByCodeLookupGroup(_case.CaseStatus, "CaseStatus")
            If lCaseStatus Is Nothing Then Exit Sub
            If lCaseStatus.LookupKey = "closed" Then
                MyBase.ReadOnly = Not CourtGlobal.CurrentUser.Rights.CanAccess("EditClosedFile")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears earlier print variables, then prints the court docket report for `_selectedEvent`.
    ''' When the report is not configured, an error message is shown instead. The query object is
    ''' disposed afterwards in both cases.
    ''' </summary>
    Public Sub PrintCourtDocket()
        Printing.ClearPrintVariables()
        Dim lqueryCD As cQuery = Globals.Queries.GetByQueryKeyQueryType("CourtDocketByEventID", "Report")
        If lqueryCD Is Nothing Then
            MessageBox.Show("Court Docket Report is not configured", "Cannot Find Court Docket Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            frmMain.PrintReport(lqueryCD.QueryID, Nothing, _selectedEvent)
        End If
        If lqueryCD IsNot Nothing Then lqueryCD.Dispose()
        lqueryCD = Nothing

    End Sub

    ''' <summary>
    ''' Shows the notes of the given case, or of `CaseObject` when none is given. Any failure is
    ''' rethrown as an `ApplicationException` that keeps the original as its inner exception.
    ''' </summary>
    Private Sub ShowCaseNotes(Optional pcase As cCase = Nothing)
        Dim lcase As cCase = pcase
        Try
            If lcase Is Nothing Then
                lcase = CaseObject
            End If
            Using note As New frmNote(lcase.CaseNotes)
                note.ShowDialog()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("Could not View Case Notes from Case# " & CaseObject.ToString & ": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Caches the related-case rows in `_relatedCases` for `ShowRelatedCases`. The button is
    ''' enabled only when at least one row came back. A Nothing result leaves the button as it was.
    ''' </summary>
    Private Sub SetRelatedCases()
        _relatedCases = cCase.GetRelatedCases(CaseObject)
        If _relatedCases IsNot Nothing Then btnRelatedCases.Enabled = (_relatedCases.Rows.Count > 0)
    End Sub

    Private Sub SetHistoryCases()
        ' Both history buttons share the same `HasCaseHistory` state.
        btnCaseHistory.Enabled = CaseObject.HasCaseHistory
        btnCaseHistory2.Enabled = CaseObject.HasCaseHistory
    End Sub

    ''' <summary>
    ''' Shows the history dialog for the given case or `CaseObject`. If a case is picked with OK,
    ''' the main form opens it. The wait cursor is reset in `Finally` even when the dialog fails.
    ''' </summary>
    Private Sub ShowCaseHistory(Optional pcase As cCase = Nothing)
        Dim lcase As cCase = pcase
        Try
            If lcase Is Nothing Then
                lcase = CaseObject
            End If
            Application.UseWaitCursor = True
            Using relatedCase As New frmCaseHistory(lcase)
                If relatedCase.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    CourtGlobal.HandleToMainForm.OpenSingleCase(relatedCase.SelectedCase)
                End If
            End Using
        Catch ex As Exception
            Throw New ApplicationException("Could not View Case history from Case# " & CaseObject.ToString & ": " & ex.Message, ex)
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Depends on `SetRelatedCases` having filled `_relatedCases`. An OK result opens the selected
    ''' related case in the main form.
    ''' </summary>
    Private Sub ShowRelatedCases()
        Using relatedCase As New frmRelatedCase(_relatedCases, CaseObject.CaseNumber)
            If relatedCase.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                CourtGlobal.HandleToMainForm.OpenSingleCase(relatedCase.SelectedCase)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The direct Excel path is used only when Excel is requested and `ListQueryID` is positive;
    ''' otherwise the export-options dialog runs. For Excel, a count above 0 means complete and 0 or
    ''' less means cancelled. Dialog results other than OK or Cancel show no message.
    ''' </summary>
    Private Sub ExportList(Optional exportExcel As Boolean = False)
        If exportExcel AndAlso ListQueryID > 0 Then
            If ExportGridToExcel(fgList, Globals.Queries.Item(ListQueryID)) > 0 Then
                MessageBox.Show("Export Complete", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Export Canceled", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            Select Case New frmExportOptions(fgList, _query).ShowDialog
                Case System.Windows.Forms.DialogResult.OK
                    MessageBox.Show("Export Complete", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case System.Windows.Forms.DialogResult.Cancel
                    MessageBox.Show("Export Canceled", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        End If

    End Sub


    ''' <summary>
    ''' Exports the list's images using the list query. As with Excel, a returned count above 0
    ''' reports completion and anything else reports cancellation.
    ''' </summary>
    Private Sub ExportImages()
        If ExportGridImages(fgList, Globals.Queries.Item(ListQueryID)) > 0 Then
            MessageBox.Show("Export Complete", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Export Canceled", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Passes the call to the docket grid control only when it exists; otherwise nothing happens.
    ''' </summary>
    Public Sub ShowFloatingPane()
        If _ucCaseDocketGridControl IsNot Nothing Then
            _ucCaseDocketGridControl.ShowFloatingPane()
        End If
    End Sub

    Private Sub ugbImageControl_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ugbImageControl.MouseDoubleClick
        Flyout_Flyin(0, 0)
    End Sub


    ''' <summary>
    ''' Toggles the image control between this form and a floating window, choosing by whether
    ''' `flyoutForm` exists. The parameters only size a new window; they are ignored on fly-in.
    ''' </summary>
    Private Sub Flyout_Flyin(Optional pwidth As Integer = 0, Optional pheight As Integer = 0)
        If flyoutForm Is Nothing Then
            ' The size and splitter position are saved so fly-in can restore the layout exactly.
            sizeBeforeFlyout = ugbImageControl.Size
            splitterPositionBeforeFlyout = splImageControl.SplitPosition

            ' Both the splitter and the panel are tagged "DO NOT SAVE" while the control is
            ' floating; fly-in clears the tags.
            splImageControl.Tag = "DO NOT SAVE"
            pnlHolder.Tag = "DO NOT SAVE"

            splImageControl.SplitPosition = 0
            ' Records the position the splitter actually settled at after being collapsed.
            splitterPositionAfterFlyout = splImageControl.SplitPosition

            ' The control must leave `pnlHolder` before being added to the floating window's
            ' container, since a control has one parent.
            pnlHolder.Controls.Remove(ugbImageControl)
            flyoutForm = New frmGeneric
            flyoutForm.Name = "frmFlyOut_CaseInfo"
            ' Closing the floating window is routed to `HandleFlyoutClosing`, which turns it into
            ' a fly-in.
            AddHandler flyoutForm.FormClosing, AddressOf HandleFlyoutClosing

            flyoutForm.pnlButtons.Visible = False
            flyoutForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
            flyoutForm.Icon = Nothing

            flyoutForm.MainContainer.Controls.Add(ugbImageControl)

            If _case IsNot Nothing Then
                flyoutForm.Text = "Images " & _case.CaseNumber
            End If

            pnlHolder.Visible = False
            splImageControl.Visible = False
            ugbImageControl.Dock = DockStyle.Fill
            If pwidth > 0 AndAlso pheight > 0 Then
                flyoutForm.Width = pwidth
                flyoutForm.Height = pheight

            Else
                flyoutForm.Width = sizeBeforeFlyout.Width
                flyoutForm.Height = sizeBeforeFlyout.Height
            End If
            flyoutForm.Show()
            flyoutForm.Size = sizeBeforeFlyout

        Else
            ' The closing handler is unhooked first, so this window's closing no longer cancels
            ' itself and re-enters the toggle.
            RemoveHandler flyoutForm.FormClosing, AddressOf HandleFlyoutClosing

            flyoutForm.Visible = False
            flyoutForm.MainContainer.Controls.Remove(ugbImageControl)
            flyoutForm.Dispose()
            flyoutForm = Nothing

            splImageControl.Tag = Nothing
            pnlHolder.Tag = Nothing

            ' The control goes back into `pnlHolder` and fills it. The splitter returns to its
            ' position from before the fly-out.
            pnlHolder.Controls.Add(ugbImageControl)
            ugbImageControl.Dock = DockStyle.Fill
            splImageControl.SplitPosition = splitterPositionBeforeFlyout

            pnlHolder.Visible = True
            splImageControl.Visible = True

            ' Reloads persisted layout data for the form once the image control is back in place.
            PersistUI.PersistLoadControlData(Me)

        End If
    End Sub


    ''' <summary>
    ''' A user close of the floating window is cancelled and becomes a fly-in, which disposes that
    ''' window itself.
    ''' </summary>
    Private Sub HandleFlyoutClosing(sender As Object, e As FormClosingEventArgs)
        If flyoutForm IsNot Nothing Then
            e.Cancel = True
            Flyout_Flyin()
        End If
    End Sub

    ''' <summary>
    ''' Public way to bring the image control home; does nothing if it is not floating.
    ''' </summary>
    Public Sub EnsureNoFlyout()
        If flyoutForm IsNot Nothing Then
            Flyout_Flyin()
        End If
    End Sub

    Private Sub frmCaseInformation_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Skipped while the form is disposed or disposing, so the sealed indicator is not touched
        ' during teardown.
        If Not Me.IsDisposed AndAlso Not Me.Disposing Then
            SetCaseSealedIndicator()
        End If
    End Sub

    ''' <summary>
    ''' Handlers and the flash timer are stopped first, so no event or tick runs against parts being
    ''' released. `RemoveHandlers` runs again after all parts are gone. `_searchGrid` is only
    ''' dropped, not disposed.
    ''' </summary>
    Public Sub DisposeAllOfThisJunk()
        RemoveHandlers()
        RemoveFormHandlers()

        FlashTimer.Stop()
        DisposeGeneralScreen()
        DisposeCharges()
        DisposeCaseDocketGridControl()
        DisposeCaseDocketGrid()
        DisposeLastImageControls()
        Dispose_mCurrentTab_and_selectedEvent()

        DisposePaymentPlans()
        DisposeRegistry()
        DisposeGarnishment()
        DisposeCasePArties()
        DisposeCasePartiesHistory()
        DisposeCivilDispositions()
        DisposeNotes()

        DisposeInCourtForms()
        DisposeCourtType()
        DisposeDivorce()
        DisposeForeclosures()
        DisposePetitions()
        DisposeRelatedCases()
        DisposeCurrentImageControls()
        DisposeListOfSelectedCases()

        Dispose_mcAddCase()
        DisposeCourtAttorneyEditor()
        DisposeQuery()
        Dispose_mcasesToSkip()
        DisposeCaseExports()
        DisposeForeclosureParcel()
        DisposeForeclosureRedemption()
        DisposeForeclosureCure()

        DisposeCaseEmails()
        DisposeNotifications()

        RemoveHandlers()

        _searchGrid = Nothing


        DisposeOtherUsersAlert()
        ' Hidden and detached from the MDI parent last, after every part has been released; a closed
        ' child is already out of the MDI client (Mono disposes it there, then reads its MdiParent).
        Me.Visible = False
        If Me.Parent IsNot Nothing Then Me.MdiParent = Nothing

    End Sub

    Private Sub PostDispose()
    End Sub
    ''' <summary>
    ''' Each `RemoveHandler` must name the same event source and handler method used when wiring, or
    ''' that handler stays attached.
    ''' </summary>
    Private Sub RemoveFormHandlers()
        RemoveHandler frmManagePaymentPlan.PaymentPlanCreated, AddressOf HandlePaymentPlanCreated
        RemoveHandler ucPaymentPlans.PaymentPlanDeleted, AddressOf HandlePaymentPlanDeleted
        RemoveHandler ucGeneralScreen.ShowCaseDocketsTab, AddressOf _generalScreen_ShowCaseDocketsTab
        RemoveHandler ucGeneralScreen.ShowChargesTab, AddressOf _generalScreen_ShowChargesTab
        RemoveHandler ucGeneralScreen.ShowPartiesTab, AddressOf _generalScreen_ShowPartiesTab
        RemoveHandler ucImage.DocumentCountUpdate, AddressOf UpdateDocketTabText


    End Sub

    ''' <summary>
    ''' Clears the collection before dropping the reference; calling this again is harmless.
    ''' </summary>
    Private Sub Dispose_mcasesToSkip()
        If mCasesToSkip IsNot Nothing Then mCasesToSkip.Clear()
        mCasesToSkip = Nothing
    End Sub
    ''' <summary>
    ''' Disposes the list query, if any, and clears the field.
    ''' </summary>
    Private Sub DisposeQuery()
        If _query IsNot Nothing Then _query.Dispose()
        _query = Nothing
    End Sub
    ''' <summary>
    ''' The `Tick` handler is removed before the timer is disposed. Returns at once when no timer
    ''' was created.
    ''' </summary>
    Private Sub DisposeOtherUsersAlert()
        If OtherUsersTimer Is Nothing Then Exit Sub

        RemoveHandler OtherUsersTimer.Tick, AddressOf SetVisible_pnl_utbActiveCaseUsers
        OtherUsersTimer.Dispose()
        OtherUsersTimer = Nothing

    End Sub

    ''' <summary>
    ''' Skips disposing an editor that is already disposed; the field ends up Nothing either way.
    ''' </summary>
    Private Sub DisposeCourtAttorneyEditor()
        If ttbCourtAttorneyEditor IsNot Nothing AndAlso Not ttbCourtAttorneyEditor.IsDisposed Then
            ttbCourtAttorneyEditor.Dispose()
            ttbCourtAttorneyEditor = Nothing
        End If
        ttbCourtAttorneyEditor = Nothing

    End Sub
    ''' <summary>
    ''' The added case is handed back through `Globals.CloseGlobalCase` rather than disposed here.
    ''' </summary>
    Private Sub Dispose_mcAddCase()
        If mcAddCase IsNot Nothing Then Globals.CloseGlobalCase(mcAddCase)
        mcAddCase = Nothing
    End Sub

    ''' <summary>
    ''' For each selected case, three handlers are detached, pending changes are saved, and the case
    ''' is closed through `Globals`. The list is then cleared and released.
    ''' </summary>
    Private Sub DisposeListOfSelectedCases()

        If _ListOfSelectedCases IsNot Nothing Then

            For Each lcase As cCase In _ListOfSelectedCases
                RemoveHandler lcase.NewChildSaved, AddressOf AddNewChildToSelectedCases
                RemoveHandler lcase.ChildRemoved, AddressOf RemoveItemFromSelectedCases
                RemoveHandler lcase.ChildChanged, AddressOf UpdateChildInSelectedCases

                lcase.Save()

                Globals.CloseGlobalCase(lcase)
            Next

            _ListOfSelectedCases.Clear()

        End If
        _ListOfSelectedCases = Nothing

    End Sub
    ''' <summary>
    ''' `CloseCurrentListCases` deals with the cases in the collection before the field is set to
    ''' Nothing.
    ''' </summary>
    Private Sub Dispose_mCurrentListCases()
        If mCurrentListCases IsNot Nothing Then CloseCurrentListCases()

        mCurrentListCases = Nothing
    End Sub
    ''' <summary>
    ''' Empties the image-control collection and releases it; does nothing to the controls
    ''' themselves.
    ''' </summary>
    Private Sub DisposeCurrentImageControls()
        If mCurrentImageControls IsNot Nothing Then mCurrentImageControls.Clear()
        mCurrentImageControls = Nothing
    End Sub
    ''' <summary>
    ''' Disposes the related-case rows cached by `SetRelatedCases` and clears the field.
    ''' </summary>
    Private Sub DisposeRelatedCases()
        If _relatedCases IsNot Nothing Then _relatedCases.Dispose()
        _relatedCases = Nothing
    End Sub

End Class
