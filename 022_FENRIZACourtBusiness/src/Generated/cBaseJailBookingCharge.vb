' Generated layer of the court's business objects: the columns of tblJailBookingCharge as properties.
' The business rules of cJailBookingCharge, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblJailBookingCharge. Its properties mix string, decimal and int columns, and each one
    ''' is read through the matching converter.
    ''' </summary>
    <FENRIZATableInfo("tblJailBookingCharge")>
    Public Class cBaseJailBookingCharge
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base constructor gets the database first; GlobalClass is then replaced only when
        ''' pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' JailBookingChargeID is the inherited ID; it is not the JailBookingID column further
        ''' down.
        ''' </summary>
        Public Property JailBookingChargeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OffenseDescription As String
            Get
                Return CStrFromObj(GetValue("OffenseDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("OffenseDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RefNumber As String
            Get
                Return CStrFromObj(GetValue("RefNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("RefNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property WarrantNumber As String
            Get
                Return CStrFromObj(GetValue("WarrantNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("WarrantNumber", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property BondAmount As Decimal
            Get
                ' CDecFromObj returns a Decimal, which keeps amounts exact: 150.10 stays 150.10
                ' instead of being approximated the way a Double would be.
                Return CDecFromObj(GetValue("BondAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' Zero is stored as 0, not as Nothing; among the setters shown, only the date
                ' setters map a default value to Nothing.
                SetValue("BondAmount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property JailBookingID As Integer
            Get
                ' Stored as a plain int; nothing here checks that a cJailBooking with this ID
                ' exists.
                Return CIntFromObj(GetValue("JailBookingID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JailBookingID", value)
            End Set
        End Property

    End Class

    Partial Public Class cJailBookingCharge
        Inherits cBaseJailBookingCharge

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments, so the base constructor's rule for the shared GlobalClass
            ' applies.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
