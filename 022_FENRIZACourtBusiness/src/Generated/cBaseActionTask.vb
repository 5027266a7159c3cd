' Generated layer of the court's business objects: the columns of tblActionTask as properties.
' The business rules of cActionTask, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Ties the class to tblActionTask, the table named by the ForeignKeyTable attribute on
    ''' cAction.ActionTasks.
    ''' </summary>
    <FENRIZATableInfo("tblActionTask")>
    Public Class cBaseActionTask
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias of the base ID. It is not the same value as the ActionID column further down.
        ''' </summary>
        Public Property ActionTaskID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Holds only the integer key. Nothing in this file resolves it to an object, unlike
        ''' PartyID, which cAppealParty.Party loads.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property RunQueryID As Integer
            Get
                Return CIntFromObj(GetValue("RunQueryID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RunQueryID", value)
            End Set
        End Property

        ''' <summary>
        ''' Links the task to its cAction. ParentActionTasks gives the cActionTasks collection that
        ''' holds the task, not the action itself.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ActionID As Integer
            Get
                Return CIntFromObj(GetValue("ActionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ActionID", value)
            End Set
        End Property

    End Class

    Partial Public Class cActionTask
        Inherits cBaseActionTask

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cActionTasks
        Inherits FENRIZABaseClassCollection(Of cActionTask)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets _DB directly. pGlobals replaces the shared GlobalClass only when it is supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Hands the owning item to the base collection. The other two constructors pass no parent
        ''' item.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
