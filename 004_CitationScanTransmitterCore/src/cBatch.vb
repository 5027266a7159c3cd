''' <summary>
''' A batch of scanned citations as the data part reads it from tblBatch, with the citations
''' scanned into it.
''' </summary>
Public Class cBatch
    Public Property BatchID As Integer
    Public Property Agency As String = String.Empty
    Public Property CreateBy As String = String.Empty
    Public Property CreateDate As Date
    Public Property Sequence As Integer
    Public Property ScanCompleteDate As Date
    Public Property CompleteDate As Date
    Public Property CountyBranchID As Integer
    Public Property OfficerID As Integer
    Public Property ECitationBatch As Boolean
    Public Property OfficerSworn As Boolean
    Public Property MagistrateSworn As Boolean
    Public Property IgnoreCheckDigit As Boolean
    Public Property Citations As New cCitations
End Class

Public Class cBatches
    Inherits List(Of cBatch)
End Class

''' <summary>
''' What is kept of an uploaded batch for its printed summary.
''' </summary>
<Serializable()>
Public Class cBatchSummary
    Public Property BatchID As Integer
    Public Property Agency As String = String.Empty
    Public Property Sequence As Integer
    Public Property CreateDate As Date
    Public Property UploadDate As Date
    Public Property Citations As New List(Of cCitationSummary)
End Class
