' What the in-court window (005) calls of a charge's sentencing: the sentencing codes and dates,
' copying, clearing and templating a sentence, the prosecutor's recommendation and final action,
' sentence statuses and a process action's charges.
Imports System.ComponentModel
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharge

        ''' <summary>The columns that make up a charge's sentence: copied, cleared and templated together.</summary>
        Public Shared ReadOnly SentencingFields As String() = {
            "CourtActionTaken", "FineAmount", "CostOfSupervisionRate", "CommunityServiceHours", "CountyOfSupervision", "SentenceNotes", "RequiredBy",
            "ProbationLengthYears", "ProbationLengthMonths", "ProbationLengthDays", "ProbationLengthCode", "ProbationTypeCode",
            "MaxConfinementYears", "MaxConfinementMonths", "MaxConfinementDays", "MaxConfinementCode", "ConfinementTypeCode",
            "MinConfinementYears", "MinConfinementMonths", "MinConfinementDays", "MinConfinementCode",
            "SuspendConfinementYears", "SuspendConfinementMonths", "SuspendConfinementDays",
            "CreditTimeServedYears", "CreditTimeServedMonths", "CreditTimeServedDays", "CreditTimeServedCode",
            "DrugTraffickingTermYears", "DrugTraffickingTermMonths", "DrugTraffickingTermDays",
            "CommunityControlYears", "CommunityControlMonths", "CommunityControlDays",
            "LicenseSuspendedYears", "LicenseSuspendedMonths", "LicenseSuspendedDays", "LicenseSuspendedCode", "DLActionCode",
            "LicenseRestrictedYears", "LicenseRestrictedMonths", "LicenseRestrictedDays", "LicenseRestrictedCode",
            "SentencingSchoolHours", "BDISchoolSelected", "BDISchoolHours", "ADISchoolSelected", "ADISchoolHours", "VictimImpactPanelSelected",
            "IDISchool", "ChildRestraintSchool", "DLReExam",
            "SentenceProvision1", "SentenceProvision2", "SentenceProvision3", "SentenceProvision4", "SentenceProvision5",
            "SpecialSentenceProvision1", "SpecialSentenceProvision2", "SpecialSentenceProvision3", "SpecialSentenceProvision4",
            "SpecialSentenceProvision5", "SpecialSentenceProvision6", "SpecialSentenceProvision7"}

        ''' <summary>
        ''' Shared reader for the nvarchar properties below. Each getter sends the stored value
        ''' through the same CStrFromObj conversion instead of converting it by hand.
        ''' </summary>
        Private Function TextColumn(ByVal pName As String) As String
            Return CStrFromObj(GetValue(pName))
        End Function

        ''' <summary>
        ''' Every code property from here down to LicenseSuspendedCode is also named in
        ''' SentencingFields. Copying, clearing and templating a sentence therefore reach these
        ''' columns by name through FieldByName and SetValue, not through the property.
        ''' </summary>
        <DBColumn("nvarchar", 255)>
        Public Property ProbationLengthCode As String
            Get
                Return TextColumn("ProbationLengthCode")
            End Get
            Set(ByVal value As String)
                SetValue("ProbationLengthCode", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Property ProbationTypeCode As String
            Get
                Return TextColumn("ProbationTypeCode")
            End Get
            Set(ByVal value As String)
                SetValue("ProbationTypeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Property MaxConfinementCode As String
            Get
                Return TextColumn("MaxConfinementCode")
            End Get
            Set(ByVal value As String)
                SetValue("MaxConfinementCode", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Property MinConfinementCode As String
            Get
                Return TextColumn("MinConfinementCode")
            End Get
            Set(ByVal value As String)
                SetValue("MinConfinementCode", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Property ConfinementTypeCode As String
            Get
                Return TextColumn("ConfinementTypeCode")
            End Get
            Set(ByVal value As String)
                SetValue("ConfinementTypeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Property CreditTimeServedCode As String
            Get
                Return TextColumn("CreditTimeServedCode")
            End Get
            Set(ByVal value As String)
                SetValue("CreditTimeServedCode", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Property DLActionCode As String
            Get
                Return TextColumn("DLActionCode")
            End Get
            Set(ByVal value As String)
                SetValue("DLActionCode", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Property LicenseSuspendedCode As String
            Get
                Return TextColumn("LicenseSuspendedCode")
            End Get
            Set(ByVal value As String)
                SetValue("LicenseSuspendedCode", value)
            End Set
        End Property

        ''' <summary>The date the school or panel of the sentence must be done by.</summary>
        <DBColumn("datetime")>
        Public Property RequiredBy As Date
            Get
                Return CDateFromObj(GetValue("RequiredBy"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue stands for "no date" and is written as Nothing, so the column is
                ' left empty rather than holding the minimum date. ApplyTemplate's IsEmptyValue
                ' treats Date.MinValue as empty too, so a template cannot push it onto a charge.
                SetValue("RequiredBy", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ProsecutorFileDate As Date
            Get
                Return CDateFromObj(GetValue("ProsecutorFileDate"))
            End Get
            Set(ByVal value As Date)
                ' Same Date.MinValue-to-Nothing rule as RequiredBy. Unlike RequiredBy, this column
                ' is not in SentencingFields, so copying, clearing and templating a sentence leave
                ' it alone.
                SetValue("ProsecutorFileDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Property IDISchool As Boolean
            Get
                Return CBoolFromObj(GetValue("IDISchool"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IDISchool", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ChildRestraintSchool As Boolean
            Get
                Return CBoolFromObj(GetValue("ChildRestraintSchool"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ChildRestraintSchool", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property DLReExam As Boolean
            Get
                Return CBoolFromObj(GetValue("DLReExam"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DLReExam", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Property ProsecutorGeneralOffenseCharacter As String
            Get
                Return TextColumn("ProsecutorGeneralOffenseCharacter")
            End Get
            Set(ByVal value As String)
                SetValue("ProsecutorGeneralOffenseCharacter", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Property CourtStatuteModifiedReason As String
            Get
                Return TextColumn("CourtStatuteModifiedReason")
            End Get
            Set(ByVal value As String)
                SetValue("CourtStatuteModifiedReason", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ProbationStartDate As Date
            Get
                Return CDateFromObj(GetValue("ProbationStartDate"))
            End Get
            Set(ByVal value As Date)
                ' The probation and licence-suspension start and end dates are outside
                ' SentencingFields. CopySentencingToCharges does not carry them to other charges,
                ' and ClearSentencing does not empty them.
                SetValue("ProbationStartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ProbationEndDate As Date
            Get
                Return CDateFromObj(GetValue("ProbationEndDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ProbationEndDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property DLSuspensionStartDate As Date
            Get
                Return CDateFromObj(GetValue("DLSuspensionStartDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DLSuspensionStartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property DLSuspensionEndDate As Date
            Get
                Return CDateFromObj(GetValue("DLSuspensionEndDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DLSuspensionEndDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property CourtFinalPleaEnteredDate As Date
            Get
                Return CDateFromObj(GetValue("CourtFinalPleaEnteredDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CourtFinalPleaEnteredDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        Public ReadOnly Property InitialStatuteShortDescription As String
            Get
                ' Returns an empty string, not Nothing, when no initial statute is linked, so the
                ' window can show or join the text without a null check.
                Return If(InitialStatute Is Nothing, "", InitialStatute.StatuteShortDescription)
            End Get
        End Property

        Public ReadOnly Property ProsecutorStatuteCode As String
            Get
                ' Unlike its neighbours, this gives the statute's UserDefinedCode rather than its
                ' short description.
                Return If(ProsecutorStatute Is Nothing, "", ProsecutorStatute.UserDefinedCode)
            End Get
        End Property

        Public ReadOnly Property CourtStatuteShortDescription As String
            Get
                Return If(CourtStatute Is Nothing, "", CourtStatute.StatuteShortDescription)
            End Get
        End Property

        ''' <summary>The charge's first bond; Nothing when it has none.</summary>
        Public ReadOnly Property CaseBond As cCaseBond
            Get
                ' Bonds marked deleted are skipped, and the lowest CaseBondID wins. For example,
                ' bonds 12 (deleted), 15 and 20 give bond 15.
                Return CaseBonds.Where(Function(b) Not b.IsDeleted).OrderBy(Function(b) b.CaseBondID).FirstOrDefault
            End Get
        End Property

        ''' <summary>The charge's bonds as text (type and amount each), "NONE" when it has none.</summary>
        Public ReadOnly Property ExistingBondsText As String
            Get
                ' Each undeleted bond becomes its type description and a space, then its amount in
                ' the current culture's currency format. A bond with no type gives the amount
                ' alone, e.g. "Cash $500.00, $250.00" under a US culture.
                Dim lBonds As List(Of String) = CaseBonds.Where(Function(b) Not b.IsDeleted).Select(Function(b) If(b.BondType Is Nothing, "", b.BondType.Description & " ") & b.BondAmount.ToString("C")).ToList
                Return If(lBonds.Count = 0, "NONE", String.Join(", ", lBonds))
            End Get
        End Property

        ''' <summary>What the case's fees of this charge come to, the fine included.</summary>
        Public ReadOnly Property TotalFeeAmount As Decimal
            Get
                ' Without a parent case no fees can be reached, so the fine alone is the total.
                If ParentCase Is Nothing Then Return FineAmount
                ' Adds the TotalFee of every undeleted case fee that has a fee-charge row for this
                ' CaseChargeID. A fee linked to several charges is counted in full for each one.
                ' For example, fine 100 with linked fees 50 and 25 gives 175.
                Return FineAmount + ParentCase.CaseFees.Where(Function(f) Not f.IsDeleted AndAlso f.CaseFeeCharges.Any(Function(c) c.CaseChargeID = CaseChargeID)).Sum(Function(f) f.TotalFee)
            End Get
        End Property

        ''' <summary>The prosecutor's active recommendation, the latest; Nothing when there is none.</summary>
        Public ReadOnly Property CurrentProsecutorRecommendation As cCaseChargeRecommendation
            Get
                ' Only recommendations that are Active and not deleted count, and the highest ID
                ' is taken as the latest. For example, 4 (active) and 9 (inactive) give 4.
                Return CaseChargeRecommendations.Where(Function(r) r.Active AndAlso Not r.IsDeleted).OrderByDescending(Function(r) r.CaseChargeRecommendationID).FirstOrDefault
            End Get
        End Property

        ''' <summary>Gives each other charge this charge's sentence and probation conditions, and saves it.</summary>
        Public Sub CopySentencingToCharges(ByVal pCharges As IEnumerable(Of cCaseCharge))
            ' The sequence is turned into a list first, so the loop runs over a fixed set while
            ' each charge is changed and saved.
            For Each lCharge As cCaseCharge In pCharges.ToList
                ' Skips the source by reference. Without this, the source's own probation
                ' conditions would be deleted before being read back. A separate instance of the
                ' same row is not skipped.
                If lCharge Is Me Then Continue For
                For Each lField As String In SentencingFields
                    ' Copies the raw value of every listed column, codes and dates included,
                    ' whatever the target held before.
                    lCharge.FieldByName(lField) = FieldByName(lField)
                Next
                ' These two dates are outside SentencingFields, so they are copied explicitly.
                lCharge.SentenceEffectiveDate = SentenceEffectiveDate
                lCharge.SentenceImposedDate = SentenceImposedDate
                ' The target's conditions are removed before the source's are added, so the target
                ' ends with exactly the source's set. Only ProbationConditionCode is carried onto
                ' each new condition.
                lCharge.CaseChargeProbationConditions.DeleteAllItemsInCollection(True)
                For Each lCondition As cCaseChargeProbationCondition In CaseChargeProbationConditions
                    lCharge.CaseChargeProbationConditions.CreateNew().ProbationConditionCode = lCondition.ProbationConditionCode
                Next
                ' Each target is saved on its own. The source charge is not saved here.
                lCharge.Save()
            Next
        End Sub

        ''' <summary>
        ''' Takes the sentence values that the template holds: all of them when overwriting, else
        ''' only where the charge has none. With pSave the charge is saved.
        ''' </summary>
        Public Sub ApplyTemplate(ByVal pTemplate As cSentenceTemplate, ByVal pOverwrite As Boolean, ByVal pSave As Boolean)
            ' A missing template changes nothing and does not save, even when pSave is True.
            If pTemplate Is Nothing Then Exit Sub
            For Each lField As String In SentencingFields
                ' A template may lack some sentencing columns; those are skipped rather than read.
                If Not pTemplate.FieldExists(lField) Then Continue For
                Dim lValue As Object = pTemplate.FieldByName(lField)
                ' Empty template values are never applied, even when overwriting, so a template
                ' cannot clear a field. A template FineAmount of 0 leaves a charge's 150 in place.
                If IsEmptyValue(lValue) Then Continue For
                ' Without pOverwrite only empty fields are filled. A charge fine of 0 with a
                ' template of 200 becomes 200; a charge fine of 150 stays 150.
                If pOverwrite OrElse IsEmptyValue(FieldByName(lField)) Then FieldByName(lField) = lValue
            Next
            ' Passing pSave False lets the caller apply more changes and save once.
            If pSave Then Save()
        End Sub

        Private Shared Function IsEmptyValue(ByVal pValue As Object) As Boolean
            ' Nothing, DBNull, blank text, numeric zero (non-string), False and Date.MinValue
            ' count as empty. The string "0" is not empty because of the String test, while a
            ' Decimal 0 is. So a False school flag in a template never turns off a True on the
            ' charge.
            Return pValue Is Nothing OrElse TypeOf pValue Is DBNull OrElse CStr(pValue).Trim = "" OrElse
                (IsNumeric(pValue) AndAlso Not TypeOf pValue Is String AndAlso CDec(pValue) = 0) OrElse
                (TypeOf pValue Is Boolean AndAlso Not CBool(pValue)) OrElse (TypeOf pValue Is Date AndAlso CDate(pValue) = Date.MinValue)
        End Function

        ''' <summary>
        ''' Revokes (pClearSentencing: the sentence is cleared), or reinstates or amends it
        ''' (pDocketOnly: the sentence stays); either way the action is docketed on the case.
        ''' </summary>
        Public Sub ClearSentencing(ByVal pClearSentencing As Boolean, ByVal pDocketOnly As Boolean, ByVal pAction As String)
            ' Clearing empties every SentencingFields column, RequiredBy included, and removes the
            ' probation conditions. SentenceEffectiveDate and SentenceImposedDate are not in the
            ' list and keep their values.
            If pClearSentencing Then
                For Each lField As String In SentencingFields
                    SetValue(lField, Nothing)
                Next
                CaseChargeProbationConditions.DeleteAllItemsInCollection(True)
            End If
            ' The charge is saved on every call, even when both flags are False and nothing was
            ' changed here.
            Save()
            ' A docket entry is written only for a clear or a docket-only call, and only when the
            ' charge has a parent case. For example, pAction " revoked " gives "SENTENCE REVOKED:
            ' " followed by SummaryText; Nothing gives "SENTENCE : ". The entry is dated from the
            ' database's current time.
            If (pClearSentencing OrElse pDocketOnly) AndAlso ParentCase IsNot Nothing Then
                Dim lDocket As cCaseDocket = ParentCase.CaseDockets.AddCaseDocket(_DB.GetCurrentDateTime, 0, "SENTENCE " & If(pAction, "").Trim.ToUpper & ": " & SummaryText)
                ' The docket entry is saved on its own, after the charge has already been saved.
                lDocket.Save()
            End If
        End Sub

    End Class

    Partial Public Class cSentenceTemplate
        ''' <summary>
        ''' Read-only here; ApplyTemplate reads the same column by name through FieldByName.
        ''' </summary>
        Public ReadOnly Property CourtActionTaken As String
            Get
                Return CStrFromObj(GetValue("CourtActionTaken"))
            End Get
        End Property
    End Class

    Partial Public Class cCaseChargeRecommendation
        ''' <summary>
        ''' CurrentProsecutorRecommendation only considers recommendations with this flag set.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property
    End Class

    Partial Public Class cProsecutorFinalAction
        ''' <summary>The action's code (ProsecutorCode), as a charge's ProsecutorFinalAction holds it.</summary>
        Public ReadOnly Property ProsecuterFinalActionCode As String
            Get
                ' Returns the same value as FinalAction: ProsecutorCode, or an empty string when
                ' it is Nothing.
                Return If(ProsecutorCode, "")
            End Get
        End Property

        Public ReadOnly Property FinalAction As String
            Get
                ' Identical to ProsecuterFinalActionCode, kept under the name the window binds to.
                Return If(ProsecutorCode, "")
            End Get
        End Property
    End Class

    Partial Public Class cCaseChargeSentenceStatus
        ''' <summary>Drops unsaved changes: the stored row is read again.</summary>
        Public Sub Revert()
            ' A new status has no stored row, so nothing is reloaded and its unsaved values
            ' remain.
            If Not IsNew Then Load(ID)
        End Sub
    End Class

    Partial Public Class cCaseChargeSentenceStatuses
        Public ReadOnly Property ParentCaseCharge As cCaseCharge
            Get
                ' Nothing when the collection's parent item is not a cCaseCharge.
                Return TryCast(ParentItem, cCaseCharge)
            End Get
        End Property
    End Class

    Partial Public Class cCaseProcessActionCaseCharges
        Public Function ContainsCaseCharge(ByVal pCharge As cCaseCharge) As Boolean
            ' A Nothing charge gives False. Items are matched by CaseChargeID, and items marked
            ' deleted are ignored, so a charge taken off by RemoveCPACaseCharge no longer counts.
            Return pCharge IsNot Nothing AndAlso Me.Any(Function(c) Not c.IsDeleted AndAlso c.CaseChargeID = pCharge.CaseChargeID)
        End Function

        ''' <summary>Takes the charge off the action (deleted when the action is saved).</summary>
        Public Sub RemoveCPACaseCharge(ByVal pCaseChargeID As Integer)
            ' The matches are listed before deleting, so the loop is not disturbed. Every item for
            ' that charge is deleted, duplicates included.
            For Each lItem As cCaseProcessActionCaseCharge In Me.Where(Function(c) c.CaseChargeID = pCaseChargeID).ToList
                lItem.Delete(False)
            Next
        End Sub

        ''' <summary>
        ''' Does not check for an existing item, so calling it twice adds the charge twice; callers
        ''' can test ContainsCaseCharge first. The new item is not saved here.
        ''' </summary>
        Public Function AddCaseCharge(ByVal pCharge As cCaseCharge, ByVal pCaseProcessActionID As Integer) As cCaseProcessActionCaseCharge
            Dim lItem As cCaseProcessActionCaseCharge = CreateNew()
            lItem.CaseChargeID = pCharge.CaseChargeID
            lItem.CaseProcessActionID = pCaseProcessActionID
            Return lItem
        End Function
    End Class

End Namespace
