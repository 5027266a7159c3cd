' Generated: the child collections (loaded by DivisionID) and the referenced objects of cDivision.
Namespace FENRIZA.Court.Business

    Partial Public Class cDivision
        ''' <summary>The cDivisions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentDivisions As cDivisions
            Get
                Return TryCast(ParentCollection, cDivisions)
            End Get
        End Property

    End Class

End Namespace
