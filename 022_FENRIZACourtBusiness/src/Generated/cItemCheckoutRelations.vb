' Generated: the child collections (loaded by ItemCheckoutID) and the referenced objects of cItemCheckout.
Namespace FENRIZA.Court.Business

    Partial Public Class cItemCheckout
        ''' <summary>The cItemCheckouts that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentItemCheckouts As cItemCheckouts
            Get
                Return TryCast(ParentCollection, cItemCheckouts)
            End Get
        End Property

    End Class

End Namespace
