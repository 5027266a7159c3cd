' Generated: the child collections (loaded by EventID) and the referenced objects of cEvent.
Namespace FENRIZA.Court.Business

    Partial Public Class cEvent
        Private _CaseEvents As cCaseEvents

        <ForeignKeyTable("tblCaseEvent")>
        Public ReadOnly Property CaseEvents As cCaseEvents
            Get
                Return ChildList(_CaseEvents, Me)
            End Get
        End Property

        ''' <summary>The cEventType of EventTypeID, from the global list.</summary>
        Public ReadOnly Property EventType As cEventType
            Get
                Return CType(GlobalClass, cGlobal).EventTypes.GetByID(EventTypeID)
            End Get
        End Property

        ''' <summary>The cEvents that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentEvents As cEvents
            Get
                Return TryCast(ParentCollection, cEvents)
            End Get
        End Property

    End Class

End Namespace
