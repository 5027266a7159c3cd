' Generated: the child collections (loaded by PaymentPlanCaseFeeID) and the referenced objects of cPaymentPlanCaseFee.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlanCaseFee
        Private _CaseFee As cCaseFee

        ''' <summary>The cCaseFee of CaseFeeID, loaded on first use.</summary>
        Public ReadOnly Property CaseFee As cCaseFee
            Get
                If _CaseFee Is Nothing OrElse _CaseFee.ID <> CaseFeeID Then
                    _CaseFee = New cCaseFee(_DB)
                    If CaseFeeID <= 0 OrElse _CaseFee.Load(CaseFeeID) = 0 Then _CaseFee = Nothing
                End If
                Return _CaseFee
            End Get
        End Property

        ''' <summary>The cPaymentPlanCaseFees that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPaymentPlanCaseFees As cPaymentPlanCaseFees
            Get
                Return TryCast(ParentCollection, cPaymentPlanCaseFees)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
