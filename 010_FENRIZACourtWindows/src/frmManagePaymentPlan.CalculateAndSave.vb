' Manages the cases attached to a payment plan, forecasts its monthly schedule and saves a new
' plan, all on the partial frmManagePaymentPlan form. Each case is held as a cCase in the UserData
' of an fgCases row. Outstanding amounts come from each case's fees, weighed against
' PaymentPlan.FakePaymentPlanCaseFees for that case. CalculateAmountsAndPopulatefgPayments fills
' fgSchedule from either a month count or a monthly amount. SaveNewPaymentPlan later reads
' fgSchedule back to build the stored schedule rows, so the forecast must be calculated before
' saving. ClearPaymentPlan saves the plan or offers to save it, then disposes it and resets the
' form, with mbloading set while controls are reset.
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports FENRIZA.DradaNo
Imports FENRIZA.CourtControls
Imports FENRIZA.GalsaLix

Partial Public Class frmManagePaymentPlan
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Removes the selected case from the plan and from the grid, then rebuilds the display and the
    ''' forecast so totals match the remaining cases.
    ''' </summary>
    Private Sub DeleteCaseFromPlan()
        ' When only fixed header rows exist there is nothing to delete. The next check rejects a
        ' cursor row outside the data rows, for example -1 when nothing is selected.
        If fgCases.Rows.Count <= fgCases.Rows.Fixed Then
            MessageBox.Show("There are no cases to remove!", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        ElseIf fgCases.Row < fgCases.Rows.Fixed OrElse fgCases.Row > fgCases.Rows.Count - 1 Then
            MessageBox.Show("Please select a row in the 'Cases' grid.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim pCase As cCase = Nothing
        ' TryCast gives Nothing for a row without a cCase, and that row is still removed below.
        pCase = TryCast(fgCases.Rows(fgCases.Row).UserData, cCase)

        If pCase Is Nothing = False Then
            'remove the case from the payment plan
            For index As Integer = PaymentPlan.PaymentPlanCases.Count - 1 To 0 Step -1
                ' The loop runs backwards so that RemoveAt does not shift entries not yet checked.
                ' Every entry with this CaseID is removed, not just the first.
                If PaymentPlan.PaymentPlanCases.Item(index).CaseID = pCase.CaseID Then
                    PaymentPlan.PaymentPlanCases.RemoveAt(index)
                End If
            Next

            'close the global case
            Call Globals.CloseGlobalCase(pCase, False)
        End If

        ' UserData is cleared before the row goes so the grid no longer holds the case object.
        fgCases.Rows(fgCases.Row).UserData = Nothing
        fgCases.Rows.Remove(fgCases.Row)

        Call SetupDisplay()
        Call CalculateAmountsAndPopulatefgPayments()

    End Sub

    ''' <summary>
    ''' Rewrites one fgCases row from its cCase. CType throws if the row's UserData is not a cCase,
    ''' so this is only for data rows. Without a plan, AmountOutstanding is blanked because the fake
    ''' fees it is measured against come from the plan.
    ''' </summary>
    Private Sub RefreshCaseRow(ByVal i As Integer)

        With fgCases.Rows(i)
            Dim pCase As cCase = CType(.UserData, cCase)

            .Item("CaseNumber") = pCase.CaseNumber
            .Item("PIN") = pCase.FirstDefendantID
            If pCase.FirstDefendant Is Nothing = False Then
                .Item("Defendant") = pCase.FirstDefendant.DisplayName
            End If

            If PaymentPlan Is Nothing = False Then
                .Item("AmountOutstanding") = pCase.CaseFees.PaymentPlanTotalAmountOutstanding(PaymentPlan.FakePaymentPlanCaseFees.GetCaseFees(pCase.CaseID))
            Else
                .Item("AmountOutstanding") = Nothing
            End If

            .Item("CaseStatus") = pCase.CaseStatus

        End With

    End Sub

    ''' <summary>
    ''' Matches by object identity (Is), not CaseID, and refreshes every row holding this exact
    ''' instance.
    ''' </summary>
    Private Sub RefreshCaseRow(pcase As cCase)
        For Each Row As Row In fgCases.Rows
            If Row.UserData Is pcase Then
                Call RefreshCaseRow(Row.Index)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a forecast from the cases in fgCases and shows it in fgSchedule and the summary
    ''' labels. In months mode, PaymentAmount stays 0. In amount mode, Months is forced to 0, so
    ''' ForecastPayments receives only one of the two drivers.
    ''' </summary>
    Private Sub CalculateAmountsAndPopulatefgPayments()
        Dim pcase As cCase = Nothing
        Dim LowestAmountOutStanding As Decimal

        Dim Months As Integer
        Dim PaymentAmount As Decimal = 0D
        Dim PaymentDate As DateTime
        Dim CaseIDs As List(Of Integer)

        Dim oNewPaymentPlanSchedule As cPaymentPlanForecast
        Dim oPaymentPlanSchedule As cPaymentPlanScheduleForecast
        Dim oPaymentPlanScheduleRow As Row
        Try
            Me.mbloading = True

            If PaymentPlan Is Nothing = True Then Return

            LowestAmountOutStanding = 0D
            ' Read up front so a valid month entry is used as is. It is read again after a default
            ' may have been filled in.
            Months = Conversion.CIntFromString(Me.txtMonths.Text)

            If Me.radNumberMonths.Checked = True Then
                'months

                If Me.txtMonths.Text.Length = 0 OrElse Numbers.IsPureNumeric(Me.txtMonths.Text) = False OrElse Conversion.CIntFromObj(Me.txtMonths.Text) = 0 Then
                    'please calc months
                    For iCase As Integer = 1 To fgCases.Rows.Count - 1
                        pcase = CType(fgCases.Rows(iCase).UserData, cCase)
                        ' Sums the cases' outstanding amounts so the default term can be chosen by
                        ' total size.
                        LowestAmountOutStanding += pcase.CaseFees.PaymentPlanTotalAmountOutstanding(PaymentPlan.FakePaymentPlanCaseFees.GetCaseFees(pcase.CaseID))
                    Next
                    If Globals.Settings.PaymentPlan_DefaultMonths = 0 Then
                        ' Picks a default term from the total, for example 750 falls in the "<=
                        ' 1000" band and gives "12" months, while 4000.01 gives "60". The default
                        ' is applied only when the configured default is zero; otherwise the text
                        ' box is left as it was.
                        Select Case LowestAmountOutStanding
                            Case Is <= 500
                                Me.txtMonths.Text = "6"
                            Case Is <= 1000
                                Me.txtMonths.Text = "12"
                            Case Is <= 2000
                                Me.txtMonths.Text = "24"
                            Case Is <= 3000
                                Me.txtMonths.Text = "36"
                            Case Is <= 4000
                                Me.txtMonths.Text = "48"
                            Case Is > 4000
                                Me.txtMonths.Text = "60"
                        End Select
                    End If
                    Months = Conversion.CIntFromString(Me.txtMonths.Text)
                End If
            ElseIf Me.radPaymentAmount.Checked = True Then
                'amount

                Months = 0

                ' A leading "$" is stripped before parsing, so "$150.00" is read as 150.00. An
                ' empty or unparsable entry stops the calculation before the schedule grid is
                ' cleared.
                If Me.txtPaymentAmount.Text.Length = 0 OrElse Decimal.TryParse(txtPaymentAmount.Text.Replace("$", ""), PaymentAmount) = False Then
                    MessageBox.Show("Please enter a valid amount to pay each month.", "Cannot Calculate", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            PaymentDate = pdbStartDate.Value
            ' An unset picker yields the DateTime default value, so the database's current date is
            ' used as the start instead.
            If PaymentDate = Nothing Then PaymentDate = Database.GetCurrentDateTime()

            CaseIDs = New List(Of Integer)

            For iCase As Integer = fgCases.Rows.Fixed To fgCases.Rows.Count - 1
                pcase = TryCast(fgCases.Rows(iCase).UserData, cCase)
                If pcase Is Nothing = False Then
                    ' Case IDs are de-duplicated, so a case listed on two rows is forecast once.
                    If CaseIDs.Contains(pcase.CaseID) = False Then CaseIDs.Add(pcase.CaseID)
                End If
            Next

            oNewPaymentPlanSchedule = PaymentPlan.ForecastPayments(Months, PaymentAmount, PaymentDate, CaseIDs)

            ' The old schedule is cleared only after a forecast has been produced, so a failed
            ' forecast leaves the previous rows in place.
            Call ClearfgSchedule()

            oPaymentPlanSchedule = Nothing

            For index As Integer = 0 To oNewPaymentPlanSchedule.Count - 1
                oPaymentPlanSchedule = oNewPaymentPlanSchedule.ElementAt(index)
                oPaymentPlanScheduleRow = Me.fgSchedule.Rows.Add

                oPaymentPlanScheduleRow("DueDate") = oPaymentPlanSchedule.DueDate.ToShortDateString
                oPaymentPlanScheduleRow("AmountDue") = oPaymentPlanSchedule.PaymentAmount
                ' Forecast rows never carry payments. AmountPaid and the paid total are therefore
                ' always zero here.
                oPaymentPlanScheduleRow("AmountPaid") = 0

            Next

            ' The custom format puts a literal "$" before two decimals with no grouping, so 1234.5
            ' shows as "$1234.50".
            Me.lblTotalAmountOutstanding.Text = oNewPaymentPlanSchedule.TotalAmountDue.ToString("$0.00")
            Me.lblTotalAmountPaid.Text = (0).ToString("$0.00")
            Me.lblNumberMonths.Text = oNewPaymentPlanSchedule.Count.ToString

            Me.mbloading = False

        Catch ex As Exception
            ' Rethrows with the original stack. The Finally still resets mbloading, including
            ' after the early Return and the Exit Sub above.
            Throw
        Finally
            Me.mbloading = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows a saved cPaymentPlanSchedule, as opposed to the forecast rows, which have no UserData.
    ''' Dates here use MM/dd/yyyy, while the forecast uses the culture's short date.
    ''' </summary>
    Private Sub RefreshScheduleRow(i As Integer)
        With fgSchedule.Rows(i)
            Dim pPlanSchedule As cPaymentPlanSchedule = CType(.UserData, cPaymentPlanSchedule)

            .Item("DueDate") = pPlanSchedule.PaymentDueDate.ToString("MM/dd/yyyy")
            .Item("AmountDue") = pPlanSchedule.AmountDue
            .Item("AmountPaid") = pPlanSchedule.PaidAmount
        End With
    End Sub

    ''' <summary>
    ''' Same sum as the default-term calculation, but it starts at the first non-fixed row and skips
    ''' rows whose UserData is not a cCase. It returns 0 when there are no data rows.
    ''' </summary>
    Private Function GetTotalAmountOutstanding() As Decimal
        If fgCases.Rows.Count = fgCases.Rows.Fixed Then Return 0D

        Dim mdblTotalAmountOutstanding As Decimal
        Dim pCase As cCase = Nothing
        mdblTotalAmountOutstanding = 0D

        For index As Integer = fgCases.Rows.Fixed To fgCases.Rows.Count - 1
            pCase = TryCast(fgCases.Rows(index).UserData, cCase)
            If pCase Is Nothing = False Then
                mdblTotalAmountOutstanding += pCase.CaseFees.PaymentPlanTotalAmountOutstanding(PaymentPlan.FakePaymentPlanCaseFees.GetCaseFees(pCase.CaseID))
            End If
        Next

        pCase = Nothing
        Return mdblTotalAmountOutstanding
    End Function

    Private Sub ClearPaymentPlan()

        Dim response As DialogResult
        Dim sMsg As StringBuilder
        Dim sTitle As String

        If PaymentPlan Is Nothing = False Then
            'Do you have a loaded payment plan that hasn't been saved?
            If PaymentPlan.PaymentPlanID > 0 Then
                'Existing Payment Plan, just save changes
                PaymentPlan.Save()
            Else

                'ask if user wants to save payment plan?
                sMsg = New StringBuilder
                sMsg.AppendLine("There is an unsaved payment plan already loaded on the form.")
                sMsg.AppendLine("Do you want to save this payment plan?")
                ' Replace is case-sensitive. The lower-case phrase in the message takes the
                ' lower-cased label text, and the title's capitalised phrase takes it as is, so a
                ' label of "Agreement" gives "unsaved agreement" and "Unsaved Agreement".
                sMsg = sMsg.Replace("payment plan", Me.lblReplacePaymentPlanWithThisText.Text.ToLower)
                sTitle = "Unsaved Payment Plan"
                sTitle = sTitle.Replace("Payment Plan", Me.lblReplacePaymentPlanWithThisText.Text)
                response = MessageBox.Show(sMsg.ToString, sTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If response = DialogResult.Yes Then
                    ' The save happens before the plan is disposed below. Answering No discards
                    ' it. If the save does not complete, the plan is kept and nothing is cleared.
                    Call SaveNewPaymentPlan()
                    If OpenMode = PlanOpenMode.[New] Then Exit Sub
                End If
            End If
        End If

        Try
            Me.mbloading = True
            ' Disposed before the reference is dropped. From here the form has no plan and
            ' OpenMode is None.
            If PaymentPlan Is Nothing = False Then PaymentPlan.Dispose()
            PaymentPlan = Nothing

            txtMonths.Text = String.Empty
            chkApplyInterest.Checked = False
            chkSentToCollections.Checked = False

            OpenMode = PlanOpenMode.None


            'clear existing data
            Call ClearfgCases()
            Call ClearfgSchedule()

            ' Releases the cases this form opened globally, after the grids that referenced them
            ' are cleared.
            Call CloseGlobalCases()

        Catch ex As Exception
            Call ShowError(ex, "")
        Finally
            Me.mbloading = False

        End Try
    End Sub

    ''' <summary>
    ''' Persists a plan opened as new: its header, its cases' fees, its case links and the schedule
    ''' shown in fgSchedule. It then switches the form to Edit. Errors are shown rather than thrown,
    ''' and OpenMode then stays New, which ClearPaymentPlan treats as an unfinished save.
    ''' </summary>
    Private Sub SaveNewPaymentPlan()
        Try
            If OpenMode <> PlanOpenMode.[New] Then Exit Sub

            Dim defType As cFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName("PaymentPlanType", "tblPaymentPlan")
            ' The type is checked only when the field default marks it as required, and 0 means
            ' nothing is selected.
            If defType IsNot Nothing AndAlso defType.IsRequired = True AndAlso Conversion.CIntFromObj(cboPaymentPlanType.SelectedValue) = 0 Then
                Dim msg As String = "Please select a payment plan type before saving."
                Dim title As String = "Payment Plan Type Not Selected!"
                msg = msg.Replace("payment plan", Me.lblReplacePaymentPlanWithThisText.Text.ToLower)
                title = title.Replace("Payment Plan", Me.lblReplacePaymentPlanWithThisText.Text)
                MessageBox.Show(msg, title, MessageBoxButtons.OK)
                Exit Sub
            End If

            Dim oPaymentPlan As cPaymentPlan
            With PaymentPlan
                .Status = "ACTIVE"
                .PaymentPlanTypeID = Conversion.CIntFromObj(cboPaymentPlanType.SelectedValue)
                ' The type name is copied only for an ID known to Globals.PaymentPlanTypes;
                ' otherwise only the ID is set.
                If .PaymentPlanTypeID > 0 AndAlso Globals.PaymentPlanTypes.Contains(.PaymentPlanTypeID) = True Then
                    .PaymentPlanType = Globals.PaymentPlanTypes.Item(.PaymentPlanTypeID).PaymentPlanType
                End If

                ' Saved before the case loop, which stamps .PaymentPlanID onto each case's fees
                ' and interest charges.
                .Save()

                Dim pCase As cCase
                pCase = Nothing


                If chkApplyInterest.Checked = True Then
                    .InterestRate = Globals.Settings.PaymentPlanInterestRate
                    ' Per diem is the rate over 365 days, rounded to 8 places away from zero, for
                    ' example 0.1 / 365 = 0.000273972... gives 0.00027397. These values are set
                    ' after the first save and stored by the later Save calls.
                    .PerDiem = Math.Round(Decimal.Divide(PaymentPlan.InterestRate, 365), 8, MidpointRounding.AwayFromZero)
                End If


                For iCase As Integer = fgCases.Rows.Fixed To fgCases.Rows.Count - 1
                    pCase = TryCast(fgCases.Rows(iCase).UserData, cCase)
                    If pCase Is Nothing = False Then
                        'Setting paymentplanID of Casefees, set balance
                        pCase.CaseFees.SetPaymentPlanIDOnCaseFees(PaymentPlan.FakePaymentPlanCaseFees.GetCaseFees(pCase.CaseID), .PaymentPlanID)


                        'apply interest to CaseFees
                        If chkApplyInterest.Checked = True Then
                            Call pCase.CaseFees.ChargePaymentPlanInterest(.InterestRate, cCaseFee.eInterestType.PaymentPlan, PaymentPlanID)
                        End If


                        'add needed fees based on payment plan type
                        Dim blnFundsInTrust As Boolean = Globals.PaymentPlanTypes.HasPaymentPlanTypeRecord(pCase, PaymentPlan.PaymentPlanType)
                        Dim CaseFeeIDs As List(Of Integer) = Globals.PaymentPlanTypes.PaymentPlanFees(pCase, PaymentPlan.PaymentPlanType)
                        For Each CaseFeeID As Integer In CaseFeeIDs
                            ' Fees already on the case are never added twice. A missing fee is
                            ' added when the case has a record for this plan type, or when the
                            ' type is not "Judgment" (compared ignoring case). Judgment plans
                            ' without that record get no extra fees.
                            If pCase.CaseFees.GetByFeeID(CaseFeeID) Is Nothing = True Then
                                'doesn't exist.. add it
                                If blnFundsInTrust = True Then
                                    pCase.CaseFees.AddCaseFee(CaseFeeID, Nothing)
                                ElseIf String.Equals(.PaymentPlanType, "Judgment", StringComparison.CurrentCultureIgnoreCase) = False Then
                                    pCase.CaseFees.AddCaseFee(CaseFeeID, Nothing)
                                End If
                            End If
                        Next

                        ' Each case is saved on its own, so cases earlier in the loop stay saved
                        ' if a later one throws.
                        pCase.Save()
                        pCase = Nothing

                    End If
                Next

                If fgSchedule.Rows.Count > 1 Then
                    ' The term amount is the first schedule row's AmountDue, read back from the
                    ' grid text.
                    .TermAmount = Conversion.CDecFromString(fgSchedule.Rows(fgSchedule.Rows.Fixed).Item("AmountDue").ToString)
                End If

                .Save()

                'Copy paymentplancasekeys to new paymentplan object 
                For Each oPaymentPlanCase As cPaymentPlanCase In PaymentPlan.PaymentPlanCases.ToList
                    oPaymentPlanCase.PaymentPlanID = PaymentPlan.PaymentPlanID
                    ' Each case's globally opened instance gets the new plan added to its
                    ' PaymentPlans list.
                    Globals.OpenGlobalCase(oPaymentPlanCase.CaseID).PaymentPlans.Add(PaymentPlan)
                Next
                oPaymentPlan = Nothing

                Dim iPaymentPlanCaseIDs As New List(Of Integer)
                ' The plan ID is applied again and the case IDs are collected for the event and
                ' for closing the cases afterwards.
                For Each oPlanCase As cPaymentPlanCase In PaymentPlan.PaymentPlanCases
                    oPlanCase.PaymentPlanID = PaymentPlan.PaymentPlanID
                    iPaymentPlanCaseIDs.Add(oPlanCase.CaseID)
                Next
                PaymentPlan.PaymentPlanCases.Save()

                'payment plan schedule
                Dim oPaymentPlanSchedule As cPaymentPlanSchedule = Nothing

                ' One stored schedule row is made per grid row. The due date is parsed back from
                ' the grid's date text and also kept as BaseDueDate. Interest values are copied
                ' from the plan, and PaidAmount starts at zero.
                For index As Integer = fgSchedule.Rows.Fixed To fgSchedule.Rows.Count - 1
                    oPaymentPlanSchedule = PaymentPlan.PaymentPlanSchedules.CreateNew()
                    oPaymentPlanSchedule.PaymentPlanID = PaymentPlan.PaymentPlanID
                    oPaymentPlanSchedule.PaymentDueDate = Conversion.CDateFromObj(Me.fgSchedule.Rows(index).Item("DueDate"))
                    oPaymentPlanSchedule.BaseDueDate = oPaymentPlanSchedule.PaymentDueDate
                    oPaymentPlanSchedule.AmountDue = Conversion.CDecFromObj(Me.fgSchedule.Rows(index).Item("AmountDue"))
                    oPaymentPlanSchedule.PaidAmount = 0
                    oPaymentPlanSchedule.InterestRate = PaymentPlan.InterestRate
                    oPaymentPlanSchedule.PerDiem = PaymentPlan.PerDiem
                Next

                PaymentPlan.PaymentPlanSchedules.Save()
                ' The total is set after the schedule rows are saved, and the plan is saved again
                ' to store it.
                PaymentPlan.SetTotalAmountDue()
                PaymentPlan.Save()

                'refresh GlobalCases
                For Each globalCase As KeyValuePair(Of Integer, cCase) In _globalCases
                    ' Cached plan lists on every globally opened case are reloaded so they include
                    ' the rows just saved.
                    globalCase.Value.PaymentPlanCases.Refresh()
                    globalCase.Value.PaymentPlans.Refresh()
                Next
                pCase = Nothing

                ' Listeners receive the case IDs before those cases are closed below.
                RaiseEvent PaymentPlanCreated(iPaymentPlanCaseIDs.ToArray)
                For Each icase As Integer In iPaymentPlanCaseIDs
                    Globals.CloseGlobalCase(icase)
                Next
                iPaymentPlanCaseIDs = Nothing

                ' In Edit mode, another call here returns at once, and ClearPaymentPlan no longer
                ' stops after its save prompt.
                OpenMode = PlanOpenMode.Edit
                Me.lblPaymentPlanNumber.Text = PaymentPlan.PaymentPlanID.ToString
                Me.lblPaymentPlanNumber.Refresh()

            End With

        Catch ex As Exception
            Call ShowError(ex, "")
        End Try
    End Sub

End Class
