' Generated: the child collections (loaded by SequenceNumberID) and the referenced objects of cSequenceNumber.
Namespace FENRIZA.Court.Business

    Partial Public Class cSequenceNumber
        ''' <summary>The cSequenceNumbers that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentSequenceNumbers As cSequenceNumbers
            Get
                Return TryCast(ParentCollection, cSequenceNumbers)
            End Get
        End Property

    End Class

End Namespace
