' A case event's audio recordings (documents filed under the case event, the sound file kept where
' the recorder wrote it) and the case parties that took part in it.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseEvent

        ''' <summary>The recordings of the case event.</summary>
        Public Function GetRecordings() As cDocuments
            Dim lDocuments As New cDocuments(_DB)
            If Not IsNew Then lDocuments.LoadBySourceTableIDSourceTableName(CaseEventID, GetTableName)
            Return lDocuments
        End Function

        ''' <summary>Files the recorded sound file under the case event; the stored document is returned.</summary>
        Public Function SaveRecording(ByVal pFileName As String) As cDocument
            Dim lDocument As New cDocument(_DB) With {.SourceTableName = GetTableName, .SourceTableID = CaseEventID,
                .DocumentShare = IO.Path.GetDirectoryName(pFileName), .DocumentPath = IO.Path.GetFileName(pFileName),
                .MediaFileName = IO.Path.GetFileName(pFileName), .DocumentExtension = IO.Path.GetExtension(pFileName).TrimStart("."c),
                .DocumentSequence = GetRecordings.Select(Function(d) d.DocumentSequence).DefaultIfEmpty(0).Max + 1, .PageSequence = 1}
            lDocument.Save()
            Return lDocument
        End Function

        ''' <summary>Removes the recording and its sound file.</summary>
        Public Sub DeleteRecording(ByVal pDocument As cDocument)
            If pDocument Is Nothing Then Exit Sub
            Dim lFile As String = IO.Path.Combine(If(pDocument.DocumentShare, ""), If(pDocument.DocumentPath, ""))
            pDocument.Delete()
            If lFile <> "" AndAlso IO.File.Exists(lFile) Then IO.File.Delete(lFile)
        End Sub

        ''' <summary>The case parties that took part become exactly those given (by CasePartyID).</summary>
        Public Sub SaveParticipants(ByVal pCasePartyIDs As List(Of Integer))
            For Each lParticipant As cCaseEventCaseParty In CaseEventCaseParties.ToList
                If Not pCasePartyIDs.Contains(lParticipant.CasePartyID) Then CaseEventCaseParties.Remove(lParticipant)
            Next
            For Each lID As Integer In pCasePartyIDs.Distinct
                If CaseEventCaseParties.GetByCasePartyID(lID) Is Nothing Then CaseEventCaseParties.Add(New cCaseEventCaseParty(_DB) With {.CaseEventID = CaseEventID, .CasePartyID = lID})
            Next
            CaseEventCaseParties.Save()
        End Sub

    End Class

End Namespace
