' Handles the main form's case-selection events and the sentencing term panels. It keeps each
' sentencing tab's label in step with what has been entered and writes the entered terms onto the
' selected charges. Each TermsChanged handler runs in the same order: ignore the event while
' _loading is set, relabel its tab through an UpdateTabSentencingText overload, copy the panel's
' codes and day/month/year values onto every charge from GetSelectedChargesFromChargeSelection,
' stamp and save each charge, then call SaveUpdateSentencingTab once. The tab-label overloads
' share one layout, with headings from _currentICPButtons.SentencingTabText when that field is set
' and otherwise from the tab key.
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtConstants
Imports FENRIZA.Court.Core.Constant
Imports FENRIZA.Common.CSLib
Imports FENRIZA.Court.Business
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' non-case specific
    Private Sub _ucCaseInfo_SetActiveProcess(ByVal active As Boolean, ByVal pActiveProcessText As String, ByVal e As EventArgs) Handles _ucCaseInfo.SetActiveProcess
        ' The label shows when the process is active or when other cases' text is present.
        ' pActiveProcessText must not be Nothing, because its Length is read before the text is
        ' stored.
        Me.utmMain.Tools("lblActiveProcess").SharedProps.Visible = active OrElse pActiveProcessText.Length > 0
        OtherActiveProcessCases = pActiveProcessText
    End Sub

    ''' <summary>
    ''' Pushes the chosen case event into CourtDocketManager and refreshes the judge menu caption
    ''' from that event's judge.
    ''' </summary>
    Private Sub SetSelectedCaseEvent(pID As Integer) Handles _ucCaseInfo.SelectedCaseEventIDChanged
        Dim t As New Stopwatch()
        t.Start()
        ' With no docket manager the caption is cleared and pID is not recorded anywhere, so the
        ' selection is effectively dropped.
        If Me.CourtDocketManager Is Nothing Then
            If Me.MenuJudge IsNot Nothing Then
                Me.MenuJudge.SharedProps.Caption = ""
            End If
            Exit Sub
        End If

        ' The ID is set before SelectedEvent is read, so the caption below reflects the event just
        ' chosen rather than the previous one.
        Me.CourtDocketManager.SelectedCaseEventID() = pID
        If Me.MenuJudge IsNot Nothing Then
            ' A missing event or an event without a judge both leave a blank caption instead of a
            ' stale name.
            If Me.CourtDocketManager.SelectedEvent IsNot Nothing _
                AndAlso Me.CourtDocketManager.SelectedEvent.Judge IsNot Nothing Then
                Me.MenuJudge.SharedProps.Caption = Me.CourtDocketManager.SelectedEvent.Judge.DisplayName
            Else
                Me.MenuJudge.SharedProps.Caption = String.Empty
            End If
        End If
        t = Nothing
    End Sub

    Private Sub Cases_SelectRow(ByVal sender As Object, ByVal e As EventArgs) Handles _ucCaseInfo.SelectRow
        Dim currentEvent As cCaseEvent
        If Me._ucCaseInfo.GetSelectedCase() IsNot Nothing _
            AndAlso Me.CourtDocketManager IsNot Nothing _
            AndAlso Me.CourtDocketManager.SelectedEvent IsNot Nothing Then
            currentEvent = Me._ucCaseInfo.GetSelectedCase().CaseEvents.FirstOrDefault(Function(x) x.EventID = Me.CourtDocketManager.SelectedEvent.EventID)
        Else
            currentEvent = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Relabels a sentencing tab from a panel that reports HasSentencing. For example, key
    ''' "Probation" with a panel showing "2 Years" gives "Probation", a line break, then "2 Years",
    ''' plus the check image. The overload for ucSentencingPanel_Button below repeats this exactly.
    ''' </summary>
    Private Sub UpdateTabSentencingText(ByVal tab As Infragistics.Win.UltraWinTabControl.UltraTab, ByVal panel As ucSentencingPanel)
        If panel.HasSentencing = True Then
            tab.Appearance.Image = My.Resources.Check2_24
            tab.ActiveAppearance.Image = My.Resources.Check2_24
            ' Tag keeps the same summary that is shown on the tab's second line.
            tab.Tag = panel.ToString
            If _currentICPButtons IsNot Nothing Then
                tab.Text = _currentICPButtons.SentencingTabText(tab.Key) & vbCrLf & panel.ToString
            Else
                tab.Text = tab.Key & vbCrLf & panel.ToString
            End If
        Else
            tab.Appearance.Image = Nothing
            tab.ActiveAppearance.Image = Nothing
            ' An empty panel resets image, Tag and text together, so no part of an old summary
            ' lingers on the tab.
            tab.Tag = String.Empty
            If _currentICPButtons IsNot Nothing Then
                tab.Text = _currentICPButtons.SentencingTabText(tab.Key)
            Else
                tab.Text = tab.Key
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same labelling as the ucSentencingPanel overload, for the button-style panel that the
    ''' TermsChanged handlers in this file pass in.
    ''' </summary>
    Private Sub UpdateTabSentencingText(ByVal tab As Infragistics.Win.UltraWinTabControl.UltraTab, ByVal panel As ucSentencingPanel_Button)
        If panel.HasSentencing = True Then
            tab.Appearance.Image = My.Resources.Check2_24
            tab.ActiveAppearance.Image = My.Resources.Check2_24
            tab.Tag = panel.ToString
            If _currentICPButtons IsNot Nothing Then
                tab.Text = _currentICPButtons.SentencingTabText(tab.Key) & vbCrLf & panel.ToString
            Else
                tab.Text = tab.Key & vbCrLf & panel.ToString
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
    End Sub

    ''' <summary>
    ''' Builds the tab summary from a lookup selection or from a number pad. When num is Nothing,
    ''' the summary is the lookup's description. When a pad is given, only the pad's own text is
    ''' used, and only when Hours or CostsOfSupervision is positive.
    ''' </summary>
    Private Sub UpdateTabSentencingText(ByVal tab As Infragistics.Win.UltraWinTabControl.UltraTab, ByVal lkp As LookupPanel_Button, ByVal num As Touch.ucNumberPad)
        Dim strDisplay As String = String.Empty
        If lkp.SelectedItem IsNot Nothing Then
        End If
        If num Is Nothing Then
            If lkp.SelectedItem IsNot Nothing Then
                strDisplay = lkp.SelectedItem.Description
            End If
        Else
            ' Zero hours with zero supervision costs leaves the summary empty, so the tab is shown
            ' as having no entry.
            If num.Hours > 0 OrElse num.CostsOfSupervision > 0 Then
                If strDisplay <> String.Empty Then
                    strDisplay = strDisplay & vbCrLf & num.ToString()
                Else
                    strDisplay = num.ToString()
                End If
            End If
        End If

        ' A summary made only of whitespace counts as empty and clears the tab.
        If strDisplay IsNot Nothing AndAlso strDisplay.Trim() <> String.Empty Then
            tab.Appearance.Image = My.Resources.Check2_24
            tab.ActiveAppearance.Image = My.Resources.Check2_24
            tab.Tag = strDisplay
            If _currentICPButtons IsNot Nothing Then
                tab.Text = _currentICPButtons.SentencingTabText(tab.Key) & vbCrLf & strDisplay
            Else
                tab.Text = tab.Key & vbCrLf & strDisplay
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

    End Sub

    ''' <summary>
    ''' Same logic as the LookupPanel_Button overload, for the Touch.LookupPanel control.
    ''' </summary>
    Private Sub UpdateTabSentencingText(ByVal tab As Infragistics.Win.UltraWinTabControl.UltraTab, ByVal lkp As Touch.LookupPanel, ByVal num As Touch.ucNumberPad)
        Dim strDisplay As String = String.Empty
        If lkp.SelectedItem IsNot Nothing Then
        End If
        If num Is Nothing Then
            If lkp.SelectedItem IsNot Nothing Then
                strDisplay = lkp.SelectedItem.Description
            End If
        Else
            If num.Hours > 0 OrElse num.CostsOfSupervision > 0 Then
                If strDisplay <> String.Empty Then
                    strDisplay = strDisplay & vbCrLf & num.ToString()
                Else
                    strDisplay = num.ToString()
                End If
            End If
        End If

        If strDisplay IsNot Nothing AndAlso strDisplay.Trim() <> String.Empty Then
            tab.Appearance.Image = My.Resources.Check2_24
            tab.ActiveAppearance.Image = My.Resources.Check2_24
            tab.Tag = strDisplay
            If _currentICPButtons IsNot Nothing Then
                tab.Text = _currentICPButtons.SentencingTabText(tab.Key) & vbCrLf & strDisplay
            Else
                tab.Text = tab.Key & vbCrLf & strDisplay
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

    End Sub

    ''' <summary>
    ''' Summarises fees rather than a panel. It sums TotalFee and WaivedAmount over the fees of all
    ''' selected cases whose CaseChargeID belongs to a charge in SentenceStatusControl.
    ''' </summary>
    Private Sub UpdateTabSentencingText(ByVal tab As Infragistics.Win.UltraWinTabControl.UltraTab)
        Dim totalAmount As Decimal = 0
        Dim totalAmountWaived As Decimal = 0
        ' No charges in the status control means both totals stay zero and the tab falls through
        ' to the cleared state.
        If Me.SentenceStatusControl.CaseCharges IsNot Nothing AndAlso Me.SentenceStatusControl.CaseCharges.Count > 0 Then
            Dim caseChargeIDs As List(Of Integer) = Me.SentenceStatusControl.CaseCharges.Select(Function(x) x.CaseChargeID).ToList()
            Dim lstFees As New List(Of cCaseFee)
            ' The CaseID/CaseFeeID ordering does not change the sums; only membership in
            ' caseChargeIDs decides which fees count.
            lstFees = Me.GetSelectedCases() _
                    .SelectMany(Function(x) x.CaseFees) _
                    .Where(Function(y) caseChargeIDs.Contains(y.CaseChargeID)) _
                    .OrderBy(Function(z) z.CaseID) _
                    .ThenBy(Function(z1) z1.CaseFeeID) _
                    .ToList()

            If lstFees IsNot Nothing AndAlso lstFees.Count > 0 Then
                For Each Fee As cCaseFee In lstFees
                    totalAmount += Fee.TotalFee
                    totalAmountWaived += Fee.WaivedAmount
                Next
            End If

        End If
        ' A tab with only waived amounts still gets the check. For example, fees with TotalFee 100
        ' and 50 and waived 25 give the key, a line break, then "$150.00 WAIVED $25.00".
        If totalAmount > 0 OrElse totalAmountWaived > 0 Then
            tab.Appearance.Image = My.Resources.Check2_24
            tab.ActiveAppearance.Image = My.Resources.Check2_24
            ' This branch always uses the raw tab key as heading and leaves Tag untouched. Only
            ' the empty branch consults _currentICPButtons and resets Tag.
            tab.Text = tab.Key & vbCrLf & totalAmount.ToString("$#,##0.00") & If(totalAmountWaived > 0, " WAIVED " & totalAmountWaived.ToString("$#,##0.00"), "")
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
    End Sub

    ''' <summary>
    ''' Applies the probation panel to every selected charge: length and type codes, the
    ''' day/month/year term, and the full set of probation conditions.
    ''' </summary>
    Private Sub Probation_TermsChanged(sender As Object, isDeselection As Boolean) Handles Probation.TermsChanged
        ' While _loading is set, events neither relabel the tab nor write to any charge.
        If _loading Then Return

        ' sender must be a ucSentencingPanel_Button, or DirectCast throws InvalidCastException.
        Dim ucButton As ucSentencingPanel_Button = DirectCast(sender, ucSentencingPanel_Button)
        ' The tab key string must match the key used when the tabs were built. It also serves as
        ' the fallback heading in UpdateTabSentencingText.
        Dim oTab = Me.utcSentencing.Tabs("Probation")
        UpdateTabSentencingText(oTab, ucButton)

        ' ToList takes a snapshot of the selected charges, so the loop works on a fixed set even
        ' if the selection source changes while charges are saved.
        For Each charge In GetSelectedChargesFromChargeSelection().ToList()
            With charge
                ' An empty selection writes "" rather than leaving the charge's previous code, so
                ' clearing the panel clears the charge.
                If Probation.CodeSelectedItem IsNot Nothing Then
                    .ProbationLengthCode = Probation.CodeSelectedItem.Code
                Else
                    .ProbationLengthCode = ""
                End If

                If Probation.TypeSelectedItem IsNot Nothing Then
                    .ProbationTypeCode = Probation.TypeSelectedItem.Code
                Else
                    .ProbationTypeCode = ""
                End If

                .ProbationLengthDays = Probation.TermDays
                .ProbationLengthMonths = Probation.TermMonths
                .ProbationLengthYears = Probation.TermYears

                Dim oProbCond As cCaseChargeProbationCondition = Nothing
                Dim i As Integer = 0

                ' Existing conditions are deleted and that deletion is saved first, then one new
                ' condition is created per selected code. The collection therefore ends up holding
                ' exactly the panel's current selection, and deselected conditions disappear.
                charge.CaseChargeProbationConditions.DeleteAllItemsInCollection(True)
                charge.CaseChargeProbationConditions.Save()

                For Each o In Probation.ConditionsSelectedItems
                    oProbCond = charge.CaseChargeProbationConditions.CreateNew()
                    oProbCond.ProbationConditionCode = o.Code
                Next

            End With
            ' Every term change stamps both dates with the database's current date, time part
            ' dropped, so the dates come from the database clock rather than the workstation's.
            charge.SentenceEffectiveDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.SentenceImposedDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.Save()
        Next

        ' Called once after all charges are saved, passing through whether the change was a
        ' deselection.
        SaveUpdateSentencingTab(isDeselection)

    End Sub

    ''' <summary>
    ''' Writes the maximum-confinement code, confinement type code and day/month/year term onto each
    ''' selected charge. Blank selections are stored as "".
    ''' </summary>
    Private Sub ConfinementMax_TermsChanged(sender As Object, isDeselection As Boolean) Handles ConfinementMax.TermsChanged
        If _loading Then Return

        Dim ucButton As ucSentencingPanel_Button = DirectCast(sender, ucSentencingPanel_Button)
        ' Must match the tab key exactly, including the "(Max)" suffix, to pick the right tab.
        Dim oTab = Me.utcSentencing.Tabs("Confinement (Max)")
        UpdateTabSentencingText(oTab, ucButton)

        For Each charge In GetSelectedChargesFromChargeSelection().ToList()
            With charge
                If ConfinementMax.CodeSelectedItem IsNot Nothing Then
                    .MaxConfinementCode = ConfinementMax.CodeSelectedItem.Code
                Else
                    .MaxConfinementCode = ""
                End If

                If ConfinementMax.TypeSelectedItem IsNot Nothing Then
                    .ConfinementTypeCode = ConfinementMax.TypeSelectedItem.Code
                Else
                    .ConfinementTypeCode = ""
                End If

                .MaxConfinementDays = ConfinementMax.TermDays
                .MaxConfinementMonths = ConfinementMax.TermMonths
                .MaxConfinementYears = ConfinementMax.TermYears
            End With
            charge.SentenceEffectiveDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.SentenceImposedDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.Save()
        Next

        SaveUpdateSentencingTab(isDeselection)

    End Sub

    ''' <summary>
    ''' Same pattern for minimum confinement, except there is no type code; only the code and the
    ''' day/month/year term are copied.
    ''' </summary>
    Private Sub ConfinementMin_TermsChanged(sender As Object, isDeselection As Boolean) Handles ConfinementMin.TermsChanged
        If _loading Then Return

        Dim ucButton As ucSentencingPanel_Button = DirectCast(sender, ucSentencingPanel_Button)
        Dim oTab = Me.utcSentencing.Tabs("Confinement (Min)")
        UpdateTabSentencingText(oTab, ucButton)


        For Each charge In GetSelectedChargesFromChargeSelection().ToList()
            With charge
                If ConfinementMin.CodeSelectedItem IsNot Nothing Then
                    .MinConfinementCode = ConfinementMin.CodeSelectedItem.Code
                Else
                    .MinConfinementCode = ""
                End If
                .MinConfinementDays = ConfinementMin.TermDays
                .MinConfinementMonths = ConfinementMin.TermMonths
                .MinConfinementYears = ConfinementMin.TermYears
            End With
            charge.SentenceEffectiveDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.SentenceImposedDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.Save()
        Next

        SaveUpdateSentencingTab(isDeselection)

    End Sub

    ''' <summary>
    ''' Suspended confinement has no code lists; only the day/month/year values are copied, so a
    ''' cleared panel writes whatever zeros or values TermDays/TermMonths/TermYears report.
    ''' </summary>
    Private Sub Suspended_TermsChanged(sender As Object, isDeselection As Boolean) Handles Suspended.TermsChanged
        If _loading Then Return

        Dim ucButton As ucSentencingPanel_Button = DirectCast(sender, ucSentencingPanel_Button)
        Dim oTab = Me.utcSentencing.Tabs("Suspended")
        UpdateTabSentencingText(oTab, ucButton)

        For Each charge In GetSelectedChargesFromChargeSelection().ToList()
            With charge
                .SuspendConfinementDays = Suspended.TermDays
                .SuspendConfinementMonths = Suspended.TermMonths
                .SuspendConfinementYears = Suspended.TermYears
            End With
            charge.SentenceEffectiveDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.SentenceImposedDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.Save()
        Next

        SaveUpdateSentencingTab(isDeselection)

    End Sub

    ''' <summary>
    ''' Copies the credit-for-time-served term and its code onto each selected charge. The term is
    ''' set before the code here, but each field is independent, so the order does not matter.
    ''' </summary>
    Private Sub CreditTimeServed_TermsChanged(sender As Object, isDeselection As Boolean) Handles CreditTimeServed.TermsChanged
        If _loading Then Return

        Dim ucButton As ucSentencingPanel_Button = DirectCast(sender, ucSentencingPanel_Button)
        Dim oTab = Me.utcSentencing.Tabs("Credit Time Served")
        UpdateTabSentencingText(oTab, ucButton)

        For Each charge In GetSelectedChargesFromChargeSelection().ToList()
            With charge
                .CreditTimeServedDays = CreditTimeServed.TermDays
                .CreditTimeServedMonths = CreditTimeServed.TermMonths
                .CreditTimeServedYears = CreditTimeServed.TermYears

                If CreditTimeServed.CodeSelectedItem IsNot Nothing Then
                    .CreditTimeServedCode = CreditTimeServed.CodeSelectedItem.Code
                Else
                    .CreditTimeServedCode = ""
                End If

            End With
            charge.SentenceEffectiveDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.SentenceImposedDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.Save()
        Next

        SaveUpdateSentencingTab(isDeselection)

    End Sub
    ''' <summary>
    ''' Copies the drug term panel's day/month/year values into the charge's drug trafficking term
    ''' fields. No codes are involved.
    ''' </summary>
    Private Sub DrugTerm_TermsChanged(sender As Object, isDeselection As Boolean) Handles DrugTerm.TermsChanged
        If _loading Then Return

        Dim ucButton As ucSentencingPanel_Button = DirectCast(sender, ucSentencingPanel_Button)
        Dim oTab = Me.utcSentencing.Tabs("Drug Term")
        UpdateTabSentencingText(oTab, ucButton)

        For Each charge In GetSelectedChargesFromChargeSelection().ToList()
            With charge
                .DrugTraffickingTermDays = DrugTerm.TermDays
                .DrugTraffickingTermMonths = DrugTerm.TermMonths
                .DrugTraffickingTermYears = DrugTerm.TermYears
            End With
            charge.SentenceEffectiveDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.SentenceImposedDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.Save()
        Next

        SaveUpdateSentencingTab(isDeselection)

    End Sub
    ''' <summary>
    ''' Copies the community control term as days, months and years onto each selected charge, with
    ''' the same date stamping and save as the other terms.
    ''' </summary>
    Private Sub CommunityControl_TermsChanged(sender As Object, isDeselection As Boolean) Handles CommunityControl.TermsChanged
        If _loading Then Return

        Dim ucButton As ucSentencingPanel_Button = DirectCast(sender, ucSentencingPanel_Button)
        Dim oTab = Me.utcSentencing.Tabs("Community Control")
        UpdateTabSentencingText(oTab, ucButton)

        For Each charge In GetSelectedChargesFromChargeSelection().ToList()
            With charge
                .CommunityControlDays = CommunityControl.TermDays
                .CommunityControlMonths = CommunityControl.TermMonths
                .CommunityControlYears = CommunityControl.TermYears
            End With
            charge.SentenceEffectiveDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.SentenceImposedDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.Save()
        Next

        SaveUpdateSentencingTab(isDeselection)

    End Sub
    ''' <summary>
    ''' The panel's type selection feeds DLActionCode and its code selection feeds
    ''' LicenseSuspendedCode. This pairing differs from the other handlers, where CodeSelectedItem
    ''' feeds the primary code.
    ''' </summary>
    Private Sub DLSuspension_TermsChanged(sender As Object, isDeselection As Boolean) Handles DLSuspension.TermsChanged
        If _loading Then Return

        Dim ucButton As ucSentencingPanel_Button = DirectCast(sender, ucSentencingPanel_Button)
        Dim oTab = Me.utcSentencing.Tabs("DL Suspension")
        UpdateTabSentencingText(oTab, ucButton)

        For Each charge In GetSelectedChargesFromChargeSelection().ToList()
            With charge
                If DLSuspension.TypeSelectedItem IsNot Nothing Then
                    .DLActionCode = DLSuspension.TypeSelectedItem.Code
                Else
                    .DLActionCode = ""
                End If

                If DLSuspension.CodeSelectedItem IsNot Nothing Then
                    .LicenseSuspendedCode = DLSuspension.CodeSelectedItem.Code
                Else
                    .LicenseSuspendedCode = ""
                End If

                .LicenseSuspendedDays = DLSuspension.TermDays
                .LicenseSuspendedMonths = DLSuspension.TermMonths
                .LicenseSuspendedYears = DLSuspension.TermYears
            End With
            ' Stamped after the With block so each charge is saved once with both its new term and
            ' its dates.
            charge.SentenceEffectiveDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.SentenceImposedDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            charge.Save()
        Next

        SaveUpdateSentencingTab(isDeselection)

    End Sub
End Class
