' Drives part of a case header control: it picks the reopen-reason lookup group, shows the active
' process alert, runs the sent-to-collections checkbox workflow, copies two PIA dates into the
' case, and handles getting, printing and reprinting a weapons license number. All of it works on
' the shared case reference (_case or CaseObject). The mbloading flag is set around every
' programmatic change to the collections checkbox so its CheckedChanged handler returns at once
' instead of sending or recalling the case. The license flow reloads the case, asks a web provider
' for a number, then writes it into the case number, uniform case number and remark before saving.
Option Explicit On
Imports System.Text
Imports FENRIZA.Court.Business

Partial Public Class ucCaseGeneralHeader
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements IGeneralHeader

#Region "SET UP Reopen Panel"
    Private Sub SetReOpenReasonLookup()
        Dim lcGroup As String

        ' The court-specific group name is the control's current group plus the trimmed court type
        ' code, so a group "REOPEN" with court type "CF " becomes "REOPENCF". The control switches
        ' to that group only when it returns at least one lookup, otherwise it keeps the generic
        ' group.
        lcGroup = luReopenReason.LookupGroup & CaseObject.CourtTypeCode.Trim
        'Check for Court type group
        Using Lookups = Globals.Lookups.GetLookups(lcGroup, "", "")
            'just look for the first one and assign the lookup group if one exists.
            If Not Lookups Is Nothing Then
                If Lookups.Count > 0 Then
                    luReopenReason.LookupGroup = lcGroup
                End If
            End If
        End Using 'Lookups


        ' When the setting is "E" and the case already has reopen records, the reopen entry fields
        ' and their labels are hidden before SetOriginalCaseReopen(False) is called.
        If Globals.Settings.ShowEarliestOrLatestCaseReopen = "E" AndAlso _case.CaseReopens.Count > 0 Then
            luReopenReason.Visible = False
            fenrizaReopenDate.Visible = False
            ptgdbReopenedCloseDate.Visible = False
            lblReOpenReason.Visible = False
            lblReopenDate.Visible = False
            lblReopenedClosedDate.Visible = False

            SetOriginalCaseReopen(False)
        End If

    End Sub

    Public Sub ClearData()
        _case = Nothing

        _CaseOpenDateCache = DateTime.MinValue
    End Sub
#End Region
    Private Sub SetAlertText()
        Dim lProcess As cCaseProcessAction = Nothing
        Dim lcAlertText As String = String.Empty

        ' Only when the case itself is flagged as having an active process are its actions
        ' scanned. The label takes the description of the first action flagged active, or stays
        ' blank if none is flagged. A case that is not flagged shows "NONE".
        If CaseObject.ActiveProcess Then
            For X As Integer = 0 To CaseObject.CaseProcessActions.Count - 1
                lProcess = CaseObject.CaseProcessActions.Items(X)
                If lProcess.ActiveProcess Then
                    lcAlertText = lProcess.ProcessActionType.ProcessActionTypeDescription
                    Exit For
                End If

            Next

            lblAlerts2.Text = lcAlertText
            Exit Sub
        End If
        lblAlerts2.Text = "NONE"

    End Sub

    Public Sub AdjustSentToCollections() Implements IGeneralHeader.AdjustSentToCollections
        If _case Is Nothing Then Exit Sub
        ' Raising mbloading makes chkSentToCollection_CheckedChanged exit early, so reflecting the
        ' stored send date never triggers a send or recall.
        mbloading = True
        chkSentToCollection.Checked = If(_case.SentToCollectionDate = Nothing, False, True)
        mbloading = False
    End Sub

    Private Sub chkSentToCollection_CheckedChanged(sender As Object, e As EventArgs) Handles chkSentToCollection.CheckedChanged
        If mbloading Or _case Is Nothing Then Exit Sub

        ' CheckedChanged fires after the box has already toggled, so flipping it back under
        ' mbloading restores the state the user tried to change.
        If Not Rights.OnlyCanAccess("AllowCheckSendToCollections") Then
            ShowAccessDeniedBox($"You are not allowed to modify the Sent To Collection checkbox.")
            mbloading = True
            chkSentToCollection.Checked = Not chkSentToCollection.Checked
            mbloading = False
            Return
        End If

        Select Case chkSentToCollection.Checked
            Case True
                ' With nothing owed on the general header, the message depends on whether any
                ' payment plan still has a positive collection amount. The scan stops at the first
                ' such plan, and the box is then forced back to unchecked.
                If _case.GeneralHeaderSendToCollectionAmount = 0 Then
                    Dim lcMessage = New StringBuilder
                    Dim lbHasPPSendToCollectionAmounts As Boolean = False
                    For Each loPaymentPlanCase In _case.PaymentPlanCases
                        If _case.PaymentPlanSendToCollectionAmount(loPaymentPlanCase.PaymentPlanID) > 0 Then
                            lbHasPPSendToCollectionAmounts = True
                            Exit For
                        End If
                    Next
                    If lbHasPPSendToCollectionAmounts Then
                        lcMessage.AppendLine("All monies owed on this case are associated with a payment plan.")
                        lcMessage.AppendLine("Please navigate to the Payment Plan tab and send the payment plan to collections instead.")
                    Else
                        lcMessage.AppendLine("There is no amount outstanding on this case!")
                    End If
                    MessageBox.Show(lcMessage.ToString(), "Cannot Perform Function", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    mbloading = True
                    chkSentToCollection.Checked = False
                    mbloading = False
                    Exit Sub
                End If
                ' Acting only when no send date exists keeps a repeated check from sending the
                ' case a second time. The send runs first so that agency assignment and the label
                ' both see the new date and amount.
                If _case.SentToCollectionDate = Nothing Then
                    _case.SendToCollectionsAndAddCollectionFeeIfApplicable()
                    SetSentToCollectionAgencyID()
                    SetTextOnChkSentToCollections()
                End If


            Case Else
                Dim lbRecallConfirmation As Boolean
                ' Unchecking asks for confirmation. A recall is attempted only if the case has a
                ' send date, and then the label is rebuilt from the cleared state.
                lbRecallConfirmation = MessageBox.Show("Are you sure you would like to recall this case from collections?",
                    "Confirm Recall", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
                Select Case lbRecallConfirmation
                    Case True
                        If Not _case.SentToCollectionDate = Nothing Then
                            _case.UNDOSendToCollectionsAndRemoveCollectionFeeIfApplicable()
                            SetTextOnChkSentToCollections()
                        End If

                    Case Else
                        ' Declining the recall re-checks the box. The Finally block clears
                        ' mbloading even if setting Checked throws, so later user clicks are still
                        ' handled.
                        Try
                            mbloading = True
                            chkSentToCollection.Checked = True
                        Finally
                            mbloading = False
                        End Try

                End Select
        End Select

    End Sub

    Private Sub SetSentToCollectionAgencyID()
        Try
            ' An agency is assigned only when at least one party agency has subtype COLL. The
            ' court type decides between automatic assignment and a modal selection dialog, and
            ' any exception here is caught without undoing the send.
            If Globals.PartyAgencies.GetFilteredSortedArray("", "PrimaryPartySubType='COLL'").Count > 0 Then
                If _case.CourtType.AutoAssignCollectionAgency Then
                    _case.AutoAssignToCollectionAgency()
                Else
                    Using loform As New frmSelectAgency("Select Collection Agency", _case)
                        loform.ShowDialog()
                    End Using
                End If

            End If
        Catch
        End Try
    End Sub

    Private Sub SetTextOnChkSentToCollections()
        If _case Is Nothing Then Exit Sub
        If _case.SentToCollectionDate <> Nothing Then
            Dim lcAgencyCode As String = ""
            Try
                ' The label names the agency's PartyCode when an agency id above zero yields a
                ' non-empty code, and "Collection" otherwise, for example "Sent to Collection
                ' (short date - currency amount)".
                lcAgencyCode = If(_case.SentToCollectionAgencyID > 0, Globals.PartyAgencies(_case.SentToCollectionAgencyID).PartyCode, "Collection")
                lcAgencyCode = If(String.IsNullOrEmpty(lcAgencyCode), "Collection", lcAgencyCode)
            Catch
            End Try

            lblSentToCollections.Text = $"Sent to {lcAgencyCode} ({_case.SentToCollectionDate.ToShortDateString} - {FormatCurrency(_case.SentToCollectionAmount, 2)})"
        Else
            lblSentToCollections.Text = "Send To Collection"
        End If
    End Sub

    Private Sub pdbProbationStartDate_ValueChanged(sender As Object, e As EventArgs) Handles pdbProbationStartDate.ValueChanged

    End Sub


    Private Sub pdbProbationEndDate_ValueChanged(sender As Object, e As EventArgs) Handles pdbProbationEndDate.ValueChanged

    End Sub

    Private Sub pdbPIACallDate_ValueChanged(sender As Object, e As EventArgs) Handles pdbPIACallDate.ValueChanged
        ' This uses the separate _loading flag, so picker values are copied into the case only
        ' after the control has finished filling itself.
        If CaseObject Is Nothing OrElse _loading = True Then Exit Sub
        CaseObject.PIACallDate = pdbPIACallDate.Value
    End Sub

    Private Sub pdbPIAFormsSentDate_ValueChanged(sender As Object, e As EventArgs) Handles pdbPIAFormsSentDate.ValueChanged
        If CaseObject Is Nothing OrElse _loading = True Then Exit Sub
        CaseObject.PIAFormsSentDate = pdbPIAFormsSentDate.Value
    End Sub

    Private Sub PrintReprintLicense_Click(sender As Object, e As EventArgs) Handles btnReprintLicense.Click, btnPrintLicense.Click
        ' Both print buttons share this handler. The button's Name picks the window title and is
        ' passed to the form. A valid license number is checked before a first defendant, and the
        ' form opens modeless.
        Dim btn As Button = CType(sender, Button)
        If Not CaseObject.IsUCNValidWeaponsLicenseNumber Then
            MessageBox.Show("Cannot submit weapons license application before getting a license number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf CaseObject.FirstDefendant IsNot Nothing Then
            Dim objfrmWL2 As New frmSubmitWeaponsLicense(btn.Name, CaseObject)
            Select Case btn.Name
                Case "btnPrintLicense"
                    objfrmWL2.Text = "Print New Weapons License"
                Case "btnReprintLicense"
                    objfrmWL2.Text = "Reprint Existing Weapons License"
            End Select
            objfrmWL2.Show()
        Else
            MessageBox.Show("Cannot generate weapons license submission form without a first defendant case party.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub btnGetLicenseNumber_Click(sender As Object, e As EventArgs) Handles btnGetLicenseNumber.Click
        ' The case is reloaded from its ID before the check, so a license number stored since this
        ' control loaded the case is detected and the panel is disabled instead of requesting
        ' another.
        CaseObject.Load(CaseObject.CaseID)

        If CaseObject.IsUCNValidWeaponsLicenseNumber Then
            MessageBox.Show("Cannot retrieve more than one license number per case.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            lblLicenseNumber.Text = CaseObject.UniformCaseNumber
            pnlGetLicenseNumber.Enabled = False
        Else
            Dim lcEndpoint As String = Globals.Settings.GetBySettingKey("WLServiceEndpoint").SettingValue
            Dim lcUsername As String = Globals.Settings.GetBySettingKey("WLServiceUsername").SettingValue
            Dim lcPassword As String = Globals.Settings.GetBySettingKey("WLServicePassword").SettingValue
            Dim lcCountyCode As String = Globals.Settings.GetBySettingKey("WLCountyCode").SettingValue
            ' Training mode defaults to True and is turned off only when the setting parses as the
            ' Boolean False.
            Dim lbUseTrainingMode As Boolean = True
            Dim lbParsedTrainingMode As Boolean
            If Boolean.TryParse(Globals.Settings.GetBySettingKey("WLServiceUseTrainingMode").SettingValue, lbParsedTrainingMode) Then lbUseTrainingMode = lbParsedTrainingMode

            Dim service As New WeaponsLicenseProvider(lcEndpoint, lcUsername, lcPassword, lcCountyCode)
            Dim lcNewLicenseNumber As String = service.GetLicenseNumber(lbUseTrainingMode)
            ' The provider signals failure by returning text that starts with "error" in any
            ' letter case. That text is shown as the error message.
            If lcNewLicenseNumber.Substring(0, 5).ToLower = "error" Then
                MessageBox.Show($"{lcNewLicenseNumber}", "Error getting license number", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show($"New license number: {lcNewLicenseNumber}", "Success!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                lblLicenseNumber.Text = lcNewLicenseNumber
                ' The case number is the two-digit current year, then "-F-", then the license
                ' number from its seventh character on. A license value whose characters from
                ' index 6 are 0001 gives "yy-F-0001".
                Dim lcNewCaseNumber As String = $"{DateTime.Now.ToString("yy")}-F-{lcNewLicenseNumber.Substring(6)}"
                CaseObject.CaseNumber = lcNewCaseNumber
                CaseObject.UniformCaseNumber = lcNewLicenseNumber
                pnlGetLicenseNumber.Enabled = False
                Dim lcRemark As String = CaseObject.Remark
                ' The license line is put in front of any existing remark. A missing remark
                ' becomes just that line followed by a line break.
                If lcRemark IsNot Nothing Then
                    Dim lcNewRemark = $"License Number: {lcNewLicenseNumber}" & vbCrLf & lcRemark
                    CaseObject.Remark = lcNewRemark
                Else
                    CaseObject.Remark = $"License Number: {lcNewLicenseNumber}" & vbCrLf
                End If
                ' The new case number, uniform case number and remark are written to the store
                ' here in one save.
                CaseObject.Save()
            End If
        End If

    End Sub

    Public Delegate Sub GetLicenseNumberEventHandler(sender As cCase, e As EventArgs)
    Public Delegate Sub PrintLicenseNumberEventHandler(sender As cCase, e As EventArgs)
    Public Delegate Sub ReprintLicenseNumberEventHandler(sender As cCase, e As EventArgs)
End Class
