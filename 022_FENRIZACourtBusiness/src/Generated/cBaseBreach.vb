' Generated layer of the court's business objects: the columns of tblBreach as properties.
' The business rules of cBreach, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds this class to tblBreach. BreachText and BreachCode are nvarchar columns, and Active is
    ''' a bit column, each mapped by name.
    ''' </summary>
    <FENRIZATableInfo("tblBreach")>
    Public Class cBaseBreach
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' A non-Nothing pGlobals sets the Shared GlobalClass for every item.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' BreachID reads and writes the inherited ID.
        ''' </summary>
        Public Property BreachID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BreachText As String
            Get
                Return CStrFromObj(GetValue("BreachText"))
            End Get
            Set(ByVal value As String)
                SetValue("BreachText", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BreachCode As String
            Get
                Return CStrFromObj(GetValue("BreachCode"))
            End Get
            Set(ByVal value As String)
                SetValue("BreachCode", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                ' Active is stored as a plain Boolean. This class does not filter inactive
                ' breaches.
                SetValue("Active", value)
            End Set
        End Property

    End Class

    Partial Public Class cBreach
        Inherits cBaseBreach

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards both arguments to cBaseBreach.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBreaches
        Inherits FENRIZABaseClassCollection(Of cBreach)

        ''' <summary>
        ''' cBreaches derives from FENRIZABaseClassCollection, not cGlobalList as the bond lists do.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is set directly, after the implicit base constructor.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' The parent item goes to the base collection, and no database or globals are set
            ' here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
