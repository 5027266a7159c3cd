' Generated layer of the court's business objects: the columns of tblCommandMap as properties.
' The business rules of cCommandMap, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Five nvarchar columns, each kept as a String property whose key string in GetValue and
    ''' SetValue equals its name.
    ''' </summary>
    <FENRIZATableInfo("tblCommandMap")>
    Public Class cBaseCommandMap
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' The shared GlobalClass is replaced only when pGlobals is not Nothing.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property CommandMapID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' ShortCut and DefaultShortCut are stored separately; nothing here copies the default into
        ''' ShortCut or resets it, so restoring a default is the caller's job.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ShortCut As String
            Get
                Return CStrFromObj(GetValue("ShortCut"))
            End Get
            Set(ByVal value As String)
                SetValue("ShortCut", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultShortCut As String
            Get
                Return CStrFromObj(GetValue("DefaultShortCut"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultShortCut", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CommandDescription As String
            Get
                Return CStrFromObj(GetValue("CommandDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CommandDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' Nothing here enforces unique command names or shortcuts, so duplicates are stored as
        ''' given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CommandName As String
            Get
                Return CStrFromObj(GetValue("CommandName"))
            End Get
            Set(ByVal value As String)
                SetValue("CommandName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CommandCategory As String
            Get
                Return CStrFromObj(GetValue("CommandCategory"))
            End Get
            Set(ByVal value As String)
                SetValue("CommandCategory", value)
            End Set
        End Property

    End Class

    Partial Public Class cCommandMap
        Inherits cBaseCommandMap

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBaseCommandMaps
        Inherits cGlobalList(Of cCommandMap)

        ''' <summary>
        ''' Unlike the other collections, this one derives from cGlobalList(Of cCommandMap) and has
        ''' no database constructor; cCommandMaps adds that.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cCommandMaps
        Inherits cBaseCommandMaps

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is reached through the cGlobalList chain and is set directly once the
            ' parameterless base constructor has run.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item passes through cBaseCommandMaps down to cGlobalList.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
