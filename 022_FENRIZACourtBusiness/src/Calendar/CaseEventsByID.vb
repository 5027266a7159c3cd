' What the case screen's events (ucCaseEventsGrid) and the court docket ask of a case's events.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseEvents

        ''' <summary>The case event of that ID (CaseEventID), as the screens read it; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pCaseEventID As Integer) As cCaseEvent
            Get
                Return GetByCaseEventID(pCaseEventID)
            End Get
        End Property

    End Class

End Namespace
