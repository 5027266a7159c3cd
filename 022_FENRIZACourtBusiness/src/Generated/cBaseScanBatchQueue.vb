' Generated layer of the court's business objects: the columns of tblScanBatchQueue as properties.
' The business rules of cScanBatchQueue, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed access to tblScanBatchQueue: a scan batch number, a queue type, and start and
    ''' completion stamps, each stamp made of a date and a user ID.
    ''' </summary>
    <FENRIZATableInfo("tblScanBatchQueue")>
    Public Class cBaseScanBatchQueue
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item. GlobalClass changes only when pGlobals is supplied,
        ''' and that change affects every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' ScanBatchQueueID is the inherited ID under a table-specific name.
        ''' </summary>
        Public Property ScanBatchQueueID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as a plain integer. No batch is looked up or loaded here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ScanBatchID As Integer
            Get
                Return CIntFromObj(GetValue("ScanBatchID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ScanBatchID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ScanBatchQueueTypeID As Integer
            Get
                Return CIntFromObj(GetValue("ScanBatchQueueTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ScanBatchQueueTypeID", value)
            End Set
        End Property

        ''' <summary>
        ''' Writing New Date() stores Nothing, while a real start date is boxed and stored. The
        ''' getter converts back through CDateFromObj.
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

        ''' <summary>
        ''' Independent of StartDate. Setting a user does not stamp a date.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property StartByUserID As Integer
            Get
                Return CIntFromObj(GetValue("StartByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StartByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CompleteDate As Date
            Get
                Return CDateFromObj(GetValue("CompleteDate"))
            End Get
            Set(ByVal value As Date)
                ' An entry assigned New Date() here has Nothing written for CompleteDate, and any
                ' real date is stored boxed.
                SetValue("CompleteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Stored as given, with no link checked between it and CompleteDate.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CompleteByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CompleteByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CompleteByUserID", value)
            End Set
        End Property

    End Class

    Partial Public Class cScanBatchQueue
        Inherits cBaseScanBatchQueue

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseScanBatchQueue.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cScanBatchQueues
        Inherits FENRIZABaseClassCollection(Of cScanBatchQueue)

        ''' <summary>
        ''' This collection derives from FENRIZABaseClassCollection, unlike the cGlobalList-based
        ''' lists.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned after the implicit base constructor runs. Supplied globals go to the
        ''' shared GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Hands an existing item to the base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
