' Generated: the child collections (loaded by CaseTypeID) and the referenced objects of cCaseType.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseType
        ''' <summary>The cCaseTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseTypes As cCaseTypes
            Get
                Return TryCast(ParentCollection, cCaseTypes)
            End Get
        End Property

    End Class

End Namespace
