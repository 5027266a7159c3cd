' Decides which charge tabs the user may open and which lookup lists apply, based on the selected
' charge, its parent case and that case's court type. Change events from _selectedCharge and from
' the lookup combos go to handlers that recompute the sentencing, appeals and court tabs and then
' call CheckIfDisposed. CheckIfDisposed may offer to close the case. Several fields carry state
' between calls: _Loading and _prosecutorTabChange switch the handlers off,
' _ChargesDisposedPrevious makes the close prompt fire only on a change,
' _enableSelectedIndexChanged stops the drug type prompt from firing again, and
' _ucSentencingCollection keeps one sentencing control per format. Other handlers check statutes
' against the court type, pick parties through the party search form and add lien holders or
' vehicle owners to the case.
Imports FENRIZA.Court.Business
Imports Infragistics.Win.UltraWinTabControl
Imports System.ComponentModel
Imports System.Linq
Imports FENRIZA.DradaNo
Imports FENRIZA.Common.Interfaces
Imports FENRIZA.DradaNo.Interfaces
Imports FENRIZA.eRecord
Imports System.Collections.Generic
Imports FENRIZA.Court.CourtControls
Imports CourtControls
Imports FENRIZA.GalsaLix

Partial Public Class ucChargeDetails
    Inherits FENRIZABaseSingleUC
    Implements IChargeDetails
#Region "Private Variables"
#End Region

    ''' <summary>
    ''' Recomputes whether the sentencing tab is enabled, and the appeals tab always takes the same
    ''' state. A temporary charge stands for a multi-selection, so every charge selected in the
    ''' parent ucCharges must pass the rule. Otherwise only _selectedCharge is tested, and
    ''' Globals.Settings.AlwaysEnableSentencingTab can force the tab on.
    ''' </summary>
    Private Sub EnableDisableSentencingTab()
        ' During loading, or with no charge, the tabs keep whatever state they had.
        If _Loading OrElse _selectedCharge Is Nothing Then
            Exit Sub
        End If

        Dim selectedCourtAction As cLookup = Nothing
        If (_selectedCharge.Temporary) Then
            ' Starts True and is ANDed once per selected charge, so one failing charge disables
            ' the tab. With no selected charges the tab is enabled.
            Dim enableTab As Boolean = True
            For Each chg As cCaseCharge In CType(ParentCollectionControl, ucCharges).SelectedCharges
                ' The court-type group is tried first, for example "CourtActionTaken" plus court
                ' type code "AB" gives "CourtActionTakenAB". The generic group is used only when
                ' no entry is found there.
                selectedCourtAction = Globals.Lookups.GetByLookupGroupCode("CourtActionTaken" & chg.ParentCase.CourtTypeCode, chg.CourtActionTaken)
                If selectedCourtAction Is Nothing Then
                    selectedCourtAction = Globals.Lookups.GetByLookupGroupCode("CourtActionTaken", chg.CourtActionTaken)
                End If

                ' A charge passes when its status and action taken are non-empty, its final plea
                ' is non-blank after trimming, its statute and disposition party IDs are positive
                ' and its decision date is later than Date.MinValue. The action's lookup key also
                ' must not start with "disallowsentence" after lower-casing and trimming, so a key
                ' such as " DisallowSentenceX" blocks sentencing.
                enableTab = enableTab _
                    And chg.CourtChargeStatus.Length > 0 _
                    AndAlso chg.CourtStatuteID > 0 _
                    AndAlso chg.CourtFinalPlea.Trim().Length > 0 _
                    AndAlso chg.CourtActionTaken.Length > 0 _
                    AndAlso chg.CourtDecisionDate > Date.MinValue _
                    AndAlso chg.DispositionPartyNameID > 0 _
                    AndAlso (selectedCourtAction Is Nothing OrElse Not selectedCourtAction.LookupKey.ToLower().Trim().StartsWith("disallowsentence"))
            Next

            utcCharge.Tabs("sentencing").Enabled = enableTab
            utcCharge.Tabs("appeals").Enabled = utcCharge.Tabs("sentencing").Enabled
        Else
            ' This branch looks only in the generic group and does not try the court-type-specific
            ' group first.
            selectedCourtAction = Globals.Lookups.GetByLookupGroupCode("CourtActionTaken", _selectedCharge.CourtActionTaken)
            utcCharge.Tabs("sentencing").Enabled = (Globals.Settings.AlwaysEnableSentencingTab OrElse _
                (_selectedCharge.CourtChargeStatus.Length > 0 _
                AndAlso _selectedCharge.CourtStatuteID > 0 _
                AndAlso _selectedCharge.CourtFinalPlea.Trim().Length > 0 _
                AndAlso _selectedCharge.CourtActionTaken.Length > 0 _
                AndAlso _selectedCharge.CourtDecisionDate > Date.MinValue _
                AndAlso _selectedCharge.DispositionPartyNameID > 0 _
                AndAlso (selectedCourtAction Is Nothing OrElse Not selectedCourtAction.LookupKey.ToLower().Trim().StartsWith("disallowsentence"))))
            utcCharge.Tabs("appeals").Enabled = utcCharge.Tabs("sentencing").Enabled
        End If
    End Sub

    ''' <summary>
    ''' A value passed in sets the court tab directly. Without one, the tab changes only when the
    ''' court type has ValidateOBTS set and the charge has a prosecutor final action. In every other
    ''' case the tab is left as it is.
    ''' </summary>
    Private Sub EnableDisableCourtTab(Optional ByVal manualEnableDisable As Boolean? = Nothing)
        If manualEnableDisable.HasValue Then
            If (manualEnableDisable.HasValue) Then
                utcCharge.Tabs("court").Enabled = manualEnableDisable.Value
            End If
        ElseIf _selectedCharge IsNot Nothing AndAlso _selectedCharge.ParentCase IsNot Nothing AndAlso _selectedCharge.ParentCase.CourtType IsNot Nothing AndAlso _selectedCharge.ParentCase.CourtType.ValidateOBTS AndAlso Not String.IsNullOrEmpty(_selectedCharge.ProsecutorFinalAction) Then
            Dim courtAction As cProsecutorFinalAction = Globals.ProsecutorFinalActions.GetByProsecutorCode(_selectedCharge.ProsecutorFinalAction)

            ' For an active final action, the tab is enabled if the action allows a court phase or
            ' if the charge already has court phase data, so existing data stays reachable. An
            ' unknown or inactive code enables the tab.
            If courtAction IsNot Nothing AndAlso courtAction.Active Then
                utcCharge.Tabs("court").Enabled = courtAction.AllowCourtPhase OrElse Not _selectedCharge.IsCourtPhaseEmpty
            Else
                utcCharge.Tabs("court").Enabled = True
            End If

            courtAction = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Points luCourtActionTaken at the court-type-specific action group, or at the generic group
    ''' when the specific one has no entries, and then reselects the charge's stored action.
    ''' Everything is taken from _selectedCharge.
    ''' </summary>
    Private Sub SetAllowedCourtActionTaken(ByRef CaseCharge As cCaseCharge)
        ' While this is True, CheckIfDisposed does nothing. This covers any selection change the
        ' combo raises during the swap, which would otherwise reach it through
        ' EnableSentencingHandler. The flag is cleared at the end.
        _prosecutorTabChange = True

        If _selectedCharge IsNot Nothing Then
            ' Read from the charge rather than the combo, so the value can be put back after the
            ' group has been replaced.
            Dim SelectedCourtActionTaken As String = _selectedCharge.CourtActionTaken

            Dim lookupGroup As String = String.Format("CourtActionTaken{0}", _selectedCharge.ParentCase.CourtTypeCode)
            ' When the combo already uses the wanted group, nothing is rebuilt and the value is
            ' not reselected.
            If luCourtActionTaken.LookupGroup <> lookupGroup Then
                Dim lookups As cLookups = Globals.Lookups.GetLookups(lookupGroup, "", "")
                ' If the specific group is empty but the combo already uses "CourtActionTaken",
                ' lookups stays the empty collection. The group is then left unchanged, but the
                ' value is still reapplied.
                If lookups.Count() = 0 Then
                    lookupGroup = "CourtActionTaken"
                    If luCourtActionTaken.LookupGroup <> lookupGroup Then
                        lookups = Globals.Lookups.GetLookups(lookupGroup, "", "")
                    End If
                End If

                ' The group is assigned only when it has entries, so the combo is never switched
                ' to an empty list.
                If lookups.Count() > 0 Then
                    luCourtActionTaken.LookupGroup = lookupGroup
                End If

                ' This collection is used only to count entries, so it is disposed as soon as the
                ' checks are done.
                lookups.Dispose()
                lookups = Nothing

                luCourtActionTaken.SelectedValue = SelectedCourtActionTaken
                ' The reselected value may be missing from the new group's list, so the
                ' inactive-code label is refreshed.
                CheckForInactiveDispositionCode()
            End If
        End If

        _prosecutorTabChange = False
    End Sub
    ''' <summary>
    ''' All three statute pickers share the court type check. The Boolean result is ignored here,
    ''' and the outcome reaches the control through e.Cancel.
    ''' </summary>
    Private Sub pttInitialStatuteCode_ValidateTranslation(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.ValidateTranslationEventArgs) Handles pttInitialStatuteCode.ValidateTranslation, pttCourtStatuteCode.ValidateTranslation, pttProsecutorStatuteCode.ValidateTranslation
        CheckChargeCodeCourt(e)
    End Sub
    ''' <summary>
    ''' Treats e.Value as a statute ID. The check runs only when that ID is positive and the case's
    ''' court type has WarningCourtTypeStatute set. Returns True unless the translation was
    ''' cancelled.
    ''' </summary>
    Public Function CheckChargeCodeCourt(ByVal e As FENRIZA.DradaNo.ValidateTranslationEventArgs) As Boolean
        'this event helps the user ensure that the code entered matches their court type
        If FENRIZALib.Conversion.CIntFromObj(e.Value) > 0 AndAlso _selectedCharge.ParentCase.CourtType.WarningCourtTypeStatute Then

            ' Changed from code to id, because other statutes with the same code
            ' in another court type will translate.
            Dim tmpStatute As cStatute = Globals.Statutes(CInt(e.Value))

            ' A statute is flagged only when it has a default court type, greater than 0, that
            ' differs from the case's. Statutes with DefaultCourtTypeID 0 always pass silently.
            If tmpStatute IsNot Nothing AndAlso tmpStatute.DefaultCourtTypeID <> CaseCharge.ParentCase.CourtTypeID AndAlso tmpStatute.DefaultCourtTypeID > 0 Then
                ' The message names the statute, the case's court type code, and the statute's
                ' usual court type code (with "N/A" as the fallback) and description.
                ' "ASKShowStatuteWarning" is the key for the "do not warn me" option.
                Dim reply As DialogResult = frmDontAskMessageBox.ShowMessage("The Statute " & tmpStatute.ToString & " is not valid for the court type " & CaseCharge.ParentCase.CourtTypeCode & vbNewLine _
                                         & "(Normally for " & Globals.CourtTypes.GetCodeByID(tmpStatute.DefaultCourtTypeID, "N/A") & "/" & Globals.CourtTypes.GetDescriptionByID(tmpStatute.DefaultCourtTypeID) & ")" & vbNewLine _
                                         & "Do you wish to use it anyway?", "ASKShowStatuteWarning", "Court Type/Statute Mismatch", MessageBoxButtons.YesNo, "Do not &warn me about this anymore", False)

                ' No or Cancel sets e.Cancel, which rejects the entered statute. Yes keeps it.
                If reply = DialogResult.No OrElse reply = DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If
        End If

        Return Not e.Cancel
    End Function

    ''' Moved to occur when lookup is requested so we can bypass the lookup if we want a custom search. This will make a better experience for the end user
    Private Sub FenrizaClassAssigner1_LookupRequested(sender As Object, e As FENRIZA.DradaNo.FENRIZAClassAssigner.LookupRequestedEventArgs) Handles FenrizaClassAssigner1.LookupRequested
        ' For the three statute pickers, when the court type has FilterStatutes set, the lookup
        ' grid's DefaultCourtTypeCode search is filled in with the case's court type code before
        ' the form opens.
        Select Case e.RequestedControl.Name
            Case "pttInitialStatuteCode", "pttProsecutorStatuteCode", "pttCourtStatuteCode"

                If _selectedCharge.ParentCase.CourtType.FilterStatutes Then
                    e.LookupForm.LookupControl.GridColumns.SearchText("DefaultCourtTypeCode") = CaseCharge.ParentCase.CourtTypeCode
                End If
        End Select
    End Sub

    ''' This event is to get around some of the rules set up for GetLookupForm.. we do not want friendly descriptions
    ''' displayed in our sentencing judge lookup, so we use the party search form instead
    Private Sub FenrizaClassAssigner1_LookupRequestedBeforeForm(sender As Object, e As FENRIZA.DradaNo.FENRIZAClassAssigner.LookupRequestedEventArgs) Handles FenrizaClassAssigner1.LookupRequestedBeforeForm
        ' The sentencing judge picker skips the generic lookup by setting ShowLookup to False. It
        ' opens the party search with the "JDG" code and searches immediately. OK writes the
        ' chosen party's ID to SentencingJudgeID, and cancelling leaves the ID unchanged.
        Select Case e.RequestedControl.Name
            Case "pttSentencingJudgeID"
                e.ShowLookup = False
                Using tmpFrm As New frmSearchParty("", "JDG")
                    tmpFrm.Text = "Select Sentencing Judge"
                    tmpFrm.SearchOnShow = True
                    If tmpFrm.ShowDialog = DialogResult.OK Then
                        CaseCharge.SentencingJudgeID = tmpFrm.Party.PartyID
                    End If
                End Using
        End Select
    End Sub

    Private Sub _selectedCharge_CitationNeeded(ByVal sender As Object, ByVal e As System.EventArgs) Handles _selectedCharge.CitationNeeded
        ' The citations tab is shown before the disposal check and before the citation is
        ' displayed.
        utcCharge.Tabs("citations").Visible = True
        CheckIfDisposed()
        DisplayCitation()
    End Sub

    ''' <summary>
    ''' Runs whenever one of the fields used by the sentencing rule changes. Only the action taken
    ''' combo needs the inactive-code label refreshed, because that label reflects the combo's
    ''' selection.
    ''' </summary>
    Private Sub EnableSentencingHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles _selectedCharge.CourtStatuteIDChanged, _selectedCharge.CourtChargeStatusChanged, luCourtActionTaken.SelectedIndexChanged, _selectedCharge.CourtFinalPleaChanged, _selectedCharge.CourtDecisionDateChanged, _selectedCharge.DispositionPartyNameIDChanged
        If Not _Loading Then
            If sender Is luCourtActionTaken Then
                CheckForInactiveDispositionCode()
            End If
            EnableDisableSentencingTab()
            CheckIfDisposed()
        End If
    End Sub
    ''' <summary>
    ''' Offers to close the case when all charges have become disposed. It is suppressed during
    ''' loading and while SetAllowedCourtActionTaken is swapping lookup groups.
    ''' </summary>
    Private Sub CheckIfDisposed()
        If Not _Loading AndAlso Not _prosecutorTabChange Then
            If CaseCharge IsNot Nothing AndAlso CaseCharges IsNot Nothing AndAlso CaseCharge.ParentCase IsNot Nothing Then
                Dim dispoed As Boolean = CaseCharges.AllChargesDisposed
                ' The prompt is offered only when the court type has CloseCaseIfChargesDisposed
                ' set and the case is still open. The tracking value below is updated in either
                ' case.
                If CaseCharge.ParentCase.CourtType.CloseCaseIfChargesDisposed AndAlso Not CaseCharge.ParentCase.IsClosed Then
                    ' The prompt fires only on a change. If the previous state was False and is
                    ' now True, the user is asked. If the next call is still True, there is no
                    ' prompt, even if the user answered No. It fires again only after the disposed
                    ' state drops to False and rises back to True.
                    If dispoed AndAlso dispoed <> _ChargesDisposedPrevious Then
                        If MessageBox.Show("All charges have been disposed, do you wish to close the case?", "Close Case", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            ' The current charge is saved first. The case is then closed with the
                            ' date returned by GetDateForCaseClosing.
                            CaseCharge.Save()
                            CaseCharges.ParentCase.CloseCase(CaseCharges.GetDateForCaseClosing())
                        End If
                    End If
                End If
                _ChargesDisposedPrevious = dispoed
            End If
        End If
    End Sub
    ''' <summary>
    ''' A prosecutor final action can open or close the court phase, so the court tab is recomputed
    ''' before the disposal check.
    ''' </summary>
    Private Sub EnableCourtHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles _selectedCharge.ProsecutorFinalActionChanged
        EnableDisableCourtTab()
        CheckIfDisposed()
    End Sub

    ''' <summary>
    ''' The three statute-change handlers work the same way, one per phase. Each updates that
    ''' phase's qualifier combos and essential fact picker for the new statute.
    ''' </summary>
    Private Sub _selectedCharge_InitialStatuteIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _selectedCharge.InitialStatuteIDChanged
        SetInitialAllowedCodesInChargeQualifierLookupComboBoxes(_selectedCharge)
        SetEssentialFactsLookup("Initial")
    End Sub
    Private Sub _selectedCharge_ProsecutorStatuteIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _selectedCharge.ProsecutorStatuteIDChanged
        SetProsecutorAllowedCodesInChargeQualifierLookupComboBoxes(_selectedCharge)
        SetEssentialFactsLookup("Prosecutor")

    End Sub
    Private Sub _selectedCharge_CourtStatuteIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _selectedCharge.CourtStatuteIDChanged
        SetCourtAllowedCodesInChargeQualifierLookupComboBoxes(_selectedCharge)
        SetEssentialFactsLookup("Court")
    End Sub
    ''' <summary>
    ''' Phase must be "Initial", "Prosecutor" or "Court"; any other string does nothing. When
    ''' Globals.EssentialFacts is empty, the method returns without touching visibility. Otherwise
    ''' the phase's picker is shown when that phase's statute exists and has essential facts, and
    ''' hidden when it does not.
    ''' </summary>
    Private Sub SetEssentialFactsLookup(Phase As String)
        If _selectedCharge IsNot Nothing AndAlso Globals.EssentialFacts.Count <> 0 Then
            Select Case Phase
                Case "Initial"
                    If _selectedCharge.InitialStatuteID <> 0 AndAlso _selectedCharge.InitialStatute IsNot Nothing AndAlso _selectedCharge.InitialStatute.EssentialFacts IsNot Nothing AndAlso _selectedCharge.InitialStatute.EssentialFacts.Count <> 0 Then
                        With txtInitialEssentialFactID
                            ' The display class is a path through CaseCharge to this phase
                            ' statute's EssentialFacts. The picker shows each fact's code and
                            ' stores its ID.
                            .FENRIZADisplayClass = "CaseCharge.InitialStatute.EssentialFacts"
                            .FENRIZADisplayMember = "EssentialFactCode"
                            .FENRIZAValueMember = "EssentialFactID"
                            .Visible = True
                        End With
                    Else
                        txtInitialEssentialFactID.Visible = False
                    End If
                Case "Prosecutor"
                    If _selectedCharge.ProsecutorStatuteID <> 0 AndAlso _selectedCharge.ProsecutorStatute IsNot Nothing AndAlso _selectedCharge.ProsecutorStatute.EssentialFacts IsNot Nothing AndAlso _selectedCharge.ProsecutorStatute.EssentialFacts.Count <> 0 Then
                        With txtProsecutorEssentialFactID
                            .FENRIZADisplayClass = "CaseCharge.ProsecutorStatute.EssentialFacts"
                            .FENRIZADisplayMember = "EssentialFactCode"
                            .FENRIZAValueMember = "EssentialFactID"
                            .Visible = True
                        End With
                    Else
                        txtProsecutorEssentialFactID.Visible = False
                    End If
                Case "Court"
                    If _selectedCharge.CourtStatuteID <> 0 AndAlso _selectedCharge.CourtStatute IsNot Nothing AndAlso _selectedCharge.CourtStatute.EssentialFacts IsNot Nothing AndAlso _selectedCharge.CourtStatute.EssentialFacts.Count <> 0 Then
                        With txtCourtEssentialFactID
                            .FENRIZADisplayClass = "CaseCharge.CourtStatute.EssentialFacts"
                            .FENRIZADisplayMember = "EssentialFactCode"
                            .FENRIZAValueMember = "EssentialFactID"
                            .Visible = True
                        End With
                    Else
                        txtCourtEssentialFactID.Visible = False
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A negative SelectedIndex means the combo has no entry for the charge's stored action. In
    ''' that case a label showing the stored code and description (for example "X - Y") is placed
    ''' over the combo. Otherwise the label is hidden behind it.
    ''' </summary>
    Private Sub CheckForInactiveDispositionCode()
        Dim displayText As String = Nothing
        Dim enableDisposition As Boolean = False
        If luCourtActionTaken.SelectedIndex < 0 Then
            displayText = _selectedCharge.CourtActionTaken & " - " & _selectedCharge.CourtActionTakenDescription
            enableDisposition = True
        End If

        lblDispositionInactive.Text = displayText
        lblDispositionInactive.Visible = enableDisposition

        If lblDispositionInactive.Visible Then
            lblDispositionInactive.BringToFront()
            ' The label is made 18 pixels narrower than the combo.
            lblDispositionInactive.Width = luCourtActionTaken.Width - 18
        Else
            lblDispositionInactive.SendToBack()
        End If
    End Sub

    ''' <summary>
    ''' Returns the cached sentencing control for the format named by the court type's presentation
    ''' for this case, creating and caching one if needed. A new control receives pCaseCharge. A
    ''' cached control gets its DL suspension date setting reapplied but keeps its current
    ''' CaseCharge.
    ''' </summary>
    Public Function GetSentencingControl(pCourtType As cCourtType, pCaseCharge As cCaseCharge) As ISentencing
        Dim pCase As cCase = Nothing
        ' When _CaseCharges is not set, pCase stays Nothing and Presentation is called with
        ' Nothing.
        If _CaseCharges IsNot Nothing Then
            pCase = _CaseCharges.ParentCase
        End If
        ' A court type with no presentation for this case throws, because the format cannot be
        ' chosen.
        If pCourtType.Presentation(pCase) Is Nothing Then
            Throw New Exception("Presentation Record Missing for Court Type - " & pCourtType.CourtType)
        End If


        ' Court types that share a SentencingFormat share one control. The suspension date setting
        ' comes from whichever court type requested that control most recently.
        If _ucSentencingCollection.ContainsKey(pCourtType.Presentation(pCase).SentencingFormat) Then
            'We do not want to add a new control
            If pCourtType.Presentation(pCase).SentencingPresentation IsNot Nothing Then
                _ucSentencingCollection(pCourtType.Presentation(pCase).SentencingFormat).ShowDLSuspensiondates(pCourtType.Presentation(pCase).SentencingPresentation.ShowDLSuspensionDateFields)
            Else
                _ucSentencingCollection(pCourtType.Presentation(pCase).SentencingFormat).ShowDLSuspensiondates(False)
            End If
        Else
            Dim ucSentencing As ISentencing = Nothing
            ucSentencing = ControlService.GetSentencingControl(pCourtType.Presentation(pCase).SentencingFormat, pCaseCharge)
            If pCourtType.Presentation(pCase).SentencingPresentation IsNot Nothing Then
                ucSentencing.ShowDLSuspensiondates(pCourtType.Presentation(pCase).SentencingPresentation.ShowDLSuspensionDateFields)
            Else
                ucSentencing.ShowDLSuspensiondates(False)
            End If

            _ucSentencingCollection.Add(pCourtType.Presentation(pCase).SentencingFormat, ucSentencing)
        End If

        Return _ucSentencingCollection(pCourtType.Presentation(pCase).SentencingFormat)

    End Function
    Public Function GetSentencingControl(pFormat As String, pCaseCharge As cCaseCharge) As ISentencing
        ' Unlike the court type overload, this one gives a cached control pCaseCharge without
        ' reapplying the suspension date setting.
        If _ucSentencingCollection.ContainsKey(pFormat) Then
            'We do not want to add a new control
            _ucSentencingCollection(pFormat).CaseCharge = pCaseCharge
        Else
            Dim ucSentencing As ISentencing = Nothing
            ucSentencing = ControlService.GetSentencingControl(pFormat, pCaseCharge)
            ' For a new control, the suspension date setting comes from the charge's own case
            ' presentation. It is False if the charge, case, court type, presentation or
            ' sentencing presentation is missing.
            If pCaseCharge IsNot Nothing AndAlso pCaseCharge.ParentCase IsNot Nothing AndAlso pCaseCharge.ParentCase.CourtType IsNot Nothing Then
                If pCaseCharge.ParentCase.CourtType.Presentation(pCaseCharge.ParentCase) IsNot Nothing AndAlso pCaseCharge.ParentCase.CourtType.Presentation(pCaseCharge.ParentCase).SentencingPresentation IsNot Nothing Then
                    ucSentencing.ShowDLSuspensiondates(pCaseCharge.ParentCase.CourtType.Presentation(pCaseCharge.ParentCase).SentencingPresentation.ShowDLSuspensionDateFields)
                Else
                    ucSentencing.ShowDLSuspensiondates(False)
                End If
            Else
                ucSentencing.ShowDLSuspensiondates(False)
            End If
            _ucSentencingCollection.Add(pFormat, ucSentencing)

        End If

        Return _ucSentencingCollection(pFormat)

    End Function

    ''' <summary>
    ''' Clears the charge from the cached control stored under the given control's format. The
    ''' control stays in the cache for reuse.
    ''' </summary>
    Public Sub ClearSentencing(ByVal pucSentencing As ISentencing)
        If _ucSentencingCollection.ContainsKey(pucSentencing.SentencingFormat) Then
            _ucSentencingCollection(pucSentencing.SentencingFormat).CaseCharge = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Both deferment date boxes require a deferment type to be chosen first.
    ''' </summary>
    Private Sub pdbProsecutorDefermentDate_Validating(sender As Object, e As CancelEventArgs) Handles pdbProsecutorDefermentDate.Validating
        RequireDefermentType(pdbProsecutorDefermentDate)
    End Sub
    Private Sub pdbProsecutorDefermentEndDate_Validating(sender As Object, e As CancelEventArgs) Handles pdbProsecutorDefermentEndDate.Validating
        RequireDefermentType(pdbProsecutorDefermentEndDate)
    End Sub
    ''' <summary>
    ''' If no deferment type is chosen (null or whitespace) and a date has been entered, the user is
    ''' told, the date is reset to Date.MinValue and redrawn, and focus is moved to the type combo.
    ''' The Validating event itself is not cancelled.
    ''' </summary>
    Private Sub RequireDefermentType(datebox As FENRIZA.GalsaLix.CourtDateBox)
        If String.IsNullOrWhiteSpace(_selectedCharge.ProsecutorDefermentType) AndAlso datebox.Value <> Date.MinValue Then
            CourtGlobal.ShowMessageBox("Please select a deferment type first!", "Deferment Type Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            datebox.Value = Date.MinValue
            datebox.Refresh()
            datebox.Update()
            luProsecutorDefermentType.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Adds a lien holder to the case and selects it. The party is chosen through the party search
    ''' with the "LH" code and party code selection turned off. On OK, a case party of type "LH" is
    ''' created on the parent case.
    ''' </summary>
    Private Sub btnAddLienHolder_Click(sender As Object, e As EventArgs) Handles btnAddLienHolder.Click


        Dim CasePartyID As Integer = -1
        Dim CasePartyType As String = "LH"

        Using tmpFrm As New frmSearchParty("", "LH")
            tmpFrm.AllowPartyCodeSelection = False
            If tmpFrm.ShowDialog = DialogResult.OK Then
                Dim TempCaseParty As cCaseParty = CaseCharges.ParentCase.CaseParties.CreateNew("LH")
                TempCaseParty.Party = tmpFrm.Party

                ' A PartyID of 0 means the party has not been stored yet. It is saved first, so
                ' the case party refers to a saved party.
                If TempCaseParty.Party.PartyID = 0 Then
                    TempCaseParty.Party.Save()
                End If

                TempCaseParty.CasePartyType = CasePartyType
                TempCaseParty.Save()

                CasePartyID = TempCaseParty.ID

            End If

            ' Both party combos are repopulated even if the search was cancelled. In that case
            ' CasePartyID is still -1 when the loop below searches for it.
            Me.cboVehicleOwner.Repopulate()
            Me.cboLienHolder.Repopulate()

            For Each item As cCaseParty In Me.cboLienHolder.Items
                If item.ID = CasePartyID Then
                    Me.cboLienHolder.SelectedItem = item
                    Exit For
                End If
            Next
        End Using


    End Sub

    ''' <summary>
    ''' Works the same way as the lien holder button, using "OWNER" for the search, the new case
    ''' party and the combo to select.
    ''' </summary>
    Private Sub btnAddVehicleOwner_Click(sender As Object, e As EventArgs) Handles btnAddVehicleOwner.Click

        Dim CasePartyType As String = "OWNER"
        Dim CasePartyID As Integer = -1

        Using tmpFrm As New frmSearchParty("", "OWNER")
            tmpFrm.AllowPartyCodeSelection = False
            If tmpFrm.ShowDialog = DialogResult.OK Then
                Dim TempCaseParty As cCaseParty = CaseCharges.ParentCase.CaseParties.CreateNew("OWNER")
                TempCaseParty.Party = tmpFrm.Party

                If TempCaseParty.Party.PartyID = 0 Then
                    TempCaseParty.Party.Save()
                End If

                TempCaseParty.CasePartyType = CasePartyType
                TempCaseParty.Save()

                CasePartyID = TempCaseParty.ID

            End If

            Me.cboVehicleOwner.Repopulate()
            Me.cboLienHolder.Repopulate()

            For Each item As cCaseParty In Me.cboVehicleOwner.Items
                If item.ID = CasePartyID Then
                    Me.cboVehicleOwner.SelectedItem = item
                    Exit For
                End If
            Next
        End Using

    End Sub

    ''' <summary>
    ''' Focusing a degree, general offense character, offense activity or level combo, in any of the
    ''' three phases, re-evaluates which charge identifier fields are enabled.
    ''' </summary>
    Private Sub luInitialChargeDegree_GotFocus(sender As Object, e As EventArgs) Handles luInitialChargeDegree.GotFocus, luInitialGeneralOffenseCharacter.GotFocus, luInitialOffenseActivity.GotFocus, luInitialChargeLevel.GotFocus
        SetChargeIdentifierFieldsEnabled()
    End Sub

    Private Sub luProsecutorChargeDegree_GotFocus(sender As Object, e As EventArgs) Handles luProsecutorChargeDegree.GotFocus, luProsecutorGeneralOffenseCharacter.GotFocus, luProsecutorOffenseActivity.GotFocus, luProsecutorChargeLevel.GotFocus
        SetChargeIdentifierFieldsEnabled()
    End Sub

    Private Sub luCourtChargeDegree_GotFocus(sender As Object, e As EventArgs) Handles luCourtChargeDegree.GotFocus, luCourtGeneralOffenseCharacter.GotFocus, luCourtOffenseActivity.GotFocus, luCourtChargeLevel.GotFocus
        SetChargeIdentifierFieldsEnabled()
    End Sub

    ''' <summary>
    ''' When one of these date boxes loses focus, it is recorded in _lastFocusedControl.
    ''' </summary>
    Private Sub Control_LostFocus(sender As Object, e As EventArgs) Handles pdbCourtDecisionDate.Leave, pdbArrestDate.Leave, ptgdOffenseDate.Leave, pdbProsecutorFileDate.Leave, pdbProsecutorFinalDecisionDate.Leave, pdbPleaEnteredDate.Leave
        If TypeOf sender Is Control Then
            _lastFocusedControl = sender
        End If
    End Sub

    Private Sub pdbArrestDate_SelectionChanged(sender As Object, e As System.EventArgs) Handles _selectedCharge.ArrestDateChanged
        ' update the case open date to equal the arrest date
        If CaseCharge IsNot Nothing AndAlso CaseCharge.ParentCase IsNot Nothing AndAlso CaseCharge.ParentCase.CourtType.UpdateOnArrestDateCaseOpenDate Then
            CaseCharge.ParentCase.CaseOpenDate = CaseCharge.ArrestDate
            CaseCharge.ParentCase.Save()
        End If
    End Sub

    ''' <summary>
    ''' A Nothing citation gives the tab the "No Citation Added " text; otherwise the tab shows the
    ''' citation number.
    ''' </summary>
    Private Sub SetCitationHeader(ByVal citation As cCitation)
        If citation IsNot Nothing Then
            utcCharge.Tabs("citations").Text = "Citation " & citation.CitationNumber
        Else
            utcCharge.Tabs("citations").Text = "No Citation Added "
        End If
    End Sub

    Private Sub luDrugType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles luInitialDrugType.SelectedValueChanged, luProsecutorDrugType.SelectedValueChanged, luCourtDrugType.SelectedValueChanged
        ' The only time we want to display is when, previously there was a valid selected value and
        ' then the user selects a different value.
        Dim currentDrugType As String = String.Empty
        ' The charge's stored drug type for the phase whose combo raised the event is compared
        ' with the combo's new value.
        If sender Is luInitialDrugType Then
            currentDrugType = CaseCharge.InitialDrugType
        ElseIf sender Is luProsecutorDrugType Then
            currentDrugType = CaseCharge.ProsecutorDrugType
        ElseIf sender Is luCourtDrugType Then
            currentDrugType = CaseCharge.CourtDrugType
        End If

        ' A prompt needs a changed value, _enableSelectedIndexChanged set to True and no
        ' timer-driven load in progress. If the guard has no value, HasValue fails and no prompt
        ' is shown.
        If (currentDrugType <> DirectCast(sender, LookupComboBox).SelectedValue AndAlso _enableSelectedIndexChanged.HasValue AndAlso _enableSelectedIndexChanged.Value AndAlso Not TimerTickLoad) Then
            ' The warning applies only when the current phase statute exists and is not marked
            ' DrugRelated.
            If (CaseCharge IsNot Nothing AndAlso CaseCharge.CurrentPhaseStatuteID > 0 AndAlso CaseCharge.CurrentPhaseStatute IsNot Nothing AndAlso Not CaseCharge.CurrentPhaseStatute.DrugRelated) Then
                If (MessageBox.Show("The selected statute is not set as Drug Related.  Are you sure you wish to continue?", "Drug Type", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No) Then
                    ' The guard is cleared while the combo is set back to the stored drug type and
                    ' reloaded. Any re-entry into this handler then fails the HasValue test and
                    ' does not prompt again. The guard is set back to True afterwards.
                    _enableSelectedIndexChanged = Nothing
                    If sender Is luInitialDrugType Then
                        DirectCast(sender, LookupComboBox).SelectedValue = CaseCharge.InitialDrugType
                        FenrizaClassAssigner1.Reload(luInitialDrugType)
                    ElseIf sender Is luProsecutorDrugType Then
                        DirectCast(sender, LookupComboBox).SelectedValue = CaseCharge.ProsecutorDrugType
                        FenrizaClassAssigner1.Reload(luProsecutorDrugType)
                    ElseIf sender Is luCourtDrugType Then
                        DirectCast(sender, LookupComboBox).SelectedValue = CaseCharge.CourtDrugType
                        FenrizaClassAssigner1.Reload(luCourtDrugType)
                    End If
                    _enableSelectedIndexChanged = True
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Validates the charge status comboboxes, requiring the initial charge status and initial statute for statuses that need them.
    ''' </summary>
    Private Sub chargeStatus_SelectedValueChanged(sender As Object, e As EventArgs) Handles luProsecutorChargeStatus.SelectedValueChanged, luCourtChargeStatus.SelectedValueChanged
        ' Ignored while loading, or when the sender is not a LookupComboBox.
        If IsLoading OrElse Not TypeOf sender Is LookupComboBox Then Exit Sub
        Dim selectedStatus As cLookup = DirectCast(sender, LookupComboBox).SelectedItem
        ' The lookup key is compared with "initialrequired" ignoring case. If the initial charge
        ' status is empty, or the initial statute ID is 0 or less, a message is shown and
        ' SelectedIndex is set to -1, which clears the choice.
        If selectedStatus IsNot Nothing AndAlso String.Compare(selectedStatus.LookupKey, "initialrequired", True) = 0 Then
            If String.IsNullOrEmpty(CaseCharge.InitialChargeStatus) OrElse CaseCharge.InitialStatuteID <= 0 Then
                MessageBox.Show("Initial charge code and initial statute must be filled out.")
                CType(sender, LookupComboBox).SelectedIndex = -1
            End If
        End If
    End Sub
End Class
