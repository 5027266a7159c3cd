' Generated: the child collections (loaded by EventTypeID) and the referenced objects of cEventType.
Namespace FENRIZA.Court.Business

    Partial Public Class cEventType
        ''' <summary>The cEventTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentEventTypes As cEventTypes
            Get
                Return TryCast(ParentCollection, cEventTypes)
            End Get
        End Property

    End Class

End Namespace
