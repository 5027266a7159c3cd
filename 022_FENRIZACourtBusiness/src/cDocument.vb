' A document page (or a whole PDF) filed under any record: its image is kept in the row
' (DocumentImage, with the first version in OriginalDocumentImage) or in a file on a share.
Namespace FENRIZA.Court.Business

    Public Enum eImageType
        Unsupported = 0
        TIF = 1
        Tiff = TIF
        eTIF = TIF
        ImageTif = TIF
        PDF = 2
        xPDF = PDF
        ImagePDF = PDF
        PDFDocument = PDF
        Image = 3
    End Enum

    ''' <summary>Which image of a document is read: the current or the original one, and from where.</summary>
    Public Enum eImageAccessType
        NotSet = 0
        Current = 1
        CurrentFile = 2
        Original = 3
        OriginalFile = 4
        OriginalImage = 5
        RedactedImage = 6
        RedactedImageFolder = 7
        StreamGetImage = 8
        ForceOriginalNoSaving = 9
        ForceDownloadNoSaving = 10
        FENRIZADocumentManagement = 11
        Post_Processing = 12
    End Enum

    Partial Public Class cDocument
        Private _ImageStream As IO.MemoryStream

        ''' <summary>The last error of SaveImage; Nothing after a success.</summary>
        Public Property LastError As Exception

        ''' <summary>The kind of file the document is, from its extension.</summary>
        Public Property eDocumentExtension As eImageType
            Get
                Select Case If(DocumentExtension, "").Trim.TrimStart("."c).ToLowerInvariant
                    Case "tif", "tiff" : Return eImageType.TIF
                    Case "pdf" : Return eImageType.PDF
                    Case "jpg", "jpeg", "png", "bmp", "gif" : Return eImageType.Image
                    Case Else : Return eImageType.Unsupported
                End Select
            End Get
            Set(ByVal value As eImageType)
                Select Case value
                    Case eImageType.TIF : DocumentExtension = ".tif"
                    Case eImageType.PDF : DocumentExtension = ".pdf"
                End Select
            End Set
        End Property

        Private ReadOnly Property WantsOriginal As Boolean
            Get
                Return ImageAccessType = eImageAccessType.Original OrElse ImageAccessType = eImageAccessType.OriginalFile OrElse ImageAccessType = eImageAccessType.OriginalImage OrElse ImageAccessType = eImageAccessType.ForceOriginalNoSaving
            End Get
        End Property

        ''' <summary>
        ''' The image as ImageAccessType asks (the original or the current one): the bytes of the
        ''' row, else the file at share and path; Nothing when the document has no image.
        ''' </summary>
        Public ReadOnly Property ImageStream As IO.MemoryStream
            Get
                If _ImageStream Is Nothing Then
                    Dim lBytes As Byte() = If(WantsOriginal, If(OriginalDocumentImage, DocumentImage), DocumentImage)
                    If lBytes Is Nothing Then
                        Dim lFile As String = If(WantsOriginal AndAlso OriginalDocumentPath <> "", IO.Path.Combine(OriginalDocumentShare, OriginalDocumentPath), If(DocumentPath = "", "", IO.Path.Combine(DocumentShare, DocumentPath)))
                        If lFile <> "" AndAlso IO.File.Exists(lFile) Then lBytes = IO.File.ReadAllBytes(lFile)
                    End If
                    If lBytes IsNot Nothing Then _ImageStream = New IO.MemoryStream(lBytes, False)
                End If
                Return _ImageStream
            End Get
        End Property

        Public Sub DisposeOfImageStream()
            If _ImageStream IsNot Nothing Then _ImageStream.Dispose()
            _ImageStream = Nothing
        End Sub

        ''' <summary>
        ''' Takes a new image into the row: the first one also becomes the original (and so does
        ''' any when pAsOriginal, unless an original is kept); a later one is kept beside it (HasOriginalImage). pPageCount above 0 is stored; pSave stores the row now.
        ''' False, with LastError set, when the image could not be read or stored.
        ''' </summary>
        Public Function SaveImage(ByVal pStream As IO.Stream, Optional ByVal pAsOriginal As Boolean = False, Optional ByVal pPageCount As Integer = 0, Optional ByVal pSave As Boolean = True, Optional ByVal pComment As String = "", Optional ByVal pAutoSave As Boolean = True, Optional ByVal pKeepOriginal As Boolean = True) As Boolean
            Try
                LastError = Nothing
                Dim lBytes As Byte()
                Using lCopy As New IO.MemoryStream
                    If pStream.CanSeek Then pStream.Position = 0
                    pStream.CopyTo(lCopy)
                    lBytes = lCopy.ToArray
                End Using
                If (pAsOriginal AndAlso Not HasOriginalImage) OrElse OriginalDocumentImage Is Nothing Then
                    OriginalDocumentImage = lBytes
                    OriginalDocumentExtension = DocumentExtension
                Else
                    HasOriginalImage = True
                End If
                DocumentImage = lBytes
                If Not IsNew Then DocumentPath = Nothing : SetImagePath() ' the stored image's name follows its extension
                HasImage = True : HasCurrentImage = True
                If pPageCount > 0 Then PageCount = pPageCount
                If eDocumentExtension = eImageType.PDF Then Try : PDFPageCount = cDocuments.PdfPageCount(lBytes) : Catch : End Try ' a PDF's pages are counted as it is stored
                DisposeOfImageStream()
                If pSave OrElse pAutoSave Then Save()
                Return True
            Catch ex As Exception
                LastError = ex
                Return False
            End Try
        End Function

    End Class

    Partial Public Class cDocuments

        ''' <summary>Replaces the items with the documents filed under that record, in sequence.</summary>
        Public Sub LoadBySourceTableIDSourceTableName(ByVal pSourceTableID As Integer, ByVal pSourceTableName As String)
            LoadBySQL("SELECT * FROM tblDocument WHERE SourceTableID = @SourceTableID AND SourceTableName = @SourceTableName ORDER BY DocumentSequence, PageSequence", _DB.Param("@SourceTableID", pSourceTableID), _DB.Param("@SourceTableName", If(pSourceTableName, "")))
        End Sub

        Public Function GetByDocumentSequencePageSequence(ByVal pDocumentSequence As Integer, ByVal pPageSequence As Integer) As cDocument
            Return Me.FirstOrDefault(Function(d) d.DocumentSequence = pDocumentSequence AndAlso d.PageSequence = pPageSequence)
        End Function

        Public Function GetNextDocSequence() As Integer
            Return If(Count = 0, 1, Me.Max(Function(d) d.DocumentSequence) + 1)
        End Function

        ''' <summary>The pages of the documents.</summary>
        Public Function PageCount() As Integer
            Return Me.Sum(Function(d) Math.Max(d.PageCount, 1))
        End Function

        ''' <summary>Stores the documents; new ones are filed under the record that holds the collection.</summary>
        Public Overrides Sub Save()
            If ParentItem IsNot Nothing Then
                For Each lDocument As cDocument In Me.Where(Function(d) d.IsNew)
                    lDocument.SourceTableName = ParentItem.GetTableName
                    lDocument.SourceTableID = ParentItem.ID
                Next
            End If
            MyBase.Save()
        End Sub

    End Class

End Namespace
