' Generated: the child collections (loaded by StatuteFeeID) and the referenced objects of cStatuteFee.
Namespace FENRIZA.Court.Business

    Partial Public Class cStatuteFee
        ''' <summary>The cStatuteFees that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentStatuteFees As cStatuteFees
            Get
                Return TryCast(ParentCollection, cStatuteFees)
            End Get
        End Property

    End Class

End Namespace
