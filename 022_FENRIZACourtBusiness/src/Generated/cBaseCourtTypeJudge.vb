' Generated layer of the court's business objects: the columns of tblCourtTypeJudge as properties.
' The business rules of cCourtTypeJudge, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCourtTypeJudge, a row that holds a CourtTypeID and a JudgeID beside its own key; no
    ''' list class is declared for it here.
    ''' </summary>
    <FENRIZATableInfo("tblCourtTypeJudge")>
    Public Class cBaseCourtTypeJudge
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Wraps ID, the row's own key.
        ''' </summary>
        Public Property CourtTypeJudgeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' An ordinary int column, unlike cBaseCourtType.CourtTypeID, which wraps ID; setting it
        ''' here does not re-key the row.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property JudgeID As Integer
            Get
                Return CIntFromObj(GetValue("JudgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JudgeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypeJudge
        Inherits cBaseCourtTypeJudge

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
