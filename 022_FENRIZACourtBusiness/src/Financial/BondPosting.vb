' Posting a bond: what its type requires first (ready or not ready to post), the receipt that
' takes the bond's money in (a payment and an entry naming the bond), and undoing the post.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond

        Private Function StatusOf(ByVal pCode As String) As cBondStatus
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Return If(lGlobals Is Nothing, Nothing, lGlobals.BondStatuses.GetByBondStatus(pCode))
        End Function

        ''' <summary>What keeps the bond from being posted (its type's requirements); empty when nothing does.</summary>
        Public Function CanPost() As Text.StringBuilder
            Dim lReasons As New Text.StringBuilder
            If PostDate <> Date.MinValue Then lReasons.AppendLine("The bond is already posted.")
            If BondAmount <= 0 Then lReasons.AppendLine("The bond has no amount.")
            Dim lType As cBondType = BondType
            If lType IsNot Nothing Then
                If lType.RequireDefendantInfoToPost AndAlso DefendantPartyID <= 0 Then lReasons.AppendLine("The bond's defendant is required.")
                If (lType.RequireDepositorParty OrElse lType.RequireDepositorInfoToPost) AndAlso DepositorPartyID <= 0 Then lReasons.AppendLine("The bond's depositor is required.")
                If lType.RequireIssuedDate AndAlso String.IsNullOrWhiteSpace(DateIssued) Then lReasons.AppendLine("The bond's issued date is required.")
                If lType.RequireCourtEvent AndAlso CaseEventID <= 0 AndAlso EventID <= 0 Then lReasons.AppendLine("The bond's court event is required.")
                If lType.RequireChargeLink AndAlso CaseChargeID <= 0 Then lReasons.AppendLine("The bond's charge is required.")
            End If
            Return lReasons
        End Function

        ''' <summary>A bond not posted yet is ready or not ready to post, by what its type requires.</summary>
        Public Sub CheckForUnpostedStatus()
            If PostDate <> Date.MinValue Then Exit Sub
            Dim lStatus As cBondStatus = StatusOf(If(CanPost.Length = 0, "READYTOPOST", "NOTREADYTOPOST"))
            If lStatus IsNot Nothing Then CurrentBondStatus = lStatus
        End Sub

        Private _PostTransaction As cTransaction

        ''' <summary>The receipt that posted the bond; Nothing when it is not posted.</summary>
        Public ReadOnly Property PostTransaction As cTransaction
            Get
                If _PostTransaction Is Nothing OrElse _PostTransaction.TransactionID <> PostTransactionID Then
                    _PostTransaction = New cTransaction(_DB, TryCast(GlobalClass, cGlobal))
                    If PostTransactionID <= 0 OrElse _PostTransaction.Load(PostTransactionID) = 0 Then _PostTransaction = Nothing
                End If
                Return _PostTransaction
            End Get
        End Property

        ''' <summary>
        ''' Takes the bond's money in on pPostDate: a completed receipt with a payment of the type
        ''' (the bond's own when Nothing) and an entry naming the bond; the bond is posted and
        ''' stored.
        ''' </summary>
        Public Sub Post(ByVal pPaymentType As cPaymentType, ByVal pPostDate As Date)
            Dim lType As cPaymentType = If(pPaymentType, If(BondType Is Nothing, Nothing, BondType.PaymentType(Me)))
            ' A bond started on the screen is stored first, so the receipt's payment names it.
            If IsNew Then Save()
            Dim lTrans As New cTransaction(_DB, TryCast(GlobalClass, cGlobal))
            lTrans.TransactionName = DepositorName
            Dim lPayment As cTransactionPayment = lTrans.AddPayment(lType, BondAmount, BondNumber)
            lPayment.CaseBondID = CaseBondID
            Dim lDetail As cTransactionDetail = lTrans.AddFeeDetail(Nothing, 1, BondAmount, eEntryType.Normal, Me)
            lDetail.CaseID = CaseID
            lTrans.SaveTransaction(False, eTransactionStatus.Completed, If(pPostDate = Date.MinValue, _DB.GetCurrentDateTime, pPostDate))
            PostDate = lTrans.CashierDate
            PostTransactionID = lTrans.TransactionID
            BondAmountPaid = BondAmount
            BondAmountAvailable = BondAmount
            SetStatus("POSTED")
            Save()
            RecordAction("Post")
        End Sub

        ''' <summary>Posts the bond when nothing keeps it from it; the reasons come back otherwise ("" when posted).</summary>
        Public Function PostBond(ByVal pPostDate As Date, ByVal pSave As Boolean, ByVal pPrintReceipt As Boolean, ByVal pPayment As cTransactionPayment) As String
            Dim lReasons As Text.StringBuilder = CanPost()
            If lReasons.Length > 0 Then Return lReasons.ToString
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Post(If(pPayment Is Nothing OrElse lGlobals Is Nothing, Nothing, lGlobals.PaymentTypes.GetByID(pPayment.PaymentTypeID)), pPostDate)
            Return ""
        End Function

        ''' <summary>Reverses the receipt that posted the bond and makes it unposted again (stored).</summary>
        Public Sub UndoPost(ByVal pResolution As Boolean)
            Dim lTrans As cTransaction = PostTransaction
            If lTrans IsNot Nothing Then
                Dim lUserID As Integer = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
                Dim lReasons As Text.StringBuilder = lTrans.ReverseTransaction(_DB.GetCurrentDateTime, lUserID, True)
                If lReasons.Length > 0 Then Throw New InvalidOperationException(lReasons.ToString)
                lTrans.eStatus = eTransactionStatus.Modified
                lTrans.Save()
            End If
            PostDate = Date.MinValue
            PostTransactionID = 0
            BondAmountPaid = 0D
            BondAmountAvailable = 0D
            CheckForUnpostedStatus()
            Save()
            RecordAction("Post", True)
        End Sub

    End Class

End Namespace
