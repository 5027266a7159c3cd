' A batch of scanned documents that passes through the queues of its batch type in sequence
' (scan, index, verify...); one user at a time has it checked out.
Namespace FENRIZA.Court.Business

    Partial Public Class cScanBatch
        Private _ScanBatchQueues As cScanBatchQueues

        <ForeignKeyTable("tblScanBatchQueue")>
        Public ReadOnly Property ScanBatchQueues As cScanBatchQueues
            Get
                Return ChildList(_ScanBatchQueues, Me)
            End Get
        End Property

        ''' <summary>The queue the batch is in: the latest one not complete, else (all complete, or finalized) the last one; Nothing before its first queue.</summary>
        Public ReadOnly Property ActiveQueue As cScanBatchQueue
            Get
                Return ScanBatchQueues.OrderBy(Function(q) q.CompleteDate <> Date.MinValue).ThenByDescending(Function(q) q.StartDate).ThenByDescending(Function(q) q.ScanBatchQueueID).FirstOrDefault
            End Get
        End Property

        ''' <summary>Puts the batch into a queue of that type (pSave stores it now).</summary>
        Public Function OpenQueue(ByVal pQueueType As cScanBatchQueueType, ByVal pSave As Boolean) As cScanBatchQueue
            Dim lQueue As New cScanBatchQueue(_DB) With {.ScanBatchQueueTypeID = pQueueType.ScanBatchQueueTypeID, .StartDate = _DB.GetCurrentDateTime,
                .StartByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)}
            ScanBatchQueues.Add(lQueue)
            If pSave Then Save()
            Return lQueue
        End Function

        ''' <summary>Completes the active queue at pDate and stores the batch unless pSave is False (a queue completed already stays as it is).</summary>
        Public Sub CompleteActiveQueue(ByVal pDate As Date, Optional ByVal pSave As Boolean = True)
            Dim lQueue As cScanBatchQueue = ActiveQueue
            If lQueue Is Nothing OrElse lQueue.CompleteDate <> Date.MinValue Then Exit Sub
            lQueue.CompleteDate = pDate
            lQueue.CompleteByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            If pSave Then Save()
        End Sub

        Public Function IsCheckedOutBy(ByVal pUserID As Integer) As Boolean
            Return CheckedOutByUserID > 0 AndAlso CheckedOutByUserID = pUserID
        End Function

        ''' <summary>"Checked out by login on date", or "" when the batch is free.</summary>
        Public Function CheckedOutText() As String
            If CheckedOutByUserID <= 0 Then Return ""
            Dim lLogin As String = CStrFromObj(Scalar(_DB, "SELECT UserLogin FROM tblParty WHERE PartyID = @PartyID", "@PartyID", CheckedOutByUserID))
            Return "Checked out by " & lLogin & " on " & CheckedOutDate.ToString("g")
        End Function

        ''' <summary>Checks the batch out to the signed-in user; False when another user has it (unless pAllowMultiUser).</summary>
        Public Function CheckoutBatch(ByVal pAllowMultiUser As Boolean) As Boolean
            Dim lUserID As Integer = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            If CheckedOutByUserID > 0 AndAlso CheckedOutByUserID <> lUserID AndAlso Not pAllowMultiUser Then Return False
            CheckedOutByUserID = lUserID
            CheckedOutDate = _DB.GetCurrentDateTime
            Save()
            Return True
        End Function

        ''' <summary>Checks a batch out to the user in the database and hands it back; Nothing when another user has it.</summary>
        Public Shared Function CheckoutBatch(ByVal pScanBatchID As Integer, ByVal pUserID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As cScanBatch
            If DB(pDB).ExecuteNonQuery(Command(DB(pDB), "UPDATE tblScanBatch SET CheckedOutByUserID = @UserID, CheckedOutDate = GETDATE() WHERE ScanBatchID = @ID AND (ISNULL(CheckedOutByUserID, 0) = 0 OR CheckedOutByUserID = @UserID)", "@UserID", pUserID, "@ID", pScanBatchID)) = 0 Then Return Nothing
            Dim lBatch As New cScanBatch(DB(pDB), TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal))
            Return If(lBatch.Load(pScanBatchID), lBatch, Nothing)
        End Function

        ''' <summary>Frees the batch; another user's checkout only when pForce.</summary>
        Public Sub CheckInBatch(ByVal pForce As Boolean)
            Dim lUserID As Integer = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            If CheckedOutByUserID <> lUserID AndAlso Not pForce Then Exit Sub
            CheckedOutByUserID = 0
            CheckedOutDate = Nothing
            Save()
        End Sub

        ''' <summary>The batches not finalized yet.</summary>
        Public Shared Function GetBatchesNotComplete(Optional ByVal pDB As FENRIZADataBase = Nothing) As cScanBatches
            Dim lBatches As New cScanBatches(DB(pDB))
            lBatches.LoadBySQL("SELECT * FROM tblScanBatch WHERE FinalizeDate IS NULL ORDER BY CreateDate")
            Return lBatches
        End Function

    End Class

    Partial Public Class cScanBatchQueue
        Public ReadOnly Property ParentScanBatchQueueType As cScanBatchQueueType
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing, Nothing, lGlobals.ScanBatchQueueTypes.GetByID(ScanBatchQueueTypeID))
            End Get
        End Property
    End Class

    Partial Public Class cScanBatchType
        ''' <summary>The queue types of the batch type, in sequence.</summary>
        Public ReadOnly Property ScanBatchQueueTypes As cScanBatchQueueTypes
            Get
                Dim lResult As New cScanBatchQueueTypes
                lResult._DB = _DB
                lResult.LoadBySQL("SELECT * FROM tblScanBatchQueueType WHERE ScanBatchTypeID = @ScanBatchTypeID ORDER BY Sequence", _DB.Param("@ScanBatchTypeID", ScanBatchTypeID))
                Return lResult
            End Get
        End Property
    End Class

    Partial Public Class cScanBatchQueueTypes
        ''' <summary>The queue type after pCurrent in sequence; the first when pCurrent is Nothing; Nothing after the last.</summary>
        Public Function GetNextQueueTypeInSequence(ByVal pCurrent As cScanBatchQueueType) As cScanBatchQueueType
            Return GetNextQueueTypeInSequence(0, If(pCurrent Is Nothing, Integer.MinValue, pCurrent.Sequence))
        End Function

        ''' <summary>The queue type after the sequence (the batch type's queues are these already).</summary>
        Public Function GetNextQueueTypeInSequence(ByVal pScanBatchTypeID As Integer, ByVal pSequence As Integer) As cScanBatchQueueType
            Return Me.OrderBy(Function(q) q.Sequence).FirstOrDefault(Function(q) q.Sequence > pSequence)
        End Function

        Public Function GetByScanBatchQueueTypeKey(ByVal pKey As String) As cScanBatchQueueType
            Return Me.FirstOrDefault(Function(q) String.Equals(q.ScanBatchQueueTypeKey, pKey, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

End Namespace
