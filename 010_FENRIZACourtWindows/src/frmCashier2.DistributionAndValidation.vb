' Keeps the cashier form's cases, payments and transaction in step, and hosts an external payment
' portal. Each case control in pnlCases holds the amount applied to that case. The form spreads
' the receipt over these controls: it takes money back from the largest cases when too much is
' applied and spreads any surplus across cases without going past what each case owes. When cMF
' has a payment plan, it splits the plan's term amount across cases instead. The shared state is
' cMF, _transaction, pnlCases, _PostSilent and _externalPaymentConfirmed, which the portal
' handlers read and write while the modal browser window is open.
Imports System.Collections.ObjectModel
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business


Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Declarations "

#End Region

#Region " UpdateExistingData() "

    Public Sub UpdateExistingData()

        ' Make sure the Amount Change is Reflected in the Transaction Payment
        For Each payment As cPayment In CType(cMF.GlobalPayments, Collection(Of cPayment))

            ' Only payments with a positive PaymentID are copied onto the matching transaction
            ' payment, which is looked up by that ID.
            If payment.PaymentID > 0 Then

                Dim tp As cTransactionPayment = _transaction.TransactionPayments(payment.PaymentID)
                tp.Change = payment.Change
                tp.Refund = payment.Refund
                tp.Overage = payment.Overage

            End If

        Next

        For Each caseFinancial As cCaseMasterFinancial In CType(cMF, Collection(Of cCaseMasterFinancial))

            If caseFinancial.CaseID > 0 Then

                For Each f As cFeeThumbnail In caseFinancial.Fees

                    ' Fees with no matching transaction detail return Nothing and are skipped, so
                    ' only existing details take the waived-fee text.
                    Dim fee As cTransactionDetail = _transaction.TransactionDetails.GetByCaseFeeID(f.CaseFeeID)

                    If fee IsNot Nothing Then fee.WaivedRelatedFees = f.WaivedFeesString

                Next f

            End If

        Next

    End Sub

#End Region

#Region " DistrubutePaymentOverCases(decimal Optional) "

    ''' <summary>
    ''' The -1 defaults are markers. If no total is passed, both the total and the count are rebuilt
    ''' from the panel. If only the count is missing, the panel's case controls are counted.
    ''' </summary>
    Private Sub DistrubutePaymentOverCases(Optional ByVal casesAppliedTotal As Decimal = -1, Optional ByVal numCases As Integer = -1)

        If casesAppliedTotal = -1 Then

            numCases = 0
            casesAppliedTotal = 0

            For Each ctrl As Control In pnlCases.Controls
                If TypeOf ctrl Is ucRecieptCase Then
                    casesAppliedTotal += CType(ctrl, ucRecieptCase).PortionAppliedToPay
                    numCases += 1
                End If
            Next

        ElseIf numCases = -1 Then ' If numCases > casesAppliedTotal Then numCases Must Not Equal -1

            numCases = 0

            For Each ctrl As Control In pnlCases.Controls
                If TypeOf ctrl Is ucRecieptCase Then numCases += 1
            Next

        End If

        ' Under a payment plan, the totals worked out above are not used, and each case's amount
        ' comes only from the plan split.
        If Not cMF.PaymentPlan Is Nothing Then

            ApplyPaymentPlanAmounts()

        Else

            Dim paymentAmount As Decimal
            Dim totalCasesAmountApplied As Decimal = casesAppliedTotal

            ' At this point get the full amount of the receipt, if the paymentAmount is greater than totalCasesAmountApplied get the difference
            ' If the difference is positive subtract it off based on size of cases numCases can not equal 0
            If numCases > 0 Then
                If totalCasesAmountApplied > 0 Then

                    paymentAmount = 0
                    ' A payment counts toward the receipt only if its VoidDate is still
                    ' Date.MinValue, meaning it has no void date.
                    For Each p As cPayment In CType(cMF.GlobalPayments, Collection(Of cPayment))
                        If p.VoidDate = Date.MinValue Then paymentAmount += p.PaymentAmount
                    Next

                    If paymentAmount > 0 Then

                        ' A negative difference means the cases claim more than the non-voided
                        ' payments hold. A positive difference is money not yet applied to any
                        ' case.
                        Dim nAmount As Decimal = paymentAmount - totalCasesAmountApplied

                        If nAmount < 0 Then

                            ' This means they entered too much in the Current Payments box please reverse money out of the cases
                            ' The current Payments box without the Paid Reversed Out does not equal the sum of the Paid textboxes
                            ' Must decrease the amounts on several cases till nAmount = 0

                            ' First find the Case with the Largest Amount in the Pay Box
                            ' Make the change on it
                            ' If Change is less than 0 go to next largest case and make change on it
                            ' If the Change is greater then nAmount = 0 then set that case's amount = to changeOnNextCase
                            Dim iCS As Integer = 0
                            Dim iSmallCase As Integer = 0
                            Dim changeOnNextCase As Decimal = 0

                            ' Each pass picks the case with the largest applied amount and lowers
                            ' it. For example, with nAmount -30 and a largest case of 20,
                            ' changeOnNextCase is -10. That case drops to 1 and nAmount becomes
                            ' -11. If the next largest case is 15, it becomes 4 and nAmount
                            ' reaches 0.
                            Do Until nAmount = 0

                                For iCS = 0 To pnlCases.Controls.Count - 1
                                    If TypeOf pnlCases.Controls(iCS) Is ucRecieptCase Then
                                        If CType(pnlCases.Controls(iCS), ucRecieptCase).PortionAppliedToPay > CType(pnlCases.Controls(iSmallCase), ucRecieptCase).PortionAppliedToPay Then
                                            iSmallCase = iCS
                                        End If
                                    End If
                                Next iCS

                                changeOnNextCase = nAmount + CType(pnlCases.Controls(iSmallCase), ucRecieptCase).PortionAppliedToPay
                                If changeOnNextCase <= 0 Then
                                    ' A reduced case is never taken below 1. If even the largest
                                    ' case is already at 1 or less, the loop stops and the rest of
                                    ' the excess stays on the cases.
                                    If CType(pnlCases.Controls(iSmallCase), ucRecieptCase).PortionAppliedToPay <= 1 Then Exit Do
                                    nAmount = changeOnNextCase - 1
                                    CType(pnlCases.Controls(iSmallCase), ucRecieptCase).PortionAppliedToPay = 1
                                Else
                                    CType(pnlCases.Controls(iSmallCase), ucRecieptCase).PortionAppliedToPay = changeOnNextCase
                                    nAmount = 0
                                End If

                            Loop

                        ElseIf nAmount > 0 Then

                            ' The surplus is shared in steps rounded to cents, with at least 0.01
                            ' per step. For example, 10.00 over 3 cases gives 3.33 per step. Three
                            ' steps leave 0.01, and the next pass adds that cent to the first
                            ' case.
                            Dim nAmountPerCase As Decimal = Math.Max(Math.Round(nAmount / numCases, 2), 0.01D)
                            Dim changeOnNextCase As Decimal = 0
                            Dim iCS As Integer = 0
                            ' ready is False once any case has taken money during a pass. A full
                            ' pass that adds nothing ends the loop, so a surplus no case can
                            ' absorb stays unapplied rather than looping forever.
                            Dim ready As Boolean = True

                            Do While nAmount > 0

                                If iCS = pnlCases.Controls.Count Then

                                    If ready Then
                                        Exit Do
                                    Else
                                        iCS = 0
                                        ready = True
                                    End If

                                End If

                                If TypeOf pnlCases.Controls(iCS) Is ucRecieptCase Then

                                    ' This situation can happen
                                    If nAmountPerCase > nAmount Then nAmountPerCase = nAmount

                                    changeOnNextCase = CType(pnlCases.Controls(iCS), ucRecieptCase).PortionAppliedToPay + nAmountPerCase
                                    ' A case only takes the step if its new total stays within the
                                    ' case's TotalOutstanding. Otherwise the case is left as it is
                                    ' for this pass.
                                    If changeOnNextCase <= CType(pnlCases.Controls(iCS), ucRecieptCase).CMF.TotalOutstanding(CourtGlobal.Globals) Then
                                        CType(pnlCases.Controls(iCS), ucRecieptCase).PortionAppliedToPay = changeOnNextCase
                                        nAmount -= nAmountPerCase
                                        ready = False
                                    End If

                                    changeOnNextCase = 0

                                End If

                                iCS += 1

                            Loop

                        End If

                    End If

                End If

            End If

        End If

    End Sub

#End Region

#Region " ApplyPaymentPlanAmounts() "

    ''' <summary>
    ''' Builds two lists keyed by CaseID: what each case still owes under the plan, and a final
    ''' amount starting at zero. It splits the term amount between them and then writes each result
    ''' onto the matching case control.
    ''' </summary>
    Private Sub ApplyPaymentPlanAmounts()

        Dim CaseTotals As New SortedList(Of Integer, Decimal) ' cmfTotalAmountDue (PaymentPlanAmounts)
        Dim CaseFinal As New SortedList(Of Integer, Decimal) ' Amount to Pay
        Dim selectedCase As cCase = Nothing

        For Each caseFinancial As cCaseMasterFinancial In CType(cMF, Collection(Of cCaseMasterFinancial))

            If caseFinancial.CaseID > 0 Then

                selectedCase = GetCaseFromTransactionCases(caseFinancial.CaseID)
                If selectedCase IsNot Nothing Then

                    ' SortedList.Add throws on a duplicate key, so each CaseID may appear only
                    ' once among the financials.
                    CaseTotals.Add(caseFinancial.CaseID, selectedCase.CaseFees.PaymentPlanTotalAmountOutstanding(cMF.PaymentPlan.PaymentPlanID))
                    CaseFinal.Add(caseFinancial.CaseID, 0)

                End If

            End If

        Next

        ApplyPaymentPlanAmounts(CaseTotals, CaseFinal, cMF.PaymentPlan.TermAmount)

        Dim eCase As ucRecieptCase = Nothing
        Dim TotalList As Integer = pnlCases.Controls.Count - 1

        For i As Integer = 0 To TotalList

            eCase = TryCast(pnlCases.Controls(i), ucRecieptCase)

            If eCase IsNot Nothing AndAlso eCase.CMF IsNot Nothing Then

                ' Controls whose case was not found in the transaction's cases keep their current
                ' amount.
                If CaseFinal.ContainsKey(eCase.CMF.CaseID) Then eCase.PortionAppliedToPay = CaseFinal(eCase.CMF.CaseID)

            End If

        Next

    End Sub

#End Region

#Region " DivideBy(decimal, integer) "

    ''' <summary>
    ''' Rounds the quotient to three places away from zero, then drops the last digit, which cuts
    ''' the result to cents rather than rounding it. For example, 100/3 gives 33.333 and then 33.33,
    ''' and 200/3 gives 66.667 and then 66.66. Decimal division by zero throws, so divisor must not
    ''' be 0.
    ''' </summary>
    Public Function DivideBy(numerator As Decimal, divisor As Integer) As Decimal

        Dim result As Decimal = Math.Round(numerator / divisor, 3, MidpointRounding.AwayFromZero)
        Dim resultText As String = result.ToString("0.000")

        If Not resultText.Contains(".") Then resultText &= ".000"

        ' Dropping the final character removes the third decimal digit kept by the "0.000" format.
        result = Convert.ToDecimal(resultText.Substring(0, resultText.Length - 1))

        Return result

    End Function

#End Region

#Region " ApplyPaymentPlanAmounts(ByRef, ByRef, decimal) "

    ''' <summary>
    ''' Splits termAmount across cases, keyed in ascending CaseID. The first case owing less than an
    ''' even share is paid in full, removed from colTotals, and the rest is split again by
    ''' recursion. For example, a term of 100 over cases owing 10, 50 and 80 pays 10 to the first
    ''' case, then splits 90 as 45 and 45. colTotals is changed by the removals.
    ''' </summary>
    Private Sub ApplyPaymentPlanAmounts(ByRef colTotals As SortedList(Of Integer, Decimal), ByRef colFinal As SortedList(Of Integer, Decimal), termAmount As Decimal)

        Dim letEach As Decimal = Me.DivideBy(termAmount, colTotals.Count)
        ' LeftOver holds the cents lost when DivideBy cut each share. For example, a term of 100
        ' over 3 cases gives 33.33 each and 0.01 left over.
        Dim LeftOver As Decimal = termAmount - (letEach * colTotals.Count)
        Dim thisID As Integer = -1
        Dim LeftCurrent As Integer = -1

        For i As Integer = 0 To colTotals.Count - 1

            LeftCurrent = colTotals.Keys(i)

            If colTotals(LeftCurrent) < letEach Then

                colFinal(LeftCurrent) = colTotals(LeftCurrent)
                termAmount -= colTotals(LeftCurrent)
                thisID = LeftCurrent

                Exit For

            End If

        Next

        If thisID > -1 Then

            colTotals.Remove(thisID)
            ' When a case is paid in full, the leftover is cleared, because the recursive call or
            ' the single-case branch handles what remains of the term.
            LeftOver = 0

            If colTotals.Count > 1 Then

                ApplyPaymentPlanAmounts(colTotals, colFinal, termAmount)

            ElseIf colTotals.Count >= 1 Then

                LeftCurrent = colTotals.Keys(0)

                ' With one case left, it gets the remaining term, but never more than it owes.
                If colTotals(LeftCurrent) >= termAmount Then

                    colFinal(LeftCurrent) = termAmount
                    Exit Sub

                Else

                    colFinal(LeftCurrent) = colTotals(LeftCurrent)
                    Exit Sub

                End If

            End If

        Else

            For i As Integer = 0 To colTotals.Count - 1

                LeftCurrent = colTotals.Keys(i)
                colFinal(LeftCurrent) = letEach

            Next

        End If

        Dim Left As Decimal = LeftOver
        Dim Previous As Decimal = LeftOver

        ' Hands out the leftover one cent at a time in key order. A case gets a cent only while it
        ' stays strictly below what it owes. If a full pass places no cent, the loop stops and the
        ' remainder is not assigned.
        Do Until Left = 0

            Previous = Left

            For i As Integer = 0 To colTotals.Count - 1

                If Left = 0 Then Exit For
                LeftCurrent = colTotals.Keys(i)

                If Convert.ToDouble(colFinal(LeftCurrent)) + 0.01 < Convert.ToDouble(colTotals(LeftCurrent)) Then

                    colFinal(LeftCurrent) += 0.01
                    Left -= 0.01

                End If

            Next

            If Left = Previous Then Exit Do

        Loop

    End Sub

#End Region

#Region " ValidateTransactionPayment() "

    ''' <summary>
    ''' This function returns False if Recalculation occured.
    ''' </summary>
    Private Function ValidateTransactionPayment() As Boolean

        ' Any case control in the panel causes a recalculation and a False result. True is
        ' returned only when pnlCases is empty.
        Dim isValid As Boolean = True
        Dim casesAppliedTotal As Decimal
        Dim numCases As Integer

        If pnlCases.Controls.Count > 0 Then

            casesAppliedTotal = 0
            numCases = 0

            For Each ctrl As Control In pnlCases.Controls
                If TypeOf ctrl Is ucRecieptCase Then
                    ' Each case refreshes its paid amount before its portion is summed. The total
                    ' and count are then passed on, so the distribution does not count the panel
                    ' again.
                    CType(ctrl, ucRecieptCase).UpdateAmountPaid(False, False)
                    casesAppliedTotal += CType(ctrl, ucRecieptCase).PortionAppliedToPay
                    numCases += 1
                End If
            Next

            DistrubutePaymentOverCases(casesAppliedTotal, numCases)

            isValid = False
            UpdateReceipt()

        End If

        Return isValid

    End Function

#End Region

#Region " ValidateTransaction() "

    ''' <summary>
    ''' Valid only when the container holds a transaction and any required fields are filled in.
    ''' With no transaction, silent posting is still treated as valid.
    ''' </summary>
    Private Function ValidateTransaction() As Boolean

        Dim isValid As Boolean

        If CType(MainFenrizaContainerControl.ClassObject, cTransaction) IsNot Nothing Then

            isValid = True

            Dim f As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("PaymentLocation", "tblTransaction")
            ' The field defaults decide whether the location is required. The refund reason is
            ' checked only when the location passes and cMF shows a refund.
            If f IsNot Nothing AndAlso f.IsRequired AndAlso PaymentLocation.Trim.Length = 0 Then

                If Not _PostSilent Then MessageBox.Show("The Payment Location field is mandatory.", "Post Transaction", MessageBoxButtons.OK, MessageBoxIcon.Error)
                isValid = False

            ElseIf cMF.TotalRefund > 0 Then

                f = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("RefundReason", "tblTransaction")
                If f IsNot Nothing AndAlso f.IsRequired AndAlso RefundReason.Trim.Length = 0 Then

                    If Not _PostSilent Then MessageBox.Show("The Refund Reason field is mandatory.", "Post Transaction", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    isValid = False

                End If

            End If

        ElseIf _PostSilent Then

            isValid = True

        Else

            isValid = False

        End If

        Return isValid

    End Function

#End Region

#Region " CreateOrUpdateCashierLocationPreference() "

    ''' <summary>
    ''' Turns the displayed payment location into its lookup code in CashierPaymentLocations. It
    ''' stores "computer name|code" in the user's default cashier location preference, either
    ''' updating the existing one or creating one. If the text has no code, nothing is stored.
    ''' </summary>
    Private Sub CreateOrUpdateCashierLocationPreference()

        Dim sComputerName As String = My.Computer.Name
        Dim sDefaultLocCode As String = Nothing

        Dim oDefaultPref As cUserPreference = _
            CourtGlobal.Globals.UserPreferences.GetCurrentDefaultCashierLocation

        Dim oLookup As cLookup = _
            CourtGlobal.Globals.Lookups.GetByDescription(PaymentLocFenrizaTranslatedTextBox.Text, "CashierPaymentLocations")

        If Not oLookup Is Nothing AndAlso Not String.IsNullOrEmpty(oLookup.Code) Then
            sDefaultLocCode = oLookup.Code
            oLookup = Nothing
        End If

        If Not String.IsNullOrEmpty(sDefaultLocCode) Then

            If Not oDefaultPref Is Nothing Then

                oDefaultPref.ElementData = String.Format("{0}|{1}", sComputerName, sDefaultLocCode)
                oDefaultPref.Save()

            Else

                oDefaultPref = CourtGlobal.Globals.UserPreferences.CreateNewPreference( _
                    "DefaultCashierLocation", String.Format("{0}|{1}", sComputerName, sDefaultLocCode), GetType(String))

            End If

            sDefaultLocCode = Nothing

        End If

        oDefaultPref = Nothing
        sComputerName = Nothing

    End Sub

#End Region

#Region " GetPaymentPortalForm() "

    ''' <summary>
    ''' Builds a maximized generic form with its button panel hidden. The form holds a docked
    ''' WebBrowser that has shortcuts disabled and script errors suppressed, and has started loading
    ''' url. The caller shows the form and disposes of it.
    ''' </summary>
    Private Function GetPaymentPortalForm(url As String) As Form
        Dim frmPaymentWebBrowser As New frmGeneric
        With frmPaymentWebBrowser
            .Text = "Payment Portal"
            .Name = "frmPaymentWebBrowser"
            .pnlButtons.Visible = False
            .WindowState = FormWindowState.Maximized
        End With

        Dim sw As New WebBrowser()
        frmPaymentWebBrowser.MainContainer.Controls.Add(sw)

        sw.Name = "wb"
        sw.Dock = DockStyle.Fill
        sw.WebBrowserShortcutsEnabled = False
        sw.ScriptErrorsSuppressed = True
        sw.Navigate(url)

        Return frmPaymentWebBrowser
    End Function

#End Region

#Region " ShowPaymentPortal() "

    Private Sub ShowPaymentPortal(url As String)
        Dim frmPaymentWebBrowser As Form = Nothing

        Try
            ' The flag is reset before each portal session, so an earlier confirmation cannot let
            ' this window close without a prompt.
            _externalPaymentConfirmed = False

            frmPaymentWebBrowser = GetPaymentPortalForm(url)

            If frmPaymentWebBrowser IsNot Nothing Then

                AddHandler frmPaymentWebBrowser.FormClosing, AddressOf HandlePaymentPortalClosing
                ' Both handlers are attached before the modal ShowDialog, so a confirmation that
                ' arrives while the window is open can set the flag that the closing handler
                ' checks.
                AddHandler _transaction.PaymentConfirmed, AddressOf PaymentConfirmed
                frmPaymentWebBrowser.ShowDialog(Me)

            End If

        Catch ex As System.Exception

            ' On failure, the transaction is told to stop waiting for a confirmation before the
            ' error is shown.
            _transaction?.RaiseCancelPaymentConfirmationWait()

            CourtGlobal.ShowError(ex, "")

        Finally

            ' Handlers are detached and the form is disposed whether the dialog closed normally or
            ' an exception occurred.
            If frmPaymentWebBrowser IsNot Nothing Then

                RemoveHandler frmPaymentWebBrowser.FormClosing, AddressOf HandlePaymentPortalClosing
                RemoveHandler _transaction.PaymentConfirmed, AddressOf PaymentConfirmed
                frmPaymentWebBrowser.Dispose()
                frmPaymentWebBrowser = Nothing

            End If

        End Try
    End Sub

    ''' <summary>
    ''' Before a confirmation arrives, closing asks the user. Yes cancels the confirmation wait and
    ''' lets the window close. No sets e.Cancel, so the window stays open and keeps listening.
    ''' </summary>
    Private Sub HandlePaymentPortalClosing(sender As Object, e As FormClosingEventArgs)
        If Not _externalPaymentConfirmed Then
            Dim msg As New System.Text.StringBuilder
            msg.AppendLine("This payment is unconfirmed in Benchmark.")
            msg.AppendLine()
            msg.AppendLine("Closing this window may leave Benchmark out of sync with the payment provider.")
            msg.AppendLine()
            msg.AppendLine("Are you sure you want to close the Payment Portal window?")

            If MessageBox.Show(DirectCast(sender, Form), msg.ToString, "Unconfirmed Payment!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                ' User has user clicked "Yes, Stop Listening for a Payment Confirmation"
                _transaction?.RaiseCancelPaymentConfirmationWait()
            Else
                ' Cancel Closing the Payment Portal so that we can continue to listen for a Payment Confirmation
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub PaymentConfirmed()
        ' Setting the flag first means later closing of the portal needs no prompt.
        _externalPaymentConfirmed = True
        Dim msg As New System.Text.StringBuilder
        msg.AppendLine("Payment confirmation received from payment provider.")
        msg.AppendLine()
        msg.AppendLine("Benchmark will finish posting your transaction once you close the Payment Portal window.")
        MessageBox.Show(msg.ToString, "Payment Confirmed!", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region


End Class
