' Generated layer of the court's business objects: the columns of tblItemCheckout as properties.
' The business rules of cItemCheckout, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' FENRIZATableInfo binds the class to tblItemCheckout. Each Overridable property below reads
    ''' and writes one value through GetValue and SetValue under a string key, and the getter and
    ''' setter must spell that key the same way.
    ''' </summary>
    <FENRIZATableInfo("tblItemCheckout")>
    Public Class cBaseItemCheckout
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Passing pGlobals replaces GlobalClass. The collection constructors reach it as
        ''' FENRIZABaseClassItem.GlobalClass, so it is shared. Leaving the argument out keeps
        ''' whatever value an earlier constructor set, for this item and for every other item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias of the inherited ID, not a stored column: setting ItemCheckoutID to 5 makes ID
        ''' 5, and setting ID changes ItemCheckoutID the same way.
        ''' </summary>
        Public Property ItemCheckoutID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property StorageItemID As Integer
            Get
                ' CIntFromObj turns whatever object GetValue holds into an Integer, so callers get
                ' an Integer instead of the raw stored value.
                Return CIntFromObj(GetValue("StorageItemID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StorageItemID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RequestPriority As Integer
            Get
                Return CIntFromObj(GetValue("RequestPriority"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RequestPriority", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                ' The string goes to SetValue unchanged; nothing here tells Nothing and an empty
                ' string apart.
                SetValue("Comment", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CheckOutDate As Date
            Get
                Return CDateFromObj(GetValue("CheckOutDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the default of an unset Date, is stored as Nothing, and any later
                ' date is stored as given. CObj keeps that Nothing intact: without it, If would
                ' type its result as Date and turn Nothing back into Date.MinValue.
                SetValue("CheckOutDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CheckOutBy_UserLogin As String
            Get
                Return CStrFromObj(GetValue("CheckOutBy_UserLogin"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckOutBy_UserLogin", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CheckOutTo_UserLogin As String
            Get
                Return CStrFromObj(GetValue("CheckOutTo_UserLogin"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckOutTo_UserLogin", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RequestTo_UserLogin As String
            Get
                Return CStrFromObj(GetValue("RequestTo_UserLogin"))
            End Get
            Set(ByVal value As String)
                SetValue("RequestTo_UserLogin", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CheckInDate As Date
            Get
                Return CDateFromObj(GetValue("CheckInDate"))
            End Get
            Set(ByVal value As Date)
                ' Same mapping as CheckOutDate: assigning Date.MinValue clears CheckInDate to
                ' Nothing.
                SetValue("CheckInDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CheckInBy_UserLogin As String
            Get
                Return CStrFromObj(GetValue("CheckInBy_UserLogin"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckInBy_UserLogin", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ToLocation As String
            Get
                Return CStrFromObj(GetValue("ToLocation"))
            End Get
            Set(ByVal value As String)
                SetValue("ToLocation", value)
            End Set
        End Property

    End Class

    Partial Public Class cItemCheckout
        Inherits cBaseItemCheckout

        ''' <summary>
        ''' cItemCheckout adds no members here; both of its constructors pass straight through to
        ''' cBaseItemCheckout.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cItemCheckouts
        Inherits FENRIZABaseClassCollection(Of cItemCheckout)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database goes into _DB directly while the base's parameterless constructor runs
            ' implicitly. The item classes do it differently and hand the database to their base
            ' constructor.
            _DB = pDataBase
            ' GlobalClass is shared, so supplying pGlobals here changes it for every item, not
            ' only for the items in this collection.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection from a parent item instead of a database; the base constructor
        ''' receives the item unchanged.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
