' Small money types the screens name: the card or bank details a payment is taken with, the
' NSF charge a returned check brings on, a bond's payment error, and the kinds of checks and of
' check search criteria.
Namespace FENRIZA.Court.Business

    ''' <summary>How a check search criterion compares its field (its number travels in the criteria text).</summary>
    Public Enum SearchType
        none
        contains
        starts_with
        ends_with
        equal
        numeric_equal
        range
        between_dates
        exists
        ' The names the check, bond and evidence searches use; each search keeps its own values distinct.
        EqualString
        StartsWith = starts_with
        EndsWith = ends_with
        GreaterThanEqual = numeric_equal
        BetweenValues = range
        Between = between_dates
        ExactMatch = EqualString
        EqualTo = equal
        BetweenInclusive = range
        BetweenDates = between_dates
        IsEqualTo = EqualString
        IsNumericEqualTo = numeric_equal
        BetweenDateOnly = range
        NotUsed = none
    End Enum

    Partial Public Class cCheck

        ''' <summary>What a check pays out.</summary>
        Public Enum CheckType
            [Case]
            Bond
            Restitution
            Refund
        End Enum

    End Class

    Partial Public Class cCaseBond

        ''' <summary>Raised when a payment made with the bond (its release) fails; e is the message.</summary>
        Public Event PaymentError(ByVal sender As Object, ByVal e As String)

        Protected Sub OnPaymentError(ByVal pMessage As String)
            RaiseEvent PaymentError(Me, pMessage)
        End Sub

    End Class

    ''' <summary>The details a payment is taken with: the card, or the bank account of an e-check.</summary>
    Public Class cPaymentInfo

        Public Sub New(ByVal pPaymentType As String, ByVal pCardNumber As String, ByVal pCardType As String, ByVal pExpirationMonth As Integer, ByVal pExpirationYear As Integer, ByVal pAmount As Decimal,
                       ByVal pLastName As String, ByVal pFirstName As String, ByVal pReferenceNumber As String, ByVal pZipCode As String, ByVal pCVV As String,
                       ByVal pRoutingNumber As String, ByVal pAccountNumber As String, ByVal pCheckNumber As String, ByVal pECheckName As String)
            PaymentType = pPaymentType
            CardNumber = pCardNumber
            CardType = pCardType
            ExpirationMonth = pExpirationMonth
            ExpirationYear = pExpirationYear
            Amount = pAmount
            LastName = pLastName
            FirstName = pFirstName
            ReferenceNumber = pReferenceNumber
            ZipCode = pZipCode
            CVV = pCVV
            RoutingNumber = pRoutingNumber
            AccountNumber = pAccountNumber
            CheckNumber = pCheckNumber
            ECheckName = pECheckName
        End Sub

        Public ReadOnly Property PaymentType As String
        Public ReadOnly Property CardNumber As String
        Public ReadOnly Property CardType As String
        Public ReadOnly Property ExpirationMonth As Integer
        Public ReadOnly Property ExpirationYear As Integer
        Public ReadOnly Property Amount As Decimal
        Public ReadOnly Property LastName As String
        Public ReadOnly Property FirstName As String
        Public ReadOnly Property ReferenceNumber As String
        Public ReadOnly Property ZipCode As String
        Public ReadOnly Property CVV As String
        Public ReadOnly Property RoutingNumber As String
        Public ReadOnly Property AccountNumber As String
        Public ReadOnly Property CheckNumber As String
        Public ReadOnly Property ECheckName As String

    End Class

    ''' <summary>The NSF charge to add to the receipt of the cashier who voided a returned check.</summary>
    Public Class AddedNSFChargeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal pFeeThumb As cFeeThumbnail)
            FeeThumb = pFeeThumb
        End Sub

        Public ReadOnly Property FeeThumb As cFeeThumbnail
    End Class

    Partial Public Class cTransactionPayment

        ''' <summary>Raised when a payment is voided as NSF and the court has an NSF fee, for the cashier to charge it.</summary>
        Public Shared Event AddNSFCharge(ByVal sender As Object, ByVal e As AddedNSFChargeEventArgs)

        ''' <summary>The card or bank details the payment was taken with (not stored).</summary>
        Public Property PaymentInfo As cPaymentInfo

        Public ReadOnly Property CardType As String
            Get
                Return If(PaymentInfo Is Nothing, "", PaymentInfo.CardType)
            End Get
        End Property

        Public ReadOnly Property CardNumberLast4 As String
            Get
                Dim lNumber As String = If(PaymentInfo Is Nothing, "", PaymentInfo.CardNumber.Trim)
                Return If(lNumber.Length > 4, lNumber.Substring(lNumber.Length - 4), lNumber)
            End Get
        End Property

        ''' <summary>The court's NSF fee: the fee of the court type fee with the NSF special use code.</summary>
        Private Function NSFFee() As cFee
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals Is Nothing Then Return Nothing
            Dim lCTFee As cCourtTypeFee = lGlobals.CourtTypeFees.FirstOrDefault(Function(f) String.Equals(f.SpecialUseCode, SpecialUseCodes.NSFFee, StringComparison.OrdinalIgnoreCase))
            Return If(lCTFee Is Nothing, Nothing, lGlobals.Fees.GetByID(lCTFee.FeeID))
        End Function

        Private Sub RaiseNSFCharge()
            Dim lFee As cFee = NSFFee()
            If lFee IsNot Nothing Then RaiseEvent AddNSFCharge(Me, New AddedNSFChargeEventArgs(New cFeeThumbnail(lFee, -1D, False) With {.RelatedParentObjectID = TransactionPaymentID}))
        End Sub

    End Class

    ''' <summary>The cashier's edit of a stored transaction (its receipt reopened).</summary>
    Public Class cEdittoTransaction
        Public Property TransactionID As Integer
    End Class

    ''' <summary>The file of partial payments the cashier imports, open while it is read.</summary>
    Public Class cPartialPaymentStream
        Implements IDisposable

        Public Property Stream As IO.Stream

        Public Sub Dispose() Implements IDisposable.Dispose
            If Stream IsNot Nothing Then Stream.Dispose()
            Stream = Nothing
        End Sub
    End Class

End Namespace
