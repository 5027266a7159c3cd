' Generated layer of the court's business objects: the columns of tblCasePartyEmailAddress as properties.
' The business rules of cCasePartyEmailAddress, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds the class to tblCasePartyEmailAddress. Beside its plain columns, it offers one
    ''' read-only property that loads the linked party e-mail object from PartyEMailID on demand.
    ''' </summary>
    <FENRIZATableInfo("tblCasePartyEmailAddress")>
    Public Class cBaseCasePartyEmailAddress
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' A non-null pGlobals replaces the shared GlobalClass for every item. Nothing leaves
            ' it unchanged.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is the inherited ID, so it is not one of the tagged columns.
        ''' </summary>
        Public Property CasePartyEmailAddressID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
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
        Public Overridable Property EMailType As String
            Get
                Return CStrFromObj(GetValue("EMailType"))
            End Get
            Set(ByVal value As String)
                SetValue("EMailType", value)
            End Set
        End Property

        ''' <summary>
        ''' Kept as nvarchar text, not a bit, so the value is whatever string was set and is never
        ''' converted to a Boolean here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property OptOutFromCase As String
            Get
                Return CStrFromObj(GetValue("OptOutFromCase"))
            End Get
            Set(ByVal value As String)
                SetValue("OptOutFromCase", value)
            End Set
        End Property

        ''' <summary>
        ''' Date.MinValue is stored as Nothing, and any other date is stored as given.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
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

        <DBColumn("nvarchar")>
        Public Overridable Property ModifiedText As String
            Get
                Return CStrFromObj(GetValue("ModifiedText"))
            End Get
            Set(ByVal value As String)
                SetValue("ModifiedText", value)
            End Set
        End Property

        ''' <summary>
        ''' Caches the object returned by PartyEmail. It is only a cache in memory and is never
        ''' written through SetValue.
        ''' </summary>
        Private _PartyEmail As cPartyEMail

        ''' <summary>The party e-mail of PartyEMailID (loaded on first use).</summary>
        Public ReadOnly Property PartyEmail As cPartyEMail
            Get
                ' The cache is reused only while its ID equals the current PartyEMailID. OrElse
                ' keeps .ID from being read when nothing is cached. A mismatch, such as after
                ' PartyEMailID changes from 42 to 43, builds a new cPartyEMail on this item's own
                ' _DB.
                If _PartyEmail Is Nothing OrElse _PartyEmail.ID <> PartyEMailID Then
                    _PartyEmail = New cPartyEMail(_DB)
                    ' Because of OrElse, Load is never called for an ID of zero or less, and a
                    ' Load result of 0 counts as not found. For example, with PartyEMailID 0 the
                    ' new object is dropped at once and Nothing is returned. The cache then stays
                    ' empty, so every later read builds and drops an object again.
                    If PartyEMailID <= 0 OrElse _PartyEmail.Load(PartyEMailID) = 0 Then _PartyEmail = Nothing
                End If
                ' Returns Nothing whenever the ID is not positive or Load returned 0, so callers
                ' must check for Nothing before using the result.
                Return _PartyEmail
            End Get
        End Property

        ''' <summary>
        ''' Setting this column leaves _PartyEmail as it is. The next read of PartyEmail sees the
        ''' mismatched ID and reloads, so the two never stay out of step on read.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PartyEMailID As Integer
            Get
                Return CIntFromObj(GetValue("PartyEMailID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyEMailID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("CasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CasePartyID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePartyEmailAddress
        Inherits cBaseCasePartyEmailAddress

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePartyEmailAddresss
        Inherits FENRIZABaseClassCollection(Of cCasePartyEmailAddress)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Assigns _DB directly. A null pGlobals keeps the shared GlobalClass unchanged.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
