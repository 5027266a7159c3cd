' Scanned documents (pages): how a page came into its batch, the change of that mode, the
' e-record, redaction, appeal and import details a page carries, and the pages of a document.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocument

        ''' <summary>How the page came into a scan batch.</summary>
        Public Enum eBatchMode
            None = 0
            Scanned = 1
            Imported = 2
        End Enum

        ''' <summary>The kind of file a page was imported from.</summary>
        Public Enum eTiffOrPDF
            TIFF = 0
            PDF = 1
        End Enum

        Public Event BatchModeChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Overrides Property BatchMode As Integer
            Get
                Return MyBase.BatchMode
            End Get
            Set(ByVal value As Integer)
                If value = MyBase.BatchMode AndAlso FieldExists("BatchMode") Then Exit Property
                MyBase.BatchMode = value
                RaiseEvent BatchModeChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Property eRecordID As Integer
            Get
                Return CIntFromObj(GetValue("eRecordID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("eRecordID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property RedactStatus As Integer
            Get
                Return CIntFromObj(GetValue("RedactStatus"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RedactStatus", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property AppealID As Integer
            Get
                Return CIntFromObj(GetValue("AppealID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AppealID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ImportFilePartyID As Integer
            Get
                Return CIntFromObj(GetValue("ImportFilePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ImportFilePartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ImageType As String
            Get
                Return CStrFromObj(GetValue("ImageType"))
            End Get
            Set(ByVal value As String)
                SetValue("ImageType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DocumentDescription As String
            Get
                Return CStrFromObj(GetValue("DocumentDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ImportFileDelimeter As String
            Get
                Return CStrFromObj(GetValue("ImportFileDelimeter"))
            End Get
            Set(ByVal value As String)
                SetValue("ImportFileDelimeter", value)
            End Set
        End Property

        ''' <summary>Set when a live image was opened in test mode: changes to it are not saved.</summary>
        Public Property OpenedReadOnly As Boolean

        ''' <summary>The size of the page's stored data, in bytes.</summary>
        Public ReadOnly Property DataLength As Long
            Get
                Return If(DocumentBytes, New Byte() {}).Length
            End Get
        End Property

        ''' <summary>Whether the page came in by e-filing.</summary>
        Public ReadOnly Property IsEfileDocument As Boolean
            Get
                Return String.Equals(SourceTableName, "tblEfileDocument", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(SourceTableName, "tblEfile", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

    End Class

    Partial Public Class cDocuments

        ''' <summary>The last page of the document (by its page sequence); Nothing when it has none.</summary>
        Public Function GetHighestPageSequence(ByVal pDocumentSequence As Integer) As cDocument
            Return Me.Where(Function(d) d.DocumentSequence = pDocumentSequence).OrderByDescending(Function(d) d.PageSequence).FirstOrDefault
        End Function

    End Class

End Namespace
