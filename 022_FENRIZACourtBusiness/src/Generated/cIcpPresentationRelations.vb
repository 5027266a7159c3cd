' Generated: the child collections (loaded by IcpPresentationID) and the referenced objects of cIcpPresentation.
Namespace FENRIZA.Court.Business

    Partial Public Class cIcpPresentation
        ''' <summary>The cIcpPresentations that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentIcpPresentations As cIcpPresentations
            Get
                Return TryCast(ParentCollection, cIcpPresentations)
            End Get
        End Property

    End Class

End Namespace
