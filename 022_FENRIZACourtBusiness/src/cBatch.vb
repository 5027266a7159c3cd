' A batch of scanned citations: entered one by one into cases, checked out to one user at a time.
Namespace FENRIZA.Court.Business

    Partial Public Class cBatch

        Public Function CitationCount() As Integer
            Return Citations.Count
        End Function

        ''' <summary>The batch's citations not complete yet; with pCheckedOutByUserID above 0 only those checked out by that user.</summary>
        Public Function CitationCountNotComplete(ByVal pCheckedOutByUserID As Integer) As Integer
            Return Citations.Where(Function(c) c.CompleteDate = Date.MinValue AndAlso (pCheckedOutByUserID <= 0 OrElse c.CheckOutByUserID = pCheckedOutByUserID)).Count
        End Function

        ''' <summary>The first citation (by its place in the batch) that is neither complete nor in a case; Nothing when all are.</summary>
        Public Function NextIncompleteCitation() As cCitation
            Return Citations.Where(Function(c) c.CompleteDate = Date.MinValue AndAlso c.CaseID = 0).OrderBy(Function(c) c.BatchItemNumber).ThenBy(Function(c) c.CitationID).FirstOrDefault
        End Function

        ''' <summary>Whether another user than pUserID has the batch checked out (any user when pUserID is 0).</summary>
        Public Function IsCheckedOut(Optional ByVal pUserID As Integer = 0) As Boolean
            Return CheckOutDate <> Date.MinValue AndAlso CheckOutByUserID <> pUserID
        End Function

        ''' <summary>Checks the batch out to the signed-in user.</summary>
        Public Sub CheckOut()
            CheckOutByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            CheckOutDate = _DB.GetCurrentDateTime
            Save()
        End Sub

        Public Sub CheckIn()
            CheckOutByUserID = 0
            CheckOutDate = Nothing
            Save()
        End Sub

        Public Function OfficerName() As String
            Return If(OfficerID > 0, cParty.GetPartyDisplayName(OfficerID, _DB), "")
        End Function

        ''' <summary>The magistrate's signature image; an empty stream when there is none.</summary>
        Public Function GetMagistrateSignatureStream() As IO.MemoryStream
            Return New IO.MemoryStream(If(MagistrateSignature, New Byte() {}))
        End Function

    End Class

End Namespace
