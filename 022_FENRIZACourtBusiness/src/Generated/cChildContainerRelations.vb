' Generated: the child collections (loaded by ChildContainerID) and the referenced objects of cChildContainer.
Namespace FENRIZA.Court.Business

    Partial Public Class cChildContainer
        ''' <summary>The cChildContainers that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentChildContainers As cChildContainers
            Get
                Return TryCast(ParentCollection, cChildContainers)
            End Get
        End Property

    End Class

End Namespace
