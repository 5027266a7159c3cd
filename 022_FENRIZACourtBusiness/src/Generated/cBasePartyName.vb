' Generated layer of the court's business objects: the columns of tblPartyName as properties.
' The business rules of cPartyName, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' This class maps tblPartyName: the name parts, a name type, the owning party and audit
    ''' fields.
    ''' </summary>
    <FENRIZATableInfo("tblPartyName")>
    Public Class cBasePartyName
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is another name for the inherited ID.
        ''' </summary>
        Public Property PartyNameID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LastOrBusinessName As String
            Get
                ' The getter converts the stored object with CStrFromObj. The setter passes the
                ' string as given, with no trimming or case change here.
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
        Public Overridable Property SuffixName As String
            Get
                Return CStrFromObj(GetValue("SuffixName"))
            End Get
            Set(ByVal value As String)
                SetValue("SuffixName", value)
            End Set
        End Property

        ''' <summary>
        ''' The column is marked nvarchar, but the property is an Integer. The setter writes
        ''' CStr(value), so 2 is stored as the text "2", and the getter passes the stored value to
        ''' CIntFromObj to get an Integer back. Code that reads the column directly sees text, not
        ''' an int.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PartyNameType As Integer
            Get
                Return CIntFromObj(GetValue("PartyNameType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyNameType", CStr(value))
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class limits a party to one name row.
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

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue becomes Nothing, so an unset date is stored empty. CObj forces If
                ' to an Object result; without it, Nothing would convert back to Date.MinValue.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ModifiedByDisplayName As String
            Get
                Return CStrFromObj(GetValue("ModifiedByDisplayName"))
            End Get
            Set(ByVal value As String)
                ' This column stores a display name as text rather than a user ID.
                SetValue("ModifiedByDisplayName", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PrefixName As String
            Get
                Return CStrFromObj(GetValue("PrefixName"))
            End Get
            Set(ByVal value As String)
                SetValue("PrefixName", value)
            End Set
        End Property

    End Class

    Partial Public Class cPartyName
        Inherits cBasePartyName

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments go to cBasePartyName, which keeps GlobalClass as it is when pGlobals is
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyNames
        Inherits FENRIZABaseClassCollection(Of cPartyName)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' This sets _DB without a base constructor call. When globals are given, the shared
        ''' GlobalClass is replaced for every item, because it is assigned through the
        ''' FENRIZABaseClassItem type.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The base collection builds itself from the parent item.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
