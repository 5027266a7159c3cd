' Generated: the child collections (loaded by DocumentEndorsementID) and the referenced objects of cEndorsement.
Namespace FENRIZA.Court.Business

    Partial Public Class cEndorsement
        ''' <summary>The cEndorsements that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentEndorsements As cEndorsements
            Get
                Return TryCast(ParentCollection, cEndorsements)
            End Get
        End Property

    End Class

End Namespace
