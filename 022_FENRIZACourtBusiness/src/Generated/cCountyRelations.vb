' Generated: the child collections (loaded by CountyID) and the referenced objects of cCounty.
Namespace FENRIZA.Court.Business

    Partial Public Class cCounty
        ''' <summary>The cCounties that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCounties As cCounties
            Get
                Return TryCast(ParentCollection, cCounties)
            End Get
        End Property

    End Class

End Namespace
