' Generated layer of the court's business objects: the columns of tblTaskType as properties.
' The business rules of cTaskType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' TaskTypeCode is the only data column, reached in tblTaskType by its name string.
    ''' </summary>
    <FENRIZATableInfo("tblTaskType")>
    Public Class cBaseTaskType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Replaces the shared GlobalClass only when pGlobals is supplied, so items built without
        ''' it use the earlier value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Aliases the inherited ID, so TaskTypeID and ID always agree.
        ''' </summary>
        Public Property TaskTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Free text in an nvarchar column, and nothing here enforces unique codes.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property TaskTypeCode As String
            Get
                Return CStrFromObj(GetValue("TaskTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("TaskTypeCode", value)
            End Set
        End Property

    End Class

    Partial Public Class cTaskType
        Inherits cBaseTaskType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cTaskTypes
        Inherits cGlobalList(Of cTaskType)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the database in _DB directly and updates the shared GlobalClass only for a
        ''' non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
