' The names that an event carries beside its IDs: the calendar's lists, the court docket and the
' reports read the event type's code and description and the judge's name from the event row.
Namespace FENRIZA.Court.Business

    Partial Public Class cEvent

        ''' <summary>Setting the type also sets the event's EventTypeCode and EventTypeDescription.</summary>
        Public Overrides Property EventTypeID As Integer
            Get
                Return MyBase.EventTypeID
            End Get
            Set(ByVal value As Integer)
                MyBase.EventTypeID = value
                Dim lType As cEventType = TryCast(GlobalClass, cGlobal)?.EventTypes.GetByID(value)
                If lType Is Nothing Then Exit Property
                EventTypeCode = lType.EventTypeCode
                EventTypeDescription = lType.EventTypeDescription
            End Set
        End Property

        ''' <summary>Setting the judge also sets the event's JudgeName.</summary>
        Public Overrides Property JudgeID As Integer
            Get
                Return MyBase.JudgeID
            End Get
            Set(ByVal value As Integer)
                MyBase.JudgeID = value
                Dim lJudge As cPartyJudge = If(value > 0, TryCast(GlobalClass, cGlobal)?.PartyJudges.GetByID(value), Nothing)
                If lJudge IsNot Nothing Then JudgeName = lJudge.DisplayName
            End Set
        End Property

    End Class

    Partial Public Class cCaseEvent

        ''' <summary>A case event put on an event with no start of its own takes the event's start and type, as ScheduleCaseEvent gives them.</summary>
        Public Overrides Property EventID As Integer
            Get
                Return MyBase.EventID
            End Get
            Set(ByVal value As Integer)
                MyBase.EventID = value
                If CaseStartDateTime <> Date.MinValue OrElse value <= 0 OrElse _DB Is Nothing OrElse ParentEvent Is Nothing Then Exit Property
                CaseStartDateTime = ParentEvent.StartDateTime
                CaseEventTypeCode = ParentEvent.EventTypeCode
                CaseEventTypeDescription = ParentEvent.EventTypeDescription
                EventTypeCode = CaseEventTypeCode
                EventTypeDescription = CaseEventTypeDescription
            End Set
        End Property

    End Class

End Namespace
