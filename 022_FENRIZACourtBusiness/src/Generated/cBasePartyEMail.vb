' Generated layer of the court's business objects: the columns of tblPartyEMail as properties.
' The business rules of cPartyEMail, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' This class maps tblPartyEMail: the address text, its type, audit fields, the owning party,
    ''' an Active flag and an unsubscribe date.
    ''' </summary>
    <FENRIZATableInfo("tblPartyEMail")>
    Public Class cBasePartyEMail
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Only a non-Nothing globals argument replaces GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' PartyEMailID and the inherited ID are one value under two names.
        ''' </summary>
        Public Property PartyEMailID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EMailAddress As String
            Get
                ' No format check happens here, and whatever string is set goes to SetValue
                ' unchanged. Because the property is Overridable, the cPartyEMail subclass can
                ' override it.
                Return CStrFromObj(GetValue("EMailAddress"))
            End Get
            Set(ByVal value As String)
                SetValue("EMailAddress", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EMailType As String
            Get
                Return CStrFromObj(GetValue("EMailType"))
            End Get
            Set(ByVal value As String)
                SetValue("EMailType", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj keeps both If branches typed Object. Otherwise the result would be a Date,
                ' and Nothing would come back as Date.MinValue.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' This column holds a display name as text, not a user ID.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ModifiedByDisplayName As String
            Get
                Return CStrFromObj(GetValue("ModifiedByDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("ModifiedByDisplayName", value)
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

        ''' <summary>
        ''' Active is read through CBoolFromObj, and nothing in this class links it to
        ''' UnsubscribeDate.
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

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property UnsubscribeDate As Date
            Get
                Return CDateFromObj(GetValue("UnsubscribeDate"))
            End Get
            Set(ByVal value As Date)
                ' An UnsubscribeDate of Date.MinValue is stored as Nothing, so assigning a default
                ' Date clears the column rather than storing year 1.
                SetValue("UnsubscribeDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cPartyEMail
        Inherits cBasePartyEMail

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyEMails
        Inherits FENRIZABaseClassCollection(Of cPartyEMail)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' This sets _DB directly. When globals are given, it replaces the shared GlobalClass for
        ''' every item type, since it is assigned through the type name.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The collection is built from a parent item by the base constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
