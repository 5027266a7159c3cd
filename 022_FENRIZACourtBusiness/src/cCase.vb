' A court case: its number, court type, parties, charges, dockets, fees and events, and the
' look-ups by case number and ID that the screens make without loading a case.

Namespace FENRIZA.Court.Business

    Partial Public Class cCase

#Region "Parties"
        ''' <summary>The first (lowest sequence) defendant of the case; Nothing if it has none.</summary>
        Public ReadOnly Property FirstDefendant As cCaseParty
            Get
                Return FirstPartyOfType("DEF")
            End Get
        End Property

        Public ReadOnly Property FirstPlaintiff As cCaseParty
            Get
                Return FirstPartyOfType("PLTF")
            End Get
        End Property

        ''' <summary>Stores the case; one that has no first defendant or plaintiff yet (FirstDefendantID, FirstPlaintiffID) takes them from its parties.</summary>
        Public Overrides Sub Save()
            If FirstDefendantID <= 0 Then FirstDefendantID = If(FirstDefendant?.PartyID, 0)
            If FirstPlaintiffID <= 0 Then FirstPlaintiffID = If(FirstPlaintiff?.PartyID, 0)
            MyBase.Save()
        End Sub

        Private Function FirstPartyOfType(ByVal pCasePartyType As String) As cCaseParty
            Return CaseParties.Where(Function(p) String.Equals(p.CasePartyType, pCasePartyType, StringComparison.OrdinalIgnoreCase) AndAlso Not p.IsDeleted).OrderBy(Function(p) p.PartySequence).ThenBy(Function(p) p.CasePartyID).FirstOrDefault
        End Function

        Public ReadOnly Property FirstDefendantName As String
            Get
                Dim lParty As cCaseParty = FirstDefendant
                Return If(lParty Is Nothing, "", lParty.DisplayName)
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return CaseCloseDate <> Date.MinValue AndAlso CaseCloseDate <= Date.Now
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return CaseNumber
        End Function
#End Region

#Region "Screens"
        ''' <summary>
        ''' Whether the screens show the case without letting it be changed: the user's role grants its
        ''' court type's AccessCourtType_ right read-only, until a value is set (Unlock Case's override).
        ''' </summary>
        Public Property IsReadOnly As Boolean
            Get
                If _IsReadOnly.HasValue Then Return _IsReadOnly.Value
                Return CourtTypeID > 0 AndAlso _DB.CurrentUser IsNot Nothing AndAlso _DB.CurrentUser.Rights.IsRightReadOnly(CourtTypeRight)
            End Get
            Set(ByVal value As Boolean)
                _IsReadOnly = value
            End Set
        End Property
        Private _IsReadOnly As Boolean?

        ''' <summary>The record whose documents the case screen shows.</summary>
        Public Property SelectedImageClass As IImageClass

        ''' <summary>The addresses an e-mail about the case goes to, separated by semicolons.</summary>
        Public Property EmailRecipients As String = ""

        Public ReadOnly Property FirstDefendantCaseParty As cCaseParty
            Get
                Return FirstDefendant
            End Get
        End Property

        ''' <summary>The presentation (which tabs and fields show) of the case's court type.</summary>
        Public ReadOnly Property CourtTypePresentation As cCourtTypePresentation
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                If lGlobals Is Nothing OrElse CourtType Is Nothing Then Return Nothing
                Return lGlobals.CourtTypePresentations.GetByID(CourtType.CourtTypePresentationID)
            End Get
        End Property

        ''' <summary>Puts the case on a court event (hearing) at its start, of its type; the new case event is returned.</summary>
        Public Function ScheduleCaseEvent(ByVal pEvent As cEvent) As cCaseEvent
            Dim lCaseEvent As New cCaseEvent(_DB) With {.EventID = pEvent.EventID, .CaseID = CaseID, .CaseStartDateTime = pEvent.StartDateTime, .CaseEventTypeID = pEvent.EventTypeID,
                .CaseEventTypeCode = If(pEvent.EventType?.EventTypeCode, pEvent.EventTypeCode), .CaseEventTypeDescription = If(pEvent.EventType?.EventTypeDescription, pEvent.EventTypeDescription)}
            lCaseEvent.EventTypeCode = lCaseEvent.CaseEventTypeCode
            lCaseEvent.EventTypeDescription = lCaseEvent.CaseEventTypeDescription
            CaseEvents.Add(lCaseEvent)
            Return lCaseEvent
        End Function

        ''' <summary>
        ''' The first defendant letter after pIdentifier ("" starts at A) that no case of the same
        ''' year, sequence and court type carries yet.
        ''' </summary>
        Public Function GetNextAvailableCaseNumberLetter(ByVal pIdentifier As String) As String
            Dim lUsed As New HashSet(Of String)(Table(_DB, "SELECT DISTINCT ISNULL(DefendantIdentifier, '') FROM tblCase WHERE CaseOpenYear = @Year AND CaseSequenceNumber = @Seq AND CourtTypeID = @CourtTypeID",
                                                          "@Year", CaseOpenYear, "@Seq", CaseSequenceNumber, "@CourtTypeID", CourtTypeID).Rows.Cast(Of DataRow).Select(Function(r) CStrFromObj(r(0)).Trim.ToUpper))
            Dim lLetter As Char = If(String.IsNullOrEmpty(pIdentifier), "@"c, Char.ToUpper(pIdentifier.Trim()(0)))
            Do
                lLetter = ChrW(AscW(lLetter) + 1)
            Loop While lLetter <= "Z"c AndAlso lUsed.Contains(lLetter.ToString)
            Return If(lLetter > "Z"c, "", lLetter.ToString)
        End Function
#End Region

#Region "New cases"
        ''' <summary>
        ''' Makes the case a numbered case: it is opened today (unless it has an open date), OPEN
        ''' (unless it has a status) and numbered by its court type (unless it has a number), then
        ''' stored.
        ''' </summary>
        Public Sub CreateNewCase()
            If CaseOpenDate = Date.MinValue Then CaseOpenDate = _DB.GetCurrentDateTime
            If String.IsNullOrEmpty(CaseStatus) Then CaseStatus = "OPEN"
            If String.IsNullOrEmpty(CaseNumber) AndAlso CourtType IsNot Nothing Then
                CaseNumber = CourtType.AssignCaseNumber(Me, False)
                UniformCaseNumber = CourtType.AssignCaseNumber(Me, True)
            End If
            Save()
        End Sub

        ''' <summary>
        ''' Files the scanned pages of the case's citations on a docket entry of the case (one per
        ''' citation that has pages and no docket entry yet).
        ''' </summary>
        Public Sub AddCitationImageToCase()
            Dim lNow As Date = _DB.GetCurrentDateTime
            For Each lCitation As cCitation In Citations
                If lCitation.CaseDocketID > 0 OrElse lCitation.Documents.Count = 0 Then Continue For
                Dim lDocket As New cCaseDocket(_DB) With {.CaseID = CaseID, .DocketDate = lNow, .DocketText = "CITATION " & lCitation.CitationNumber, .SourceTableName = "tblCitation", .SourceTableID = lCitation.CitationID}
                CaseDockets.Add(lDocket)
                For Each lPage As cDocument In lCitation.Documents
                    lDocket.Documents.Add(New cDocument(_DB) With {.DocumentImage = lPage.DocumentImage, .DocumentShare = lPage.DocumentShare, .DocumentPath = lPage.DocumentPath,
                        .DocumentExtension = lPage.DocumentExtension, .DocumentSequence = lPage.DocumentSequence, .PageSequence = lPage.PageSequence, .PageCount = lPage.PageCount})
                Next
                lDocket.Save()
                lDocket.DocketSequenceNumber = SetGetNextDocketSequenceNumber(CaseID, lNow, lDocket.CaseDocketID, _DB)
                lDocket.MarkClean()
                lCitation.CaseDocketID = lDocket.CaseDocketID
                lCitation.Save()
            Next
        End Sub
#End Region

#Region "Disposition"
        ''' <summary>Whether every charge of the case is decided (an empty case has none open either).</summary>
        Public ReadOnly Property AllChargesDisposed As Boolean
            Get
                Return CaseCharges.All(Function(c) c.ChargeIsDisposed)
            End Get
        End Property

        ''' <summary>Closes the case at pDate (its close date and status CLOS); False when pDate is empty.</summary>
        Public Function CloseCase(ByVal pDate As Date) As Boolean
            If pDate = Date.MinValue Then Return False
            CaseCloseDate = pDate
            CaseStatus = "CLOS"
            Return True
        End Function
        ''' <summary>
        ''' Reopens the case on pDate for the reason (a code): a reopen record with the charges and
        ''' parties it concerns (Nothing: none) is stored, and the case is open again. The new
        ''' reopen's ID comes back.
        ''' </summary>
        Public Function ReopenCase(ByVal pDate As Date, ByVal pReason As String, ByVal pCharges As IEnumerable(Of cCaseCharge), ByVal pParties As IEnumerable(Of cCaseParty), ByVal pComment As String) As Integer
            Dim lReopen As New cCaseReopen(_DB) With {.ReopenDate = If(pDate = Date.MinValue, _DB.GetCurrentDateTime, pDate), .ReopenReason = pReason, .ReopenComment = pComment}
            For Each lCharge As cCaseCharge In If(pCharges, Enumerable.Empty(Of cCaseCharge))
                lReopen.CaseReopenCaseCharges.Add(New cCaseReopenCaseCharge(_DB) With {.CaseChargeID = lCharge.CaseChargeID})
            Next
            For Each lParty As cCaseParty In If(pParties, Enumerable.Empty(Of cCaseParty))
                lReopen.CaseReopenCasePartys.Add(New cCaseReopenCaseParty(_DB) With {.CasePartyID = lParty.CasePartyID})
            Next
            CaseReopens.Add(lReopen)
            CaseCloseDate = Nothing
            CaseStatus = "REOP"
            Save()
            Return lReopen.CaseReopenID
        End Function

#End Region

#Region "Look-ups without a loaded case"
        ''' <summary>The case number of a case; "" when there is no such case.</summary>
        Public Shared Function CaseNumberFromCaseID(ByVal pCaseID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As String
            Return CStrFromObj(Scalar(DB(pDB), "SELECT CaseNumber FROM tblCase WHERE CaseID = @CaseID", "@CaseID", pCaseID)).Trim
        End Function

        ''' <summary>The ID of the case with that number (compared without surrounding blanks); 0 when there is none.</summary>
        Public Shared Function CaseIDByCaseNumber(ByVal pCaseNumber As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT TOP 1 CaseID FROM tblCase WHERE CaseNumber = @CaseNumber ORDER BY CaseID", "@CaseNumber", If(pCaseNumber, "").Trim))
        End Function

        ''' <summary>
        ''' Finds the case of a number typed in parts (year, sequence, court type, and case type when
        ''' above 0) into pCaseID; False when there is none (a year below 1 names none).
        ''' </summary>
        Public Shared Function CaseIDByCaseNumber(ByVal pYear As Integer, ByVal pSequence As String, ByVal pCourtTypeID As Integer, ByVal pCaseTypeID As Integer, ByRef pCaseID As Integer) As Boolean
            If pYear < 1 Then Return False
            pCaseID = CIntFromObj(Scalar(DB(), "SELECT TOP 1 CaseID FROM tblCase WHERE CaseSequenceNumber = @Sequence AND CaseOpenYear = @Year AND CourtTypeID = @CourtTypeID AND (@CaseTypeID <= 0 OR CaseTypeID = @CaseTypeID) ORDER BY CaseID",
                "@Sequence", CIntFromObj(pSequence), "@Year", pYear, "@CourtTypeID", pCourtTypeID, "@CaseTypeID", pCaseTypeID))
            Return pCaseID > 0
        End Function

        ''' <summary>The case a citation number was filed in; 0 when none.</summary>
        Public Shared Function CaseIDByCitationNumber(ByVal pCitationNumber As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT TOP 1 CaseID FROM tblCitation WHERE CitationNumber = @CitationNumber AND ISNULL(CaseID, 0) > 0 ORDER BY CitationID DESC", "@CitationNumber", If(pCitationNumber, "").Trim))
        End Function

        ''' <summary>The cases with a charge of that booking number.</summary>
        Public Shared Function CaseIDsByBookingNumber(ByVal pBookingNumber As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As List(Of Integer)
            Return Table(DB(pDB), "SELECT DISTINCT CaseID FROM tblCaseCharge WHERE BookingNumber = @BookingNumber", "@BookingNumber", If(pBookingNumber, "").Trim).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
        End Function

        ''' <summary>How many other cases (not pExceptCaseID) already carry the case number.</summary>
        Public Shared Function CaseNumberCount(ByVal pCaseNumber As String, ByVal pExceptCaseID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT COUNT(*) FROM tblCase WHERE CaseNumber = @CaseNumber AND CaseID <> @CaseID", "@CaseNumber", If(pCaseNumber, "").Trim, "@CaseID", pExceptCaseID))
        End Function

        Public Shared Function CaseStatusByCaseNumber(ByVal pCaseNumber As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As String
            Return CStrFromObj(Scalar(DB(pDB), "SELECT TOP 1 CaseStatus FROM tblCase WHERE CaseNumber = @CaseNumber ORDER BY CaseID", "@CaseNumber", If(pCaseNumber, "").Trim))
        End Function

        Public Shared Function CourtTypeIDByCaseID(ByVal pCaseID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT CourtTypeID FROM tblCase WHERE CaseID = @CaseID", "@CaseID", pCaseID))
        End Function

        Public Shared Function CaseTypeIDByCaseID(ByVal pCaseID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT CaseTypeID FROM tblCase WHERE CaseID = @CaseID", "@CaseID", pCaseID))
        End Function

        ''' <summary>The display name of the case's first defendant; "" when it has none.</summary>
        Public Shared Function FirstDefendantNameFromCaseID(ByVal pCaseID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As String
            Dim lPartyID As Integer = CIntFromObj(Scalar(DB(pDB), "SELECT TOP 1 PartyID FROM tblCaseParty WHERE CaseID = @CaseID AND CasePartyType = 'DEF' ORDER BY PartySequence, CasePartyID", "@CaseID", pCaseID))
            Return If(lPartyID > 0, cParty.GetPartyDisplayName(lPartyID, pDB), "")
        End Function

        ''' <summary>Whether the party stands in the case in any role.</summary>
        Public Shared Function IsPartyIDInvolvedInCase(ByVal pCaseID As Integer, ByVal pPartyID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Boolean
            Return CIntFromObj(Scalar(DB(pDB), "SELECT COUNT(*) FROM tblCaseParty WHERE CaseID = @CaseID AND PartyID = @PartyID", "@CaseID", pCaseID, "@PartyID", pPartyID)) > 0
        End Function

        ''' <summary>The numbers of the party's other cases (as defendant) with an active process, comma separated; "" when none.</summary>
        Public Shared Function CaseNumbersWithActiveProcessForFirstDefendantID(ByVal pPartyID As Integer, ByVal pExceptCaseID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As String
            Dim lTable As DataTable = Table(DB(pDB), "SELECT DISTINCT c.CaseNumber FROM tblCase c INNER JOIN tblCaseParty cp ON cp.CaseID = c.CaseID WHERE cp.PartyID = @PartyID AND cp.CasePartyType = 'DEF' AND c.CaseID <> @CaseID AND c.ActiveProcess = 1 ORDER BY c.CaseNumber", "@PartyID", pPartyID, "@CaseID", pExceptCaseID)
            Return String.Join(", ", lTable.Rows.Cast(Of DataRow).Select(Function(r) CStrFromObj(r(0)).Trim))
        End Function

        ''' <summary>
        ''' The case of that open year and sequence number, in one of the court types (IDs, comma
        ''' separated), whose defendant identifier is pDefendantIdentifier; 0 when none.
        ''' </summary>
        Public Shared Function GetCaseId(ByVal pCaseOpenYear As Integer, ByVal pCaseSequenceNumber As Integer, ByVal pCourtTypeIDs As String, ByVal pDefendantIdentifier As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Dim lIDs As List(Of Integer) = If(pCourtTypeIDs, "").Split(","c).Select(Function(s) CIntFromObj(s.Trim)).Where(Function(i) i > 0).ToList
            If lIDs.Count = 0 Then Return 0
            Dim lArgs As New List(Of Object) From {"@Year", pCaseOpenYear, "@Seq", pCaseSequenceNumber, "@Ident", If(pDefendantIdentifier, "").Trim}
            For i As Integer = 0 To lIDs.Count - 1
                lArgs.Add("@ct" & i)
                lArgs.Add(lIDs(i))
            Next
            Dim lIn As String = String.Join(", ", lIDs.Select(Function(v, i) "@ct" & i))
            Return CIntFromObj(Scalar(DB(pDB), "SELECT TOP 1 CaseID FROM tblCase WHERE CaseOpenYear = @Year AND CaseSequenceNumber = @Seq AND ISNULL(DefendantIdentifier, '') = @Ident AND CourtTypeID IN (" & lIn & ") ORDER BY CaseID", lArgs.ToArray))
        End Function

        ''' <summary>
        ''' Whether the user may open the case. A sealed case needs pCanViewSealed, an expunged one
        ''' pCanViewExpunged; a confidential one is open to the parties of the case only. pMessage
        ''' says why not.
        ''' </summary>
        Public Shared Function UserCanAccessCase(ByVal pCaseID As Integer, ByVal pUser As FENRIZALib.FENRIZAUser, ByVal pCanViewSealed As Boolean, ByVal pCanViewExpunged As Boolean, ByRef pMessage As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As Boolean
            pMessage = ""
            Dim lTable As DataTable = Table(DB(pDB), "SELECT CaseNumber, ISNULL(CaseSecurity, 0) AS CaseSecurity FROM tblCase WHERE CaseID = @CaseID", "@CaseID", pCaseID)
            If lTable.Rows.Count = 0 Then
                pMessage = "The case does not exist."
                Return False
            End If
            Dim lNumber As String = CStrFromObj(lTable.Rows(0)("CaseNumber")).Trim
            Select Case CType(CIntFromObj(lTable.Rows(0)("CaseSecurity")), Global.CourtConstants.CaseSecurity)
                Case Global.CourtConstants.CaseSecurity.Sealed
                    If Not pCanViewSealed Then pMessage = "Case " & lNumber & " is sealed."
                Case Global.CourtConstants.CaseSecurity.Expunged
                    If Not pCanViewExpunged Then pMessage = "Case " & lNumber & " is expunged."
                Case Global.CourtConstants.CaseSecurity.Confidential
                    If pUser Is Nothing OrElse Not IsPartyIDInvolvedInCase(pCaseID, pUser.PartyID, pDB) Then pMessage = "Case " & lNumber & " is confidential."
            End Select
            Return pMessage = ""
        End Function
#End Region

#Region "Docket sequence"
        ''' <summary>
        ''' Gives the docket the next sequence number among the case's dockets of the same day
        ''' (one more than the highest of the others), stores it when the docket is saved
        ''' already (pCaseDocketID above 0), and returns it.
        ''' </summary>
        Public Shared Function SetGetNextDocketSequenceNumber(ByVal pCaseID As Integer, ByVal pDocketDate As Date, ByVal pCaseDocketID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Dim lDB As FENRIZADataBase = DB(pDB)
            lDB.PushTrans("SetGetNextDocketSequenceNumber")
            Try
                Dim lNext As Integer = CIntFromObj(Scalar(lDB, "SELECT ISNULL(MAX(DocketSequenceNumber), 0) + 1 FROM tblCaseDocket WHERE CaseID = @CaseID AND DocketDate >= @Day AND DocketDate < @NextDay AND CaseDocketID <> @CaseDocketID",
                                                          "@CaseID", pCaseID, "@Day", pDocketDate.Date, "@NextDay", pDocketDate.Date.AddDays(1), "@CaseDocketID", pCaseDocketID))
                If pCaseDocketID > 0 Then lDB.ExecuteNonQuery(Command(lDB, "UPDATE tblCaseDocket SET DocketSequenceNumber = @Seq WHERE CaseDocketID = @CaseDocketID", "@Seq", lNext, "@CaseDocketID", pCaseDocketID))
                lDB.PopTrans()
                Return lNext
            Catch
                lDB.RollbackTransNow()
                Throw
            End Try
        End Function
#End Region

    End Class

End Namespace
