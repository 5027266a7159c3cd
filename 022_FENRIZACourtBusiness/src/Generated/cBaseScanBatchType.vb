' Generated layer of the court's business objects: the columns of tblScanBatchType as properties.
' The business rules of cScanBatchType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' FENRIZATableInfo ties the class to tblScanBatchType. Each column property uses its column
    ''' name as the key for both GetValue and SetValue, so the getter and the setter always address
    ''' the same slot.
    ''' </summary>
    <FENRIZATableInfo("tblScanBatchType")>
    Public Class cBaseScanBatchType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database is passed to the base first. GlobalClass is assigned only when pGlobals is
        ''' supplied; Nothing keeps the current shared value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This alias has no DBColumn attribute and reads and writes the inherited ID.
        ''' cBaseScanBatchQueueType keeps a column under this same name.
        ''' </summary>
        Public Property ScanBatchTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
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

        ''' <summary>
        ''' The code is free text here, with no uniqueness or length check in this layer; two rows
        ''' may hold the same code.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ScanBatchTypeCode As String
            Get
                Return CStrFromObj(GetValue("ScanBatchTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ScanBatchTypeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ScanBatchTypeDescription As String
            Get
                Return CStrFromObj(GetValue("ScanBatchTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("ScanBatchTypeDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' DocketsOnly and ScanImagesToDocketsOnlyBatch are separate bit columns. Nothing in this
        ''' class ties one to the other, so each can be true or false independently.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property DocketsOnly As Boolean
            Get
                Return CBoolFromObj(GetValue("DocketsOnly"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DocketsOnly", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ScanImagesToDocketsOnlyBatch As Boolean
            Get
                Return CBoolFromObj(GetValue("ScanImagesToDocketsOnlyBatch"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ScanImagesToDocketsOnlyBatch", value)
            End Set
        End Property

    End Class

    Partial Public Class cScanBatchType
        Inherits cBaseScanBatchType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards both arguments unchanged, so the base class alone decides whether
            ' GlobalClass is replaced.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cScanBatchTypes
        Inherits cGlobalList(Of cScanBatchType)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set after the implicit base constructor. GlobalClass is reached through the type
        ''' name, so this changes the shared value seen by every item, and only when pGlobals is not
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This passes the parent straight to cGlobalList and sets neither _DB nor GlobalClass
        ''' here.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
