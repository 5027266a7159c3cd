' Generated: the child collections (loaded by FieldDefaultID) and the referenced objects of cFieldDefault.
Namespace FENRIZA.Court.Business

    Partial Public Class cFieldDefault
        ''' <summary>The cFieldDefaults that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentFieldDefaults As cFieldDefaults
            Get
                Return TryCast(ParentCollection, cFieldDefaults)
            End Get
        End Property

    End Class

End Namespace
