' Generated layer of the court's business objects: the columns of tblJailBooking as properties.
' The business rules of cJailBooking, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblJailBooking with the same GetValue/SetValue pattern as the other generated classes.
    ''' Every column here is nvarchar and is read back through CStrFromObj.
    ''' </summary>
    <FENRIZATableInfo("tblJailBooking")>
    Public Class cBaseJailBooking
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' pGlobals is optional; only a non-Nothing value overwrites the shared GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Wraps the inherited ID, so JailBookingID and ID always hold the same value.
        ''' </summary>
        Public Property JailBookingID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BookingNumber As String
            Get
                Return CStrFromObj(GetValue("BookingNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("BookingNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LastName As String
            Get
                Return CStrFromObj(GetValue("LastName"))
            End Get
            Set(ByVal value As String)
                SetValue("LastName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FirstName As String
            Get
                Return CStrFromObj(GetValue("FirstName"))
            End Get
            Set(ByVal value As String)
                SetValue("FirstName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property UpdateType As String
            Get
                ' UpdateType is a free string; nothing here checks or restricts its value.
                Return CStrFromObj(GetValue("UpdateType"))
            End Get
            Set(ByVal value As String)
                SetValue("UpdateType", value)
            End Set
        End Property

    End Class

    Partial Public Class cJailBooking
        Inherits cBaseJailBooking

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments to cBaseJailBooking unchanged.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cJailBookings
        Inherits FENRIZABaseClassCollection(Of cJailBooking)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stores the database in _DB itself instead of passing it to a base constructor.
            _DB = pDataBase
            ' Reached through the type name because GlobalClass is shared; a Nothing argument
            ' keeps the previous setting.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alternative to the database constructor that ties the collection to a parent item,
        ''' which the base constructor takes as it is.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
