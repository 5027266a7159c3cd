' A new case fee given its fee on a case's fee list is figured at once, as the fee screens and the
' admin screen's fee validation read it: the fine typed for the calculation, else the fee's base
' amount, all outstanding, with its disbursements.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFee
        Public Overrides Property FeeID As Integer
            Get
                Return MyBase.FeeID
            End Get
            Set(ByVal value As Integer)
                MyBase.FeeID = value
                If ParentCaseFees Is Nothing OrElse Not IsNew OrElse TotalFee <> 0D Then Exit Property
                TotalFee = UseThisFineAmountForCalculatingFeeInstead
                Recalculate(Nothing, "")
                CreateDisbursements(Nothing)
            End Set
        End Property
    End Class

End Namespace
