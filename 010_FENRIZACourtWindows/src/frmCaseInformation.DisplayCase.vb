' Loads a case into the case-information form and shapes the tabbed view around it. DisplayCase is
' the entry point. It checks access with CheckForNoCaseAccess, stores the case, and sets tab
' visibility through the two HideShow routines, running the court-type one only when the court
' type changes. It then refreshes indicators and labels and reselects a tab so that tab's content
' is rebuilt. DisplayTab builds a tab's user control on the first visit and refreshes it on later
' visits. _loadingCase stays True while DisplayCase runs, so HandleCaseRefresh ignores refresh
' events raised during loading, and e-file or booking rows in fgList can open a modal review that
' redisplays the case recursively.
Imports System.Data.SqlClient
Imports System.IO

Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports Infragistics.Win.UltraWinTabControl
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win.UltraWinToolbars
Imports System.Threading
Imports Infragistics.Shared
Imports CourtConstants
Imports FENRIZALib

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Sets the tabs that depend on the case's own data rather than its court type: payment plans,
    ''' appeals and holding accounts. It exits with nothing changed when no case is loaded.
    ''' </summary>
    Private Sub HideShowCaseInformationTabsNotRelatedToCourtType()
        If _case Is Nothing Then
            Exit Sub
        End If

        utcCase.Tabs("ucPaymentPlans").Visible = (_case IsNot Nothing) AndAlso _case.HasPaymentPlan

        ' show only one appeal (if any)
        utcCase.Tabs("ucAppeal").Visible = (_case IsNot Nothing) AndAlso _case.Appeals.Count > 0 AndAlso CourtGlobal.Database.CurrentUser.Rights.CanAccess("AppealCase")

        ' A persisted text entry for this form can hide the appeal button. Both lookups must find
        ' the entry and it must be flagged Hidden, so a missing entry leaves the button free to
        ' show.
        Dim hidden As Boolean = ( _
            (CourtGlobal.Globals.PersistTexts.GetByParentNameControlName("frmCaseInformation", "btnAppealCase") IsNot Nothing) AndAlso _
            (CourtGlobal.Globals.PersistTexts.GetByParentNameControlName("frmCaseInformation", "btnAppealCase").Hidden) _
            )
        ' The appeal button and the appeal tab exclude each other. With zero appeals and the
        ' AppealCase right the button shows; with one or more appeals the tab shows instead.
        btnAppealCase.Visible = (_case IsNot Nothing) AndAlso _case.Appeals.Count = 0 AndAlso CourtGlobal.Database.CurrentUser.Rights.CanAccess("AppealCase") AndAlso Not hidden


        utcCase.Tabs("ucCaseHoldingAccounts").Visible = _case.CaseHoldingAccounts.Count > 0
    End Sub

    ''' <summary>
    ''' Applies the court type's presentation settings to tab visibility. When there is no court
    ''' type, or it returns no presentation, every tab is hidden, General included.
    ''' </summary>
    Private Sub HideShowCaseInformationTabsRelatedToCourtType()
        Dim courtPresentationDefault As cCourtTypePresentation = Nothing
        Dim index As Integer

        If _courtType IsNot Nothing Then
            ' Presentation receives the case, so the settings it returns can depend on the case as
            ' well as on its court type.
            courtPresentationDefault = _courtType.Presentation(_case)
        End If

        If courtPresentationDefault Is Nothing Then
            For index = 0 To utcCase.Tabs.Count - 1
                utcCase.Tabs(index).Visible = False
            Next
        Else
            utcCase.Tabs("General").Visible = courtPresentationDefault.General

            utcCase.Tabs("ucCaseParties").Visible = courtPresentationDefault.Parties
            utcCase.Tabs("ucCasePartiesHistory").Visible = courtPresentationDefault.PartiesHistory

            utcCase.Tabs("ucCharges").Visible = courtPresentationDefault.Charges
            utcCase.Tabs("ucCaseDocketGridControl").Visible = courtPresentationDefault.Dockets

            ' In a muni system the docket tab is relabelled "&Documents", where the ampersand
            ' makes D its keyboard mnemonic. The label is not set back when the setting is off.
            If (courtPresentationDefault.GlobalClass.Settings.MuniSystem = True) Then
                utcCase.Tabs("ucCaseDocketGridControl").Text = "&Documents"
            End If

            utcCase.Tabs("ucCaseFeesGrid").Visible = courtPresentationDefault.Fees
            utcCase.Tabs("ucBondManagement").Visible = courtPresentationDefault.Bonds
            utcCase.Tabs("ucRegistry").Visible = courtPresentationDefault.Registry
            utcCase.Tabs("ucGarnishment").Visible = courtPresentationDefault.Garnishment

            utcCase.Tabs("ucCaseTasks").Visible = courtPresentationDefault.Tasks
            utcCase.Tabs("ucDivorce").Visible = courtPresentationDefault.Divorce

            utcCase.Tabs("ucForeclosure").Visible = courtPresentationDefault.Foreclosure
            utcCase.Tabs("ucPetitions").Visible = courtPresentationDefault.Petitions
            utcCase.Tabs("ucCaseEvidences").Visible = courtPresentationDefault.Evidence

            utcCase.Tabs("ucCivilDisposition").Visible = courtPresentationDefault.CivilDisposition

            utcCase.Tabs("ucNotes").Visible = courtPresentationDefault.CaseNotes
            ' The resend button and both remove menu items share one presentation flag, so they
            ' are always shown or hidden together.
            btnResendToTCATS.Visible = courtPresentationDefault.Menu_ReSendToTCATS
            mnuRemoveFromTCATS.Visible = courtPresentationDefault.Menu_ReSendToTCATS
            mnuRemoveFromTCATS2.Visible = courtPresentationDefault.Menu_ReSendToTCATS
            utcCase.Tabs("ucCaseMotions").Visible = courtPresentationDefault.Motions
            utcCase.Tabs("ucMarriage").Visible = courtPresentationDefault.Marriage

            ' All four probation tabs follow the single IsProbationCase flag.
            Dim showProbation As Boolean = courtPresentationDefault.IsProbationCase
            utcCase.Tabs("ucProbationOfficerMaintenance").Visible = showProbation
            utcCase.Tabs("ucProbationPartyManagement").Visible = showProbation
            utcCase.Tabs("ucProbationParentCaseInfo").Visible = showProbation
            utcCase.Tabs("ucProbationPSI").Visible = showProbation

            utcCase.Tabs("ucCaseExports").Visible = courtPresentationDefault.CaseExports

            utcCase.Tabs("ucForeclosureParcel").Visible = courtPresentationDefault.ForeclosureParcel
            utcCase.Tabs("ucForeclosureRedemption").Visible = courtPresentationDefault.ForeclosureRedemption
            utcCase.Tabs("ucForeclosureCure").Visible = courtPresentationDefault.ForeclosureCure
            utcCase.Tabs("ucCaseEmails").Visible = courtPresentationDefault.Emails
            utcCase.Tabs("ucNotifications").Visible = courtPresentationDefault.Notifications
            utcCase.Tabs("ucCasePrograms").Visible = courtPresentationDefault.Programs
            utcCase.Tabs("ucSupremeCourtReport").Visible = courtPresentationDefault.SupremeCourtReport
            utcCase.Tabs("ucUniformCaseReporting").Visible = courtPresentationDefault.UniformCaseReporting
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the current user must be kept out of pcCase; a null case yields False.
    ''' Access is denied when the case has a court type or case type (ID above zero) whose
    ''' AccessCourtType_ or AccessCaseType_ right the user lacks. It is also denied when the case is
    ''' sealed, confidential or expunged and the user lacks the matching view right. For example, a
    ''' confidential case with CourtTypeCode "CV" needs both AccessCourtType_CV and
    ''' AllowViewConfidentialCase.
    ''' </summary>
    Private Function CheckForNoCaseAccess(pCase As cCase) As Boolean
        Dim noAccess As Boolean = False

        If pCase IsNot Nothing Then
            If (pCase.CourtTypeID > 0 AndAlso Not CourtGlobal.CurrentUser.Rights.CanAccess("AccessCourtType_" + pCase.CourtTypeCode)) OrElse (pCase.CaseTypeID > 0 AndAlso Not CourtGlobal.CurrentUser.Rights.CanAccess("AccessCaseType_" + pCase.CaseTypeCode)) OrElse (pCase.CaseSecurity = CaseSecurity.Sealed AndAlso Not CourtGlobal.CurrentUser.Rights.CanAccess("AllowViewSealedCase")) OrElse (pCase.CaseSecurity = CaseSecurity.Confidential AndAlso Not CourtGlobal.CurrentUser.Rights.CanAccess("AllowViewConfidentialCase")) OrElse (pCase.CaseSecurity = CaseSecurity.Expunged AndAlso Not CourtGlobal.CurrentUser.Rights.CanAccess("AllowViewExpungedCase")) Then
                noAccess = True
            End If

            ' A second, independent restriction. Users with ViewCaseOnlyWhenCaseParty but not
            ' ViewCaseAlways may open only cases where their own PartyID is involved, checked
            ' against the database. This can deny access even when the first test passed.
            If Not CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ViewCaseAlways") AndAlso CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ViewCaseOnlyWhenCaseParty") Then
                'only can access case when the case party is involved
                If Not cCase.IsPartyIDInvolvedInCase(pCase.CaseID, CourtGlobal.CurrentUser.PartyID, CourtGlobal.DataLayer.DataBase) Then
                    noAccess = True
                End If
            End If

        End If

        Return noAccess
    End Function

    ''' <summary>
    ''' Re-selects the charges tab when a refresh is signalled so its control redraws. It does
    ''' nothing while a case is loading or when another tab is selected, and the key match ignores
    ''' case through ToLower.
    ''' </summary>
    Private Sub HandleCaseRefresh(ByVal sender As Object, ByVal e As EventArgs)
        If _loadingCase Then Exit Sub

        If utcCase?.SelectedTab IsNot Nothing AndAlso utcCase.SelectedTab.Key.ToLower = "uccasecharges" Then
            Dim stab As String
            'Force Refresh of Charges Control
            stab = utcCase.SelectedTab.Key
            ' Clearing the selection first makes the reassignment a real change, so the
            ' selected-tab-changed handler runs again.
            utcCase.SelectedTab = Nothing
            utcCase.SelectedTab = utcCase.Tabs(stab)
        End If
    End Sub
    ''' <summary>
    ''' Shows pcCase in the form, reloading it first when refresh is True. Nothing happens once the
    ''' form is closing. A denied case shows a message and leaves the previous display in place.
    ''' Everything after the assignment below runs only when _case ends up non-null.
    ''' </summary>
    Public Sub DisplayCase(pcCase As cCase, Optional ByVal refresh As Boolean = False)
        If _formClosing Then
            Exit Sub
        End If

        ' Held True while the case loads so HandleCaseRefresh skips refresh events raised along
        ' the way.
        _loadingCase = True

        If CheckForNoCaseAccess(pcCase) Then
            MessageBox.Show("You do not have permission to access this case.", "Unable to Open Case!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            _loadingCase = False
            Exit Sub
        End If

        ' From here on the method reads _case rather than pcCase.
        CaseObject = pcCase

        If _case IsNot Nothing Then
            If refresh AndAlso _case IsNot Nothing Then
                _case.Refresh()
            End If

            ' In case-search mode the image panel and its splitter are hidden.
            If OpenMode = eOpenMode.CaseSearch Then
                pnlHolder.Visible = False
                splImageControl.Visible = False
            End If

            UpdateDocketTabText(Me, EventArgs.Empty)

            If _case IsNot Nothing Then
                ' Colours the notes tab according to whether the case has any notes.
                ucNotes.ChangeTabColor(utcCase.Tabs("ucNotes"), (_case.CaseNotes.Count() > 0))
            End If

            ' Case-dependent tabs are recomputed on every display.
            HideShowCaseInformationTabsNotRelatedToCourtType()

            If _case Is Nothing Then
            ElseIf _courtType Is Nothing OrElse _courtType.CourtTypeID <> _case.CourtTypeID Then
                _courtType = _case.CourtType
                HideShowCaseInformationTabsRelatedToCourtType()
            End If
            SetCaseSecurity()
            SetInterpreter(_case)
            SetActiveUsersIndicator()
            SetOtherActiveProcessCases(_case)
            SetPartyDispositionAlerts()
            SetConfidentialAddressIndicator()

            LoadCaseAlerts(refresh)
            SetCaseSealedIndicator()
            SetCaseExpungedIndicator()
            SetPartyAlerts(_case)
            Try
                ' Stops if the form has begun closing or _case is no longer set after the
                ' preceding calls.
                If _formClosing OrElse (_case Is Nothing) Then Exit Sub

                If Not utcCase.SelectedTab Is Nothing Then
                    ' Saves the selected tab's collection control before the display is rebuilt.
                    SaveCollectionControl(utcCase.SelectedTab.Key)
                End If

                ActiveProcess = _case.ActiveProcess
                IsJuvenile = _case.IsJuvenileWindows
                RedactionNeeded = _case.RedactionNeeded

                ClearCase()
                ' Read-only is first taken from CanUpdate so SetToolPermissions sees it. Near the
                ' end it is replaced by IsReadOnly when a court type is known.
                Me.ReadOnly = Not _case.CanUpdate()
                SetToolPermissions()

                ' Replays selection of the last current tab by calling the changed handler
                ' directly, with the same tab as old and new. If no tab ends up selected, the tab
                ' is hidden for this case type and General is chosen instead, cleared first so the
                ' change event fires.
                If Not mCurrentTab Is Nothing Then
                    Dim selectEventArgs As New SelectedTabChangedEventArgs(mCurrentTab, mCurrentTab)
                    Call utcCase_SelectedTabChanged(Me, selectEventArgs)
                    If Not utcCase.SelectedTab Is Nothing Then
                        DisplayCaseInformationTab()
                    Else
                        'The current tab isn't visible for this case type.  
                        'Force the select tab changed event by setting the 
                        'selected tab to nothing and then selecting the general tab
                        utcCase.SelectedTab = Nothing
                        utcCase.SelectedTab = utcCase.Tabs("General")
                    End If
                Else
                    'nothing was selected.   default to the general tab 
                    utcCase.SelectedTab = Nothing
                    utcCase.SelectedTab = utcCase.Tabs("General")
                End If

                utcCase.Visible = (_case IsNot Nothing)

                SetRelatedCases()
                SetHistoryCases()

                ' The judge is looked up among case parties of type "JDG" when JudgeID is above
                ' zero. For example, JudgeID 42 with no such party shows "Case JudgeID 42 Not
                ' Found in Case Parties", and zero or less shows "JUDGE NOT SET".
                If _case.JudgeID > 0 Then
                    Dim iJudge As cCaseParty
                    iJudge = _case.CaseParties.GetByPartyIDCasePartyType(_case.JudgeID, "JDG")
                    If iJudge Is Nothing Then
                        lblJudgeName.Text = "Case JudgeID " & _case.JudgeID.ToString() & " Not Found in Case Parties"
                        btnJudge.Text = "Case JudgeID " & _case.JudgeID.ToString() & " Not Found in Case Parties"
                    Else
                        lblJudgeName.Text = iJudge.DisplayName
                        btnJudge.Text = iJudge.DisplayName
                    End If
                Else
                    lblJudgeName.Text = "JUDGE NOT SET"
                    btnJudge.Text = "JUDGE NOT SET"
                End If

                ' DIVISION
                If _case.Division IsNot Nothing Then
                    btnDistrict_Case.Text = _case.Division.DivisionName
                Else
                    btnDistrict_Case.Text = "DIVISION NOT SET"
                End If

                ' CaseTrackerEnabled chooses the file-location source: 1 uses the current case
                ' file location record and 2 uses the storage items text. Any other value leaves
                ' the button text unchanged.
                If CourtGlobal.Globals.Settings.CaseTrackerEnabled = 1 Then
                    If _case.CurrentCaseFileLocation IsNot Nothing Then
                        btnCaseFileLocation.Text = "CASE FILE LOCATION: " & _case.CurrentCaseFileLocation.LocationDescription.Trim.ToUpper
                    Else
                        btnCaseFileLocation.Text = "CASE FILE LOCATION: NOT SET"
                    End If
                ElseIf CourtGlobal.Globals.Settings.CaseTrackerEnabled = 2 Then
                    btnCaseFileLocation.Text = String.Format("CASE FILE LOCATION: {0}", _case.StorageItems.CurrentLocationText)
                End If

                Me.UpdateTCATSFlags()
                DisplayTopMostCaseTab()
                ' Tool permissions are applied again after the tab and flag updates.
                SetToolPermissions()
                If _courtType IsNot Nothing AndAlso _case IsNot Nothing Then
                    Me.ReadOnly = _case.IsReadOnly()
                End If
            Catch ex As Exception
                ' An error here is reported with the case string, and the method still goes on to
                ' the e-file and booking checks below.
                CourtGlobal.ShowError(New ApplicationException("Error trying to update case display for Case " & Me.CurrentCaseString & " " & ex.Message, ex), "")
            End Try
            ' When fgList lists e-files, the selected row's e-file is reviewed in a modal dialog
            ' if it is pending and not yet accepted. Nothing else can be opened until the dialog
            ' closes.
            If fgList.Cols.Contains("EfileID") Then

                'This code will stop the opening of any thing else
                'until this efile has been accepted

                _efileId = Convert.ToInt32(fgList.Rows(fgList.Row)("EfileID"))

                ' An ID of zero or less skips the review.
                If _efileId > 0 AndAlso cEfile.Pending(_efileId) Then

                    Using tempEfile As New cEfile(Nothing, Nothing)
                        tempEfile.Load(_efileId)
                        If tempEfile.AcceptedDate = Nothing Then

                            Dim selectedCases As List(Of cCase) = New List(Of cCase)
                            Dim aCase As cCase = Nothing

                            ' A linked case is loaded and made the current selection while the
                            ' review dialog is open.
                            If tempEfile.CaseID > 0 Then
                                aCase = New cCase(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                                aCase.Load(tempEfile.CaseID)
                                selectedCases.Add(aCase)

                                Me.CurrentCaseSelection = selectedCases
                            End If

                            Using _EFileReview As New frmEFileReview(tempEfile)
                                Dim dialogResult1 As DialogResult = _EFileReview.ShowDialog()

                                ' OK redisplays the case with a refresh through a recursive call,
                                ' which resets _loadingCase itself, and returns. Cancel reloads
                                ' the linked case; a CaseID of 0 after loading means it no longer
                                ' exists, so the display is cancelled and the lists are shown.
                                ' Abort sets _efileId to -1 and continues.
                                If dialogResult1 = System.Windows.Forms.DialogResult.OK Then
                                    DisplayCase(Me.CaseObject, True)
                                    Exit Sub
                                ElseIf dialogResult1 = System.Windows.Forms.DialogResult.Cancel Then
                                    If aCase IsNot Nothing Then
                                        Dim newTempEfileCase As New cCase(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                                        newTempEfileCase.Load(aCase.CaseID)
                                        If newTempEfileCase.CaseID = 0 Then
                                            _cancelDisplay = True
                                            DisplayLists(True, False)
                                        End If
                                    End If

                                ElseIf dialogResult1 = System.Windows.Forms.DialogResult.Abort Then
                                    _efileId = -1
                                End If

                            End Using

                            ' After the dialog the case loaded for the review is disposed, and
                            ' CurrentCaseSelection is reassigned the same list.
                            If selectedCases.Count > 0 Then
                                aCase = selectedCases.Item(0)
                            End If

                            Me.CurrentCaseSelection = selectedCases

                            If aCase IsNot Nothing Then
                                aCase.Dispose()
                                aCase = Nothing
                            End If

                        End If

                    End Using

                End If

            End If

            ' For booking lists the selected row's CaseID is loaded. Only status "bookingp" or
            ' "warrantp", compared without regard to case, opens the jail review. OK redisplays
            ' with a refresh and returns. Cancel ends loading and skips the remaining steps. Abort
            ' sets _bookingId to -1 and continues.
            If fgList.Cols.Contains("BookingNumber") Then

                _bookingId = Convert.ToInt32(fgList.Rows(fgList.Row)("CaseID"))

                Using tempCase As New cCase(Nothing, Nothing)
                    tempCase.Load(_bookingId)
                    If String.Compare(tempCase.CaseStatus, "bookingp", True) = 0 _
                        OrElse String.Compare(tempCase.CaseStatus, "warrantp", True) = 0 _
                    Then
                        Using fBookingReview As New frmJailReview(tempCase)
                            Dim result As DialogResult = fBookingReview.ShowDialog()

                            If result = System.Windows.Forms.DialogResult.OK Then
                                Me.DisplayCase(Me.CaseObject, True)
                                Exit Sub
                            ElseIf result = System.Windows.Forms.DialogResult.Cancel Then
                                _loadingCase = False
                                Exit Sub
                            ElseIf result = System.Windows.Forms.DialogResult.Abort Then
                                _bookingId = -1
                            End If
                        End Using
                    End If
                End Using
            End If
            ' The case-status rule is consulted only when the form is not already read-only.
            If Not Me.ReadOnly Then
                SetReadOnlyBasedOnCaseStatus()
            End If

            mnuTools.Visible = True

            ' Both tab decorations come from helper functions: an image for payment plans and a
            ' text colour for appeals.
            Me.utcCase.Tabs("ucPaymentPlans").Appearance.Image = GetFlagForPaymentPlanTab()
            ' 11/12/2014, low effort way to reduce risk
            utcCase.Tabs("ucAppeal").Appearance.ForeColor = GetTextColorForAppealsTab()


            ' The flasher is requested on every display that reaches this point.
            Me.StartFlasher()
        End If
        ' Also reached when _case is null, so the loading flag always clears on this path.
        _loadingCase = False
    End Sub

    ''' <summary>
    ''' Records that the flasher is on and starts FlashTimer unless _skipFlasherTillLater is set.
    ''' _flasherTurnedOn is set even when the timer start is deferred.
    ''' </summary>
    Public Sub StartFlasher()
        _flasherTurnedOn = True
        If Not _skipFlasherTillLater Then
            FlashTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Empties the case history group box. Errors are shown rather than thrown, so DisplayCase
    ''' carries on.
    ''' </summary>
    Private Sub ClearCase()
        Try
            'clear out guts
            ugbCaseHistory.Controls.Clear()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the tab keyed psTabKey, which is also the control name passed to
    ''' CourtGlobal.CreateUserControlByName and the Name given inside the panel. On the first visit
    ''' the panel is cleared and a new control is built for _case. On later visits the existing
    ''' control is refreshed with the current case. Errors are reported, not thrown.
    ''' </summary>
    Public Sub DisplayTab(ByVal psTabKey As String)
        TrackTab(psTabKey)
        Dim newTab As Panel = Nothing
        Dim control As FENRIZABaseCollectionUC

        Try

            Dim controlIndex As Integer = 0

            'Find the Panel Control within the TabPage Control
            While Not TypeOf utcCase.Tabs(psTabKey).TabPage.Controls(controlIndex) Is Panel
                ' Scans the tab page's controls for the first Panel; when none is found the method
                ' returns without showing anything.
                controlIndex += 1
                If controlIndex = utcCase.Tabs(psTabKey).TabPage.Controls.Count Then
                    Exit Sub
                End If
            End While

            Dim alreadyExisted As Boolean = False

            If TypeOf utcCase.Tabs(psTabKey).TabPage.Controls(controlIndex) Is Panel Then
                newTab = CType(utcCase.Tabs(psTabKey).TabPage.Controls(controlIndex), Panel)
                newTab.SuspendLayout()
                ' A panel without a control named psTabKey gets a new one. alreadyExisted is set
                ' True only on this creation path, so persisted data is loaded only for a newly
                ' built control.
                If Not newTab.Controls.ContainsKey(psTabKey) Then
                    newTab.Controls.Clear()
                    alreadyExisted = True

                    control = CType(CourtGlobal.CreateUserControlByName(psTabKey, (_case)), FENRIZABaseCollectionUC)
                    control.Name = psTabKey
                    control.ReadOnly = Me.ReadOnly
                    ' The new control is tracked in _LastImageControl and wired for image-control
                    ' events.
                    _LastImageControl.Add(control)
                    Me.AddEventsForImageControl(control)
                    control.Dock = DockStyle.Fill
                    control.Location = New Point(newTab.Padding.Left, newTab.Padding.Top)
                    control.Size = New Size(newTab.Width - (newTab.Padding.Left + newTab.Padding.Right), newTab.Height - (newTab.Padding.Top + newTab.Padding.Bottom) * -1)
                    control.PerformLayout()
                    newTab.Controls.Add(control)

                    'this section sets events up for the docket grid
                    If TypeOf control Is ucCaseDocketGridControl Then
                        ' For the docket grid the control is kept in _ucCaseDocketGridControl and
                        ' takes the form's paste and clear-attachment settings. Focus moves to the
                        ' new entry, and when the MDI parent is frmMain the grid subscribes to its
                        ' CustomKeyEvent.
                        _ucCaseDocketGridControl = CType(control, ucCaseDocketGridControl)
                        _ucCaseDocketGridControl.EnablePasteImages = Me.EnablePasteImages
                        _ucCaseDocketGridControl.AllowClearAttachments = Me.AllowClearAttachments

                        _ucCaseDocketGridControl.CaseDocketGrid.SetNewEntryFocus()

                        If TypeOf Me.MdiParent Is frmMain Then
                            AddHandler DirectCast(Me.MdiParent, frmMain).CustomKeyEvent, AddressOf _ucCaseDocketGridControl.ucCaseDocketGridControl_ParentKeyDown
                        End If
                    End If

                    'bring back to front
                    control.BringToFront()

                    ' Outside case-search mode the docket grid's image control is registered under
                    ' "dockets".
                    If (psTabKey.ToLower = "uccasedocketgridcontrol") AndAlso Me.OpenMode <> eOpenMode.CaseSearch Then
                        With CType(control, ucCaseDocketGridControl)
                            AddImagecontrolToCurrentImagecontrolsList(.ImageControl, "dockets")
                        End With
                    End If
                Else
                    Dim uc As Control
                    uc = newTab.Controls(psTabKey)
                    ' An existing control is refreshed with the current case instead of being
                    ' rebuilt.
                    CType(uc, FENRIZABaseCollectionUC).RefreshControl(_case)
                    uc.Refresh()
                End If
            End If


            If alreadyExisted Then
                FENRIZA.DradaNo.PersistUI.PersistLoadControlData(newTab.Controls(psTabKey), String.Empty)
            End If

            ' Text replacement runs on both the new and the existing control.
            Me.ReplaceTextInControls(newTab.Controls(psTabKey))

            ' Pairs with the SuspendLayout call above so the panel lays out once after its
            ' controls change.
            newTab.ResumeLayout(True)
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Could not Display Case Tab: " & StringUtils.GetString(psTabKey, "(Blank)") & " for  case " & CurrentCaseString & "): " & ex.Message, ex), "")

        End Try
    End Sub


End Class
