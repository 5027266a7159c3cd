' Generated layer of the court's business objects: the columns of tblCaseEvent as properties.
' The business rules of cCaseEvent, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each column property below reads through GetValue and writes through SetValue, keyed by a
    ''' literal string that repeats the property name. Renaming a property leaves that string
    ''' unchanged, so the key and the table's column name have to be kept in step by hand.
    ''' </summary>
    <FENRIZATableInfo("tblCaseEvent")>
    Public Class cBaseCaseEvent
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' The parameterless constructor adds nothing of its own, and no database is given to the
        ''' item on this path.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is replaced only when a value is passed, so creating an item with the
            ' default Nothing keeps whatever GlobalClass already holds. The collection classes
            ' reach the same member through the FENRIZABaseClassItem type name, so it is shared:
            ' passing pGlobals to any item or collection replaces it for all of them.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseEventID has no DBColumn attribute and does not go through GetValue; it is another
        ''' name for the base ID, so setting CaseEventID to 42 makes ID return 42, and the reverse.
        ''' </summary>
        Public Property CaseEventID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EventID As Integer
            Get
                ' The stored value comes back as Object, and CIntFromObj turns it into an Integer.
                ' The setter sends the Integer as it is, so 0 reaches SetValue as 0, unlike the
                ' date properties, which send Nothing for their default.
                Return CIntFromObj(GetValue("EventID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EventID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CaseStartDateTime As Date
            Get
                Return CDateFromObj(GetValue("CaseStartDateTime"))
            End Get
            Set(ByVal value As Date)
                ' A Date cannot be Nothing, so the unset value Date.MinValue (what New Date()
                ' gives) is sent to SetValue as Nothing. CObj keeps the If typed as Object;
                ' without it the result would be typed Date, and its Nothing would turn back into
                ' Date.MinValue. Any other date is boxed and passed on as is.
                SetValue("CaseStartDateTime", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtResultDescription As String
            Get
                Return CStrFromObj(GetValue("CourtResultDescription"))
            End Get
            Set(ByVal value As String)
                ' String setters pass the value through unchanged, Nothing and empty strings
                ' included, with no trimming or length check.
                SetValue("CourtResultDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Remark As String
            Get
                Return CStrFromObj(GetValue("Remark"))
            End Get
            Set(ByVal value As String)
                SetValue("Remark", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtResult As String
            Get
                Return CStrFromObj(GetValue("CourtResult"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtResult", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EventTypeCode As String
            Get
                Return CStrFromObj(GetValue("EventTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("EventTypeCode", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseID is a plain Integer column, and this class does not check that the number refers
        ''' to an existing case.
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

        <DBColumn("int")>
        Public Overridable Property CaseEventTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseEventTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseEventTypeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AppearanceReason As String
            Get
                Return CStrFromObj(GetValue("AppearanceReason"))
            End Get
            Set(ByVal value As String)
                SetValue("AppearanceReason", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property InCourtPlea As String
            Get
                Return CStrFromObj(GetValue("InCourtPlea"))
            End Get
            Set(ByVal value As String)
                SetValue("InCourtPlea", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CourtResultDate As Date
            Get
                Return CDateFromObj(GetValue("CourtResultDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CourtResultDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' ContinuedToCaseEventID holds another event's key as a bare Integer; nothing here loads
        ''' or checks that event.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ContinuedToCaseEventID As Integer
            Get
                Return CIntFromObj(GetValue("ContinuedToCaseEventID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ContinuedToCaseEventID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EventTypeDescription As String
            Get
                Return CStrFromObj(GetValue("EventTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("EventTypeDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseEventTypeCode As String
            Get
                Return CStrFromObj(GetValue("CaseEventTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseEventTypeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseEventTypeDescription As String
            Get
                Return CStrFromObj(GetValue("CaseEventTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseEventTypeDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' Present and the other bit columns pass the Boolean straight to SetValue, so False is
        ''' sent as a value. The paired date columns, such as DefendantPresentDate, are set
        ''' separately and are not kept in step with these flags by this class.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Present As Boolean
            Get
                Return CBoolFromObj(GetValue("Present"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Present", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DefendantPresentDate As Date
            Get
                Return CDateFromObj(GetValue("DefendantPresentDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DefendantPresentDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property DefAttyPresent As Boolean
            Get
                Return CBoolFromObj(GetValue("DefAttyPresent"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DefAttyPresent", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DefAttyPresentDate As Date
            Get
                Return CDateFromObj(GetValue("DefAttyPresentDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DefAttyPresentDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property PltfAttyPresent As Boolean
            Get
                Return CBoolFromObj(GetValue("PltfAttyPresent"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PltfAttyPresent", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property PltfAttyPresentDate As Date
            Get
                Return CDateFromObj(GetValue("PltfAttyPresentDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("PltfAttyPresentDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ActualStartDateTime As Date
            Get
                Return CDateFromObj(GetValue("ActualStartDateTime"))
            End Get
            Set(ByVal value As Date)
                SetValue("ActualStartDateTime", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Routing As String
            Get
                Return CStrFromObj(GetValue("Routing"))
            End Get
            Set(ByVal value As String)
                SetValue("Routing", value)
            End Set
        End Property

        ''' <summary>
        ''' CourtAppearanceLookupCodes and CourtAppearancePartyIDs are single nvarchar strings; this
        ''' class neither builds nor parses any list in them and stores the text as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CourtAppearanceLookupCodes As String
            Get
                Return CStrFromObj(GetValue("CourtAppearanceLookupCodes"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtAppearanceLookupCodes", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtAppearancePartyIDs As String
            Get
                Return CStrFromObj(GetValue("CourtAppearancePartyIDs"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtAppearancePartyIDs", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CancelReason As String
            Get
                Return CStrFromObj(GetValue("CancelReason"))
            End Get
            Set(ByVal value As String)
                SetValue("CancelReason", value)
            End Set
        End Property

        ''' <summary>
        ''' Like the other column properties, this one is Overridable, so cCaseEvent can replace its
        ''' getter or setter and still reach this one through MyBase.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property JACSMotionDescription As String
            Get
                Return CStrFromObj(GetValue("JACSMotionDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("JACSMotionDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseEvent
        Inherits cBaseCaseEvent

        ''' <summary>
        ''' cCaseEvent is the item type that cCaseEvents holds. Its constructors only forward to
        ''' cBaseCaseEvent, so creation behaves exactly as the base constructors do.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseEvents
        Inherits FENRIZABaseClassCollection(Of cCaseEvent)

        ''' <summary>
        ''' cCaseEvents is the collection of cCaseEvent items. This constructor adds nothing to the
        ''' base's parameterless constructor.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' No base constructor receives the database here. The base's parameterless constructor
            ' runs first, and then pDataBase is stored directly in the inherited _DB field.
            _DB = pDataBase
            ' The same rule applies as in the item constructors: Nothing leaves the shared
            ' GlobalClass as it is, and any other value replaces it everywhere.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection from a parent item by handing that item to the base constructor;
        ''' no database or globals are set on this path.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
