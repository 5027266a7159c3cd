' What the motion lists (005's Motions tab, 010's case motions) show of a case motion: the
' descriptions of its type, mover and result, and its hearing, from the IDs the motion holds.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseMotion

        Public Overrides Property MotionTypeDescription As String
            Get
                Return CStrFromObj(Scalar(_DB, "SELECT Description FROM tblMotionType WHERE MotionTypeID = @ID", "@ID", MotionTypeID))
            End Get
            Set(ByVal value As String)
                MyBase.MotionTypeDescription = value
            End Set
        End Property

        Public Overrides Property MotionByDescription As String
            Get
                Return CStrFromObj(Scalar(_DB, "SELECT Description FROM tblMotionBy WHERE MotionByID = @ID", "@ID", MotionByID))
            End Get
            Set(ByVal value As String)
                MyBase.MotionByDescription = value
            End Set
        End Property

        Public Overrides Property MotionResultDescription As String
            Get
                Return CStrFromObj(Scalar(_DB, "SELECT Description FROM tblMotionResult WHERE MotionResultID = @ID", "@ID", MotionResultID))
            End Get
            Set(ByVal value As String)
                MyBase.MotionResultDescription = value
            End Set
        End Property

        ''' <summary>The hearing as the motion's event list shows it (date, time and event type).</summary>
        Public Overrides Property CaseEventICPDescription As String
            Get
                If ParentCase Is Nothing Then Return MyBase.CaseEventICPDescription
                Return If(ParentCase.CaseEventComboItems.FirstOrDefault(Function(i) CInt(i.Value) = CaseEventID)?.Display, "")
            End Get
            Set(ByVal value As String)
                MyBase.CaseEventICPDescription = value
            End Set
        End Property

    End Class

End Namespace
