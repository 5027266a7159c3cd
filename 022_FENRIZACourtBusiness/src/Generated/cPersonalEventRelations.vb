' Generated: the child collections (loaded by PersonalEventID) and the referenced objects of cPersonalEvent.
Namespace FENRIZA.Court.Business

    Partial Public Class cPersonalEvent
        ''' <summary>The cPersonalEvents that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPersonalEvents As cPersonalEvents
            Get
                Return TryCast(ParentCollection, cPersonalEvents)
            End Get
        End Property

    End Class

End Namespace
