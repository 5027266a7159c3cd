' Generated: the child collections (loaded by PaymentPlanCaseFeeID) and the referenced objects of cPaymentPlanCaseFee.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlanCaseFee
        Private _CaseFee As cCaseFee

        ''' <summary>The cCaseFee of CaseFeeID, loaded on first use.</summary>
        Public ReadOnly Property CaseFee As cCaseFee
            Get
                If _CaseFee Is Nothing OrElse _CaseFee.ID <> CaseFeeID Then
                    _CaseFee = New cCaseFee(_DB)
                    If CaseFeeID <= 0 OrElse Not _CaseFee.Load(CaseFeeID) Then _CaseFee = Nothing
                End If
                Return _CaseFee
            End Get
        End Property

    End Class

End Namespace
