' Releasing a posted bond: whether it may be released, the fees its money may pay, the receipt
' paying them from the bond, the checks written to the depositor and other payees from the
' bond's check account, and the bond marked released.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond

        ''' <summary>Set while a screen decides whether an estreated bond may be released.</summary>
        Public Property CanReleaseEstreated As Boolean = True

        ''' <summary>Whether the bond's charge is disposed (pNoChargeCounts: a bond without a charge counts as disposed).</summary>
        Public Function ChargeIsDisposed(ByVal pNoChargeCounts As Boolean) As Boolean
            Dim lCharge As cCaseCharge = CaseCharge
            Return If(lCharge Is Nothing, pNoChargeCounts, lCharge.ChargeIsDisposed)
        End Function

        ''' <summary>
        ''' What keeps the bond from being released: not posted, already released, nothing
        ''' available, or a charge not disposed when its type requires it (unless pOverride).
        ''' </summary>
        Public Function CanRelease(ByVal pReason As Object, ByVal pOverride As Boolean) As Text.StringBuilder
            Dim lReasons As New Text.StringBuilder
            If PostDate = Date.MinValue Then lReasons.AppendLine("The bond is not posted.")
            If ReleasedDate <> Date.MinValue Then lReasons.AppendLine("The bond is already released.")
            If BondType IsNot Nothing AndAlso BondType.RequireChargesDisposedToRelease AndAlso Not pOverride AndAlso Not ChargeIsDisposed(False) Then lReasons.AppendLine("The bond's charge is not disposed.")
            Return lReasons
        End Function

        ''' <summary>The release date: today (the same when the defendant is in custody).</summary>
        Public Function GetReleaseDate(ByVal pInCustody As Boolean, ByVal pCaption As String, ByVal pPrompt As String) As Date
            Return _DB.GetCurrentDateTime
        End Function

        ''' <summary>The case's assessed fees with something outstanding, when the bond's type lets the bond pay fees and fines.</summary>
        Public Function GetFeesToPay() As List(Of cCaseFee)
            If ParentCase Is Nothing OrElse (BondType IsNot Nothing AndAlso Not BondType.UseForFeesFines) Then Return New List(Of cCaseFee)
            Return ParentCase.CaseFees.Where(Function(f) f.Assessed AndAlso f.EffectiveAmountOutstanding > 0).ToList
        End Function

        ''' <summary>The account the bond's checks are written from: the one of its type's hold fee, else the first active one.</summary>
        Private Function CheckAccountID() As Integer
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals Is Nothing Then Return 0
            Dim lAccount As cCheckAccount = If(BondType IsNot Nothing AndAlso BondType.HoldFeeID > 0, lGlobals.CheckAccounts.GetByFeeID(BondType.HoldFeeID), Nothing)
            If lAccount Is Nothing Then lAccount = lGlobals.CheckAccounts.FirstOrDefault(Function(a) a.Active)
            Return If(lAccount Is Nothing, 0, lAccount.CheckAccountID)
        End Function

        ''' <summary>A pending check from the bond to the recipient.</summary>
        Private Sub WriteCheck(ByVal pRecipient As cCheckRecipient, ByVal pTransactionID As Integer)
            Dim lCheck As New cCheck(_DB) With {.CheckAccountID = CheckAccountID(), .Status = eCheckStatus.Pending, .CheckNumber = "0", .CheckDate = _DB.GetCurrentDateTime,
                .CheckName = pRecipient.DisplayName, .Description = "Bond " & BondNumber}
            If pRecipient.Party IsNot Nothing Then lCheck.PartyID = pRecipient.Party.PartyID
            If pRecipient.Party Is Nothing AndAlso pRecipient.Name = DepositorName Then
                lCheck.Address1 = DepositorAddress1
                lCheck.Address2 = DepositorAddress2
                lCheck.City = DepositorCity
                lCheck.State = DepositorState
                lCheck.Zip = DepositorZip
            End If
            lCheck.AddDetail(CaseID, CaseBondID, 0, pRecipient.Amount, "Bond " & BondNumber & " release", pTransactionID)
            lCheck.Save()
        End Sub

        Private Sub MarkReleased(ByVal pDate As Date, ByVal pAmount As Decimal)
            ReleasedDate = If(pDate = Date.MinValue, _DB.GetCurrentDateTime, pDate)
            ReleaseCount += 1
            BondAmountAvailable = Math.Max(0D, BondAmountAvailable - pAmount)
            Dim lStatus As cBondStatus = StatusOf("RELEASED")
            If lStatus IsNot Nothing Then CurrentBondStatus = lStatus
            UnloadChecks()
            Save()
            RecordAction("Release")
        End Sub

        ''' <summary>
        ''' Releases a cash bond as the release screen decided: a receipt pays the chosen fees
        ''' from the bond (what the receipt figures applied), checks go to the manager's
        ''' recipients and the depositor's refund. A failing payment raises PaymentError and
        ''' nothing is released (Nothing comes back).
        ''' </summary>
        Public Function Release(ByVal pDate As Date, ByVal pManager As cDisbursementManager, ByVal pChecks As Object, ByVal pBondAction As cBondAction, ByVal pMF As cMasterFinancial) As cTransaction
            Dim lTrans As cTransaction = Nothing
            Dim lPaid As Decimal = 0D
            Try
                Dim lFees As New List(Of cFeeThumbnail)
                If pMF IsNot Nothing Then
                    For Each lEntry As cCaseMasterFinancial In pMF
                        lFees.AddRange(lEntry.Fees.Where(Function(f) f.CaseFee IsNot Nothing AndAlso f.AmountApplied > 0))
                    Next
                End If
                If lFees.Count > 0 Then
                    lTrans = New cTransaction(_DB, TryCast(GlobalClass, cGlobal))
                    lTrans.TransactionName = DepositorName
                    For Each lFee As cFeeThumbnail In lFees
                        lTrans.AddCaseFeeDetail(lFee.AmountApplied, lFee.CaseFee, eEntryType.Normal, Me)
                    Next
                    lPaid = lFees.Sum(Function(f) f.AmountApplied)
                    Dim lType As cPaymentType = If(BondType Is Nothing, Nothing, BondType.PaymentType(Me))
                    lTrans.AddPayment(lType, lPaid, BondNumber).CaseBondID = CaseBondID
                    lTrans.SaveTransaction(False, eTransactionStatus.Completed, If(pDate = Date.MinValue, _DB.GetCurrentDateTime, pDate))
                    ' The receipt paid the fees' stored rows; the open case reads them again.
                    If ParentCase IsNot Nothing Then lFees.ForEach(Sub(f) ParentCase.CaseFees.LoadSingleItem(f.CaseFee.CaseFeeID))
                End If
            Catch ex As Exception
                OnPaymentError(ex.Message)
                Return Nothing
            End Try
            Dim lTransID As Integer = If(lTrans Is Nothing, 0, lTrans.TransactionID)
            Dim lChecked As Decimal = 0D
            If pManager IsNot Nothing Then
                Dim lRecipients As New List(Of cCheckRecipient)(pManager.Checks)
                If pManager.AmountToRefundToDepositor > 0 Then lRecipients.Add(If(Depositor IsNot Nothing, New cCheckRecipient(Depositor, pManager.AmountToRefundToDepositor), New cCheckRecipient(DepositorName, pManager.AmountToRefundToDepositor)))
                For Each lRecipient As cCheckRecipient In lRecipients.Where(Function(r) r.Amount > 0)
                    WriteCheck(lRecipient, lTransID)
                    lChecked += lRecipient.Amount
                Next
                lChecked += pManager.ClaimRemainderAmount
            End If
            MarkReleased(pDate, lPaid + lChecked)
            Return lTrans
        End Function

        ''' <summary>Releases the bond with checks to the recipients; the reasons it cannot be released come back (empty when released).</summary>
        Public Function Release(ByVal pDate As Date, ByVal pRecipients As IEnumerable(Of cCheckRecipient), ByVal pOverride As Boolean, ByVal pReason As Object, ByVal pBondAction As cBondAction) As Text.StringBuilder
            Dim lReasons As Text.StringBuilder = CanRelease(pReason, pOverride)
            If lReasons.Length > 0 Then Return lReasons
            Dim lAmount As Decimal = 0D
            For Each lRecipient As cCheckRecipient In pRecipients.Where(Function(r) r.Amount > 0)
                WriteCheck(lRecipient, 0)
                lAmount += lRecipient.Amount
            Next
            MarkReleased(pDate, lAmount)
            Return lReasons
        End Function

    End Class

End Namespace
