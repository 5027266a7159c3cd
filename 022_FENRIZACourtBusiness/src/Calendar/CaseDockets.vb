' The docket rules the case screens call: the sequence of the dockets within their day (next
' number, moving a docket up or down, renumbering a day or the whole case), the auto dockets of a
' source object, the insert order of new grid rows, icons and stamps.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseDocket

        ''' <summary>The icon of a docket entry (three screens name the same six icons three ways).</summary>
        Public Enum eIcon
            None = 0
            CoopAuto = 1
            CoopManual = 2
            FenrizaManual = 3
            RecordedDocumentSubmitted = 4
            RecordedDocumentComplete = 5
            PendingJudge = 6
            coop_auto_docket = 1
            coop_document_auto_docket = 2
            coop_document_docket = 3
            coop_recorded_submitted_docket = 4
            coop_recorded_document_docket = 5
            pending_final_docket = 6
            CoopDocument = 1
            CoopDocumentSubmitted = 2
            pendingFinalDoc = 3
            ErecordNoNeedToSubmit = 4
            ErecordNeedsToBeSubmitted = 5
            PendingDocument = 6
        End Enum

        Public Event ReferenceNumberChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event BatchModeChanged(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>How far the docket came through its scan batch's queues: the sequence of the last queue that took it (-1: flagged).</summary>
        <Attributes.DBColumn("int")>
        Public Property BatchMode As Integer
            Get
                Return CIntFromObj(GetValue("BatchMode"))
            End Get
            Set(ByVal value As Integer)
                If value = BatchMode AndAlso FieldExists("BatchMode") Then Exit Property
                SetValue("BatchMode", value)
                RaiseEvent BatchModeChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Marks the docket as taken by the scan batch queue (its sequence).</summary>
        Public Sub SetBatchMode(ByVal pQueueType As cScanBatchQueueType)
            If pQueueType IsNot Nothing Then BatchMode = pQueueType.Sequence
        End Sub

        ''' <summary>Set while the docket is saved alone (its collection's other items untouched).</summary>
        Public Property ProcessSingleSave As Boolean

        <Attributes.DBColumn("int")>
        Public Property DocketIcon As Integer
            Get
                Return CIntFromObj(GetValue("DocketIcon"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocketIcon", value)
            End Set
        End Property

        ''' <summary>The docket's action by the judge: a yes/no value (3 for rejected).</summary>
        <Attributes.DBColumn("int")>
        Public Property ActionTaken As Integer
            Get
                Return CIntFromObj(GetValue("ActionTaken"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ActionTaken", value)
            End Set
        End Property

        <Attributes.DBColumn("bit")>
        Public Property ActionFinalized As Boolean
            Get
                Return CBoolFromObj(GetValue("ActionFinalized"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ActionFinalized", value)
            End Set
        End Property

        <Attributes.DBColumn("int")>
        Public Property ActionFinalizedByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ActionFinalizedByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ActionFinalizedByUserID", value)
            End Set
        End Property

        <Attributes.DBColumn("datetime")>
        Public Property ActionFinalizedDate As Date
            Get
                Return CDateFromObj(GetValue("ActionFinalizedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ActionFinalizedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>The date by which the required action on the document is due.</summary>
        <Attributes.DBColumn("datetime")>
        Public Property DocumentActionDate As Date
            Get
                Return CDateFromObj(GetValue("DocumentActionDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DocumentActionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        Public Sub SetActionFinalizedFields()
            ActionFinalized = True
            ActionFinalizedByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            ActionFinalizedDate = _DB.GetCurrentDateTime
        End Sub

        Public Sub ClearActionRequiredByFields()
            ActionRequiredByUserID = 0
            DocumentActionDate = Date.MinValue
            ActionCompleteDate = Date.MinValue
        End Sub

        Public ReadOnly Property MyDocketIcon As eIcon
            Get
                Return If([Enum].IsDefined(GetType(eIcon), DocketIcon), CType(DocketIcon, eIcon), eIcon.None)
            End Get
        End Property

        ''' <summary>
        ''' The icon from the docket's state: waiting on the judge, recorded (submitted or done),
        ''' an auto docket with or without documents, or a keyed docket with documents.
        ''' </summary>
        Public Sub SetDocketIcon()
            Dim lHasDocuments As Boolean = Not IsNew AndAlso Documents.Count > 0
            If ActionRequiredByUserID > 0 AndAlso ActionCompleteDate = Date.MinValue Then
                DocketIcon = eIcon.PendingJudge
            ElseIf VORStatus > 0 AndAlso lHasDocuments Then
                DocketIcon = If(VORStatus = eVORStatus.VORSERVED, eIcon.RecordedDocumentComplete, eIcon.RecordedDocumentSubmitted)
            ElseIf Not String.IsNullOrEmpty(SourceTableName) Then
                DocketIcon = If(lHasDocuments, eIcon.CoopManual, eIcon.CoopAuto)
            Else
                DocketIcon = If(lHasDocuments, eIcon.FenrizaManual, eIcon.None)
            End If
        End Sub

        Public Function HasFieldChanged(ByVal pFieldName As String) As Boolean
            Return GetDirtyFields.Contains(pFieldName, StringComparer.OrdinalIgnoreCase)
        End Function

        ''' <summary>Whether the docket's code gives reference numbers to its dockets.</summary>
        Public ReadOnly Property CanAssignReferenceNumber As Boolean
            Get
                Return AssignReferenceNumber OrElse (DocketCodeObject IsNot Nothing AndAlso DocketCodeObject.FieldExists("AssignReferenceNumbers") AndAlso CBoolFromObj(DocketCodeObject.FieldByName("AssignReferenceNumbers")))
            End Get
        End Property

        ''' <summary>The reference number as shown: eight digits.</summary>
        Public Function FormatReferenceNumber() As String
            Return If(ReferenceNumber > 0, ReferenceNumber.ToString("00000000"), "")
        End Function

        Public Sub SetReferenceNumber(ByVal pReferenceNumber As String)
            ReferenceNumber = pReferenceNumber
            RaiseEvent ReferenceNumberChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The docket takes the batch as its scan batch (the additional one when it has one already).</summary>
        Public Sub SetScanBatchID(ByVal pScanBatch As cScanBatch)
            If pScanBatch Is Nothing Then Exit Sub
            If ScanBatchID > 0 AndAlso ScanBatchID <> pScanBatch.ScanBatchID Then
                AdditionalScanBatchID = pScanBatch.ScanBatchID
            Else
                ScanBatchID = pScanBatch.ScanBatchID
            End If
        End Sub

        ''' <summary>"user date" of the docket's creation; with the time when asked.</summary>
        Public Function CreatedStamp(ByVal pAddTime As Boolean) As String
            Return Stamp(CreateByUserID, CreateDate, pAddTime)
        End Function

        Public Function ModifiedStamp(ByVal pAddTime As Boolean) As String
            Return Stamp(ModifyByUserID, ModifyDate, pAddTime)
        End Function

        Private Function Stamp(ByVal pUserID As Integer, ByVal pDate As Date, ByVal pAddTime As Boolean) As String
            If pDate = Date.MinValue Then Return ""
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Dim lUser As String = ""
            If lGlobals IsNot Nothing AndAlso pUserID > 0 Then
                Dim lParty As cPartyUser = lGlobals.PartyUsers.GetByID(pUserID)
                If lParty IsNot Nothing Then lUser = lParty.ToString
            End If
            Return (lUser & " " & If(pAddTime, pDate.ToString("g"), pDate.ToShortDateString)).Trim
        End Function

        ''' <summary>Moves the docket one place up within its day: it swaps sequence numbers with the next one.</summary>
        Public Sub IncreaseSequence()
            SwapSequence(True)
        End Sub

        Public Sub DecreaseSequence()
            SwapSequence(False)
        End Sub

        Private Sub SwapSequence(ByVal pUp As Boolean)
            Dim lDockets As cCaseDockets = TryCast(ParentCollection, cCaseDockets)
            If lDockets Is Nothing Then Exit Sub
            Dim lSameDay As IEnumerable(Of cCaseDocket) = lDockets.Where(Function(d) d IsNot Me AndAlso Not d.IsDeleted AndAlso d.DocketDate.Date = DocketDate.Date)
            Dim lOther As cCaseDocket = If(pUp,
                lSameDay.Where(Function(d) d.DocketSequenceNumber > DocketSequenceNumber).OrderBy(Function(d) d.DocketSequenceNumber).FirstOrDefault,
                lSameDay.Where(Function(d) d.DocketSequenceNumber < DocketSequenceNumber).OrderByDescending(Function(d) d.DocketSequenceNumber).FirstOrDefault)
            If lOther Is Nothing Then Exit Sub
            Dim lSequence As Integer = lOther.DocketSequenceNumber
            lOther.DocketSequenceNumber = DocketSequenceNumber
            DocketSequenceNumber = lSequence
            If Not lOther.IsNew Then lOther.Save()
            If Not IsNew Then Save()
        End Sub

        ''' <summary>Copies the docket's entry (code, text, date, hiding) and, when asked, its documents to another docket.</summary>
        Public Shared Sub Copy(ByVal pSource As cCaseDocket, ByVal pTarget As cCaseDocket, ByVal pCopyDocuments As Boolean)
            If pSource Is Nothing OrElse pTarget Is Nothing Then Exit Sub
            pTarget.DocketCodeID = pSource.DocketCodeID
            pTarget.DocketText = pSource.DocketText
            pTarget.DocketDate = pSource.DocketDate
            pTarget.HideCode = pSource.HideCode
            pTarget.HideFromWeb = pSource.HideFromWeb
            pTarget.IsSealed = pSource.IsSealed
            pTarget.DocketIcon = pSource.DocketIcon
            If Not pCopyDocuments OrElse pSource.IsNew Then Exit Sub
            For Each lDoc As cDocument In pSource.Documents
                Dim lNew As cDocument = pTarget.Documents.CreateNew
                lDoc.CopyTo(lNew, {lDoc.IDFieldName, "SourceTableName", "SourceTableID"})
            Next
        End Sub

    End Class

    Partial Public Class cCaseDockets

        Public Event ReSequencingAllStarted(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ReSequencingAllFinished(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ReSequencingDateStarted(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ReSequencingDateFinished(ByVal sender As Object, ByVal e As EventArgs)

        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property

        Public ReadOnly Property ReSequencingAll As Boolean
        Public ReadOnly Property ReSequencingDate As Boolean

        ''' <summary>Whether a docket was added or removed since the collection was loaded.</summary>
        Public ReadOnly Property CollectionChanged As Boolean
            Get
                Return Me.Any(Function(d) d.IsNew OrElse d.IsDeleted)
            End Get
        End Property

        Public ReadOnly Property CaseDocketAdded As Boolean
            Get
                Return Me.Any(Function(d) d.IsNew)
            End Get
        End Property

        Public Function ItemByID(ByVal pCaseDocketID As Integer) As cCaseDocket
            Return GetByCaseDocketID(pCaseDocketID)
        End Function

        Public Function GetBySourceTableNameSourceTableID(ByVal pSourceTableName As String, ByVal pSourceTableID As Integer) As cCaseDocket
            Return Me.FirstOrDefault(Function(d) Not d.IsDeleted AndAlso d.SourceTableID = pSourceTableID AndAlso String.Equals(d.SourceTableName, pSourceTableName, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The highest sequence number among the dockets of that day (0 when it has none).</summary>
        Public Function GetMaxSequenceNumber(ByVal pDate As Date) As Integer
            Return Me.Where(Function(d) Not d.IsDeleted AndAlso d.DocketDate.Date = pDate.Date).Select(Function(d) d.DocketSequenceNumber).DefaultIfEmpty(0).Max
        End Function

        ''' <summary>The sequence number a docket of that day takes: one past the day's other dockets.</summary>
        Public Function NextSequenceNumber(ByVal pDate As Date, ByVal pCaseDocketID As Integer) As Integer
            Return Me.Where(Function(d) Not d.IsDeleted AndAlso d.DocketDate.Date = pDate.Date AndAlso Not (pCaseDocketID > 0 AndAlso d.CaseDocketID = pCaseDocketID)) _
                     .Select(Function(d) d.DocketSequenceNumber).DefaultIfEmpty(0).Max + 1
        End Function

        ''' <summary>Numbers the dockets of the day 1, 2, ... in their present order and saves the stored ones.</summary>
        Public Sub ReSequenceDate(ByVal pDate As Date)
            _ReSequencingDate = True
            RaiseEvent ReSequencingDateStarted(Me, EventArgs.Empty)
            Try
                ReSequence(Me.Where(Function(d) Not d.IsDeleted AndAlso d.DocketDate.Date = pDate.Date))
            Finally
                _ReSequencingDate = False
                RaiseEvent ReSequencingDateFinished(Me, EventArgs.Empty)
            End Try
        End Sub

        Public Sub ReSequenceAll()
            _ReSequencingAll = True
            RaiseEvent ReSequencingAllStarted(Me, EventArgs.Empty)
            Try
                For Each lDay In Me.Where(Function(d) Not d.IsDeleted).GroupBy(Function(d) d.DocketDate.Date)
                    ReSequence(lDay)
                Next
            Finally
                _ReSequencingAll = False
                RaiseEvent ReSequencingAllFinished(Me, EventArgs.Empty)
            End Try
        End Sub

        Private Shared Sub ReSequence(ByVal pDockets As IEnumerable(Of cCaseDocket))
            Dim lNumber As Integer = 0
            For Each lDocket As cCaseDocket In pDockets.OrderBy(Function(d) d.DocketSequenceNumber).ThenBy(Function(d) d.CaseDocketID).ToList
                lNumber += 1
                If lDocket.DocketSequenceNumber = lNumber Then Continue For
                lDocket.DocketSequenceNumber = lNumber
                If Not lDocket.IsNew Then lDocket.Save()
            Next
        End Sub

        ''' <summary>The insert order of a new grid row: past every other one, so that it ranks first.</summary>
        Public Function GetNextInsertOrder() As Integer
            Return Me.Select(Function(d) d.InsertOrder).DefaultIfEmpty(0).Max + 1
        End Function

        Public Sub ClearInsertOrders()
            For Each lDocket As cCaseDocket In Me
                If lDocket.InsertOrder <> 0 Then
                    lDocket.SuppressDirty = True
                    lDocket.InsertOrder = 0
                    lDocket.SuppressDirty = False
                End If
            Next
        End Sub

        Public Sub Insert(ByVal pIndex As Integer, ByVal pDocket As cCaseDocket)
            If Contains(pDocket) Then Exit Sub
            Add(pDocket)
            _Items.Remove(pDocket)
            _Items.Insert(Math.Max(0, Math.Min(pIndex, _Items.Count)), pDocket)
        End Sub

        ''' <summary>The pages of all the case's dockets.</summary>
        Public Function GetTotalImageCount() As Integer
            Return Me.Where(Function(d) Not d.IsDeleted AndAlso Not d.IsNew).Sum(Function(d) d.Documents.Count)
        End Function

        ''' <summary>A new docket of that date with the docket code and text, in the day's next sequence.</summary>
        Public Function AddCaseDocket(ByVal pDocketDate As Date, ByVal pDocketCodeID As Integer, ByVal pDocketText As String) As cCaseDocket
            Dim lDocket As cCaseDocket = CreateNew()
            If ParentCase IsNot Nothing Then lDocket.CaseID = ParentCase.CaseID
            lDocket.DocketDate = pDocketDate
            lDocket.DocketCodeID = pDocketCodeID
            lDocket.DocketText = pDocketText
            lDocket.DocketSequenceNumber = NextSequenceNumber(pDocketDate, 0)
            Return lDocket
        End Function

        ''' <summary>
        ''' The auto docket that the source object made: the docket that names the source's table
        ''' and ID and, when a key is given, the docket code that the key stands for (a docket
        ''' code ID, a docket code, or a query key whose query has a docket code). With no key and
        ''' no such docket, a new docket for the source, not yet in the collection.
        ''' </summary>
        Public Function FindAutoDocket(ByVal pSource As FENRIZABaseClassItem, Optional ByVal pKey As Object = Nothing) As cCaseDocket
            If pSource Is Nothing Then Return Nothing
            Dim lFromSource As List(Of cCaseDocket) = Me.Where(Function(d) Not d.IsDeleted AndAlso d.SourceTableID = pSource.ID AndAlso String.Equals(d.SourceTableName, pSource.GetTableName, StringComparison.OrdinalIgnoreCase)).ToList
            If pKey Is Nothing Then
                If lFromSource.Count > 0 Then Return lFromSource(0)
                Return New cCaseDocket(_DB) With {.SourceTableName = pSource.GetTableName, .SourceTableID = pSource.ID, .CaseID = If(ParentCase Is Nothing, 0, ParentCase.CaseID)}
            End If
            Dim lCodeID As Integer = DocketCodeIDOfKey(pKey)
            If lCodeID > 0 Then Return lFromSource.FirstOrDefault(Function(d) d.DocketCodeID = lCodeID)
            Return lFromSource.FirstOrDefault
        End Function

        Private Function DocketCodeIDOfKey(ByVal pKey As Object) As Integer
            If TypeOf pKey Is Integer OrElse TypeOf pKey Is Short OrElse TypeOf pKey Is Long Then Return CInt(pKey)
            Dim lKey As String = CStrFromObj(pKey)
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            If lGlobals Is Nothing OrElse lKey = "" Then Return 0
            Dim lCode As cDocketCode = lGlobals.DocketCodes.FirstOrDefault(Function(c) String.Equals(c.DocketCode, lKey, StringComparison.OrdinalIgnoreCase))
            If lCode IsNot Nothing Then Return lCode.DocketCodeID
            Dim lQuery As cQuery = lGlobals.Queries.FirstOrDefault(Function(q) String.Equals(q.QueryKey, lKey, StringComparison.OrdinalIgnoreCase))
            Return If(lQuery Is Nothing, 0, CIntFromObj(lQuery.DocketCodeID))
        End Function

    End Class

End Namespace
