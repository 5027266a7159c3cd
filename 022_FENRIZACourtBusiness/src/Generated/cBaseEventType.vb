' Generated layer of the court's business objects: the columns of tblEventType as properties.
' The business rules of cEventType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' EventTypeID over the inherited ID is the key. The remaining properties read and write named
    ''' columns through GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblEventType")>
    Public Class cBaseEventType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' This is skipped for a Nothing pGlobals, which keeps the shared globals from an
            ' earlier constructor.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property EventTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' These setters write only this type's columns. The same-named columns on cEvent are
        ''' separate and are not updated by them.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property EventTypeDescription As String
            Get
                Return CStrFromObj(GetValue("EventTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("EventTypeDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EventTypeCode As String
            Get
                Return CStrFromObj(GetValue("EventTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("EventTypeCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Active is a bit column read through CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        ''' <summary>
        ''' EventTypeKey and EventTypeCode are two distinct string columns; setting one leaves the
        ''' other unchanged.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property EventTypeKey As String
            Get
                Return CStrFromObj(GetValue("EventTypeKey"))
            End Get
            Set(ByVal value As String)
                SetValue("EventTypeKey", value)
            End Set
        End Property

    End Class

    Partial Public Class cEventType
        Inherits cBaseEventType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cEventTypes
        Inherits cGlobalList(Of cEventType)

        ''' <summary>
        ''' The type list derives from cGlobalList, and its constructors set _DB and the shared
        ''' globals the same way as the other collections.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' This path passes only the parent item on and sets neither _DB nor the globals.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
