' Who a check the court writes is made out to (a party, or a name) and for how much; and the
' payment type and case fee a receipt's payment names.
Namespace FENRIZA.Court.Business

    Partial Public Class cCheckRecipient

        Public Sub New(ByVal pParty As cParty, ByVal pAmount As Decimal)
            Party = pParty
            Amount = pAmount
        End Sub

        Public Sub New(ByVal pName As String, ByVal pAmount As Decimal)
            Name = If(pName, "")
            Amount = pAmount
        End Sub

        ''' <summary>The party the check is made out to; Nothing when only a name is known.</summary>
        Public Property Party As cParty
        Public Property Name As String = ""
        Public Property Amount As Decimal

        Public ReadOnly Property DisplayName As String
            Get
                Return If(Party Is Nothing, Name, cParty.GetPartyDisplayName(Party.PartyID, Party._DB))
            End Get
        End Property

    End Class

    Partial Public Class cPaymentType

        ''' <summary>A payment type reads as its code where the screens compare it with text.</summary>
        Public Shared Widening Operator CType(ByVal pType As cPaymentType) As String
            Return If(pType Is Nothing, "", pType.PaymentType)
        End Operator

    End Class

    Partial Public Class cPayment

        ''' <summary>The case fee the payment is for (a registry or garnishment payment); Nothing otherwise.</summary>
        Public Property CaseFee As cCaseFee

    End Class

End Namespace
