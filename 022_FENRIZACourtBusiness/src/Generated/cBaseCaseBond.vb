' Generated layer of the court's business objects: the columns of tblCaseBond as properties.
' The business rules of cCaseBond, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseBond")>
    Partial Public Class cBaseCaseBond
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A non-Nothing globals argument replaces the shared GlobalClass for all items. Passing
        ''' Nothing keeps the current value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID rather than a column of its own.
        ''' </summary>
        Public Property CaseBondID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' BondAmountPaid and BondAmount are stored independently as Decimals. Neither is computed
        ''' from the other here.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property BondAmountPaid As Decimal
            Get
                Return CDecFromObj(GetValue("BondAmountPaid"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("BondAmountPaid", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property BondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("BondAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("BondAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseID is a plain integer. NonCase below is a separate Boolean, and nothing here ties
        ''' the two together.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property HoldFeeReceiptNumber As String
            Get
                Return CStrFromObj(GetValue("HoldFeeReceiptNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("HoldFeeReceiptNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' IssuedBondTransactionID and PostTransactionID are plain integer keys. Nothing in this
        ''' class loads or checks the transactions they name.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property IssuedBondTransactionID As Integer
            Get
                Return CIntFromObj(GetValue("IssuedBondTransactionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("IssuedBondTransactionID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BondNumber As String
            Get
                Return CStrFromObj(GetValue("BondNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("BondNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseEventID As Integer
            Get
                Return CIntFromObj(GetValue("CaseEventID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseEventID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property NonCase As Boolean
            Get
                Return CBoolFromObj(GetValue("NonCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NonCase", value)
            End Set
        End Property

        ''' <summary>
        ''' NewBond and Blanket are plain bit columns with no change events.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property NewBond As Boolean
            Get
                Return CBoolFromObj(GetValue("NewBond"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewBond", value)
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

        ''' <summary>
        ''' DateIssued uses the Date.MinValue-to-Nothing rule shared by every date in this class.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property DateIssued As Date
            Get
                Return CDateFromObj(GetValue("DateIssued"))
            End Get
            Set(ByVal value As Date)
                SetValue("DateIssued", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Blanket As Boolean
            Get
                Return CBoolFromObj(GetValue("Blanket"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Blanket", value)
            End Set
        End Property

        ''' <summary>
        ''' BondNumberHashCode and HashCode are stored exactly as given. Nothing in this class
        ''' computes them from BondNumber or any other column.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property BondNumberHashCode As String
            Get
                Return CStrFromObj(GetValue("BondNumberHashCode"))
            End Get
            Set(ByVal value As String)
                SetValue("BondNumberHashCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property HashCode As String
            Get
                Return CStrFromObj(GetValue("HashCode"))
            End Get
            Set(ByVal value As String)
                SetValue("HashCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property BondTypeID As Integer
            Get
                Return CIntFromObj(GetValue("BondTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BondTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeID", value)
            End Set
        End Property

        ''' <summary>
        ''' The party ID columns are plain integers. Only AssignedToPartyID has an object property,
        ''' AssignedTo, and the other IDs are not loaded here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseProcessActionID As Integer
            Get
                Return CIntFromObj(GetValue("CaseProcessActionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseProcessActionID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DefendantPartyID As Integer
            Get
                Return CIntFromObj(GetValue("DefendantPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefendantPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DepositorPartyID As Integer
            Get
                Return CIntFromObj(GetValue("DepositorPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DepositorPartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

        ''' <summary>
        ''' RelatedCaseBondID stores another bond's key with no loading or checks.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property RelatedCaseBondID As Integer
            Get
                Return CIntFromObj(GetValue("RelatedCaseBondID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RelatedCaseBondID", value)
            End Set
        End Property

        ''' <summary>
        ''' PostDate is cleared by assigning Date.MinValue, like the other dates.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property PostDate As Date
            Get
                Return CDateFromObj(GetValue("PostDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("PostDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PostTransactionID As Integer
            Get
                Return CIntFromObj(GetValue("PostTransactionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PostTransactionID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property AssignedToPartyID As Integer
            Get
                Return CIntFromObj(GetValue("AssignedToPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AssignedToPartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' The AssignedTo name and address columns are stored separately from AssignedToPartyID.
        ''' Setting AssignedTo does not copy the party's name or address into them.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property AssignedToName As String
            Get
                Return CStrFromObj(GetValue("AssignedToName"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedToName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AssignedToAddress1 As String
            Get
                Return CStrFromObj(GetValue("AssignedToAddress1"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedToAddress1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AssignedToAddress2 As String
            Get
                Return CStrFromObj(GetValue("AssignedToAddress2"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedToAddress2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AssignedToCity As String
            Get
                Return CStrFromObj(GetValue("AssignedToCity"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedToCity", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AssignedToState As String
            Get
                Return CStrFromObj(GetValue("AssignedToState"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedToState", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AssignedToZip As String
            Get
                Return CStrFromObj(GetValue("AssignedToZip"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedToZip", value)
            End Set
        End Property

        ''' <summary>
        ''' The depositor address columns are independent strings. Nothing here fills them from
        ''' DepositorPartyID.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DepositorAddress1 As String
            Get
                Return CStrFromObj(GetValue("DepositorAddress1"))
            End Get
            Set(ByVal value As String)
                SetValue("DepositorAddress1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DepositorAddress2 As String
            Get
                Return CStrFromObj(GetValue("DepositorAddress2"))
            End Get
            Set(ByVal value As String)
                SetValue("DepositorAddress2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DepositorCity As String
            Get
                Return CStrFromObj(GetValue("DepositorCity"))
            End Get
            Set(ByVal value As String)
                SetValue("DepositorCity", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DepositorState As String
            Get
                Return CStrFromObj(GetValue("DepositorState"))
            End Get
            Set(ByVal value As String)
                SetValue("DepositorState", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DepositorZip As String
            Get
                Return CStrFromObj(GetValue("DepositorZip"))
            End Get
            Set(ByVal value As String)
                SetValue("DepositorZip", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property InsurancePartyID As Integer
            Get
                Return CIntFromObj(GetValue("InsurancePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InsurancePartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EventID As Integer
            Get
                Return CIntFromObj(GetValue("EventID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EventID", value)
            End Set
        End Property

        ''' <summary>
        ''' ForfeitDate and ReleasedDate are independent dates that are cleared by assigning
        ''' Date.MinValue.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property ForfeitDate As Date
            Get
                Return CDateFromObj(GetValue("ForfeitDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ForfeitDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ReleasedDate As Date
            Get
                Return CDateFromObj(GetValue("ReleasedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ReleasedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' ReleaseCount is a plain integer. Setting ReleasedDate does not increment it.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ReleaseCount As Integer
            Get
                Return CIntFromObj(GetValue("ReleaseCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ReleaseCount", value)
            End Set
        End Property

        ''' <summary>
        ''' Cache for the AssignedTo property. It is kept only while its ID matches
        ''' AssignedToPartyID.
        ''' </summary>
        Private _AssignedTo As cParty

        ''' <summary>The party of AssignedToPartyID (loaded on first use); setting it sets the ID.</summary>
        Public Property AssignedTo As cParty
            Get
                ' The cache is reloaded when it is empty or stale. For example, if the cached
                ' party has ID 12 and AssignedToPartyID is now 15, the IDs differ and party 15 is
                ' loaded.
                If _AssignedTo Is Nothing OrElse _AssignedTo.ID <> AssignedToPartyID Then
                    ' A fresh cParty on the same database is created before loading, so a failed
                    ' load never leaves the old party in place.
                    _AssignedTo = New cParty(_DB)
                    ' An ID of 0 or less skips the load, and a Load result of 0 is treated as no
                    ' party. In both cases the property returns Nothing, and it tries again on the
                    ' next read because the cache is empty.
                    If AssignedToPartyID <= 0 OrElse _AssignedTo.Load(AssignedToPartyID) = 0 Then _AssignedTo = Nothing
                End If
                Return _AssignedTo
            End Get
            Set(ByVal value As cParty)
                ' The assigned object becomes the cache directly, without a database load.
                _AssignedTo = value
                ' Assigning Nothing sets the ID column to 0, which the getter then treats as no
                ' party.
                AssignedToPartyID = If(value Is Nothing, 0, value.PartyID)
            End Set
        End Property

        ''' <summary>
        ''' AssignedToCountry and DepositorCountry are plain strings, like the other address parts.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property AssignedToCountry As String
            Get
                Return CStrFromObj(GetValue("AssignedToCountry"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedToCountry", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DepositorCountry As String
            Get
                Return CStrFromObj(GetValue("DepositorCountry"))
            End Get
            Set(ByVal value As String)
                SetValue("DepositorCountry", value)
            End Set
        End Property

        ''' <summary>
        ''' CurrentBondStatusID is stored as given. No status history or event is kept here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CurrentBondStatusID As Integer
            Get
                Return CIntFromObj(GetValue("CurrentBondStatusID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CurrentBondStatusID", value)
            End Set
        End Property

        ''' <summary>
        ''' InsurerPartyID is a separate column from InsurancePartyID, and each is set on its own.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property InsurerPartyID As Integer
            Get
                Return CIntFromObj(GetValue("InsurerPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InsurerPartyID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseBond
        Inherits cBaseCaseBond

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards the database and optional globals to cBaseCaseBond.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseBonds
        Inherits FENRIZABaseClassCollection(Of cCaseBond)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Writes the database into _DB after the implicit base constructor runs, and sets the
        ''' shared GlobalClass only for a non-Nothing argument.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Ties the collection to a parent item through the base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
