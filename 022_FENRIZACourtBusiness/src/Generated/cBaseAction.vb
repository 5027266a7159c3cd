' Generated layer of the court's business objects: the columns of tblAction as properties.
' The business rules of cAction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Ties the class to tblAction. cAction's ActionTasks list, tagged with tblActionTask, belongs
    ''' to the ID exposed here as ActionID.
    ''' </summary>
    <FENRIZATableInfo("tblAction")>
    Public Class cBaseAction
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias of the base ID, so ActionID and ID are one value. cActionTask has its own
        ''' ActionID column that points at it.
        ''' </summary>
        Public Property ActionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        ''' <summary>
        ''' The setter does no checking of its own, so an empty or repeated key reaches SetValue
        ''' just as it was given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ActionKey As String
            Get
                Return CStrFromObj(GetValue("ActionKey"))
            End Get
            Set(ByVal value As String)
                SetValue("ActionKey", value)
            End Set
        End Property

    End Class

    Partial Public Class cAction
        Inherits cBaseAction

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards the database and the optional globals to cBaseAction without change.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
