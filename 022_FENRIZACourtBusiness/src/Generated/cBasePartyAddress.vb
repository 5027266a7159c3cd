' Generated layer of the court's business objects: the columns of tblPartyAddress as properties.
' The business rules of cPartyAddress, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The FENRIZATableInfo attribute names the table this class maps to. Each property below reads
    ''' and writes one column of that row through GetValue and SetValue, using a string key.
    ''' </summary>
    <FENRIZATableInfo("tblPartyAddress")>
    Public Class cBasePartyAddress
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Only a non-Nothing pGlobals replaces GlobalClass. When no globals are passed, an earlier
        ''' assignment stays in effect.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is another name for the inherited ID, so setting either one changes both. Unlike
        ''' the column properties, it is not Overridable.
        ''' </summary>
        Public Property PartyAddressID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Address1 As String
            Get
                ' GetValue and SetValue look up the string key, not the property name. Renaming
                ' the property therefore leaves the column it maps to unchanged.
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

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value of a Date nobody set, is stored as Nothing instead.
                ' CObj makes both branches of If typed Object. Without it, If would type the
                ' result as Date and turn Nothing back into Date.MinValue, so no null would ever
                ' reach SetValue.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' The same MinValue-to-Nothing rule as ModifyDate applies, so an unset CreateDate
                ' is stored empty rather than as year 1.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AddressType As String
            Get
                Return CStrFromObj(GetValue("AddressType"))
            End Get
            Set(ByVal value As String)
                SetValue("AddressType", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreatedWithinCaseID As Integer
            Get
                Return CIntFromObj(GetValue("CreatedWithinCaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreatedWithinCaseID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Country As String
            Get
                Return CStrFromObj(GetValue("Country"))
            End Get
            Set(ByVal value As String)
                SetValue("Country", value)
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

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Confidential As Boolean
            Get
                Return CBoolFromObj(GetValue("Confidential"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Confidential", value)
            End Set
        End Property

        ''' <summary>The codes of the court types of the cases whose parties use this address.</summary>
        Public ReadOnly Property CourtTypesUsingthisPartyAddress As List(Of String)
            Get
                ' A new item has no saved ID for the query to match on, so it gets an empty list
                ' and the database is not queried.
                If IsNew Then Return New List(Of String)
                ' The query follows tblCasePartyAddress to the case party, then its case, then
                ' that case's court type, filtered by this address's ID passed as @ID. DISTINCT
                ' collapses repeats: an address used by three case parties on two cases of the
                ' same court type yields one code. Each code is trimmed, and every read runs the
                ' query again, because nothing is cached.
                Return Table(_DB, "SELECT DISTINCT ct.CourtTypeCode FROM tblCasePartyAddress cpa INNER JOIN tblCaseParty cp ON cp.CasePartyID = cpa.CasePartyID INNER JOIN tblCase c ON c.CaseID = cp.CaseID INNER JOIN tblCourtType ct ON ct.CourtTypeID = c.CourtTypeID WHERE cpa.PartyAddressID = @ID", "@ID", ID).Rows.Cast(Of DataRow).Select(Function(r) CStrFromObj(r(0)).Trim).ToList
            End Get
        End Property

        ''' <summary>
        ''' PrimaryCitationAddress and UseForCitation are separate bit columns, and nothing in this
        ''' class makes one depend on the other.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property PrimaryCitationAddress As Boolean
            Get
                Return CBoolFromObj(GetValue("PrimaryCitationAddress"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PrimaryCitationAddress", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property UseForCitation As Boolean
            Get
                Return CBoolFromObj(GetValue("UseForCitation"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UseForCitation", value)
            End Set
        End Property

    End Class

    Partial Public Class cPartyAddress
        Inherits cBasePartyAddress

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments go to the base constructor, so the globals rule of cBasePartyAddress
        ''' applies unchanged.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyAddresses
        Inherits FENRIZABaseClassCollection(Of cPartyAddress)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Unlike the item constructors, this one does not chain to a base constructor with the
        ''' database; it stores pDataBase in _DB itself. GlobalClass is reached through the type
        ''' name, so it is shared: setting it here changes it for every FENRIZABaseClassItem, not
        ''' just this collection's items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item is handed to the base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
