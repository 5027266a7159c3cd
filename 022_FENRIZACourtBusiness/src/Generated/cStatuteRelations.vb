' Generated: the child collections (loaded by StatuteID) and the referenced objects of cStatute.
Namespace FENRIZA.Court.Business

    Partial Public Class cStatute
        ''' <summary>The cStatutes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentStatutes As cStatutes
            Get
                Return TryCast(ParentCollection, cStatutes)
            End Get
        End Property

    End Class

End Namespace
