' Generated layer of the court's business objects: the columns of tblCaseProcessAction as properties.
' The business rules of cCaseProcessAction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseProcessAction")>
    Partial Public Class cBaseCaseProcessAction
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' The parameterless constructor attaches no database and leaves the shared GlobalClass
        ''' untouched.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base. GlobalClass is shared, so a non-Nothing pGlobals replaces
        ''' it for every business object.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key maps to the inherited ID, not to a column, so it has no DBColumn attribute and
        ''' no string key.
        ''' </summary>
        Public Property CaseProcessActionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' All integer key columns here store the value as given: 0 is stored as 0, and none of the
        ''' referenced rows are loaded or checked in this layer.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PartyJudgeID As Integer
            Get
                Return CIntFromObj(GetValue("PartyJudgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyJudgeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property OrderDate As Date
            Get
                Return CDateFromObj(GetValue("OrderDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue becomes Nothing. CObj forces the If to produce an Object so that
                ' Nothing stays Nothing; without it the If would infer Date and store
                ' Date.MinValue. For example, leaving OrderDate at New Date() stores Nothing.
                SetValue("OrderDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' The text columns pass their value on unchanged, so codes such as this are stored exactly
        ''' as the caller gives them.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ExecuteStatusCode As String
            Get
                Return CStrFromObj(GetValue("ExecuteStatusCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ExecuteStatusCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ProcessActionTypeID As Integer
            Get
                Return CIntFromObj(GetValue("ProcessActionTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ProcessActionTypeID", value)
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

        <DBColumn("datetime")>
        Public Overridable Property IssueDate As Date
            Get
                Return CDateFromObj(GetValue("IssueDate"))
            End Get
            Set(ByVal value As Date)
                ' This uses the same MinValue-to-Nothing rule as OrderDate, so an unset IssueDate
                ' is not stored as the first day of year 1.
                SetValue("IssueDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property IssuedToPartyID As Integer
            Get
                Return CIntFromObj(GetValue("IssuedToPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("IssuedToPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property IssuedToPartyAddressID As Integer
            Get
                Return CIntFromObj(GetValue("IssuedToPartyAddressID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("IssuedToPartyAddressID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RequestedByPartyID As Integer
            Get
                Return CIntFromObj(GetValue("RequestedByPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RequestedByPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RequestedByAddressID As Integer
            Get
                Return CIntFromObj(GetValue("RequestedByAddressID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RequestedByAddressID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ExecuteDate As Date
            Get
                Return CDateFromObj(GetValue("ExecuteDate"))
            End Get
            Set(ByVal value As Date)
                ' The MinValue-to-Nothing rule applies here too. The four Date setters (OrderDate,
                ' IssueDate, ExecuteDate, CreateDate) are the only ones in this class that turn a
                ' default into Nothing.
                SetValue("ExecuteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Like the other integer keys, CaseEventID stores 0 as 0, not as Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseEventID As Integer
            Get
                Return CIntFromObj(GetValue("CaseEventID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseEventID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProcessActionReasonCode As String
            Get
                Return CStrFromObj(GetValue("ProcessActionReasonCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ProcessActionReasonCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Method As String
            Get
                Return CStrFromObj(GetValue("Method"))
            End Get
            Set(ByVal value As String)
                SetValue("Method", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ExecuteAgencyPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ExecuteAgencyPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExecuteAgencyPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ExecuteOfficerPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ExecuteOfficerPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExecuteOfficerPartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ReleaseOptions As String
            Get
                Return CStrFromObj(GetValue("ReleaseOptions"))
            End Get
            Set(ByVal value As String)
                SetValue("ReleaseOptions", value)
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class fills the creating user automatically; the value is whatever the
        ''' caller sets.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' CreateDate follows the same Nothing rule and is likewise not stamped by this
                ' class.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' The decimal is read through CDecFromObj and written as given, so an amount of 0 is
        ''' stored as 0 rather than Nothing.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property SetBondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("SetBondAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("SetBondAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' This is an integer key like the others: stored unchanged, with no lookup of the docket
        ''' here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property StatusCaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("StatusCaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StatusCaseDocketID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseProcessAction
        Inherits cBaseCaseProcessAction

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseProcessActions
        Inherits FENRIZABaseClassCollection(Of cCaseProcessAction)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned directly, because the implicitly called base constructor is the
        ''' parameterless one.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' With a parent item, setup is delegated entirely to FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
