' Generated layer of the court's business objects: the columns of tblDocument as properties.
' The business rules of cDocument, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' A document row holds file location, image, page and audit columns, including five datetime
    ''' and two varbinary columns. It also has ImageToImprint, which lives only on the object.
    ''' Datetime setters map Date.MinValue to Nothing, and varbinary getters cast directly instead
    ''' of using a conversion helper.
    ''' </summary>
    <FENRIZATableInfo("tblDocument")>
    Public Class cBaseDocument
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item. GlobalClass changes only when pGlobals is not
        ''' Nothing, so a one-argument call keeps the existing globals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' DocumentID is the inherited ID under another name. Setting it changes the row key that
        ''' the other properties do not touch.
        ''' </summary>
        Public Property DocumentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SourceTableName As String
            Get
                ' SourceTableName and SourceTableID are stored as two independent columns, and
                ' this class does not check that they agree.
                Return CStrFromObj(GetValue("SourceTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("SourceTableName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SourceTableID As Integer
            Get
                Return CIntFromObj(GetValue("SourceTableID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SourceTableID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocumentExtension As String
            Get
                ' DocumentExtension and OriginalDocumentExtension are separate columns. Changing
                ' one leaves the other as it was.
                Return CStrFromObj(GetValue("DocumentExtension"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentExtension", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocumentSequence As Integer
            Get
                ' DocumentSequence and PageSequence are plain Integers. No ordering or uniqueness
                ' is enforced when they are set.
                Return CIntFromObj(GetValue("DocumentSequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentSequence", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PageSequence As Integer
            Get
                Return CIntFromObj(GetValue("PageSequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PageSequence", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ImageAccessType As Integer
            Get
                Return CIntFromObj(GetValue("ImageAccessType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ImageAccessType", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property FileDate As Date
            Get
                Return CDateFromObj(GetValue("FileDate"))
            End Get
            Set(ByVal value As Date)
                ' A VB Date cannot be Nothing, because assigning Nothing gives Date.MinValue. The
                ' setter therefore treats Date.MinValue as "no date": FileDate = Nothing reaches
                ' SetValue as Nothing, while any other date is boxed with CObj and stored as
                ' given.
                SetValue("FileDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocumentPath As String
            Get
                Return CStrFromObj(GetValue("DocumentPath"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentPath", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property OCRed As Boolean
            Get
                ' OCRed is a stored bit. This class does not set it as a side effect of any other
                ' property.
                Return CBoolFromObj(GetValue("OCRed"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("OCRed", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FiledByUserID As Integer
            Get
                Return CIntFromObj(GetValue("FiledByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' FiledByUserID is an Integer column, kept apart from CreateByUserID and
                ' ModifyByUserID below.
                SetValue("FiledByUserID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ImageStamped As Boolean
            Get
                Return CBoolFromObj(GetValue("ImageStamped"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ImageStamped", value)
            End Set
        End Property

        ''' <summary>The image waiting to be stamped (imprinted) before it is stored; not a column.</summary>
        Public Property ImageToImprint As IO.MemoryStream

        ''' <summary>
        ''' AsyncImprintProcessed is a stored column, unlike ImageToImprint just above, which is an
        ''' auto-property. That auto-property keeps a reference to the stream the caller assigned
        ''' rather than a value in the column store.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AsyncImprintProcessed As Boolean
            Get
                Return CBoolFromObj(GetValue("AsyncImprintProcessed"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AsyncImprintProcessed", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PageCount As Integer
            Get
                ' PageCount and PDFPageCount are independent columns, so setting one never updates
                ' the other.
                Return CIntFromObj(GetValue("PageCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PageCount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PDFPageCount As Integer
            Get
                Return CIntFromObj(GetValue("PDFPageCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PDFPageCount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BatchScanInsertAtRow As String
            Get
                ' BatchScanInsertAtRow is stored and returned as text, with no numeric conversion
                ' in this class.
                Return CStrFromObj(GetValue("BatchScanInsertAtRow"))
            End Get
            Set(ByVal value As String)
                SetValue("BatchScanInsertAtRow", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' The same Date.MinValue mapping as FileDate applies. An unset CreateDate is
                ' passed to SetValue as Nothing, not as the earliest Date.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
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

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' ModifyByUserID is written only when a caller sets it. Nothing here updates it
                ' when other properties change.
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' ModifyDate also stores Nothing for Date.MinValue. Setting other properties does
                ' not refresh it.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property HasImage As Boolean
            Get
                ' HasImage, HasCurrentImage and HasOriginalImage are three separate bits. This
                ' class does not derive any of them from the image columns.
                Return CBoolFromObj(GetValue("HasImage"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("HasImage", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property BatchMode As Integer
            Get
                Return CIntFromObj(GetValue("BatchMode"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BatchMode", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property HasCurrentImage As Boolean
            Get
                Return CBoolFromObj(GetValue("HasCurrentImage"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("HasCurrentImage", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property HasOriginalImage As Boolean
            Get
                Return CBoolFromObj(GetValue("HasOriginalImage"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("HasOriginalImage", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OriginalDocumentExtension As String
            Get
                Return CStrFromObj(GetValue("OriginalDocumentExtension"))
            End Get
            Set(ByVal value As String)
                SetValue("OriginalDocumentExtension", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property BadImage As Boolean
            Get
                ' BadImage and PreviouslyStamped are plain stored bits, independent of
                ' ImageStamped above.
                Return CBoolFromObj(GetValue("BadImage"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("BadImage", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property PreviouslyStamped As Boolean
            Get
                Return CBoolFromObj(GetValue("PreviouslyStamped"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PreviouslyStamped", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property QCByUserID As Integer
            Get
                Return CIntFromObj(GetValue("QCByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("QCByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property VerifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("VerifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("VerifyByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property QCDate As Date
            Get
                Return CDateFromObj(GetValue("QCDate"))
            End Get
            Set(ByVal value As Date)
                ' QCDate follows the same rule: Date.MinValue goes to SetValue as Nothing, and any
                ' other date is boxed as given.
                SetValue("QCDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property VerifyDate As Date
            Get
                Return CDateFromObj(GetValue("VerifyDate"))
            End Get
            Set(ByVal value As Date)
                ' VerifyDate uses the same Date.MinValue-to-Nothing mapping as the other datetime
                ' setters.
                SetValue("VerifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocumentShare As String
            Get
                Return CStrFromObj(GetValue("DocumentShare"))
            End Get
            Set(ByVal value As String)
                ' DocumentShare and DocumentPath are separate text columns, and nothing here joins
                ' them into a full path.
                SetValue("DocumentShare", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OriginalDocumentPath As String
            Get
                Return CStrFromObj(GetValue("OriginalDocumentPath"))
            End Get
            Set(ByVal value As String)
                SetValue("OriginalDocumentPath", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ScanBatch_CaseNumber As String
            Get
                Return CStrFromObj(GetValue("ScanBatch_CaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ScanBatch_CaseNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property MediaFileName As String
            Get
                Return CStrFromObj(GetValue("MediaFileName"))
            End Get
            Set(ByVal value As String)
                SetValue("MediaFileName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ExpectedPageCount As Integer
            Get
                Return CIntFromObj(GetValue("ExpectedPageCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExpectedPageCount", value)
            End Set
        End Property

        <DBColumn("varbinary")>
        Public Overridable Property DocumentImage As Byte()
            Get
                ' No conversion helper is used here. A stored Nothing comes back as Nothing, and
                ' any stored value that is not a Byte array makes CType throw
                ' InvalidCastException.
                Return CType(GetValue("DocumentImage"), Byte())
            End Get
            Set(ByVal value As Byte())
                ' The array is passed to SetValue as the reference the caller holds.
                SetValue("DocumentImage", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OriginalDocumentShare As String
            Get
                Return CStrFromObj(GetValue("OriginalDocumentShare"))
            End Get
            Set(ByVal value As String)
                SetValue("OriginalDocumentShare", value)
            End Set
        End Property

        <DBColumn("varbinary")>
        Public Overridable Property OriginalDocumentImage As Byte()
            Get
                ' This getter casts with CType in the same way as DocumentImage. A value that is
                ' not a Byte array throws InvalidCastException.
                Return CType(GetValue("OriginalDocumentImage"), Byte())
            End Get
            Set(ByVal value As Byte())
                SetValue("OriginalDocumentImage", value)
            End Set
        End Property

    End Class

    Partial Public Class cDocument
        Inherits cBaseDocument

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Both arguments are forwarded unchanged to cBaseDocument.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cDocuments
        Inherits FENRIZABaseClassCollection(Of cDocument)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The base collection parameterless constructor runs implicitly, then _DB is assigned.
            ' A non-Nothing pGlobals is written to FENRIZABaseClassItem.GlobalClass.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item is passed straight to the base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
