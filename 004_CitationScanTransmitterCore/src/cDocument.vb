''' <summary>
''' One stored page image (a row of tblDocument) and where the image service keeps it.
''' </summary>
Public Class cDocument
    ''' <summary>
    ''' This is the row's key; UploadBatch passes it to the image service, which files the image
    ''' under it.
    ''' </summary>
    Public Property DocumentID As Integer
    Public Property SourceTableName As String = String.Empty
    Public Property SourceTableID As Integer
    Public Property DocumentShare As String = String.Empty
    Public Property DocumentPath As String = String.Empty
    Public Property DocumentExtension As String = String.Empty
    Public Property DocumentImage As Byte()
    ''' <summary>
    ''' DocumentSequence counts the citation's pages from 1, while PageSequence starts at the value
    ''' InsertCitation returns, so three pages starting at 5 get 1, 2, 3 and 5, 6, 7.
    ''' </summary>
    Public Property DocumentSequence As Integer
    Public Property PageSequence As Integer
    Public Property OriginalDocumentShare As String = String.Empty
    Public Property OriginalDocumentPath As String = String.Empty
    Public Property OriginalDocumentExtension As String = String.Empty
    Public Property OriginalDocumentImage As Byte()
    Public Property ModifyByUserID As Integer
    Public Property ModifyDate As Date
End Class

Public Class cDocuments
    Inherits List(Of cDocument)
End Class
