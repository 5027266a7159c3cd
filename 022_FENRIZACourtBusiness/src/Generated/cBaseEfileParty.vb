' Generated layer of the court's business objects: the columns of tblEfileParty as properties.
' The business rules of cEfileParty, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Every column property below goes through GetValue and SetValue keyed by a string literal, so
    ''' that literal, not the property name, has to match the column; renaming a property leaves its
    ''' storage key unchanged.
    ''' </summary>
    <FENRIZATableInfo("tblEfileParty")>
    Public Class cBaseEfileParty
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database handle goes to the base item. pGlobals is optional, and when it is Nothing
        ''' the globals stored by an earlier constructor stay in place.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' The collection classes assign this same member through the type name
            ' FENRIZABaseClassItem, so it is shared: one assignment replaces the globals seen by
            ' every item, not only this one.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key reads and writes the inherited ID rather than a named column. Unlike the column
        ''' properties, it carries no DBColumn attribute and is not Overridable.
        ''' </summary>
        Public Property EfilePartyID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute's argument is the column's SQL type. The getter passes whatever object
        ''' GetValue returns through CIntFromObj to give this Integer-typed property its value.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LastOrBusinessName As String
            Get
                Return CStrFromObj(GetValue("LastOrBusinessName"))
            End Get
            Set(ByVal value As String)
                SetValue("LastOrBusinessName", value)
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
        Public Overridable Property MiddleName As String
            Get
                Return CStrFromObj(GetValue("MiddleName"))
            End Get
            Set(ByVal value As String)
                SetValue("MiddleName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Address1 As String
            Get
                Return CStrFromObj(GetValue("Address1"))
            End Get
            Set(ByVal value As String)
                SetValue("Address1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Address2 As String
            Get
                Return CStrFromObj(GetValue("Address2"))
            End Get
            Set(ByVal value As String)
                SetValue("Address2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property City As String
            Get
                Return CStrFromObj(GetValue("City"))
            End Get
            Set(ByVal value As String)
                SetValue("City", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property State As String
            Get
                Return CStrFromObj(GetValue("State"))
            End Get
            Set(ByVal value As String)
                SetValue("State", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Zip As String
            Get
                Return CStrFromObj(GetValue("Zip"))
            End Get
            Set(ByVal value As String)
                SetValue("Zip", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PartyType As String
            Get
                Return CStrFromObj(GetValue("PartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyType", value)
            End Set
        End Property

        ''' <summary>
        ''' AttorneyID, like PartyID and EfileID, is a bare integer; nothing in this class loads the
        ''' related row or checks that it exists.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property AttorneyID As Integer
            Get
                Return CIntFromObj(GetValue("AttorneyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AttorneyID", value)
            End Set
        End Property

        ''' <summary>
        ''' The SSN goes to SetValue exactly as given, with no format check or masking in this
        ''' layer.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SSN As String
            Get
                Return CStrFromObj(GetValue("SSN"))
            End Get
            Set(ByVal value As String)
                SetValue("SSN", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DOB As Date
            Get
                Return CDateFromObj(GetValue("DOB"))
            End Get
            Set(ByVal value As Date)
                ' An unassigned Date equals Date.MinValue, so assigning New Date() stores Nothing
                ' rather than the first day of year 1; any other date is boxed with CObj and
                ' stored as given.
                SetValue("DOB", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EmailAddress As String
            Get
                Return CStrFromObj(GetValue("EmailAddress"))
            End Get
            Set(ByVal value As String)
                SetValue("EmailAddress", value)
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

        <DBColumn("int")>
        Public Overridable Property EfileID As Integer
            Get
                Return CIntFromObj(GetValue("EfileID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EfileID", value)
            End Set
        End Property

    End Class

    Partial Public Class cEfileParty
        Inherits cBaseEfileParty

        ''' <summary>
        ''' This constructor runs the base's parameterless one, so no database handle or globals are
        ''' set. The other constructor forwards both arguments unchanged.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cEfilePartys
        Inherits FENRIZABaseClassCollection(Of cEfileParty)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set directly after the base collection's parameterless constructor has run, and
        ''' the shared globals are overwritten only when pGlobals is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This path sets neither _DB nor the globals itself; both are left to the base
        ''' collection's handling of the parent item.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
