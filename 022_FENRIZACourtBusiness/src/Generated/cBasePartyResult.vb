' Generated layer of the court's business objects: the columns of tblPartyResult as properties.
' The business rules of cPartyResult, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' These are the columns of tblPartyResult, every one an nvarchar column exposed as String, so
    ''' no value here is parsed or range-checked.
    ''' </summary>
    <FENRIZATableInfo("tblPartyResult")>
    Public Class cBasePartyResult
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass changes only for a non-Nothing pGlobals.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is in the inherited ID, so PartyResultID and ID are one value.
        ''' </summary>
        Public Property PartyResultID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PIN As String
            Get
                Return CStrFromObj(GetValue("PIN"))
            End Get
            Set(ByVal value As String)
                SetValue("PIN", value)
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
        Public Overridable Property NameType As String
            Get
                Return CStrFromObj(GetValue("NameType"))
            End Get
            Set(ByVal value As String)
                SetValue("NameType", value)
            End Set
        End Property

        ''' <summary>
        ''' DOB is a String, not a Date, so it escapes the Date.MinValue-to-Nothing rule that the
        ''' date properties of the other generated items follow. Any text is accepted, and callers
        ''' must parse it themselves.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DOB As String
            Get
                Return CStrFromObj(GetValue("DOB"))
            End Get
            Set(ByVal value As String)
                SetValue("DOB", value)
            End Set
        End Property

        ''' <summary>
        ''' Held as plain text like every other column here, with no format checked on read or
        ''' write.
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

        <DBColumn("nvarchar")>
        Public Overridable Property Gender As String
            Get
                Return CStrFromObj(GetValue("Gender"))
            End Get
            Set(ByVal value As String)
                SetValue("Gender", value)
            End Set
        End Property

        ''' <summary>
        ''' Address is one text column, and nothing here splits it into parts.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Address As String
            Get
                Return CStrFromObj(GetValue("Address"))
            End Get
            Set(ByVal value As String)
                SetValue("Address", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DL As String
            Get
                Return CStrFromObj(GetValue("DL"))
            End Get
            Set(ByVal value As String)
                SetValue("DL", value)
            End Set
        End Property

        ''' <summary>
        ''' Phone is a single text value here, unlike cPartyPhone, which pairs a number with
        ''' PhoneType, OptIn and OptOutDate columns.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Phone As String
            Get
                Return CStrFromObj(GetValue("Phone"))
            End Get
            Set(ByVal value As String)
                SetValue("Phone", value)
            End Set
        End Property

        ''' <summary>
        ''' PartyType is text too, and no list of allowed values is checked in this class.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PartyType As String
            Get
                Return CStrFromObj(GetValue("PartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyType", value)
            End Set
        End Property

    End Class

    Partial Public Class cPartyResult
        Inherits cBasePartyResult

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyResults
        Inherits FENRIZABaseClassCollection(Of cPartyResult)

        ''' <summary>
        ''' This parameterless constructor is kept because declaring the others removes the implicit
        ''' one.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stores the database directly in _DB, while the base collection gets its
            ' parameterless constructor.
            _DB = pDataBase
            ' GlobalClass is Shared and reached by type name, so this sets it for all items.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Builds the collection from a parent item; _DB and GlobalClass are not set here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
