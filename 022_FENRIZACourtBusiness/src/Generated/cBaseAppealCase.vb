' Generated layer of the court's business objects: the columns of tblAppealCase as properties.
' The business rules of cAppealCase, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Ties the class to tblAppealCase. Each row joins one appeal to one case, and
    ''' cAppeal.AppealCases is the list built from this table.
    ''' </summary>
    <FENRIZATableInfo("tblAppealCase")>
    Public Class cBaseAppealCase
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias of the base ID. It is separate from both link columns below.
        ''' </summary>
        Public Property AppealCaseID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' cAppealCase.ParentCase reads this the same way cAppeal does. A containing cCase comes
        ''' first; otherwise the case of CaseID is loaded and cached until CaseID changes. A CaseID
        ''' of 0 or less gives Nothing without calling Load.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        ''' <summary>
        ''' Points back to the cAppeal whose AppealCases list holds rows of this table.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property AppealID As Integer
            Get
                Return CIntFromObj(GetValue("AppealID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AppealID", value)
            End Set
        End Property

    End Class

    Partial Public Class cAppealCase
        Inherits cBaseAppealCase

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cAppealCases
        Inherits FENRIZABaseClassCollection(Of cAppealCase)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns _DB directly rather than through a base constructor. pGlobals replaces the
        ''' shared GlobalClass only when it is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the owning item to the base collection. This is the only constructor here that
        ''' has one.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
