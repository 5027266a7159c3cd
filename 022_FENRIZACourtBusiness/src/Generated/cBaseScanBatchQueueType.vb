' Generated layer of the court's business objects: the columns of tblScanBatchQueueType as properties.
' The business rules of cScanBatchQueueType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' FENRIZATableInfo ties the class to tblScanBatchQueueType. Each column property below reads
    ''' through GetValue and writes through SetValue of FENRIZABaseClassItem. The getter and the
    ''' setter pass the same name literal, so a value that is set is read back from the same slot.
    ''' Renaming a property leaves that literal unchanged.
    ''' </summary>
    <FENRIZATableInfo("tblScanBatchQueueType")>
    Public Class cBaseScanBatchQueueType
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' The parameterless form sets nothing itself, so the database and the globals are whatever
        ''' the base default constructor leaves.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' pGlobals is optional. When it is Nothing the assignment is skipped, so GlobalClass keeps
        ''' the value it already held rather than being cleared.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database goes to the base class before GlobalClass is touched, so the base
            ' constructor always runs with the database given, whatever pGlobals is.
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is a key alias with no DBColumn attribute, unlike the column properties. It reads
        ''' and writes the inherited ID, so setting ScanBatchQueueTypeID and setting ID are the same
        ''' operation.
        ''' </summary>
        Public Property ScanBatchQueueTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Every column below follows one pattern. DBColumn names the SQL type. The getter converts
        ''' the stored object with the CxxFromObj helper that matches the property type. The setter
        ''' hands the typed value to SetValue. Overridable lets the partial cScanBatchQueueType
        ''' replace either accessor.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property ShowImageControl As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowImageControl"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowImageControl", value)
            End Set
        End Property

        ''' <summary>
        ''' The count is stored and returned as a plain Integer. This layer applies no minimum, so
        ''' zero or a negative value passes through unchanged.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property VerifyImageCount As Integer
            Get
                Return CIntFromObj(GetValue("VerifyImageCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("VerifyImageCount", value)
            End Set
        End Property

        ''' <summary>
        ''' This is an independent bit. Nothing in this class relates it to ShowImageControl or
        ''' RequireViewEveryImage, so any combination can be stored.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AllowMultiUser As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowMultiUser"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowMultiUser", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ShowCaseFileLocation As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowCaseFileLocation"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowCaseFileLocation", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RightName As String
            Get
                Return CStrFromObj(GetValue("RightName"))
            End Get
            Set(ByVal value As String)
                SetValue("RightName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ScanBatchQueueTypeKey As String
            Get
                Return CStrFromObj(GetValue("ScanBatchQueueTypeKey"))
            End Get
            Set(ByVal value As String)
                SetValue("ScanBatchQueueTypeKey", value)
            End Set
        End Property

        ''' <summary>
        ''' This int uses the same name that cBaseScanBatchType gives to its ID alias. The value is
        ''' written as given; nothing here checks that a matching row exists.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ScanBatchTypeID As Integer
            Get
                Return CIntFromObj(GetValue("ScanBatchTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ScanBatchTypeID", value)
            End Set
        End Property

        ''' <summary>
        ''' Sequence is only stored and returned. This class does no ordering, renumbering or
        ''' duplicate check, so two rows can carry the same number.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property Sequence As Integer
            Get
                Return CIntFromObj(GetValue("Sequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Sequence", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ScanBatchQueueTypeDescription As String
            Get
                Return CStrFromObj(GetValue("ScanBatchQueueTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("ScanBatchQueueTypeDescription", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequireViewEveryImage As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireViewEveryImage"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireViewEveryImage", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property FinalizeBatch As Boolean
            Get
                Return CBoolFromObj(GetValue("FinalizeBatch"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FinalizeBatch", value)
            End Set
        End Property

        ''' <summary>
        ''' The format is an Integer code. This class gives its numbers no meaning and does not
        ''' convert them to an enum.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseNumberFormat As Integer
            Get
                Return CIntFromObj(GetValue("CaseNumberFormat"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseNumberFormat", value)
            End Set
        End Property

    End Class

    Partial Public Class cScanBatchQueueType
        Inherits cBaseScanBatchQueueType

        ''' <summary>
        ''' This is needed so the type can be created without arguments; it delegates to the base
        ''' parameterless constructor.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments are forwarded, so the Nothing check on pGlobals happens once, in
        ''' cBaseScanBatchQueueType.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cScanBatchQueueTypes
        Inherits cGlobalList(Of cScanBatchQueueType)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set after the implicit parameterless base constructor has run. GlobalClass is
        ''' reached through the type name FENRIZABaseClassItem, so it is a shared member. The
        ''' assignment therefore changes it for every item, not only for this list, and it is
        ''' skipped when pGlobals is Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item goes to cGlobalList unchanged. This overload leaves _DB and GlobalClass
        ''' to whatever the base constructor derives from the parent.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
