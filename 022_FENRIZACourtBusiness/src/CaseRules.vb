' What the main program's (010) case screens call of a case: judge assignment counting, automatic
' disposition, probation's parent case, collections, consolidation, copies and transfers,
' co-defendant cases, liens, the receipt screen's school and fine choices, and the case's
' alerts and look-ups.
Namespace FENRIZA.Court.Business

    Partial Public Class cBaseCase
        ' The child lists of a case, for callers that hold it as its generated layer.
        Public ReadOnly Property CaseFees As cCaseFees
            Get
                Return DirectCast(Me, cCase).CaseFees
            End Get
        End Property

        Public ReadOnly Property CaseParties As cCaseParties
            Get
                Return DirectCast(Me, cCase).CaseParties
            End Get
        End Property

        Public ReadOnly Property CaseDockets As cCaseDockets
            Get
                Return DirectCast(Me, cCase).CaseDockets
            End Get
        End Property

        Public ReadOnly Property QuerySaveHeaders As cQuerySaveHeaders
            Get
                Return DirectCast(Me, cCase).QuerySaveHeaders
            End Get
        End Property
    End Class

    Partial Public Class cCourtType
        ''' <summary>How the court type assigns judges; 6 counts the judges' manual assignments for the rotation.</summary>
        <DBColumn("int")>
        Public Property JudgeAssignMethod As Integer
            Get
                Return CIntFromObj(GetValue("JudgeAssignMethod"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JudgeAssignMethod", value)
            End Set
        End Property
    End Class

    Partial Public Class cCase

#Region "Columns"
        <DBColumn("bit")>
        Public Property TotalCase As Boolean
            Get
                Return CBoolFromObj(GetValue("TotalCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("TotalCase", value)
            End Set
        End Property

        ''' <summary>The case a probation case supervises (0 when it is none).</summary>
        <DBColumn("int")>
        Public Property ParentProbationCaseID As Integer
            Get
                Return CIntFromObj(GetValue("ParentProbationCaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ParentProbationCaseID", value)
            End Set
        End Property

        ''' <summary>The charge of the parent case whose sentence the probation case supervises.</summary>
        <DBColumn("int")>
        Public Property ParentProbationCaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("ParentProbationCaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ParentProbationCaseChargeID", value)
            End Set
        End Property
#End Region

#Region "Judge assignment"
        ''' <summary>The judge the case had when it was loaded.</summary>
        Public ReadOnly Property JudgeIDFromLoad As Integer
            Get
                Return CIntFromObj(GetFieldOriginalValue("JudgeID"))
            End Get
        End Property

        ''' <summary>
        ''' Counts a judge assigned by hand (pJudgeID; 0, a removal, counts nothing) in the rotation
        ''' counters of a court type that assigns by method 6, so that the rotation evens out.
        ''' </summary>
        Public Sub CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(ByVal pJudgeID As Integer)
            If pJudgeID <= 0 OrElse CourtType Is Nothing OrElse CourtType.JudgeAssignMethod <> 6 OrElse pJudgeID = JudgeIDFromLoad Then Exit Sub
            Dim lArgs As Object() = {"@CourtTypeID", CourtTypeID, "@DivisionID", DivisionID, "@JudgeID", pJudgeID, "@Now", _DB.GetCurrentDateTime}
            If CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblJudgeAssignmentCounter WHERE CourtTypeID = @CourtTypeID AND DivisionID = @DivisionID AND JudgeID = @JudgeID", lArgs)) = 0 Then
                _DB.ExecuteNonQuery(Command(_DB, "INSERT INTO tblJudgeAssignmentCounter (CourtTypeID, DivisionID, JudgeID, AssignmentCount, ModifyDate) VALUES (@CourtTypeID, @DivisionID, @JudgeID, 1, @Now)", lArgs))
            Else
                _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblJudgeAssignmentCounter SET AssignmentCount = AssignmentCount + 1, ModifyDate = @Now WHERE CourtTypeID = @CourtTypeID AND DivisionID = @DivisionID AND JudgeID = @JudgeID", lArgs))
            End If
        End Sub

        ''' <summary>Whether a reopened case can keep its judge: it has an active judge (sitting in its division, when it has one).</summary>
        Public Function AutoCaseReopenJudgeAssignment() As Boolean
            If Judge Is Nothing OrElse Not Judge.Active Then Return False
            If DivisionID <= 0 OrElse Division Is Nothing Then Return True
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblDivisionJudge WHERE DivisionID = @DivisionID AND JudgeID = @JudgeID", "@DivisionID", DivisionID, "@JudgeID", JudgeID)) > 0
        End Function
#End Region

#Region "Auto disposition"
        ''' <summary>Set once the case was disposed by AutoDisposeCase (its screens then skip their own confirmation).</summary>
        Public Property AutoDisposed As Boolean

        ''' <summary>
        ''' Disposes the case by the court type's auto disposition of that type (pAutoDispositionType;
        ''' "" the case's own AutoDispositionType, else the court type's first): each of its rows sets
        ''' its field to its value on the charges (only pCaseChargeIDs when given) that hold the field,
        ''' else on the case ("TODAY" a date field's value for today). pPaidInFull closes the case when
        ''' all its charges are disposed. The case is saved; pSilent is for callers that ask nothing.
        ''' </summary>
        Public Sub AutoDisposeCase(ByVal pPaidInFull As Boolean, ByVal pSilent As Boolean, Optional ByVal pAutoDispositionType As String = "", Optional ByVal pCaseChargeIDs As List(Of Integer) = Nothing)
            If CourtType Is Nothing Then Exit Sub
            Dim lType As String = If(String.IsNullOrWhiteSpace(pAutoDispositionType), AutoDispositionType, pAutoDispositionType).Trim
            Dim lAll As List(Of cAutoDisposition) = CourtType.AutoDispositions.Where(Function(d) Not d.IsDeleted).OrderBy(Function(d) d.Sequence).ToList
            If lType = "" Then lType = If(lAll.Select(Function(d) d.AutoDispositionType).FirstOrDefault(Function(t) Not If(t, "").StartsWith("UNDO", StringComparison.OrdinalIgnoreCase)), "")
            Dim lNow As Date = _DB.GetCurrentDateTime
            For Each lRow As cAutoDisposition In lAll.Where(Function(d) String.Equals(If(d.AutoDispositionType, "").Trim, lType, StringComparison.OrdinalIgnoreCase))
                Dim lValue As Object = If(String.Equals(If(lRow.FieldValue, "").Trim, "TODAY", StringComparison.OrdinalIgnoreCase), CObj(lNow.Date), lRow.FieldValue)
                Dim lCharges As List(Of cCaseCharge) = CaseCharges.Where(Function(c) Not c.IsDeleted AndAlso (pCaseChargeIDs Is Nothing OrElse pCaseChargeIDs.Contains(c.CaseChargeID)) AndAlso c.FieldExists(lRow.FieldName)).ToList
                If lCharges.Count > 0 Then
                    lCharges.ForEach(Sub(c) c.FieldByName(lRow.FieldName) = lValue)
                ElseIf FieldExists(lRow.FieldName) Then
                    FieldByName(lRow.FieldName) = lValue
                End If
            Next
            AutoDispositionType = lType
            If pPaidInFull AndAlso Not IsClosed AndAlso AllChargesDisposed Then CaseCloseDate = lNow
            AutoDisposed = True
            CaseCharges.Save()
            Save()
        End Sub

        ''' <summary>Runs the auto disposition the case was given (AutoDispositionType) again.</summary>
        Public Sub DoAutoDisposition()
            AutoDisposeCase(False, True, AutoDispositionType)
        End Sub
#End Region

#Region "Probation"
        ''' <summary>The case is on probation today: its probation has started and not ended.</summary>
        Public ReadOnly Property ActiveProbation As Boolean
            Get
                Dim lToday As Date = Date.Today
                Return ProbationStartDate <> Date.MinValue AndAlso ProbationStartDate.Date <= lToday AndAlso (ProbationEndDate = Date.MinValue OrElse ProbationEndDate.Date >= lToday)
            End Get
        End Property

        ''' <summary>A change of the probation dates may change ActiveProbation: ActiveProbationChanged.</summary>
        Private Sub RaiseActiveProbationChanged(ByVal sender As Object, ByVal e As ComponentModel.PropertyChangedEventArgs) Handles Me.PropertyChanged
            If e.PropertyName = "ProbationStartDate" OrElse e.PropertyName = "ProbationEndDate" Then RaiseEvent ActiveProbationChanged(Me, EventArgs.Empty)
        End Sub

        Private _ParentProbationCase As cCase

        ''' <summary>The case a probation case supervises; Nothing for a case that is none.</summary>
        Public ReadOnly Property ParentProbationCase As cCase
            Get
                If ParentProbationCaseID <= 0 Then Return Nothing
                If _ParentProbationCase Is Nothing OrElse _ParentProbationCase.CaseID <> ParentProbationCaseID Then
                    _ParentProbationCase = New cCase(_DB, TryCast(GlobalClass, cGlobal))
                    If _ParentProbationCase.Load(ParentProbationCaseID) = 0 Then _ParentProbationCase = Nothing
                End If
                Return _ParentProbationCase
            End Get
        End Property

        ''' <summary>The parent case's charge the probation supervises; Nothing when none is set.</summary>
        Public ReadOnly Property ParentProbationCaseCharge As cCaseCharge
            Get
                If ParentProbationCaseChargeID <= 0 OrElse ParentProbationCase Is Nothing Then Return Nothing
                Return ParentProbationCase.CaseCharges.GetByID(ParentProbationCaseChargeID)
            End Get
        End Property
#End Region

#Region "Parties and people"
        Public Property CodefendantBaseCaseID As Integer
            Get
                Return BaseCaseIDForCodefendant
            End Get
            Set(ByVal value As Integer)
                BaseCaseIDForCodefendant = value
            End Set
        End Property

        ''' <summary>The case's parties of that type.</summary>
        Public Function CaseParty(ByVal pCasePartyType As String) As List(Of cCaseParty)
            Return CaseParties.GetPartiesByCasePartyType(pCasePartyType)
        End Function

        Private Function MissingRequiredTypes() As List(Of cCasePartyType)
            If CourtType Is Nothing Then Return New List(Of cCasePartyType)
            Return CourtType.CasePartyTypes.Where(Function(t) t.Required AndAlso t.Active AndAlso (t.CaseTypeID <= 0 OrElse t.CaseTypeID = CaseTypeID) AndAlso
                Not CaseParties.Any(Function(p) Not p.IsDeleted AndAlso p.PartyID > 0 AndAlso String.Equals(p.CasePartyType, t.CasePartyType, StringComparison.OrdinalIgnoreCase))).ToList
        End Function

        ''' <summary>Whether the case has a party of each required party type of its court type.</summary>
        Public ReadOnly Property RequiredPartiesPresent As Boolean
            Get
                Return MissingRequiredTypes.Count = 0
            End Get
        End Property

        ''' <summary>The required party types the case has no party of, "Description, ...".</summary>
        Public Function MissingRequiredPartyTypes() As String
            Return String.Join(", ", MissingRequiredTypes.Select(Function(t) If(String.IsNullOrWhiteSpace(t.Description), t.CasePartyType, t.Description)))
        End Function

        ''' <summary>The officer (case party of type OFF) of the case; 0 when it has none.</summary>
        Public Function GetOfficerIDFromCaseParties() As Integer
            Dim lOfficer As cCaseParty = CaseParties.FirstOrDefault(Function(p) Not p.IsDeleted AndAlso p.PartyID > 0 AndAlso String.Equals(If(p.CasePartyType, "").Trim, "OFF", StringComparison.OrdinalIgnoreCase))
            Return If(lOfficer Is Nothing, 0, lOfficer.PartyID)
        End Function

        ''' <summary>The party's active address (Nothing when the party is not on the case or has none).</summary>
        Public Function GetCasePartyAddressForPartyID(ByVal pPartyID As Integer) As cPartyAddress
            Dim lParty As cCaseParty = CaseParties.GetByPartyID(pPartyID)
            If lParty Is Nothing OrElse lParty.Party Is Nothing Then Return Nothing
            Return If(lParty.Party.PartyAddresses.ActivePartyAddress, lParty.Party.PartyAddresses.FirstOrDefault)
        End Function

        Private Function IsUnder18(ByVal pParty As cCaseParty) As Boolean
            If pParty Is Nothing OrElse pParty.Party Is Nothing OrElse pParty.Party.DOB = Date.MinValue Then Return False
            Dim lOn As Date = If(CaseOpenDate = Date.MinValue, Date.Today, CaseOpenDate)
            Return pParty.Party.DOB.AddYears(18) > lOn
        End Function

        ''' <summary>The first defendant was under 18 when the case opened.</summary>
        Public ReadOnly Property IsJuvenileWindows As Boolean
            Get
                Return IsUnder18(FirstDefendant)
            End Get
        End Property

        ''' <summary>The first plaintiff was under 18 when the case opened.</summary>
        Public ReadOnly Property IsJuvenileWindowsPlaintiff As Boolean
            Get
                Return IsUnder18(FirstPlaintiff)
            End Get
        End Property

        ''' <summary>Whether the case party types of the case's court type let parties be disposed on their own.</summary>
        Public ReadOnly Property CanHavePartiesThatNeedToBeDisposed As Boolean
            Get
                Return CaseParties.Any(Function(p) Not p.IsDeleted AndAlso p.AllowDisposition)
            End Get
        End Property

        ''' <summary>Names each victim of the restitution as a case party (VICT) when the case has it not yet.</summary>
        Public Sub AddVictims(ByVal pRestitution As cRestitution)
            If pRestitution Is Nothing Then Exit Sub
            For Each lDetail As cRestitutionDetail In pRestitution.RestitutionDetails.Where(Function(d) Not d.IsDeleted AndAlso d.PartyID > 0)
                If CaseParties.GetByPartyIDCasePartyType(lDetail.PartyID, "VICT") IsNot Nothing Then Continue For
                Dim lParty As cCaseParty = CaseParties.CreateNew
                lParty.PartyID = lDetail.PartyID
                lParty.CasePartyType = "VICT"
                lParty.CaseID = CaseID
                lParty.PartySequence = CaseParties.CountByPartyType("VICT")
            Next
            CaseParties.Save()
        End Sub
#End Region

#Region "Case type and look-ups"
        ''' <summary>The case is of a warrant case type (its type's code or description says warrant).</summary>
        Public Function IsAWarrantCaseType() As Boolean
            If CaseType Is Nothing Then Return False
            Return (If(CaseType.CaseType, "") & " " & If(CaseType.CaseTypeWithDescription, "")).IndexOf("WARRANT", StringComparison.OrdinalIgnoreCase) >= 0
        End Function

        ''' <summary>The case's style already names its case number (so the title leaves it out).</summary>
        Public ReadOnly Property CaseStyleIncludesNoCase As Boolean
            Get
                Return Not String.IsNullOrWhiteSpace(CaseNumber) AndAlso If(CaseStyle, "").IndexOf(CaseNumber.Trim, StringComparison.OrdinalIgnoreCase) >= 0
            End Get
        End Property

        ''' <summary>The case got its weapons license number: its uniform case number is the license's, and its case number
        ''' the two-digit year, "-F-" and the license number from its seventh character.</summary>
        Public ReadOnly Property IsUCNValidWeaponsLicenseNumber As Boolean
            Get
                Dim lcUCN As String = If(UniformCaseNumber, "").Trim
                Return lcUCN.Length > 6 AndAlso If(CaseNumber, "").Trim Like "##-F-*" AndAlso CaseNumber.Trim.Substring(5) = lcUCN.Substring(6)
            End Get
        End Property

        ''' <summary>Sets the case's jurisdiction, when it has none, to its court type's default one.</summary>
        Public Sub DetermineJurisdiction()
            If JurisdictionID <= 0 AndAlso CourtType IsNot Nothing AndAlso CourtType.DefaultJurisdictionID > 0 Then JurisdictionID = CourtType.DefaultJurisdictionID
        End Sub

        ''' <summary>Lets the screens change the case (False) or show it read-only again.</summary>
        Public Sub ReadOnlyOverride(ByVal pReadOnly As Boolean)
            IsReadOnly = pReadOnly
        End Sub

        ''' <summary>Numbers a case whose number was held back (CaseNumber and UniformCaseNumber) and saves it.</summary>
        Public Sub SuperSecretAssignCaseNumber_DoNotUseIfYouDontKnowWhatItsFor()
            If CourtType Is Nothing Then Exit Sub
            CaseNumber = CourtType.AssignCaseNumber(Me, False)
            UniformCaseNumber = CourtType.AssignCaseNumber(Me, True)
            Save()
        End Sub

        ''' <summary>The objects a report of the case reads: the case, its court type, judge, first defendant and plaintiff.</summary>
        Public Function ReportObjects() As SortedDictionary(Of String, FENRIZABaseClassItem)
            Dim lObjects As New SortedDictionary(Of String, FENRIZABaseClassItem)
            lObjects("_Case") = Me
            If CourtType IsNot Nothing Then lObjects("CourtType") = CourtType
            If Judge IsNot Nothing Then lObjects("Judge") = Judge
            If FirstDefendant?.Party IsNot Nothing Then lObjects("FirstDefendant") = FirstDefendant.Party
            If FirstPlaintiff?.Party IsNot Nothing Then lObjects("FirstPlaintiff") = FirstPlaintiff.Party
            Return lObjects
        End Function

        ''' <summary>When the charge was sentenced in the reopening (the first sentence imposed since it); MinValue when not yet.</summary>
        Public Function ReopenSentenceDate(ByVal pCaseReopenID As Integer, ByVal pCaseChargeID As Integer) As Date
            Return CDateFromObj(Scalar(_DB, "SELECT MIN(s.SentenceImposedDate) FROM tblCaseChargeSentence s INNER JOIN tblCaseReopen r ON r.CaseReopenID = @ReopenID WHERE s.CaseChargeID = @ChargeID AND s.SentenceImposedDate >= r.ReopenDate",
                                       "@ReopenID", pCaseReopenID, "@ChargeID", pCaseChargeID))
        End Function

        ''' <summary>The case's dockets whose docket codes are e-recorded.</summary>
        Public Shared Function GetErecordCaseDockets(ByVal pCaseID As Integer) As List(Of Integer)
            Return Table(DB(), "SELECT d.CaseDocketID FROM tblCaseDocket d INNER JOIN tblDocketCode c ON c.DocketCodeID = d.DocketCodeID WHERE d.CaseID = @CaseID AND c.ERecord = 1", "@CaseID", pCaseID).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
        End Function

        ''' <summary>The case it was transferred to; Nothing when it was not.</summary>
        Public ReadOnly Property TransferToCase As cCase
            Get
                If TransferredToCaseID <= 0 Then Return Nothing
                Dim lCase As New cCase(_DB, TryCast(GlobalClass, cGlobal))
                Return If(lCase.Load(TransferredToCaseID) > 0, lCase, Nothing)
            End Get
        End Property

        ''' <summary>The cases related to it (tblRelatedCase either way), in the columns frmRelatedCase shows: CaseID, Case Number, Charge, Case Status, Relation, Party Name, Alerts.</summary>
        Public Shared Function GetRelatedCases(ByVal pCase As cCase) As DataTable
            If pCase Is Nothing OrElse pCase.IsNew Then Return Nothing
            Dim lTable As DataTable = Table(pCase._DB, "SELECT c.CaseID, c.CaseNumber AS [Case Number], (SELECT MIN(ch.CurrentPhaseStatuteDescription) FROM tblCaseCharge ch WHERE ch.CaseID = c.CaseID) AS Charge, c.CaseStatus AS [Case Status], r.Relation, c.FirstDefendantID " &
                         "FROM tblRelatedCase r INNER JOIN tblCase c ON c.CaseID = CASE WHEN r.ParentCaseID = @CaseID THEN r.ChildCaseID ELSE r.ParentCaseID END " &
                         "WHERE r.ParentCaseID = @CaseID OR r.ChildCaseID = @CaseID ORDER BY c.CaseNumber", "@CaseID", pCase.CaseID)
            lTable.Columns.Add("Party Name", GetType(String))
            lTable.Columns.Add("Alerts", GetType(String))
            For Each lRow As DataRow In lTable.Rows
                lRow("Party Name") = cParty.GetPartyDisplayName(CIntFromObj(lRow("FirstDefendantID")), pCase._DB)
                lRow("Alerts") = String.Join(", ", Table(pCase._DB, "SELECT l.Description FROM tblCaseAlert a INNER JOIN tblLookup l ON l.LookupGroup = 'CaseAlertTypes' AND l.Code = a.CaseAlertType WHERE a.CaseID = @CaseID AND a.Active = 1",
                                                         "@CaseID", lRow("CaseID")).Rows.Cast(Of DataRow).Select(Function(a) CStr(a(0))))
            Next
            lTable.Columns.Remove("FirstDefendantID")
            Return lTable
        End Function

        ''' <summary>The case's change history from the audit: CaseId, field, old and new value, when and by whom.</summary>
        Public Shared Function GetCaseHistory(ByVal pCase As cCase, ByVal pGlobals As cGlobal, ByVal pIncludeChildren As Boolean) As DataTable
            Return Table(pCase._DB, "SELECT a.SourceTableID AS CaseId, a.SourceTable AS [Table], a.FieldName AS Field, a.OldValue AS [Changed From], a.NewValue AS [Changed To], a.CreateDate AS Modified, p.UserLogin AS [Modified By] " &
                         "FROM tblAudit a LEFT JOIN tblParty p ON p.PartyID = a.CreateByUserID WHERE a.SourceTable = 'tblCase' AND a.SourceTableID = @CaseID ORDER BY a.CreateDate DESC, a.AuditID DESC", "@CaseID", pCase.CaseID)
        End Function

        ''' <summary>The court types the user may work in, "1,2,3" ("" for all).</summary>
        Public Shared Function GetCommaDelimitedCourtTypesFromUserRights(ByVal pCase As cCase, ByVal pGlobals As cGlobal) As String
            Dim lIDs As List(Of Integer) = pGlobals?.Database?.CurrentUser?.UserCourtTypes(True)
            Return If(lIDs Is Nothing, "", String.Join(",", lIDs))
        End Function

        ''' <summary>
        ''' One page (rows pStart to pEnd, 1 based) of the other cases of the party (every party of
        ''' the case for 0) in the court types pCourtTypeIDs ("" all); pTotal gets how many there are.
        ''' </summary>
        Public Shared Function GetCasePartyHistory(ByVal pCase As cCase, ByVal pPartyID As Integer, ByVal pStart As Integer, ByVal pEnd As Integer, ByVal pGlobals As cGlobal, ByRef pTotal As Integer,
                                                   ByVal pIncludeThisCase As Boolean, ByVal pConnectionString As String, ByVal pCourtTypeIDs As String, ByVal pQueryText As String, ByVal pLookups As cLookups) As DataTable
            Dim lIDs As List(Of Integer) = If(pCourtTypeIDs, "").Split(","c).Select(Function(s) CIntFromObj(s.Trim)).Where(Function(i) i > 0).ToList
            Dim lWhere As String = "cp.PartyID IN (SELECT PartyID FROM tblCaseParty WHERE CaseID = @CaseID AND (@PartyID = 0 OR PartyID = @PartyID))" &
                If(pIncludeThisCase, "", " AND c.CaseID <> @CaseID") & If(lIDs.Count = 0, "", " AND c.CourtTypeID IN (" & String.Join(",", lIDs) & ")")
            Dim lAll As DataTable = Table(pCase._DB, "SELECT DISTINCT c.CaseID, c.CaseNumber, c.CaseStatus, c.CaseOpenDate, cp.CasePartyType, cp.PartyID FROM tblCaseParty cp INNER JOIN tblCase c ON c.CaseID = cp.CaseID " &
                                          "WHERE " & lWhere & " ORDER BY c.CaseOpenDate DESC, c.CaseID DESC", "@CaseID", pCase.CaseID, "@PartyID", pPartyID)
            pTotal = lAll.Rows.Count
            Dim lPage As DataTable = lAll.Clone
            lPage.Columns.Add("DisplayName", GetType(String))
            For i As Integer = Math.Max(pStart, 1) - 1 To Math.Min(pEnd, pTotal) - 1
                lPage.ImportRow(lAll.Rows(i))
                lPage.Rows(lPage.Rows.Count - 1)("DisplayName") = cParty.GetPartyDisplayName(CIntFromObj(lAll.Rows(i)("PartyID")), pCase._DB)
            Next
            Return lPage
        End Function
#End Region

#Region "Browsing by number"
        Private Function LoadBySequence(ByVal pYear As Integer, ByVal pSequence As Integer, ByVal pCourtTypeIDs As String, ByVal pNext As Boolean) As Integer
            Dim lIDs As List(Of Integer) = If(pCourtTypeIDs, "").Split(","c).Select(Function(s) CIntFromObj(s.Trim)).Where(Function(i) i > 0).ToList
            Dim lArgs As New List(Of Object) From {"@Year", pYear, "@Seq", pSequence}
            For i As Integer = 0 To lIDs.Count - 1
                lArgs.Add("@ct" & i) : lArgs.Add(lIDs(i))
            Next
            Dim lIn As String = If(lIDs.Count = 0, "", " AND c.CourtTypeID IN (" & String.Join(", ", lIDs.Select(Function(v, i) "@ct" & i)) & ")")
            Dim lID As Integer = CIntFromObj(Scalar(_DB, "SELECT TOP 1 c.CaseID FROM tblCase c WHERE c.CaseOpenYear = @Year AND c.CaseSequenceNumber " &
                                                    If(pNext, ">= @Seq", "<= @Seq") & lIn & " ORDER BY c.CaseSequenceNumber " & If(pNext, "", "DESC") & ", c.DefendantIdentifier " & If(pNext, "", "DESC") & ", c.CaseID", lArgs.ToArray))
            If lID <= 0 Then Return 0
            Return Load(lID)
        End Function

        ''' <summary>Loads the first case of the year from that sequence number on, in those court types (IDs, comma separated).</summary>
        Public Function LoadFirstCase(ByVal pYear As Integer, ByVal pSequence As Integer, ByVal pCourtTypeIDs As String) As Integer
            Return LoadBySequence(pYear, pSequence, pCourtTypeIDs, True)
        End Function

        ''' <summary>Loads the last case of the year up to that sequence number, in those court types.</summary>
        Public Function LoadPreviousCase(ByVal pYear As Integer, ByVal pSequence As Integer, ByVal pCourtTypeIDs As String) As Integer
            Return LoadBySequence(pYear, pSequence, pCourtTypeIDs, False)
        End Function
#End Region

#Region "Events and school"
        Private ReadOnly Property FutureCaseEvents As List(Of cCaseEvent)
            Get
                Dim lNow As Date = _DB.GetCurrentDateTime
                Return CaseEvents.Where(Function(e) Not e.IsDeleted AndAlso e.CaseStartDateTime > lNow AndAlso String.IsNullOrWhiteSpace(e.CancelReason)).OrderBy(Function(e) e.CaseStartDateTime).ToList
            End Get
        End Property

        ''' <summary>Whether a court event of the case is still to come.</summary>
        Public ReadOnly Property FutureEventScheduled As Boolean
            Get
                Return FutureCaseEvents.Count > 0
            End Get
        End Property

        ''' <summary>The case's next court event, "type on date time"; "" when none is to come.</summary>
        Public ReadOnly Property NextCourtEventDescription As String
            Get
                Dim lEvent As cCaseEvent = FutureCaseEvents.FirstOrDefault
                If lEvent Is Nothing Then Return ""
                Return (If(lEvent.EventTypeDescription, "").Trim & " on " & lEvent.CaseStartDateTime.ToString("M/d/yyyy h:mm tt")).Trim
            End Get
        End Property

        ''' <summary>How many cases of the first defendant elected a driving school.</summary>
        Public Function DrivingSchoolEventCount() As Integer
            If FirstDefendantID <= 0 Then Return 0
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblCase WHERE FirstDefendantID = @PartyID AND SchoolElection IS NOT NULL AND SchoolElection <> ''", "@PartyID", FirstDefendantID))
        End Function

        ''' <summary>The defendant did not complete the elected traffic school: the election is taken back (pSave stores it).</summary>
        Public Sub FailedToCompleteTrafficSchool(ByVal pSave As Boolean)
            SchoolElection = ""
            If pSave Then Save()
        End Sub

        Private Function ChargeStatuteFees() As List(Of cStatuteFee)
            Return CaseCharges.Where(Function(c) Not c.IsDeleted AndAlso c.CurrentPhaseStatute IsNot Nothing).SelectMany(Function(c) c.CurrentPhaseStatute.StatuteFees.Cast(Of cStatuteFee)).ToList
        End Function

        Private Function HasFee(ByVal pFeeIDs As IEnumerable(Of Integer)) As Boolean
            Dim lIDs As List(Of Integer) = pFeeIDs.Where(Function(i) i > 0).ToList
            Return CaseFees.Any(Function(f) Not f.IsDeleted AndAlso lIDs.Contains(f.FeeID))
        End Function

        ''' <summary>A charge's statute has a reduced fee for the fine.</summary>
        Public Function FineCanBeReduced() As Boolean
            Return ChargeStatuteFees.Any(Function(f) f.ReducedFeeID > 0)
        End Function

        Public Function FineIsReduced() As Boolean
            Return HasFee(ChargeStatuteFees.Select(Function(f) f.ReducedFeeID))
        End Function

        ''' <summary>A charge's statute has a dismissal fee for the fine.</summary>
        Public Function FineCanBeDismissed() As Boolean
            Return ChargeStatuteFees.Any(Function(f) f.DismissalFeeID > 0)
        End Function

        Public Function FineIsDismissed() As Boolean
            Return HasFee(ChargeStatuteFees.Select(Function(f) f.DismissalFeeID))
        End Function

        ''' <summary>The court type has an auto disposition for electing a civil hearing.</summary>
        Public Function CanElectCivilHearing() As Boolean
            Return CourtType IsNot Nothing AndAlso CourtType.AutoDispositions.Any(Function(d) String.Equals(If(d.AutoDispositionType, "").Trim, "CIVILHEARINGELECTED", StringComparison.OrdinalIgnoreCase))
        End Function
#End Region

#Region "Money"
        ''' <summary>Reads the case's redemptions again.</summary>
        Public Sub RefreshCaseRedemptions()
            _CaseRedemptions = Nothing
        End Sub
#End Region

#Region "D6 and TCATS"
        ''' <summary>The D6 (license suspension) was cleared: the receipt screen offers the clearance form (D6Cleared).</summary>
        Public Sub PrintD6ClearanceForm()
            RaiseEvent D6Cleared(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Marks the case's D6 compliances that were not yet sent as to be sent to the state (pComment added to them).</summary>
        Public Sub SendD6Notice(ByVal pComment As String, ByVal pShowMessages As Boolean)
            For Each lCompliance As cCaseCompliance In CaseCompliances.Where(Function(c) Not c.IsDeleted AndAlso Not c.Complete AndAlso c.TCATSD6Action = 0 AndAlso c.DateActionIssued = Date.MinValue).ToList
                lCompliance.DateActionIssued = _DB.GetCurrentDateTime
                If Not String.IsNullOrWhiteSpace(pComment) Then lCompliance.Comment = (If(lCompliance.Comment, "") & " " & pComment).Trim
                lCompliance.Save()
            Next
        End Sub

        ''' <summary>Flags the case's citations that were not sent to TCATS for sending (TCATSFlag 1).</summary>
        Public Sub SendToTCATS()
            For Each lCitation As cCitation In Citations.Where(Function(c) Not c.IsDeleted AndAlso CIntFromObj(c.TCATSFlag) = 0).ToList
                lCitation.TCATSFlag = 1
                lCitation.Save()
            Next
            TCATSFlagChanged()
        End Sub
#End Region

#Region "Reopen"
        ''' <summary>Keeps the case's reopen columns in step with its latest reopening.</summary>
        Public Sub SyncReopenWithCase()
            Dim lReopen As cCaseReopen = CaseReopens.Where(Function(r) Not r.IsDeleted).OrderByDescending(Function(r) r.ReopenDate).ThenByDescending(Function(r) r.CaseReopenID).FirstOrDefault
            If lReopen Is Nothing Then Exit Sub
            ReOpenDate = lReopen.ReopenDate
            ReOpenReason = lReopen.ReopenReason
            ReOpenCloseDate = lReopen.ReopenCloseDate
        End Sub
#End Region

#Region "Co-defendants"
        ''' <summary>Relates the new case to its base case and the base case's other co-defendant cases ("Co-Defendant").</summary>
        Public Sub CreateRelatedCaseRecordsForCodefendantCases(ByVal pBaseCaseID As Integer)
            If pBaseCaseID <= 0 OrElse IsNew Then Exit Sub
            Dim lIDs As New List(Of Integer) From {pBaseCaseID}
            Using lBase As New cCase(_DB)
                lBase.CaseID = pBaseCaseID
                lIDs.AddRange(lBase.GetIDsofCaseCodefendantCases.Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r("CaseID"))))
            End Using
            For Each lID As Integer In lIDs.Distinct.Where(Function(i) i <> CaseID)
                Dim lRelation As New cRelatedCase(_DB) With {.ParentCaseID = lID, .ChildCaseID = CaseID, .Relation = "Co-Defendant", .CreateDate = _DB.GetCurrentDateTime,
                    .CreateByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)}
                lRelation.Save()
            Next
        End Sub

        ''' <summary>The cases related to this one as co-defendant cases (CaseID).</summary>
        Public Function GetIDsofCaseCodefendantCases() As DataTable
            Return Table(_DB, "SELECT DISTINCT CASE WHEN ParentCaseID = @CaseID THEN ChildCaseID ELSE ParentCaseID END AS CaseID FROM tblRelatedCase WHERE Relation = 'Co-Defendant' AND (ParentCaseID = @CaseID OR ChildCaseID = @CaseID)", "@CaseID", CaseID)
        End Function
#End Region

#Region "Consolidation"
        Public Enum ConsolidationDocketdate
            Original
            [New]
        End Enum

        ''' <summary>Whether the dockets moved to the target keep their dates or take today's.</summary>
        Public Property ConsolidationDocketDateToUse As ConsolidationDocketdate = ConsolidationDocketdate.Original

        ''' <summary>Set while the case is being consolidated.</summary>
        Public Property Consolidating As Boolean

        Public Event StartProgress(ByVal pMessage As String, ByVal pCount As Integer)
        Public Event IncrementConsolidation(ByVal sender As Object, ByVal e As EventArgs)

        Private ReadOnly _ConsolidatedDocketIDs As New List(Of Integer)

        ''' <summary>Forgets which dockets an earlier consolidation moved.</summary>
        Public Sub ClearConsolidationIDS()
            _ConsolidatedDocketIDs.Clear()
        End Sub

        ''' <summary>
        ''' Consolidates the case into pTarget: its dockets are copied to the target (with their own
        ''' or today's date), its parties the target lacks are added, and the case is marked
        ''' consolidated to the target and closed. From the consolidation wizard (Consolidating set)
        ''' only the dockets, parties, charges, bonds and warrants it chose are copied, each party
        ''' with the type it maps it to.
        ''' </summary>
        Public Sub ConsolidateTo(ByVal pTarget As cCase)
            If pTarget Is Nothing OrElse pTarget.CaseID = CaseID Then Exit Sub
            Dim lChosen = Function(pIDs As List(Of Integer), pID As Integer) Not Consolidating OrElse pIDs.Contains(pID)
            Dim lDockets As List(Of cCaseDocket) = CaseDockets.Where(Function(d) Not d.IsDeleted AndAlso lChosen(ConsolidationCaseDocketIDs, d.ID) AndAlso Not _ConsolidatedDocketIDs.Contains(d.CaseDocketID)).ToList
            RaiseEvent StartProgress("Consolidating " & CaseNumber & " to " & pTarget.CaseNumber, lDockets.Count)
            Dim lNow As Date = _DB.GetCurrentDateTime
            For Each lDocket As cCaseDocket In lDockets
                Dim lCopy As cCaseDocket = pTarget.CaseDockets.CreateNew
                lDocket.CopyTo(lCopy, "CaseDocketID", "CaseID")
                lCopy.CaseID = pTarget.CaseID
                If ConsolidationDocketDateToUse = ConsolidationDocketdate.New Then lCopy.DocketDate = lNow
                _ConsolidatedDocketIDs.Add(lDocket.CaseDocketID)
                RaiseEvent IncrementConsolidation(Me, EventArgs.Empty)
            Next
            pTarget.CaseDockets.Save()
            For Each lParty As cCaseParty In CaseParties.Where(Function(p) Not p.IsDeleted AndAlso p.PartyID > 0 AndAlso lChosen(ConsolidationCasePartyIDS, p.ID)).ToList
                Dim lType As String = If(ConsolidationCaseCasePartyTypeMapping.ContainsKey(lParty.ID) AndAlso ConsolidationCaseCasePartyTypeMapping(lParty.ID) <> "", ConsolidationCaseCasePartyTypeMapping(lParty.ID), lParty.CasePartyType)
                If pTarget.CaseParties.GetByPartyIDCasePartyType(lParty.PartyID, lType) IsNot Nothing Then Continue For
                Dim lCopy As cCaseParty = pTarget.CaseParties.CreateNew
                lParty.CopyTo(lCopy, "CasePartyID", "CaseID")
                lCopy.CaseID = pTarget.CaseID
                lCopy.CasePartyType = lType
            Next
            pTarget.CaseParties.Save()
            If Consolidating Then CopyChargesBondsWarrantsTo(pTarget, ConsolidationCaseChargeIDs, ConsolidationCaseBondIDs, ConsolidationCaseProcessActionIDs)
            ConsolidatedToCaseID = pTarget.CaseID
            If Not IsClosed Then CaseCloseDate = lNow
            Save()
        End Sub
#End Region

#Region "Copy and transfer"
        ''' <summary>Copies the dockets (by CaseDocketID), with their documents, to each of the cases.</summary>
        Public Sub CopyDockets(ByVal pCaseDocketIDs As List(Of Integer), ByVal pToCases As List(Of cCase))
            For Each lCase As cCase In pToCases
                For Each lDocket As cCaseDocket In CaseDockets.Where(Function(d) pCaseDocketIDs.Contains(d.CaseDocketID))
                    Dim lCopy As cCaseDocket = lCase.CaseDockets.CreateNew
                    lDocket.CopyTo(lCopy, "CaseDocketID", "CaseID")
                    lCopy.CaseID = lCase.CaseID
                    cCaseDocket.Copy(lDocket, lCopy, True)
                Next
                lCase.CaseDockets.Save()
            Next
        End Sub

        ''' <summary>
        ''' A new case of the court type (and case type, judge, branch; a sequence number and year
        ''' when given) holding copies of the chosen charges, dockets, parties (their types mapped by
        ''' pCasePartyTypeMapping), bonds and warrants of this case.
        ''' </summary>
        Public Function CopyCase(ByVal pCourtTypeID As Integer, ByVal pJudgeID As Integer, ByVal pCharges As List(Of Integer), ByVal pDockets As List(Of Integer), ByVal pParties As List(Of Integer),
                                 ByVal pBonds As List(Of Integer), ByVal pWarrants As List(Of Integer), ByVal pCaseTypeID As Integer, ByVal pSuppressAutoDockets As Boolean, ByVal pSequenceNumber As Integer,
                                 ByVal pCasePartyTypeMapping As SortedList(Of String, String), ByVal pCountyBranchID As Integer, Optional ByVal pCaseOpenYear As Integer = 0,
                                 Optional ByVal pProgressName As String = "Copy Case") As cCase
            Dim lNew As New cCase(_DB, TryCast(GlobalClass, cGlobal)) With {.CourtTypeID = pCourtTypeID, .JudgeID = pJudgeID, .CaseTypeID = pCaseTypeID, .CountyBranchID = pCountyBranchID,
                .CaseSequenceNumber = pSequenceNumber, .CaseOpenYear = pCaseOpenYear, .CaseStatus = CaseStatus, .DivisionID = DivisionID, .AgencyID = AgencyID, .FirstDefendantID = FirstDefendantID, .FirstPlaintiffID = FirstPlaintiffID}
            lNew.EnableAutoDocket = Not pSuppressAutoDockets
            CopyProgress(pProgressName, 1)
            lNew.CreateNewCase()
            CopyProgress(pProgressName, 2)
            For Each lParty As cCaseParty In CaseParties.Where(Function(p) pParties.Contains(p.CasePartyID))
                Dim lCopy As cCaseParty = lNew.CaseParties.CreateNew
                lParty.CopyTo(lCopy, "CasePartyID", "CaseID", "ParentCasePartyID")
                lCopy.CaseID = lNew.CaseID
                If pCasePartyTypeMapping IsNot Nothing AndAlso pCasePartyTypeMapping.ContainsKey(lParty.CasePartyType) Then lCopy.CasePartyType = pCasePartyTypeMapping(lParty.CasePartyType)
            Next
            ' The chosen judge is the new case's judge party (the case screen finds JudgeID among the JDG parties).
            If pJudgeID > 0 Then
                Dim lJudge As cCaseParty = If(lNew.CaseParties.GetByCasePartyType("JDG"), lNew.CaseParties.CreateNew)
                lJudge.CaseID = lNew.CaseID
                lJudge.CasePartyType = "JDG"
                lJudge.PartyID = pJudgeID
            End If
            lNew.CaseParties.Save()
            CopyProgress(pProgressName, 3)
            CopyChargesBondsWarrantsTo(lNew, pCharges, pBonds, pWarrants)
            CopyProgress(pProgressName, 4)
            CopyDockets(pDockets, New List(Of cCase) From {lNew})
            lNew.CreateRelatedCaseRecord(CaseID, "Copied From")
            For lStep As Integer = 5 To 7
                CopyProgress(pProgressName, lStep)
            Next
            Return lNew
        End Function

        ''' <summary>Tells the copy or transfer screen (pName) that step pStep of 7 (case, parties, charges, dockets, bonds, warrants, done) has begun.</summary>
        Private Sub CopyProgress(ByVal pName As String, ByVal pStep As Integer)
            OnPercentDoneNotification(New SharedRemoting.PercentDoneNotificationEventArgs(pName, pStep, 7, pStep))
        End Sub

        ''' <summary>Copies the charges, bonds (linked to the copied charges) and warrants of these IDs to pTarget.</summary>
        Private Sub CopyChargesBondsWarrantsTo(ByVal pTarget As cCase, ByVal pCharges As List(Of Integer), ByVal pBonds As List(Of Integer), ByVal pWarrants As List(Of Integer))
            Dim lChargeMap As New Dictionary(Of Integer, Integer)
            For Each lCharge As cCaseCharge In CaseCharges.Where(Function(c) pCharges.Contains(c.CaseChargeID)).ToList
                Dim lCopy As cCaseCharge = pTarget.CaseCharges.CreateNew
                lCharge.CopyTo(lCopy, "CaseChargeID", "CaseID")
                lCopy.CaseID = pTarget.CaseID
                lCopy.Save()
                lChargeMap(lCharge.CaseChargeID) = lCopy.CaseChargeID
            Next
            For Each lBond As cCaseBond In CaseBonds.Where(Function(b) pBonds.Contains(b.CaseBondID)).ToList
                Dim lCopy As cCaseBond = pTarget.CaseBonds.CreateNew
                lBond.CopyTo(lCopy, "CaseBondID", "CaseID")
                lCopy.CaseID = pTarget.CaseID
                If lChargeMap.ContainsKey(lBond.CaseChargeID) Then lCopy.CaseChargeID = lChargeMap(lBond.CaseChargeID)
            Next
            pTarget.CaseBonds.Save()
            For Each lWarrant As cCaseProcessAction In CaseProcessActions.Where(Function(w) pWarrants.Contains(w.CaseProcessActionID)).ToList
                Dim lCopy As cCaseProcessAction = pTarget.CaseProcessActions.CreateNew
                lWarrant.CopyTo(lCopy, "CaseProcessActionID", "CaseID")
                lCopy.CaseID = pTarget.CaseID
            Next
            pTarget.CaseProcessActions.Save()
        End Sub

        ''' <summary>
        ''' Transfers the case: a copy in the new court type (with the chosen charges and dockets,
        ''' and all its parties, their types mapped) that this case names as TransferredToCaseID.
        ''' </summary>
        Public Function TransferCase(ByVal pCourtTypeID As Integer, ByVal pJudgeID As Integer, ByVal pCharges As List(Of Integer), ByVal pDockets As List(Of Integer), ByVal pCaseTypeID As Integer,
                                     ByVal pSuppressAutoDockets As Boolean, ByVal pSequenceNumber As Integer, ByVal pCasePartyTypeMapping As SortedList(Of String, String), ByVal pCountyBranchID As Integer,
                                     Optional ByVal pCaseOpenYear As Integer = 0) As cCase
            Dim lParties As List(Of Integer) = CaseParties.Where(Function(p) Not p.IsDeleted).Select(Function(p) p.CasePartyID).ToList
            Dim lNew As cCase = CopyCase(pCourtTypeID, pJudgeID, pCharges, pDockets, lParties, New List(Of Integer), New List(Of Integer), pCaseTypeID, pSuppressAutoDockets, pSequenceNumber, pCasePartyTypeMapping, pCountyBranchID, pCaseOpenYear, "Case Transfer")
            TransferredToCaseID = lNew.CaseID
            Save()
            Return lNew
        End Function

        Private Sub CreateRelatedCaseRecord(ByVal pParentCaseID As Integer, ByVal pRelation As String)
            Dim lRelation As New cRelatedCase(_DB) With {.ParentCaseID = pParentCaseID, .ChildCaseID = CaseID, .Relation = pRelation, .CreateDate = _DB.GetCurrentDateTime,
                .CreateByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)}
            lRelation.Save()
        End Sub

        ''' <summary>Deletes the case when nothing holds it: the reasons it was kept ("" when it was deleted).</summary>
        Public Function DeleteCase() As Text.StringBuilder
            Dim lReasons As New Text.StringBuilder
            If CaseFees.Any(Function(f) Not f.IsDeleted AndAlso f.AmountPaid <> 0) Then lReasons.AppendLine("The case has payments.")
            If CaseBonds.Any(Function(b) Not b.IsDeleted) Then lReasons.AppendLine("The case has bonds.")
            If lReasons.Length > 0 Then Return lReasons
            For Each lList As IPTGBaseClassCollection In {CType(CaseFees, IPTGBaseClassCollection), CaseCharges, CaseParties, CaseDockets, CaseEvents}
                CType(lList, Object).DeleteAllItemsInCollection(True)
            Next
            Delete(True)
            Return lReasons
        End Function
#End Region

        ''' <summary>Joins the case's handlers of a child list that was made apart from it (the docket grid's).</summary>
        Public Sub AddChildEventHandlers(ByVal pList As IPTGBaseClassCollection)
            Dim lList As cCaseDockets = TryCast(pList, cCaseDockets)
            If lList IsNot Nothing AndAlso lList.ParentItem Is Nothing Then lList.ParentItem = Me
        End Sub

        ''' <summary>Reads the case again from the database and tells the screens (CaseRefreshed).</summary>
        Public Overrides Sub Refresh()
            MyBase.Refresh()
            RaiseEvent CaseRefreshed(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
