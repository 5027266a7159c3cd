' What 010's charge screens call of a charge: its sentence kept in step with the sentence history,
' the prosecutor's recommendation applied, its place in the case's count order, its citation taken
' off, its restitution fees, a sentence template saved from it, and the fields that follow a
' phase's status change; and of a case's charges: finding, listing and loading them.
Imports System.Collections.Specialized

Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The fields of one charge phase (I initial, P prosecutor, C court) that are tracked while a
    ''' status change on that phase fills them, until each has been updated once.
    ''' </summary>
    Public Class cChargeFields
        Private ReadOnly _Fields As New List(Of String)
        Private ReadOnly _Updated As New List(Of String)

        Public ReadOnly Property UpdatingChargeFields As Boolean
            Get
                Return _Fields.Count > 0
            End Get
        End Property

        ''' <summary>Starts tracking the phase's statute, degree, level, drug type and offense activity.</summary>
        Public Sub Initialize(ByVal pPhase As String)
            Reset()
            Dim lPrefix As String = Nothing
            Select Case If(pPhase, "").Trim.ToUpper
                Case "I" : lPrefix = "Initial"
                Case "P" : lPrefix = "Prosecutor"
                Case "C" : lPrefix = "Court"
            End Select
            If lPrefix Is Nothing Then Exit Sub
            For Each lName As String In {"StatuteID", "ChargeDegree", "ChargeLevel", "DrugType", "OffenseActivity"}
                _Fields.Add(lPrefix & lName)
            Next
        End Sub

        Public Function IsChargeField(ByVal pFieldName As String) As Boolean
            Return _Fields.Contains(pFieldName, StringComparer.OrdinalIgnoreCase)
        End Function

        Public Function FieldIsUpDated(ByVal pFieldName As String) As Boolean
            Return _Updated.Contains(pFieldName, StringComparer.OrdinalIgnoreCase)
        End Function

        Public Sub MarkFieldUpdated(ByVal pFieldName As String)
            If IsChargeField(pFieldName) AndAlso Not FieldIsUpDated(pFieldName) Then _Updated.Add(pFieldName)
        End Sub

        Public Function AllFieldsAreUpdated() As Boolean
            Return _Fields.Count > 0 AndAlso _Fields.All(Function(f) FieldIsUpDated(f))
        End Function

        Public Sub Reset()
            _Fields.Clear()
            _Updated.Clear()
        End Sub
    End Class

    Partial Public Class cCaseCharge

        ''' <summary>Set when the charge is saved from the charge screen, so that its citation data is checked for the state's traffic system.</summary>
        Public Property ValidateChargeForTCATS As Boolean

        ''' <summary>Set to make SynchronizeCaseFees create the charge's restitution fees.</summary>
        Public bSynchronizeRestitutionFees As Boolean

        Private _ChargeFields As cChargeFields

        Public ReadOnly Property ChargeFields As cChargeFields
            Get
                If _ChargeFields Is Nothing Then _ChargeFields = New cChargeFields
                Return _ChargeFields
            End Get
        End Property

        ''' <summary>Whether the charge has been sentenced: an imposed date or any sentence value.</summary>
        Public ReadOnly Property HasSentencing As Boolean
            Get
                Return SentenceImposedDate > Date.MinValue OrElse SentencingFields.Any(Function(f) f <> "CourtActionTaken" AndAlso Not IsEmptyValue(FieldByName(f)))
            End Get
        End Property

        ''' <summary>Whether nothing of the court phase is entered (statute, status, plea, action, decision, judges or sentence).</summary>
        Public ReadOnly Property IsCourtPhaseEmpty As Boolean
            Get
                Return {"CourtStatuteID", "CourtChargeStatus", "CourtFinalPlea", "CourtActionTaken", "CourtDecisionDate", "CourtChargeDegree", "CourtChargeLevel",
                        "CourtDrugType", "CourtOffenseActivity", "DispositionJudgeID", "SentencingJudgeID"}.All(Function(f) IsEmptyValue(FieldByName(f))) AndAlso Not HasSentencing
            End Get
        End Property

        ''' <summary>The bond set on the charge, as put after its summary in a list; "" when it has none.</summary>
        Public ReadOnly Property BondPostChargeText As String
            Get
                Dim lAmount As Decimal = If(AmendedBondAmount > 0, AmendedBondAmount, BondAmount)
                Return If(lAmount > 0, " (Bond: " & lAmount.ToString("C") & ")", "")
            End Get
        End Property

        ''' <summary>The sentence statuses of that type that other charges hold towards this charge.</summary>
        Public Function RelatedSentenceStatuses(ByVal pSentenceStatusType As String) As cCaseChargeSentenceStatuses
            Dim lStatuses As New cCaseChargeSentenceStatuses(_DB)
            lStatuses.LoadBySQL("SELECT * FROM tblCaseChargeSentenceStatus WHERE TargetCaseChargeID = @ID AND SentenceStatusType = @Type AND ISNULL(CaseChargeID, 0) <> @ID ORDER BY CaseChargeSentenceStatusID",
                _DB.Param("@ID", CaseChargeID), _DB.Param("@Type", If(pSentenceStatusType, "")))
            Return lStatuses
        End Function

        ''' <summary>The cases whose charges carry the restitution.</summary>
        Public Shared Function CaseIDsFromRestitutionID(ByVal pRestitutionID As Integer) As List(Of Integer)
            Return Table(DB(), "SELECT DISTINCT CaseID FROM tblCaseCharge WHERE RestitutionID = @ID AND CaseID IS NOT NULL", "@ID", pRestitutionID).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r("CaseID"))).ToList
        End Function

        ''' <summary>A line for each other case whose charge has that arresting case number; empty when it is not in use (or blank).</summary>
        Public Shared Function CheckArrestingCaseNumber(ByVal pArrestingCaseNumber As String, ByVal pCaseID As Integer) As System.Text.StringBuilder
            Dim lText As New System.Text.StringBuilder
            If String.IsNullOrWhiteSpace(pArrestingCaseNumber) Then Return lText
            For Each lRow As DataRow In Table(DB(), "SELECT DISTINCT c.CaseNumber FROM tblCaseCharge cc INNER JOIN tblCase c ON c.CaseID = cc.CaseID WHERE cc.ArrestingCaseNumber = @Number AND cc.CaseID <> @CaseID",
                                              "@Number", pArrestingCaseNumber.Trim, "@CaseID", pCaseID).Rows
                lText.AppendLine(String.Format("Arresting case number {0} is already used on case {1}.", pArrestingCaseNumber.Trim, CStrFromObj(lRow("CaseNumber"))))
            Next
            Return lText
        End Function

        ''' <summary>Moves the charge one place up the case's count order (swapping counts with the charge before it); False when it is first.</summary>
        Public Function DecreaseChargeCount() As Boolean
            Return SwapChargeCount(-1)
        End Function

        ''' <summary>Moves the charge one place down the count order; False when it is last.</summary>
        Public Function IncreaseChargeCount() As Boolean
            Return SwapChargeCount(1)
        End Function

        Private Function SwapChargeCount(ByVal pStep As Integer) As Boolean
            Dim lCharges As cCaseCharges = TryCast(ParentCollection, cCaseCharges)
            If lCharges Is Nothing Then Return False
            Dim lOrdered As List(Of cCaseCharge) = lCharges.Where(Function(c) Not c.IsDeleted).OrderBy(Function(c) c.ChargeCount).ThenBy(Function(c) c.CaseChargeID).ToList
            Dim lIndex As Integer = lOrdered.IndexOf(Me) + pStep
            If lIndex < 0 OrElse lIndex >= lOrdered.Count OrElse lOrdered.IndexOf(Me) < 0 Then Return False
            Dim lOther As cCaseCharge = lOrdered(lIndex)
            Dim lCount As Integer = ChargeCount
            ChargeCount = lOther.ChargeCount
            lOther.ChargeCount = lCount
            If ChargeCount = lOther.ChargeCount Then ChargeCount += pStep
            Save()
            lOther.Save()
            Return True
        End Function

        ''' <summary>Takes the citation off the charge (pDelete: the citation is deleted as well) and saves the charge.</summary>
        Public Sub SafeDeleteCitation(ByVal pDelete As Boolean)
            Dim lCitation As cCitation = Citation
            CitationID = 0
            CitationNumber = Nothing
            Save()
            If pDelete AndAlso lCitation IsNot Nothing Then
                lCitation.Delete(False)
                lCitation.Save()
            End If
            RaiseEvent CitationRemoved(Me, pDelete)
        End Sub

        ''' <summary>
        ''' Brings the case's fees in line with the charge: once bSynchronizeRestitutionFees is set,
        ''' the restitution gets its fees (the court type's restitution fee) unless it has them
        ''' already: one a victim's detail for the detail's amount, as the restitution screens read
        ''' them by RestitutionDetailID (one for the charge's restitution amount when it has none).
        ''' </summary>
        Public Sub SynchronizeCaseFees()
            Dim lCase As cCase = ParentCase
            If Not bSynchronizeRestitutionFees OrElse lCase Is Nothing OrElse RestitutionID <= 0 OrElse RestitutionFeesAreCreated Then Exit Sub
            If lCase.CourtType Is Nothing OrElse lCase.CourtType.RestitutionFeeID <= 0 Then Exit Sub
            Dim lDetails As List(Of cRestitutionDetail) = Restitution.RestitutionDetails.Where(Function(d) Not d.IsDeleted).ToList
            If lDetails.Count = 0 Then lDetails.Add(Nothing)
            For Each lDetail As cRestitutionDetail In lDetails
                Dim lFee As cCaseFee = lCase.CaseFees.AddCaseFee(lCase.CourtType.RestitutionFeeID, Me)
                lFee.RestitutionID = RestitutionID
                Dim lAmount As Decimal = If(lDetail Is Nothing, RestitutionAmount, lDetail.RestitutionAmount)
                If lDetail IsNot Nothing Then lFee.RestitutionDetailID = lDetail.RestitutionDetailID
                If lAmount > 0 Then
                    lFee.TotalFee = lAmount
                    ' Its disbursements share the amount, not the fee's base amount they were made for.
                    lFee.CaseFeeDisbursements.Clear()
                    lFee.CreateDisbursements(Nothing)
                End If
                lFee.RestitutionTotalFee = lFee.TotalFee
                lFee.Recalculate()
                lFee.SetRestitutionAmountOutstanding()
            Next
            lCase.CaseFees.Save()
            bSynchronizeRestitutionFees = False
        End Sub

        ''' <summary>
        ''' Keeps the sentence history in step with the charge: a sentenced charge has a sentence of
        ''' its imposed date (made when there is none) holding its sentence values and lists.
        ''' </summary>
        Public Sub SynchronizeSentencing()
            If Not HasSentencing Then Exit Sub
            Dim lSentence As cCaseChargeSentence = CaseChargeSentences.Cast(Of cCaseChargeSentence).FirstOrDefault(Function(s) Not s.IsDeleted AndAlso s.SentenceImposedDate = SentenceImposedDate)
            If lSentence Is Nothing Then
                lSentence = CaseChargeSentences.CreateNew()
                lSentence.CaseChargeID = CaseChargeID
                lSentence.SentenceImposedDate = SentenceImposedDate
            End If
            lSentence.SentenceEffectiveDate = SentenceEffectiveDate
            For Each lField As String In SentencingFields
                If Not lSentence.FieldExists(lField) Then Continue For
                lSentence.FieldByName(lField) = If(lField = "CountyOfSupervision", CIntFromObj(FieldByName(lField)), FieldByName(lField))
            Next
            CaseChargeSentences.Save()
            lSentence.CaseChargeSentenceSentenceProvisions.EditSentenceProvisions(Codes(CaseChargeSentenceProvisions.Select(Function(p) p.SentenceProvision)))
            lSentence.CaseChargeSentenceSpecialSentenceProvisions.EditSpecialSentenceProvisions(Codes(CaseChargeSpecialSentenceProvisions.Select(Function(p) p.SpecialSentenceProvision)))
            lSentence.CaseChargeSentenceProbationConditions.EditProbationConditions(Codes(CaseChargeProbationConditions.Select(Function(p) p.ProbationConditionCode)))
        End Sub

        Private Shared Function Codes(ByVal pCodes As IEnumerable(Of String)) As NameValueCollection
            Dim lCodes As New NameValueCollection
            For Each lCode As String In pCodes.Where(Function(c) Not String.IsNullOrEmpty(c)).Distinct
                lCodes.Add(lCode, lCode)
            Next
            Return lCodes
        End Function

        ''' <summary>Puts the sentence values of the current prosecutor recommendation on the charge.</summary>
        Public Sub ApplyRecommendationToSentence()
            Dim lRecommendation As cCaseChargeRecommendation = CurrentProsecutorRecommendation
            If lRecommendation Is Nothing Then Exit Sub
            For Each lField As String In SentencingFields
                If Not lRecommendation.FieldExists(lField) Then Continue For
                Dim lValue As Object = lRecommendation.FieldByName(lField)
                If Not IsEmptyValue(lValue) Then FieldByName(lField) = lValue
            Next
        End Sub

        ''' <summary>Puts the other values of the current prosecutor recommendation that are charge columns (statute, degree...) on the charge.</summary>
        Public Sub ApplyRecommendationToCaseCharge()
            Dim lRecommendation As cCaseChargeRecommendation = CurrentProsecutorRecommendation
            If lRecommendation Is Nothing Then Exit Sub
            Dim lSkip As String() = {"CaseChargeRecommendationID", "CaseChargeID", "CaseID", "Active"}
            For Each lField As String In lRecommendation.GetFieldNames
                If lSkip.Contains(lField, StringComparer.OrdinalIgnoreCase) OrElse SentencingFields.Contains(lField) OrElse FieldAttributes(lField) Is Nothing Then Continue For
                Dim lValue As Object = lRecommendation.FieldByName(lField)
                If Not IsEmptyValue(lValue) Then FieldByName(lField) = lValue
            Next
        End Sub

        ''' <summary>
        ''' Saves the charge's sentence as a template of that name for its statute, court type and
        ''' the judge; False when the name is blank or the judge already has a template of that name
        ''' for the statute.
        ''' </summary>
        Public Function CreateSentenceTemplate(ByVal pTemplateName As String, ByVal pJudgeID As Integer) As Boolean
            If String.IsNullOrWhiteSpace(pTemplateName) Then Return False
            Dim lCourtTypeID As Integer = If(ParentCase Is Nothing, 0, ParentCase.CourtTypeID)
            If CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblSentenceTemplate WHERE TemplateName = @Name AND ISNULL(StatuteID, 0) = @StatuteID AND ISNULL(JudgeID, 0) = @JudgeID",
                                  "@Name", pTemplateName.Trim, "@StatuteID", CurrentPhaseStatuteID, "@JudgeID", pJudgeID)) > 0 Then Return False
            Dim lTemplate As New cSentenceTemplate(_DB)
            lTemplate.FieldByName("TemplateName") = pTemplateName.Trim
            lTemplate.FieldByName("StatuteID") = CurrentPhaseStatuteID
            lTemplate.FieldByName("CourtTypeID") = lCourtTypeID
            lTemplate.FieldByName("JudgeID") = pJudgeID
            For Each lField As String In SentencingFields
                Dim lValue As Object = FieldByName(lField)
                If Not IsEmptyValue(lValue) Then lTemplate.FieldByName(lField) = lValue
            Next
            lTemplate.Save()
            Return True
        End Function

    End Class

    Partial Public Class cCaseCharges

        Public Function GetChargeByCount(ByVal pChargeCount As Integer) As cCaseCharge
            Return GetByChargeCount(pChargeCount)
        End Function

        ''' <summary>The first charge of that initial statute; Nothing if there is none.</summary>
        Public Function GetChargeByInitialStatuteID(ByVal pStatuteID As Integer) As cCaseCharge
            Return Me.FirstOrDefault(Function(c) Not c.IsDeleted AndAlso c.InitialStatuteID = pStatuteID)
        End Function

        ''' <summary>Replaces the items with the charges of the case.</summary>
        Public Sub LoadByCaseID(ByVal pCaseID As Integer)
            _DB = DB(_DB)
            LoadBySQL("SELECT * FROM tblCaseCharge WHERE CaseID = @CaseID ORDER BY ChargeCount, CaseChargeID", _DB.Param("@CaseID", pCaseID))
        End Sub

        ''' <summary>Clears each charge's grid row number before the grid numbers them again.</summary>
        Public Sub ResetTempChargeCount()
            For Each lCharge As cCaseCharge In Me
                lCharge.TempChargeCount = 0
            Next
        End Sub

        ''' <summary>The charges as a table (CaseChargeID, SummaryTextWithCount) for a list; pAddBlank puts an empty row (ID 0) first.</summary>
        Public Function GetDataTable(ByVal pAddBlank As Boolean) As DataTable
            Dim lTable As New DataTable("tblCaseCharge")
            lTable.Columns.Add("CaseChargeID", GetType(Integer))
            lTable.Columns.Add("SummaryTextWithCount", GetType(String))
            If pAddBlank Then lTable.Rows.Add(0, "")
            For Each lCharge As cCaseCharge In Me.Where(Function(c) Not c.IsDeleted)
                lTable.Rows.Add(lCharge.CaseChargeID, lCharge.SummaryTextWithCount)
            Next
            Return lTable
        End Function

        ''' <summary>Whether the defendant may attend driving school for these charges: there are charges and the statute of each allows it.</summary>
        Public Function CanAttendSchool() As Boolean
            Dim lCharges As List(Of cCaseCharge) = Me.Where(Function(c) Not c.IsDeleted).ToList
            Return lCharges.Count > 0 AndAlso lCharges.All(Function(c) c.CurrentPhaseStatute IsNot Nothing AndAlso c.CurrentPhaseStatute.AllowSchool)
        End Function

    End Class

    Partial Public Class cStatute
        ''' <summary>Whether a charge of the statute may be dismissed by attending driving school.</summary>
        <DBColumn("bit")>
        Public Property AllowSchool As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowSchool"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowSchool", value)
            End Set
        End Property
    End Class

End Namespace
