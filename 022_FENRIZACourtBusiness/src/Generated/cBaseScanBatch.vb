' Generated layer of the court's business objects: the columns of tblScanBatch as properties.
' The business rules of cScanBatch, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed access to tblScanBatch. It holds three user-and-date pairs (checked out, finalized,
    ''' created), a file date, a bad-image count, a type, a court type and an imprint flag. The
    ''' class fills none of these itself, so callers set both halves of each pair.
    ''' </summary>
    <FENRIZATableInfo("tblScanBatch")>
    Public Class cBaseScanBatch
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item first. The shared GlobalClass is overwritten only
        ''' when globals are supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Another name for the inherited ID, with no DBColumn attribute.
        ''' </summary>
        Public Property ScanBatchID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' CheckedOutByUserID and CheckedOutDate are separate columns. Setting one leaves the other
        ''' as it was.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CheckedOutByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CheckedOutByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckedOutByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' Plain integers, and 0 is written as 0. The getters convert through CIntFromObj.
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

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CheckedOutDate As Date
            Get
                Return CDateFromObj(GetValue("CheckedOutDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj gives both If branches the type Object, so New Date() is stored as Nothing
                ' and not as a real date. Any other date is boxed and stored.
                SetValue("CheckedOutDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' No range check before SetValue, so a negative count is stored as given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property BadImageCount As Integer
            Get
                Return CIntFromObj(GetValue("BadImageCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BadImageCount", value)
            End Set
        End Property

        ''' <summary>
        ''' Independent of FinalizeDate. Writing one does not fill in the other.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FinalizeByUserID As Integer
            Get
                Return CIntFromObj(GetValue("FinalizeByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FinalizeByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property FinalizeDate As Date
            Get
                Return CDateFromObj(GetValue("FinalizeDate"))
            End Get
            Set(ByVal value As Date)
                ' Same rule as the other dates: an unassigned Date becomes Nothing.
                SetValue("FinalizeDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' FileDate is its own column and is unrelated to CreateDate in this code.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property FileDate As Date
            Get
                Return CDateFromObj(GetValue("FileDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("FileDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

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
                ' Date.MinValue is written as Nothing; other values are stored as given.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Boolean column read through CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property ImprintImage As Boolean
            Get
                Return CBoolFromObj(GetValue("ImprintImage"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ImprintImage", value)
            End Set
        End Property

    End Class

    Partial Public Class cScanBatch
        Inherits cBaseScanBatch

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseScanBatch.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cScanBatches
        Inherits cGlobalList(Of cScanBatch)

        ''' <summary>
        ''' cScanBatches derives from cGlobalList, not FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned after the implicit parameterless base constructor. Globals are set on
        ''' the type-wide GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the list from an existing item through the cGlobalList constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
