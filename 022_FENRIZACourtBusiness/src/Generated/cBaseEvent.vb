' Generated layer of the court's business objects: the columns of tblEvent as properties.
' The business rules of cEvent, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblEvent")>
    Partial Public Class cBaseEvent
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' This constructor sets no database handle or globals. The second constructor passes the
        ''' handle to the base item and installs pGlobals only when it is not Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' EventID is the inherited ID, not a named column, and has no DBColumn attribute.
        ''' </summary>
        Public Property EventID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' EventTypeCode and EventTypeDescription are stored on the event itself beside
        ''' EventTypeID. Each setter writes only its own column, so changing EventTypeID leaves the
        ''' other two as they were, and callers must keep all three in step.
        ''' </summary>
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
        ''' JudgeName and the two clerk display names are plain strings, not user IDs, so the event
        ''' keeps each name as it was when written.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property JudgeName As String
            Get
                Return CStrFromObj(GetValue("JudgeName"))
            End Get
            Set(ByVal value As String)
                SetValue("JudgeName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EventTypeID As Integer
            Get
                Return CIntFromObj(GetValue("EventTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EventTypeID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property StartDateTime As Date
            Get
                Return CDateFromObj(GetValue("StartDateTime"))
            End Get
            Set(ByVal value As Date)
                ' Start and end are set independently. No setter checks that EndDateTime comes
                ' after StartDateTime, and either can be cleared by assigning Date.MinValue, which
                ' is stored as Nothing.
                SetValue("StartDateTime", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property EndDateTime As Date
            Get
                Return CDateFromObj(GetValue("EndDateTime"))
            End Get
            Set(ByVal value As Date)
                SetValue("EndDateTime", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' The courtroom is held as a code string, with no lookup against any other record in this
        ''' class.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CourtRoomCode As String
            Get
                Return CStrFromObj(GetValue("CourtRoomCode"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtRoomCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PrimaryClerkDisplayName As String
            Get
                Return CStrFromObj(GetValue("PrimaryClerkDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("PrimaryClerkDisplayName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SecondaryClerkDisplayName As String
            Get
                Return CStrFromObj(GetValue("SecondaryClerkDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("SecondaryClerkDisplayName", value)
            End Set
        End Property

        ''' <summary>
        ''' Setting Active to False only changes the stored flag; nothing else in this class reacts
        ''' to it.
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

        ''' <summary>
        ''' The case to schedule for is held as a string rather than an integer key.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CaseToScheduleEventFor As String
            Get
                Return CStrFromObj(GetValue("CaseToScheduleEventFor"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseToScheduleEventFor", value)
            End Set
        End Property

        ''' <summary>
        ''' StartDate is its own datetime column, separate from StartDateTime; setting one does not
        ''' change the other.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property StartDate As Date
            Get
                Return CDateFromObj(GetValue("StartDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("StartDate", If(value = Date.MinValue, Nothing, CObj(value)))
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

        ''' <summary>
        ''' The create and modify user IDs and dates are ordinary columns. Nothing in this class
        ''' stamps them, so each has to be assigned by the caller.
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
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' As with every date setter here, Date.MinValue becomes Nothing, so ModifyDate can
                ' be cleared but cannot be set to year 1.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' KeyCode is an nvarchar column with no uniqueness check in this class.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property KeyCode As String
            Get
                Return CStrFromObj(GetValue("KeyCode"))
            End Get
            Set(ByVal value As String)
                SetValue("KeyCode", value)
            End Set
        End Property

        ''' <summary>
        ''' EventCountMax is an unchecked integer; zero or a negative number is passed to SetValue
        ''' like any other.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property EventCountMax As Integer
            Get
                Return CIntFromObj(GetValue("EventCountMax"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EventCountMax", value)
            End Set
        End Property

    End Class

    Partial Public Class cEvent
        Inherits cBaseEvent

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cEvents
        Inherits FENRIZABaseClassCollection(Of cEvent)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set after the base collection's parameterless constructor has run; the globals
        ''' change only for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' The parent item goes to the base collection, which gets no database handle or
            ' globals from this path.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
