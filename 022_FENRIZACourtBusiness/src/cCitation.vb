' A traffic or civil citation: scanned in a batch, entered (checked out to one user at a time),
' then assigned to a case and one of its charges.
Namespace FENRIZA.Court.Business

    Partial Public Class cCitation
        Implements IImageClass
        Private _Documents As cDocuments

        ''' <summary>The arresting case number typed with the citation before it is stored on the charge.</summary>
        Public Property MemoryArrestingCaseNumber As String = ""

        ''' <summary>The charge the citation was assigned with, until the charge stores the link.</summary>
        Public Property ParentCaseCharge As cCaseCharge

        ''' <summary>The scanned pages of the citation.</summary>
        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments Implements IImageClass.Documents
            Get
                If _Documents Is Nothing Then
                    _Documents = New cDocuments(Me)
                    If Not IsNew Then _Documents.LoadBySourceTableIDSourceTableName(ID, GetTableName())
                End If
                Return _Documents
            End Get
        End Property

        Private _DocumentCount As Integer?

        ''' <summary>The page count: as last set (callers keep it as they add pages), else counted; a negative count is counted again.</summary>
        Public Property DocumentCount As Integer Implements IImageClass.DocumentCount
            Get
                Return If(_DocumentCount, Documents.Count)
            End Get
            Set(ByVal value As Integer)
                _DocumentCount = If(value < 0, New Integer?, value)
                OnValueChanged("DocumentCount", "DocumentCount")
            End Set
        End Property

        Public ReadOnly Property ClassID As Integer Implements IImageClass.ClassID
            Get
                Return ID
            End Get
        End Property

        ''' <summary>The text the image screens list the record by.</summary>
        Public ReadOnly Property DisplayText As String Implements IImageClass.DisplayText
            Get
                Return CitationNumber
            End Get
        End Property

        Public Function ClassGetTableName() As String Implements IImageClass.ClassGetTableName
            Return GetTableName()
        End Function

        ''' <summary>
        ''' Puts the citation into the case in place of pReplaced (when given) and links it to the
        ''' charge.
        ''' </summary>
        Public Sub AssignCitationToCase(ByVal pCase As cCase, ByVal pReplaced As cCitation, ByVal pCharge As cCaseCharge)
            If pCase IsNot Nothing Then
                CaseID = pCase.CaseID
                If pReplaced IsNot Nothing AndAlso pReplaced IsNot Me AndAlso pCase.Citations.Contains(pReplaced) Then pCase.Citations.Remove(pReplaced)
                If Not pCase.Citations.Contains(Me) Then pCase.Citations.Add(Me)
            End If
            ParentCaseCharge = pCharge
            If pCharge IsNot Nothing AndAlso CitationID > 0 Then pCharge.SetCitation(Me)
        End Sub

        ''' <summary>Whether another citation (not pExceptCitationID) has the number.</summary>
        ''' <summary>The citation of that number other than pExceptCitationID; Nothing when there is none.</summary>
        Public Shared Function CitationExists(ByVal pCitationNumber As String, ByVal pExceptCitationID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As cCitation
            Dim lDB As FENRIZADataBase = DB(pDB)
            Dim lTable As DataTable = Table(lDB, "SELECT * FROM tblCitation WHERE CitationNumber = @CitationNumber AND CitationID <> @CitationID", "@CitationNumber", If(pCitationNumber, "").Trim, "@CitationID", pExceptCitationID)
            If lTable.Rows.Count = 0 Then Return Nothing
            Dim lCitation As New cCitation(lDB, TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal))
            lCitation.LoadFromRow(lTable.Rows(0))
            Return lCitation
        End Function

    End Class

    Partial Public Class cCitations

        Private Shared Function LoadOne(ByVal pSQL As String, ByVal ParamArray pNamesAndValues() As Object) As cCitation
            Dim lDB As FENRIZADataBase = DB()
            Dim lCitation As New cCitation(lDB, TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal))
            Dim lTable As DataTable = Table(lDB, pSQL, pNamesAndValues)
            If lTable.Rows.Count > 0 Then lCitation.LoadFromRow(lTable.Rows(0))
            ' Read alone, the citation still tells the count of its batch (the queue's "1 of 3").
            If lCitation.BatchID > 0 Then lCitation.BatchTotalCount = CInt(Scalar(lDB, "SELECT COUNT(*) FROM tblCitation WHERE BatchID = @BatchID", "@BatchID", lCitation.BatchID))
            Return lCitation
        End Function

        ''' <summary>The citation of that full number (its number and check digit); a new one (CitationID 0) when there is none.</summary>
        Public Shared Function GetCitationByCitationNumber(ByVal pCitationNumber As String) As cCitation
            Return LoadOne("SELECT TOP 1 * FROM tblCitation WHERE CitationNumber + ISNULL(CheckDigit, '') = @CitationNumber ORDER BY CitationID DESC", "@CitationNumber", If(pCitationNumber, "").Trim)
        End Function

        ''' <summary>
        ''' The next citation to enter: scanned (it has a document), not complete, in no case, and
        ''' checked out to nobody else than the user; by batch and citation, the user's own (the one
        ''' open now) last, so that Next moves on. A new one (CitationID 0) when there is none.
        ''' </summary>
        Public Shared Function GetNextCitation(ByVal pUserID As Integer) As cCitation
            Return LoadOne("SELECT TOP 1 * FROM tblCitation WHERE ISNULL(DocumentID, 0) > 0 AND CompleteDate IS NULL AND ISNULL(CaseID, 0) = 0 AND (ISNULL(CheckOutByUserID, 0) = 0 OR CheckOutByUserID = @UserID) ORDER BY CASE WHEN CheckOutByUserID = @UserID THEN 1 ELSE 0 END, BatchID, CitationID", "@UserID", pUserID)
        End Function

        ''' <summary>The citations not complete yet.</summary>
        Public Shared Function GetIncompleteCitations() As cCitations
            Dim lResult As New cCitations(DB())
            lResult.LoadBySQL("SELECT * FROM tblCitation WHERE CompleteDate IS NULL ORDER BY BatchID, CitationID")
            Return lResult
        End Function

    End Class

End Namespace
