' Generated layer of the court's business objects: the columns of tblQuery as properties.
' The business rules of cQuery, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' cBaseQuery maps the key and many string-named columns of tblQuery, plus one property that is
    ''' kept only on the object.
    ''' </summary>
    <FENRIZATableInfo("tblQuery")>
    Public Class cBaseQuery
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base constructor first; GlobalClass is replaced only if
        ''' pGlobals is supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' QueryID is an alias of the inherited ID, so reading or writing it uses the same value as
        ''' ID.
        ''' </summary>
        Public Property QueryID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                ' Active is stored as given; this class does not filter on it.
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property QueryKey As String
            Get
                Return CStrFromObj(GetValue("QueryKey"))
            End Get
            Set(ByVal value As String)
                ' QueryKey is stored unchanged; no uniqueness or format check happens here.
                SetValue("QueryKey", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property StorageItemID As Integer
            Get
                Return CIntFromObj(GetValue("StorageItemID"))
            End Get
            Set(ByVal value As Integer)
                ' The integer is stored as given, so 0 stays 0 and is not replaced by Nothing.
                SetValue("StorageItemID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AccessRightName As String
            Get
                Return CStrFromObj(GetValue("AccessRightName"))
            End Get
            Set(ByVal value As String)
                ' AccessRightName is only stored here; nothing in this class checks the right.
                SetValue("AccessRightName", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property PreserveUserEnteredValues As Boolean
            Get
                Return CBoolFromObj(GetValue("PreserveUserEnteredValues"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PreserveUserEnteredValues", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocumentTemplateID As Integer
            Get
                Return CIntFromObj(GetValue("DocumentTemplateID"))
            End Get
            Set(ByVal value As Integer)
                ' DocumentTemplateID is a plain integer, and nothing here checks that a template
                ' with this ID exists.
                SetValue("DocumentTemplateID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property QueryText As String
            Get
                Return CStrFromObj(GetValue("QueryText"))
            End Get
            Set(ByVal value As String)
                ' QueryText is stored as given, without any parsing or validation in this class.
                SetValue("QueryText", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketCodeID As Integer
            Get
                ' The getter converts with CIntFromObj and the setter stores an Integer, so code
                ' that uses this property always sees a number.
                Return CIntFromObj(GetValue("DocketCodeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocketCodeID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AutoFinalize As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoFinalize"))
            End Get
            Set(ByVal value As Boolean)
                ' AutoFinalize, like every Boolean here, is stored explicitly even when False.
                SetValue("AutoFinalize", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SkipRowCount As Integer
            Get
                Return CIntFromObj(GetValue("SkipRowCount"))
            End Get
            Set(ByVal value As Integer)
                ' SkipRowCount is stored as given, with no check that it is zero or positive.
                SetValue("SkipRowCount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultDelimiter As String
            Get
                Return CStrFromObj(GetValue("DefaultDelimiter"))
            End Get
            Set(ByVal value As String)
                ' DefaultDelimiter is stored as given, so an empty string and Nothing remain two
                ' different values.
                SetValue("DefaultDelimiter", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AutoDocketImage As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoDocketImage"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoDocketImage", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultDirectory As String
            Get
                Return CStrFromObj(GetValue("DefaultDirectory"))
            End Get
            Set(ByVal value As String)
                ' The directory columns hold text only; nothing here checks that the paths exist.
                SetValue("DefaultDirectory", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultProcessedDirectory As String
            Get
                Return CStrFromObj(GetValue("DefaultProcessedDirectory"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultProcessedDirectory", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultExtension As String
            Get
                Return CStrFromObj(GetValue("DefaultExtension"))
            End Get
            Set(ByVal value As String)
                ' DefaultExtension and DefaultFilter are stored as given, with no check of their
                ' format.
                SetValue("DefaultExtension", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultFilter As String
            Get
                Return CStrFromObj(GetValue("DefaultFilter"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultFilter", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequireUserInput As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireUserInput"))
            End Get
            Set(ByVal value As Boolean)
                ' RequireUserInput and UseSearchGrid are independent flags with no rule linking
                ' them in this class.
                SetValue("RequireUserInput", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property UseSearchGrid As Boolean
            Get
                Return CBoolFromObj(GetValue("UseSearchGrid"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UseSearchGrid", value)
            End Set
        End Property

        ''' <summary>The docket entry that a report of the query files itself under while it runs; not a column.</summary>
        Public Property QueryAutoDocket As cCaseDocket

        <DBColumn("nvarchar")>
        Public Overridable Property QueryType As String
            Get
                Return CStrFromObj(GetValue("QueryType"))
            End Get
            Set(ByVal value As String)
                ' QueryType is free text, with no check here against a fixed set of types.
                SetValue("QueryType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DashboardRightName As String
            Get
                Return CStrFromObj(GetValue("DashboardRightName"))
            End Get
            Set(ByVal value As String)
                ' DashboardRightName is a separate column from AccessRightName, so setting one
                ' never changes the other.
                SetValue("DashboardRightName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultTextQualifier As String
            Get
                Return CStrFromObj(GetValue("DefaultTextQualifier"))
            End Get
            Set(ByVal value As String)
                ' DefaultTextQualifier goes to SetValue unchanged; an empty string is not turned
                ' into Nothing.
                SetValue("DefaultTextQualifier", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RunCaseListID As Integer
            Get
                Return CIntFromObj(GetValue("RunCaseListID"))
            End Get
            Set(ByVal value As Integer)
                ' RunCaseListID is a plain integer, so 0 stays 0.
                SetValue("RunCaseListID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property QueryGroup As String
            Get
                Return CStrFromObj(GetValue("QueryGroup"))
            End Get
            Set(ByVal value As String)
                ' QueryGroup is stored as given; two spellings of the same group stay distinct.
                SetValue("QueryGroup", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property HideOnMainMenu As Boolean
            Get
                Return CBoolFromObj(GetValue("HideOnMainMenu"))
            End Get
            Set(ByVal value As Boolean)
                ' HideOnMainMenu is stored explicitly, so False is written as False rather than
                ' left empty.
                SetValue("HideOnMainMenu", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LongDescription As String
            Get
                Return CStrFromObj(GetValue("LongDescription"))
            End Get
            Set(ByVal value As String)
                ' LongDescription is a separate column from Description, and each property reads
                ' only its own key.
                SetValue("LongDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProcessActionTypeCode As String
            Get
                Return CStrFromObj(GetValue("ProcessActionTypeCode"))
            End Get
            Set(ByVal value As String)
                ' This code is text, like cProcessActionType.ProcessActionTypeCode, and nothing
                ' here checks that a matching type exists.
                SetValue("ProcessActionTypeCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DisplayOrder As Integer
            Get
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                ' DisplayOrder is stored as given; nothing here enforces uniqueness or order among
                ' queries.
                SetValue("DisplayOrder", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProgramControl As String
            Get
                Return CStrFromObj(GetValue("ProgramControl"))
            End Get
            Set(ByVal value As String)
                ' ProgramControl and Printer are plain text values passed through unchanged.
                SetValue("ProgramControl", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Printer As String
            Get
                Return CStrFromObj(GetValue("Printer"))
            End Get
            Set(ByVal value As String)
                SetValue("Printer", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property WordForm As Boolean
            Get
                Return CBoolFromObj(GetValue("WordForm"))
            End Get
            Set(ByVal value As Boolean)
                ' WordForm and WordAllowEditing are separate columns, so turning on one does not
                ' affect the other.
                SetValue("WordForm", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ExportFieldNames As String
            Get
                Return CStrFromObj(GetValue("ExportFieldNames"))
            End Get
            Set(ByVal value As String)
                ' ExportFieldNames is a single string, and this class does not split or check it.
                SetValue("ExportFieldNames", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property DelayPrintingUntilAfterPost As Boolean
            Get
                Return CBoolFromObj(GetValue("DelayPrintingUntilAfterPost"))
            End Get
            Set(ByVal value As Boolean)
                ' This flag is stored as given, and nothing here ties it to AutoFinalize.
                SetValue("DelayPrintingUntilAfterPost", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property TruncateOnImport As Boolean
            Get
                Return CBoolFromObj(GetValue("TruncateOnImport"))
            End Get
            Set(ByVal value As Boolean)
                ' TruncateOnImport and RefreshAfterListAction are each stored as plain Booleans,
                ' False included.
                SetValue("TruncateOnImport", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RefreshAfterListAction As Boolean
            Get
                Return CBoolFromObj(GetValue("RefreshAfterListAction"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RefreshAfterListAction", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property WordAllowEditing As Boolean
            Get
                Return CBoolFromObj(GetValue("WordAllowEditing"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("WordAllowEditing", value)
            End Set
        End Property

    End Class

    Partial Public Class cQuery
        Inherits cBaseQuery

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards to cBaseQuery, because constructors are not inherited.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    ''' <summary>
    ''' cBaseQueries is not declared Partial and has no database constructor; cQueries adds that
    ''' constructor.
    ''' </summary>
    Public Class cBaseQueries
        Inherits cGlobalList(Of cQuery)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent item to cGlobalList.
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cQueries
        Inherits cBaseQueries

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database is assigned to _DB after the implicit parameterless base constructor
            ' has run, and a given pGlobals replaces the Shared GlobalClass for every item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Forwards the parent item through cBaseQueries.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
