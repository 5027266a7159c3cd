' Handles the sentencing edits on the main court form: driver's license restriction, community
' service hours, county of supervision, plea, sentence status and sentencing judge. Each change
' handler writes the new value onto every charge in the current charge selection, saves each
' charge, refreshes the matching tab caption and then invokes _updateSentencingTab. The plea and
' judge buttons open a modal lookup picker through PopLookups with the current or default value
' preselected, then repaint their button text from the charge. Date text boxes are bound to the
' selected charge through converters that InitializeBindingConverters creates lazily and
' ClearBindings unbinds before each rebind.
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves each charge from GetSelectedCases and refreshes the sentencing tab only when
    ''' deselection is False; a deselection skips both the save and the refresh.
    ''' </summary>
    Private Sub SaveUpdateSentencingTab(ByVal deselection As Boolean)
        If deselection = False Then
            For Each charge In GetSelectedCases()
                charge.Save()
            Next
            _updateSentencingTab.Invoke()
        End If
    End Sub

    Private Sub DLRestriction_TermsChanged(ByVal sender As Object, ByVal isDeselection As Boolean) Handles DLRestriction.TermsChanged
        ' While _loading is set, the form is filling its controls, and the change must not be
        ' written back onto the charges.
        If (_loading) Then Exit Sub
        Dim coreTab As UltraTab
        Dim frm As ucSentencingPanel_Button
        frm = sender
        ' The tab is looked up by its key, so this string must match the key the tab was created
        ' with.
        coreTab = utcSentencing.Tabs("DL Restriction")
        UpdateTabSentencingText(coreTab, frm)
        ' ToList takes a snapshot of the selection, so saving inside the loop works on a fixed set
        ' of charges.
        For Each charge In GetSelectedChargesFromChargeSelection().ToList
            With charge
                ' With no restriction code chosen, the code is cleared to an empty string, but the
                ' day, month and year terms are still copied.
                If (DLRestriction.CodeSelectedItem IsNot Nothing) Then
                    .LicenseRestrictedCode = DLRestriction.CodeSelectedItem.Code
                Else
                    .LicenseRestrictedCode = String.Empty
                End If
                .LicenseRestrictedDays = DLRestriction.TermDays
                .LicenseRestrictedMonths = DLRestriction.TermMonths
                .LicenseRestrictedYears = DLRestriction.TermYears
                ' Both sentence dates are reset to the database's current date, without the time,
                ' on every terms change, which overwrites any earlier dates.
                .SentenceEffectiveDate = Globals.Database.GetCurrentDateTime.Date
                .SentenceImposedDate = Globals.Database.GetCurrentDateTime.Date
            End With
            charge.Save()
        Next
        ' Each charge has already been saved in the loop; this call saves the selected cases again
        ' and refreshes the tab unless the change came from a deselection.
        SaveUpdateSentencingTab(isDeselection)
    End Sub

    Private Sub UcNumCommunityService_TermChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UcNumCommunityService.TermChanged
        If (_loading) Then Exit Sub
        For Each charge In GetSelectedChargesFromChargeSelection.ToList
            With charge
                .CostOfSupervisionRate = Me.UcNumCommunityService.CostsOfSupervision
                ' CInt rounds any fraction to the nearest integer, with halves going to even, so
                ' 2.5 hours becomes 2 and 3.5 becomes 4.
                .CommunityServiceHours = CInt(UcNumCommunityService.Hours)
            End With
            charge.Save()
        Next
        ' The Community Service caption is built from both the county lookup and the hours
        ' control, so this handler and the county handler produce the same caption.
        UpdateTabSentencingText(utcSentencing.Tabs("Community Service"), lkpCountyOfSupervision, UcNumCommunityService)
        _updateSentencingTab.Invoke()
    End Sub

    Private Sub lkpCountyofSupervision_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lkpCountyOfSupervision.SelectedItemChanged
        Dim index As String = String.Empty
        Dim intIndex As Integer = 0
        If Not (sender Is Nothing) Then
            index = DirectCast(sender, cLookup).Code
            ' A code that does not parse, or a Nothing sender, leaves intIndex at 0. For example,
            ' code "12" stores 12 and code "" stores 0.
            Integer.TryParse(index, intIndex)
        End If
        For Each charge In GetSelectedChargesFromChargeSelection.ToList
            With charge
                .CountyOfSupervision = intIndex
            End With
            charge.Save()
        Next
        UpdateTabSentencingText(utcSentencing.Tabs("Community Service"), lkpCountyOfSupervision, UcNumCommunityService)
        _updateSentencingTab.Invoke()
    End Sub

    Private Sub btnPlea_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlea.Click
        Dim selectedCharge As cCaseCharge
        Dim courtType As String
        If GetSelectedCharge() Is Nothing Then Exit Sub
        selectedCharge = GetSelectedCharge()
        ' The court-specific lookup category is the prefix plus the case's court type code; for
        ' court type "T" it would be "CourtFinalPleaT".
        courtType = "CourtFinalPlea" + selectedCharge.ParentCase.CourtTypeCode
        Dim lookups As cLookups
        lookups = Globals.Lookups.GetLookups(courtType, String.Empty, String.Empty)
        Dim detail As cLookup = Nothing
        ' When the court type has no plea list of its own, the generic list is used, so a plea can
        ' still be chosen for any court type.
        If (lookups.Count = 0) Then
            'see if the generic is available
            courtType = "CourtFinalPlea"
            lookups = Globals.Lookups.GetLookups(courtType, String.Empty, String.Empty)
        End If
        Dim defaultCodes As New List(Of cLookup)
        Dim pleaLookups As cLookups
        ' Only entries that are both Active and ICPEnabled are offered, rebuilt into a new list
        ' keyed by Code and shown by Description.
        pleaLookups = ucProcessAction_Touch.CreateLookups(lookups.Where(Function(x) x.Active AndAlso x.ICPEnabled).Select(Function(x) x.ToBaseItem()).ToList(), "Code", "Description")
        ' The default is the entry with code "2" from the filtered list. Failing that, an entry
        ' coded "Guilty" is taken from the unfiltered list, so it may be an item the picker does
        ' not show.
        Dim firstGuilty As cLookup = pleaLookups.Where(Function(x) x.Code = "2").FirstOrDefault
        If Not (firstGuilty Is Nothing) Then
            defaultCodes.Add(pleaLookups.Where(Function(x) x.Code = "2").FirstOrDefault)
        Else
            detail = lookups.Where(Function(x) x.Code = "Guilty").FirstOrDefault
            If Not (detail Is Nothing) Then
                defaultCodes.Add(detail)
            End If
        End If
        ' On cancel, PopLookups returns the preselected list itself, so nothing is written to the
        ' charges below. Only an OK with nothing selected leads to the empty
        ' placeholder.
        Dim preselectedCodes As List(Of cLookup) = defaultCodes
        defaultCodes = PopLookups("Plea", pleaLookups, defaultCodes, False)
        ' The picker runs in single-select mode, so only the first returned item is used.
        If (defaultCodes.Count > 0) Then
            detail = defaultCodes.Item(0)
        Else
            ' An empty placeholder stands for "no plea"; passing it to Plea_Changed clears
            ' CourtFinalPlea on every selected charge.
            detail = New cLookup(Globals.Database, Globals)
            detail.Code = String.Empty
        End If
        If defaultCodes IsNot preselectedCodes Then Plea_Changed(detail, EventArgs.Empty)
        pleaLookups.Dispose()
        pleaLookups = Nothing
        ' The placeholder was created here and is disposed only when nothing was chosen; a chosen
        ' item came from the lookup lists.
        If (defaultCodes.Count = 0) Then detail.Dispose()
        detail = Nothing
        lookups.Dispose()
        lookups = Nothing
        ' The button text is re-read from the charge so that it shows the plea that was actually
        ' stored.
        Populate_btnPlea()
    End Sub

    ''' <summary>
    ''' Uses the same court-specific-then-generic lookup as the click handler, but matches against
    ''' the unfiltered list. An inactive or non-ICP plea stored on the charge therefore still shows
    ''' its description.
    ''' </summary>
    Private Sub Populate_btnPlea()
        Dim selectedCharge As cCaseCharge = GetSelectedCharge()
        Dim lkp As cLookup
        If (selectedCharge IsNot Nothing) Then
            Dim lookups As cLookups
            Dim courtTypeName As String
            courtTypeName = "CourtFinalPlea" + selectedCharge.ParentCase.CourtTypeCode
            lookups = Globals.Lookups.GetLookups(courtTypeName, String.Empty, String.Empty)
            If (lookups.Count = 0) Then
                'see if the generic is available
                courtTypeName = "CourtFinalPlea"
                lookups = Globals.Lookups.GetLookups(courtTypeName, String.Empty, String.Empty)
            End If
            lkp = lookups.Where(Function(x) x.Code = selectedCharge.CourtFinalPlea).FirstOrDefault
            If (lkp IsNot Nothing) Then
                btnPlea.Text = lkp.Description
            Else
                ' A stored plea code not found in the list shows "Not Selected", the same as a
                ' missing charge.
                btnPlea.Text = "Not Selected"
            End If
            lkp = Nothing
            lookups.Dispose()
            lookups = Nothing
        Else
            btnPlea.Text = "Not Selected"
        End If
    End Sub

    ''' <summary>
    ''' The converters are created first so ClearBindings has something to clear. A Nothing charge
    ''' therefore leaves every date box unbound with its button Tag cleared.
    ''' </summary>
    Private Sub CreateSentencingBindings(charge As cCaseCharge)
        InitializeBindingConverters()
        ClearBindings()
        Dim selBindings As Binding = Nothing
        If charge Is Nothing Then Exit Sub
        'add the selected charge
        selBindings = New Binding("DateValue", charge, "CourtDecisionDate", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty, "MM/dd/yyyy")
        CourtDecisionDateConverter.DataBindings.Add(selBindings)
        ' The button's Tag holds the bound charge until ClearBindings resets it.
        btnCourtDecisionDate.Tag = charge
        ' ReadValue pushes the charge's current value into the converter straight away rather than
        ' waiting for the next binding update.
        selBindings.ReadValue()

        selBindings = New Binding("DateValue", charge, "CourtFinalPleaEnteredDate", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty, "MM/dd/yyyy")
        CourtFinalPleaEnteredDateConverter.DataBindings.Add(selBindings)
        btnCourtFinalPleaEnteredDate.Tag = charge
        selBindings.ReadValue()

        selBindings = New Binding("DateValue", charge, "SentenceImposedDate", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty, "MM/dd/yyyy")
        SentenceImposedDateConverter.DataBindings.Add(selBindings)
        btnSentenceImposedDate.Tag = charge
        selBindings.ReadValue()

        selBindings = New Binding("DateValue", charge, "SentenceEffectiveDate", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty, "MM/dd/yyyy")
        SentenceEffectiveDateConverter.DataBindings.Add(selBindings)
        btnSentenceEffectiveDate.Tag = charge
        selBindings.ReadValue()

        selBindings = New Binding("DateValue", charge, "DLSuspensionStartDate", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty, "MM/dd/yyyy")
        DLSuspensionStartDateConverter.DataBindings.Add(selBindings)
        btnDLSuspensionStartDate.Tag = charge
        selBindings.ReadValue()

        selBindings = New Binding("DateValue", charge, "DLSuspensionEndDate", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty, "MM/dd/yyyy")
        DLSuspensionEndDateConverter.DataBindings.Add(selBindings)
        btnDLSuspensionEndDate.Tag = charge
        selBindings.ReadValue()
    End Sub

    ''' <summary>
    ''' Each converter is created once per text box with the same MM/dd/yyyy format and is reused
    ''' across charge changes until DeconstructBindingConverters runs.
    ''' </summary>
    Private Sub InitializeBindingConverters()
        If (CourtDecisionDateConverter Is Nothing) Then CourtDecisionDateConverter = New FENRIZA_Date_String_Converter(txtCourtDecisionDate, "MM/dd/yyyy")
        If (CourtFinalPleaEnteredDateConverter Is Nothing) Then CourtFinalPleaEnteredDateConverter = New FENRIZA_Date_String_Converter(txtCourtFinalPleaEnteredDate, "MM/dd/yyyy")
        If (SentenceImposedDateConverter Is Nothing) Then SentenceImposedDateConverter = New FENRIZA_Date_String_Converter(txtSentenceImposedDate, "MM/dd/yyyy")
        If (SentenceEffectiveDateConverter Is Nothing) Then SentenceEffectiveDateConverter = New FENRIZA_Date_String_Converter(txtSentenceEffectiveDate, "MM/dd/yyyy")
        If (DLSuspensionStartDateConverter Is Nothing) Then DLSuspensionStartDateConverter = New FENRIZA_Date_String_Converter(txtDLSuspensionStartDate, "MM/dd/yyyy")
        If (DLSuspensionEndDateConverter Is Nothing) Then DLSuspensionEndDateConverter = New FENRIZA_Date_String_Converter(txtDLSuspensionEndDate, "MM/dd/yyyy")
    End Sub

    Private Sub ClearBindings()
        ' Only the first converter is tested, on the rule that InitializeBindingConverters always
        ' creates all six together.
        If Not (CourtDecisionDateConverter Is Nothing) Then
            CourtDecisionDateConverter.DataBindings.Clear()
            btnCourtDecisionDate.Tag = Nothing

            CourtFinalPleaEnteredDateConverter.DataBindings.Clear()
            btnCourtFinalPleaEnteredDate.Tag = Nothing

            SentenceImposedDateConverter.DataBindings.Clear()
            btnSentenceImposedDate.Tag = Nothing

            SentenceEffectiveDateConverter.DataBindings.Clear()
            btnSentenceEffectiveDate.Tag = Nothing

            DLSuspensionStartDateConverter.DataBindings.Clear()
            btnDLSuspensionStartDate.Tag = Nothing

            DLSuspensionEndDateConverter.DataBindings.Clear()
            btnDLSuspensionEndDate.Tag = Nothing

        End If
    End Sub

    Private Sub DeconstructBindingConverters()
        ' All six converters are disposed and set to Nothing, so the next
        ' InitializeBindingConverters builds fresh ones.
        If Not (CourtDecisionDateConverter Is Nothing) Then
            CourtDecisionDateConverter.Dispose()
            CourtDecisionDateConverter = Nothing

            CourtFinalPleaEnteredDateConverter.Dispose()
            CourtFinalPleaEnteredDateConverter = Nothing

            SentenceImposedDateConverter.Dispose()
            SentenceImposedDateConverter = Nothing

            SentenceEffectiveDateConverter.Dispose()
            SentenceEffectiveDateConverter = Nothing

            DLSuspensionStartDateConverter.Dispose()
            DLSuspensionStartDateConverter = Nothing

            DLSuspensionEndDateConverter.Dispose()
            DLSuspensionEndDateConverter = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The sender is the chosen cLookup, not a control; a Nothing sender stores an empty plea code.
    ''' </summary>
    Private Sub Plea_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim code As String = String.Empty
        If Not (sender Is Nothing) Then
            code = DirectCast(sender, cLookup).Code
        End If
        For Each charge In GetSelectedChargesFromChargeSelection.ToList
            With charge
                .CourtFinalPlea = code
                ' Changing the plea also stamps both sentence dates with today's database date on
                ' every selected charge.
                .SentenceEffectiveDate = Globals.Database.GetCurrentDateTime.Date
                .SentenceImposedDate = Globals.Database.GetCurrentDateTime.Date
            End With
            charge.Save()
        Next
        _updateSentencingTab.Invoke()
    End Sub

    Private Sub SentenceStatus_Changed(sender As System.Object, e As System.EventArgs) Handles _sentenceStatusControl.StatusChanged
        Dim sOutput As String = String.Empty
        Dim selectedCharge As cCaseCharge = Nothing
        Dim tab As UltraTab
        ' Only the first selected grid row whose data source is a cCaseCharge is used, even when
        ' several rows are selected.
        For Each row As C1.Win.C1FlexGrid.Row In ChargesGrid.Rows
            If row.Selected AndAlso TypeOf row.DataSource Is cCaseCharge Then
                selectedCharge = TryCast(row.DataSource, cCaseCharge)
                If selectedCharge IsNot Nothing Then Exit For
            End If
        Next
        tab = utcSentencing.Tabs("SENTENCE STATUS")
        If tab IsNot Nothing AndAlso selectedCharge IsNot Nothing Then
            ' Only the first sentence status is shown; a status described as "X" with a count of 3
            ' produces the tag "X with count 3".
            If selectedCharge.CaseChargeSentenceStatuses.Count() > 0 Then
                tab.Appearance.Image = My.Resources.Check2_24
                tab.ActiveAppearance.Image = My.Resources.Check2_24
                Dim statusLookups As cLookups = Globals.Lookups.GetLookups("SentenceStatus", String.Empty, String.Empty)
                Dim status As cLookup = statusLookups.Where(Function(x) x.Code = selectedCharge.CaseChargeSentenceStatuses.ElementAt(0).SentenceStatus).FirstOrDefault
                If status IsNot Nothing Then
                    tab.Tag = status.Description & " with count " & selectedCharge.CaseChargeSentenceStatuses.ElementAt(0).ChargeCount.ToString
                Else
                    ' When the status code has no lookup entry, the raw code is shown in place of
                    ' a description.
                    tab.Tag = selectedCharge.CaseChargeSentenceStatuses.ElementAt(0).SentenceStatus & " with count " & selectedCharge.CaseChargeSentenceStatuses.ElementAt(0).ChargeCount.ToString
                End If
                status = Nothing
                statusLookups.Dispose()
                statusLookups = Nothing
                ' The caption has two lines: the tab's own text, then the status summary kept in
                ' Tag.
                If _currentICPButtons IsNot Nothing Then
                    tab.Text = _currentICPButtons.SentencingTabText(tab.Key) & vbNewLine & tab.Tag.ToString
                Else
                    tab.Text = tab.Key & vbNewLine & tab.Tag.ToString
                End If
            End If
        Else
            tab.Appearance.Image = Nothing
            tab.ActiveAppearance.Image = Nothing
            tab.Tag = String.Empty
            If _currentICPButtons IsNot Nothing Then
                tab.Text = _currentICPButtons.SentencingTabText(tab.Key)
            Else
                tab.Text = tab.Key
            End If
        End If
        _updateSentencingTab.Invoke()
    End Sub

    ''' <summary>
    ''' On OK, returns the dialog's SelectedItems; on cancel, returns the very list passed in.
    ''' Callers can compare references to detect a cancel.
    ''' </summary>
    Private Function PopLookups(ByVal title As String, ByVal lookups As cLookups, ByVal selected As List(Of cLookup), ByVal multi As Boolean) As List(Of cLookup)
        Dim ret As List(Of cLookup) = Nothing
        Using frm As New CourtControls.frmPopLookups(title, lookups, multi, False)
            ' The incoming selection is applied before the dialog is shown, so it appears
            ' preselected.
            frm.SelectLookupsSilent(selected)
            If (frm.ShowDialog() = DialogResult.OK) Then
                ret = frm.SelectedItems
            Else
                ret = selected
            End If
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' Each accessor returns the toolbar tool stored under a fixed key as its specific tool type,
    ''' so the key must exist in utmMain with that type.
    ''' </summary>
    Private ReadOnly Property MenuDate As Infragistics.Win.UltraWinToolbars.LabelTool
        Get
            Return utmMain.Tools("datestamp")
        End Get
    End Property
    Private ReadOnly Property MenuCaseNumber As Infragistics.Win.UltraWinToolbars.LabelTool
        Get
            Return utmMain.Tools("casenumber")
        End Get
    End Property
    Private ReadOnly Property MenuCourtResult As Infragistics.Win.UltraWinToolbars.ButtonTool
        Get
            Return utmMain.Tools("Court Result")
        End Get
    End Property
    Private ReadOnly Property MenuDefAtty As Infragistics.Win.UltraWinToolbars.ButtonTool
        Get
            Return utmMain.Tools("defatty")
        End Get
    End Property
    Private ReadOnly Property MenuDefendant As Infragistics.Win.UltraWinToolbars.LabelTool
        Get
            Return utmMain.Tools("defendantname")
        End Get
    End Property
    Private ReadOnly Property MenuJudge As Infragistics.Win.UltraWinToolbars.ButtonTool
        Get
            Return utmMain.Tools("judge")
        End Get
    End Property
    Private ReadOnly Property MenuApplySentencing As Infragistics.Win.UltraWinToolbars.ButtonTool
        Get
            Return utmMain.Tools("applysentencing")
        End Get
    End Property
    Private ReadOnly Property Menu6BIssued As Infragistics.Win.UltraWinToolbars.LabelTool
        Get
            Return utmMain.Tools("6BIssued")
        End Get
    End Property

    Private Sub btnSentencingJudge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSentencingJudge.Click
        Dim selectedCharge As cCaseCharge = GetSelectedCharge()
        If selectedCharge Is Nothing Then Exit Sub
        Dim lookups As cLookups = Nothing
        ' Only active judges are offered, sorted by display name and keyed by PartyID.
        lookups = ucProcessAction_Touch.CreateLookups(Globals.PartyJudges_Active.OrderBy(Function(x) x.DisplayName).Select(Function(x) x.ToBaseItem()).ToList(), "PartyID", "DisplayName")
        Dim detail As cLookup = Nothing
        Dim defaultCodes As New List(Of cLookup)
        If (selectedCharge.SentencingJudgeID > 0) Then
            ' If the current judge is not in the active list but is a known judge, a temporary
            ' lookup is built so the current judge can still appear preselected.
            If (lookups.Contains(selectedCharge.SentencingJudgeID)) Then
                defaultCodes.Add(lookups(selectedCharge.SentencingJudgeID))
            Else
                If (Globals.PartyJudges.Contains(selectedCharge.SentencingJudgeID)) Then
                    detail = New cLookup(Globals.Database, Globals)
                    ' SuppressDirty is set first so that filling in the temporary lookup's fields
                    ' is not treated as an edit.
                    detail.SuppressDirty = True
                    detail.Active = True
                    detail.ICPEnabled = True
                    detail.ID = selectedCharge.SentencingJudgeID
                    detail.Code = selectedCharge.SentencingJudgeID.ToString
                    detail.Description = Globals.PartyJudges(selectedCharge.SentencingJudgeID).DisplayName
                    defaultCodes.Add(detail)
                End If
            End If
        End If
        defaultCodes = PopLookups("Judge", lookups, defaultCodes, False)
        ' Exactly one selection sets the judge; anything else sets 0. A cancel hands back the
        ' preselection, so an ID found in neither judge list becomes 0 even on cancel.
        If defaultCodes.Count = 1 Then
            selectedCharge.SentencingJudgeID = FENRIZALib.Conversion.CIntFromObj(defaultCodes(0).Code)
        Else
            selectedCharge.SentencingJudgeID = 0
        End If
        ' The button is refreshed from the charge after the ID has been written.
        Populate_btnSentencingJudge()
        lookups.Dispose()
        lookups = Nothing
        ' Each returned lookup is disposed and the list is emptied once the button has been
        ' refreshed.
        For Each lkp As cLookup In defaultCodes
            lkp.Dispose()
        Next
        defaultCodes.Clear()
    End Sub

    Private Sub Populate_btnSentencingJudge()
        Dim selectedCharge As cCaseCharge = GetSelectedCharge()
        ' The name is shown only for a positive ID that exists in the full judge list. A zero,
        ' unknown or missing charge shows "Not Selected".
        If (selectedCharge IsNot Nothing AndAlso selectedCharge.SentencingJudgeID > 0 AndAlso Globals.PartyJudges.Contains(selectedCharge.SentencingJudgeID)) Then
            btnSentencingJudge.Text = Globals.PartyJudges.Where(Function(x) x.ID = selectedCharge.SentencingJudgeID).FirstOrDefault.DisplayName
        Else
            btnSentencingJudge.Text = "Not Selected"
        End If
    End Sub

End Class
