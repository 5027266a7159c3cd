Imports CitationScanTransmitter.Core
Imports CitationScanTransmitter.Data

''' <summary>
''' Shared-only wrapper around the batch data layer. A scanned batch stays in memory until its
''' upload creates it in the court, writes its citations and sends their pages to the image web
''' service. CSTModule.Database must be assigned first.
''' </summary>
Public NotInheritable Class bBatch

    Private Sub New()

    End Sub

    Private Shared ReadOnly Property ConnectionString() As String
        Get
            Return CSTModule.Database.GetConnectionStringFull()
        End Get
    End Property

    ''' <summary>
    ''' The address of the image web service: the setting CST.ImageWebServiceEndPoint (tblSetting)
    ''' of the data layer's settings group, else the one for all groups.
    ''' </summary>
    Public Shared Function ImageServiceUrl() As String
        Using db As New dApplicationSettings(ConnectionString)
            Return If(db.GetSettings(CSTModule.Globals.DataLayer.SettingsGroup)("cst.imagewebserviceendpoint"), db.GetSettings("")("cst.imagewebserviceendpoint"))
        End Using
    End Function

    Public Shared Function CreateBatch(ByVal agency As String, ByVal createBy As String, ByVal countyBranchId As Integer, ByVal officerId As Integer, ByVal eCitation As Boolean, ByVal ignoreCheckDigit As Boolean) As cBatch
        Using db As New dBatch(ConnectionString)
            Return db.CreateBatch(agency, createBy, countyBranchId, officerId, eCitation, ignoreCheckDigit)
        End Using
    End Function

    ''' <summary>
    ''' A batch that exists only in memory (BatchID 0) while it is scanned and keyed.
    ''' </summary>
    Public Shared Function CreateTempBatch(ByVal agency As String, ByVal createBy As String, ByVal countyBranchId As Integer, ByVal officerId As Integer, ByVal eCitation As Boolean, ByVal ignoreCheckDigit As Boolean) As cBatch
        Return New cBatch With {.Agency = agency, .CreateBy = createBy, .CountyBranchID = countyBranchId, .OfficerID = officerId,
                                .ECitationBatch = eCitation, .IgnoreCheckDigit = ignoreCheckDigit, .CreateDate = Now}
    End Function

    Public Shared Function GetBatchesForAgency(ByVal agency As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal officerId As Integer, ByVal sworn As Integer) As cBatches
        Using db As New dBatch(ConnectionString)
            Return db.GetBatchesForAgency(agency, fromDate, toDate, officerId, sworn)
        End Using
    End Function

    ''' <summary>
    ''' Reads the batch's citations from the court, each with the pages that the image web
    ''' service keeps for its documents.
    ''' </summary>
    Public Shared Function GetCitationsForBatch(ByVal batch As cBatch) As cBatch
        Using db As New dCitation(ConnectionString), docs As New dDocument(ConnectionString), ws As New wsImage(ImageServiceUrl())
            batch.Citations = db.GetCitationsForBatch(batch.BatchID)
            For Each c As cCitation In batch.Citations
                For Each d As cDocument In docs.GetCitationImage(c.CitationID)
                    c.Citation.Add(ws.GetCurrentImage(d.DocumentID))
                Next
                c.PageCount = c.Citation.Count
            Next
        End Using
        Return batch
    End Function

    ''' <summary>
    ''' True when the batch has citations and every one of them holds a valid number.
    ''' </summary>
    Public Shared Function Valid(ByVal batch As cBatch) As Boolean
        Return batch.Citations.Count > 0 AndAlso batch.Citations.All(Function(c) c.Valid)
    End Function

    Public Shared Function CreateBatchSummary(ByVal batch As cBatch) As cBatchSummary
        Dim summary As New cBatchSummary With {.BatchID = batch.BatchID, .Agency = batch.Agency, .Sequence = batch.Sequence,
                                               .CreateDate = batch.CreateDate, .UploadDate = batch.ScanCompleteDate}
        For Each c As cCitation In batch.Citations
            summary.Citations.Add(New cCitationSummary(c.CitationNumber, c.Uploaded))
        Next
        Return summary
    End Function

    ''' <summary>
    ''' Writes each citation of a batch already created in the court (the last character of its
    ''' number is the check digit unless the batch ignores it), stores each page as a document of the
    ''' citation and then its image with the image web service, which files the image under that
    ''' document's row, and stamps the batch's scan complete date.
    ''' </summary>
    Public Shared Function UploadBatch(ByVal batch As cBatch) As cBatchSummary
        Using db As New dBatch(ConnectionString), docs As New dDocument(ConnectionString), ws As New wsImage(ImageServiceUrl())
            For Each c As cCitation In batch.Citations
                Dim number As String = c.CitationNumber
                Dim checkDigit As String = String.Empty
                If Not batch.IgnoreCheckDigit Then
                    checkDigit = number.Substring(number.Length - 1)
                    number = number.Substring(0, number.Length - 1)
                End If
                Dim citationId, caseDocketId, pageSequence As Integer
                If Not db.InsertCitation(number, checkDigit, batch.Agency, batch.BatchID, batch.OfficerID, c.TemplateID, c.TemplateHighlightID, citationId, caseDocketId, pageSequence) Then
                    Throw New ApplicationException("Citation " & c.CitationNumber & " could not be created.")
                End If
                c.CitationID = citationId
                For i As Integer = 0 To c.Citation.Count - 1
                    Dim doc As cDocument = docs.GetNewDocument()
                    doc.SourceTableName = "tblCitation"
                    doc.SourceTableID = citationId
                    doc.DocumentExtension = ".tif"
                    doc.DocumentSequence = i + 1
                    doc.PageSequence = pageSequence + i
                    doc.ModifyDate = Now
                    If Not docs.SaveImage(doc) OrElse Not ws.SaveImage(doc.DocumentID, c.Citation(i), doc.DocumentExtension, True, False) Then
                        Throw New ApplicationException("Page " & (i + 1).ToString() & " of citation " & c.CitationNumber & " could not be saved.")
                    End If
                Next
                c.Uploaded = True
            Next
            batch.ScanCompleteDate = Now
            db.SetScanCompleteDate(batch.BatchID, batch.ScanCompleteDate)
        End Using
        Return CreateBatchSummary(batch)
    End Function

    Public Shared Function UpdateMagistrateSignature(ByVal batchId As Integer, ByVal image As Byte()) As Boolean
        Using db As New dBatch(ConnectionString)
            Return db.SaveMagistrateSignatureToDataBase(batchId, image)
        End Using
    End Function

    Public Shared Function UpdateOfficerSignature(ByVal batchId As Integer, ByVal image As Byte()) As Boolean
        Using db As New dBatch(ConnectionString)
            Return db.SaveOfficerSignatureToDataBase(batchId, image)
        End Using
    End Function

    Public Shared Function GetMagistrateSignature(ByVal batchId As Integer) As Byte()
        Using db As New dBatch(ConnectionString)
            Return db.GetMagistrateSignatureFromDB(batchId)
        End Using
    End Function

    Public Shared Function GetOfficerSignature(ByVal batchId As Integer) As Byte()
        Using db As New dBatch(ConnectionString)
            Return db.GetOfficerSignatureFromDB(batchId)
        End Using
    End Function

    Public Shared Function UpdateECitationSkipState(ByVal citationId As Integer, ByVal state As Boolean, ByVal reason As String) As Boolean
        Using db As New dBatch(ConnectionString)
            Return db.UpdateECitationSkipState(citationId, state, reason)
        End Using
    End Function

End Class
