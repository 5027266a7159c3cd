' Generated layer of the court's business objects: the columns of tblCourtTypeProcessActionTypeStatus as properties.
' The business rules of cCourtTypeProcessActionTypeStatus, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCourtTypeProcessActionTypeStatus")>
    Partial Public Class cBaseCourtTypeProcessActionTypeStatus
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property CourtTypeProcessActionTypeStatusID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypeProcessActionTypeStatus
        Inherits cBaseCourtTypeProcessActionTypeStatus

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
