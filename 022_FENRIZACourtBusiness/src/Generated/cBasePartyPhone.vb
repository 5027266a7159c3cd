' Generated layer of the court's business objects: the columns of tblPartyPhone as properties.
' The business rules of cPartyPhone, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each property below reads and writes the tblPartyPhone column whose name is the literal
    ''' passed to GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblPartyPhone")>
    Public Class cBasePartyPhone
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' As in the other generated items, a Nothing pGlobals leaves the shared GlobalClass as
            ' it was.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is the inherited ID, not a DBColumn property, so both names hold one value.
        ''' </summary>
        Public Property PartyPhoneID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PhoneNumber As String
            Get
                Return CStrFromObj(GetValue("PhoneNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("PhoneNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PhoneType As String
            Get
                Return CStrFromObj(GetValue("PhoneType"))
            End Get
            Set(ByVal value As String)
                SetValue("PhoneType", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' An unset ModifyDate (Date.MinValue) is stored as Nothing. The CObj keeps the If
                ' typed Object so that Nothing is not turned back into Date.MinValue.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ModifiedByDisplayName As String
            Get
                Return CStrFromObj(GetValue("ModifiedByDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("ModifiedByDisplayName", value)
            End Set
        End Property

        ''' <summary>
        ''' OptIn is held as text, not Boolean, so callers compare strings. Nothing here checks its
        ''' value or ties it to OptOutDate.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property OptIn As String
            Get
                Return CStrFromObj(GetValue("OptIn"))
            End Get
            Set(ByVal value As String)
                SetValue("OptIn", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property OptOutDate As Date
            Get
                Return CDateFromObj(GetValue("OptOutDate"))
            End Get
            Set(ByVal value As Date)
                ' The same MinValue rule applies: setting OptOutDate to Date.MinValue, for example
                ' from a Date variable never assigned, writes no value rather than the year-one
                ' date.
                SetValue("OptOutDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

    End Class

    Partial Public Class cPartyPhone
        Inherits cBasePartyPhone

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyPhones
        Inherits FENRIZABaseClassCollection(Of cPartyPhone)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database goes straight into _DB, while the base collection is built with its
            ' parameterless constructor.
            _DB = pDataBase
            ' This sets the Shared GlobalClass for all items, not only for this collection's
            ' items.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Only the parent item goes to the base. _DB and GlobalClass are left untouched here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
