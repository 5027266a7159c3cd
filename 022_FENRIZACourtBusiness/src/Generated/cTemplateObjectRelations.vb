' Generated: the child collections (loaded by TemplateObjectID) and the referenced objects of cTemplateObject.
Namespace FENRIZA.Court.Business

    Partial Public Class cTemplateObject
        ''' <summary>The cTemplateObjects that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentTemplateObjects As cTemplateObjects
            Get
                Return TryCast(ParentCollection, cTemplateObjects)
            End Get
        End Property

    End Class

End Namespace
