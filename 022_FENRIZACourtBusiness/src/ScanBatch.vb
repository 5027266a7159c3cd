' What 010's batch screens call of a scan batch: the next scanned document to key a case for (from
' one batch or from every open batch of the user's court types), a change of batch type, a case's
' docket added for backwards scanning, and the summary sheet printed for the batch.
Namespace FENRIZA.Court.Business

    Partial Public Class cScanBatch

        ''' <summary>A document handed out for keying: its docket, how many are left to key (itself included) and its file date.</summary>
        Public Class ScanBatchItem
            Public Property CaseDocket As cCaseDocket
            Public Property Count As Integer
            Public Property FileDate As Date
        End Class

        Private Const NotKeyed As String = " FROM tblCaseDocket d INNER JOIN tblScanBatch b ON b.ScanBatchID = d.ScanBatchID WHERE ISNULL(d.KeyedStatus, '') = '' AND ISNULL(d.CaseID, 0) = 0 AND (ISNULL(d.KeyedByUserID, 0) = 0 OR d.KeyedByUserID = @UserID) AND "

        ''' <summary>The next document of the batch not keyed yet (and not taken by another user); Nothing when none is left.</summary>
        Public Shared Function GetNextDocumentFromBatch(ByVal pScanBatch As cScanBatch) As ScanBatchItem
            If pScanBatch Is Nothing Then Return Nothing
            Return NextDocument(pScanBatch._DB, "d.ScanBatchID = @ScanBatchID", "@ScanBatchID", pScanBatch.ScanBatchID)
        End Function

        ''' <summary>The next document not keyed yet of the open batches of those court types (or of none, as a batch with no court type opens for anyone); Nothing when none is left.</summary>
        Public Shared Function GetNextDocument(ByVal pCourtTypes As cCourtTypes) As ScanBatchItem
            If pCourtTypes Is Nothing OrElse pCourtTypes.Count = 0 Then Return Nothing
            Dim lArgs As New List(Of Object)
            Dim lIDs As New List(Of String)
            For Each lCourtType As cCourtType In pCourtTypes
                lIDs.Add("@CT" & lIDs.Count)
                lArgs.Add(lIDs.Last)
                lArgs.Add(lCourtType.CourtTypeID)
            Next
            Return NextDocument(pCourtTypes._DB, "b.FinalizeDate IS NULL AND (ISNULL(b.CourtTypeID, 0) = 0 OR b.CourtTypeID IN (" & String.Join(", ", lIDs) & "))", lArgs.ToArray)
        End Function

        Private Shared Function NextDocument(ByVal pDB As FENRIZADataBase, ByVal pWhere As String, ByVal ParamArray pArgs() As Object) As ScanBatchItem
            Dim lDB As FENRIZADataBase = DB(pDB)
            Dim lArgs As New List(Of Object)(pArgs)
            lArgs.AddRange({"@UserID", If(lDB.CurrentUser Is Nothing, 0, lDB.CurrentUser.PartyID)})
            Dim lRows As DataTable = Table(lDB, "SELECT d.CaseDocketID, d.FileDate, b.FileDate AS BatchFileDate" & NotKeyed & pWhere & " ORDER BY b.ScanBatchID, d.InsertOrder, d.CaseDocketID", lArgs.ToArray)
            If lRows.Rows.Count = 0 Then Return Nothing
            Dim lDocket As New cCaseDocket(lDB, TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal))
            If lDocket.Load(CIntFromObj(lRows.Rows(0)("CaseDocketID"))) = 0 Then Return Nothing
            Dim lFileDate As Date = CDateFromObj(lRows.Rows(0)("FileDate"))
            If lFileDate = Date.MinValue Then lFileDate = CDateFromObj(lRows.Rows(0)("BatchFileDate"))
            Return New ScanBatchItem With {.CaseDocket = lDocket, .Count = lRows.Rows.Count, .FileDate = lFileDate}
        End Function

        ''' <summary>Gives the batch another batch type and puts it into that type's queue pQueueTypeID (the open queue is completed).</summary>
        Public Sub ChangeBatchType(ByVal pScanBatchTypeID As Integer, ByVal pQueueTypeID As Integer)
            Dim lQueueType As New cScanBatchQueueType(_DB)
            If pQueueTypeID > 0 AndAlso lQueueType.Load(pQueueTypeID) = 0 Then Throw New ArgumentException("The queue type " & pQueueTypeID & " does not exist.")
            ScanBatchTypeID = pScanBatchTypeID
            CompleteActiveQueue(_DB.GetCurrentDateTime, False)
            If pQueueTypeID > 0 Then OpenQueue(lQueueType, False)
            Save()
        End Sub

        ''' <summary>Adds a case's docket to the batch's dockets while it stays in its case's docket list.</summary>
        Public Sub AddCaseDocketLeaveParentCollectionAsIs(ByVal pCaseDocket As cCaseDocket)
            If pCaseDocket Is Nothing OrElse CaseDockets.Contains(pCaseDocket.CaseDocketID) Then Exit Sub
            Dim lParent As IPTGBaseClassCollection = pCaseDocket.ParentCollection
            CaseDockets.Add(pCaseDocket)
            pCaseDocket.ParentCollection = lParent
        End Sub

        ''' <summary>The batch's summary sheet: the batch's data and a line for each of its documents.</summary>
        Public Function GetBatchSummarySheetText() As String
            Dim lText As New System.Text.StringBuilder
            lText.AppendLine("Batch Scan Summary")
            lText.AppendLine()
            lText.AppendLine("Batch #: " & ScanBatchID.ToString)
            If ScanBatchType IsNot Nothing Then lText.AppendLine("Batch Type: " & ScanBatchType.ScanBatchTypeDescription)
            If ActiveQueue IsNot Nothing AndAlso ActiveQueue.ParentScanBatchQueueType IsNot Nothing Then lText.AppendLine("Queue: " & ActiveQueue.ParentScanBatchQueueType.ScanBatchQueueTypeDescription)
            If CreateDate > Date.MinValue Then lText.AppendLine("Created: " & CreateDate.ToString("g"))
            If FileDate > Date.MinValue Then lText.AppendLine("File Date: " & FileDate.ToShortDateString)
            If ExpectedPageCount > 0 Then lText.AppendLine("Expected Pages: " & ExpectedPageCount.ToString)
            If Not String.IsNullOrWhiteSpace(Comments) Then lText.AppendLine("Comments: " & Comments.Trim)
            lText.AppendLine("Documents: " & CaseDockets.Count.ToString)
            lText.AppendLine()
            For Each lDocket As cCaseDocket In CaseDockets
                Dim lCaseNumber As String = If(lDocket.ParentCase Is Nothing, "(no case)", lDocket.ParentCase.CaseNumber)
                lText.AppendLine(String.Format("{0,-10} {1,-20} {2}", lDocket.CaseDocketID, lCaseNumber, If(lDocket.DocketCode, "")))
            Next
            Return lText.ToString
        End Function

    End Class

End Namespace
