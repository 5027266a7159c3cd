' Generated: the child collections (loaded by PaymentTypeID) and the referenced objects of cPaymentType.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentType
        ''' <summary>The cPaymentTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPaymentTypes As cPaymentTypes
            Get
                Return TryCast(ParentCollection, cPaymentTypes)
            End Get
        End Property

    End Class

End Namespace
