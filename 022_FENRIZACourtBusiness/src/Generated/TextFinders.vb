' Generated: the finders by a text column that the screens call on the collections.
Namespace FENRIZA.Court.Business

    Partial Public Class cAbbreviations
        ''' <summary>
        ''' Walks the collection in its own order and returns the first cAbbreviation whose
        ''' Abbreviation equals pValue once both are trimmed at the ends and compared ordinally
        ''' without case, or Nothing if none matches. For example, pValue " ct " matches a stored
        ''' "CT". "C T" does not match, because Trim leaves inner spaces and the comparison goes
        ''' character by character.
        ''' </summary>
        Public Function GetByAbbreviation(ByVal pValue As String) As cAbbreviation
            ' If(..., "") turns Nothing on either side into an empty string before Trim, so Trim
            ' never runs on Nothing. As a result, a Nothing, empty or all-blank pValue matches the
            ' first item whose Abbreviation is also Nothing or blank.
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Abbreviation, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cAutoDispositions
        ''' <summary>
        ''' Uses the same matching by FieldName. If two items share a FieldName apart from case or
        ''' outer spaces, only the earlier one in the collection can ever be returned.
        ''' </summary>
        Public Function GetByFieldName(ByVal pValue As String) As cAutoDisposition
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.FieldName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cBondActions
        ''' <summary>
        ''' When no BondAction matches, the result is Nothing rather than an exception, so callers
        ''' must test it before use.
        ''' </summary>
        Public Function GetByBondAction(ByVal pValue As String) As cBondAction
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.BondAction, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCaseEvents
        ''' <summary>
        ''' Several events can carry the same CourtResult, and only the first in collection order is
        ''' returned.
        ''' </summary>
        Public Function GetByCourtResult(ByVal pValue As String) As cCaseEvent
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.CourtResult, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' EventTypeCode is compared as text, so "01" and "1" are different keys; only case and
        ''' outer spaces are ignored.
        ''' </summary>
        Public Function GetByEventTypeCode(ByVal pValue As String) As cCaseEvent
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.EventTypeCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Searches the same EventTypeDescription text that cEventTypes and cEvents search below,
        ''' with the same trim and case rules.
        ''' </summary>
        Public Function GetByEventTypeDescription(ByVal pValue As String) As cCaseEvent
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.EventTypeDescription, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCaseEvidences
        ''' <summary>
        ''' Ordinal comparison ignores case by simple character mapping, not culture rules, so
        ''' accented and plain letters such as "é" and "e" count as different.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cCaseEvidence
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCaseFileLocations
        ''' <summary>
        ''' Each call scans from the start, so its cost grows with the number of locations held in
        ''' the collection.
        ''' </summary>
        Public Function GetByLocationDescription(ByVal pValue As String) As cCaseFileLocation
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.LocationDescription, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCaseParties
        ''' <summary>
        ''' Searches only the parties held in this collection, by their own CasePartyType text; it
        ''' does not consult cCasePartyTypes.
        ''' </summary>
        Public Function GetByCasePartyType(ByVal pValue As String) As cCaseParty
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.CasePartyType, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCasePartyTypes
        ''' <summary>
        ''' Any blank pValue reaches the first party type whose SpecialUseCode is Nothing or blank,
        ''' because both sides become "" before comparing.
        ''' </summary>
        Public Function GetBySpecialUseCode(ByVal pValue As String) As cCasePartyType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.SpecialUseCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Works independently of the other two finders here; the same rules apply, on Description.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cCasePartyType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Matches on the CasePartyType column, the same text cCaseParties.GetByCasePartyType
        ''' compares on its items.
        ''' </summary>
        Public Function GetByCasePartyType(ByVal pValue As String) As cCasePartyType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.CasePartyType, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCheckAccounts
        ''' <summary>
        ''' Case is ignored, so "Post" and "POST" select the same check account.
        ''' </summary>
        Public Function GetByRightName(ByVal pValue As String) As cCheckAccount
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.RightName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCheckApprovals
        ''' <summary>
        ''' Many approvals can share a Status, and only the first in the collection's current order
        ''' is returned, so the result depends on how the collection was filled.
        ''' </summary>
        Public Function GetByStatus(ByVal pValue As String) As cCheckApproval
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Status, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCheckDetails
        ''' <summary>
        ''' Matches the whole trimmed Description, not part of it: "Fee" does not find "Fee paid".
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cCheckDetail
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cChecks
        ''' <summary>
        ''' Uses the same whole-value match on Description, over checks rather than their details.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cCheck
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCommandMaps
        ''' <summary>
        ''' CommandName is matched on trimmed text without case, so "Save " and "save" select the
        ''' same map.
        ''' </summary>
        Public Function GetByCommandName(ByVal pValue As String) As cCommandMap
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.CommandName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cComplianceTypes
        ''' <summary>
        ''' A Nothing ComplianceTypeCode on an item is treated as "" and can only be matched by a
        ''' blank pValue.
        ''' </summary>
        Public Function GetByComplianceTypeCode(ByVal pValue As String) As cComplianceType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.ComplianceTypeCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCounties
        ''' <summary>
        ''' Looks up a county by OBTSCode as text; leading zeros are significant.
        ''' </summary>
        Public Function GetByOBTSCode(ByVal pValue As String) As cCounty
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.OBTSCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCountyBranches
        ''' <summary>
        ''' Returns the first branch whose CountyBranchCode matches, or Nothing when the code is
        ''' absent.
        ''' </summary>
        Public Function GetByCountyBranchCode(ByVal pValue As String) As cCountyBranch
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.CountyBranchCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCourtTypeCourtResults
        ''' <summary>
        ''' Searches the court-type results held here, independent of the CourtResult finder on
        ''' cCaseEvents.
        ''' </summary>
        Public Function GetByCourtResult(ByVal pValue As String) As cCourtTypeCourtResult
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.CourtResult, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCourtTypeFees
        ''' <summary>
        ''' Uses the same blank-matches-blank rule as the SpecialUseCode finder on cCasePartyTypes.
        ''' </summary>
        Public Function GetBySpecialUseCode(ByVal pValue As String) As cCourtTypeFee
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.SpecialUseCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cDocketCodes
        ''' <summary>
        ''' Two docket codes with descriptions differing only in case or outer spaces cannot both be
        ''' reached here; the first wins.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cDocketCode
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Matches on the DocketCode text itself rather than on its description.
        ''' </summary>
        Public Function GetByDocketCode(ByVal pValue As String) As cDocketCode
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.DocketCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cEfileDocuments
        ''' <summary>
        ''' DocketCodeID passes through If(..., "") and Trim here, so outer spaces on the stored
        ''' value are ignored.
        ''' </summary>
        Public Function GetByDocketCodeID(ByVal pValue As String) As cEfileDocument
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.DocketCodeID, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cEfilePartys
        ''' <summary>
        ''' Phone numbers match as plain text, so "12-34" and "1234" differ; only case and outer
        ''' spaces are ignored.
        ''' </summary>
        Public Function GetByPhoneNumber(ByVal pValue As String) As cEfileParty
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.PhoneNumber, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cEventTypes
        ''' <summary>
        ''' Looks up the event type by its description; the code finder follows.
        ''' </summary>
        Public Function GetByEventTypeDescription(ByVal pValue As String) As cEventType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.EventTypeDescription, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' EventTypeCode as text, with the same rules as cCaseEvents.GetByEventTypeCode.
        ''' </summary>
        Public Function GetByEventTypeCode(ByVal pValue As String) As cEventType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.EventTypeCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cEvents
        ''' <summary>
        ''' Searches cEvents with the same rules as the matching finder on cCaseEvents.
        ''' </summary>
        Public Function GetByEventTypeCode(ByVal pValue As String) As cEvent
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.EventTypeCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Compares EventTypeDescription, with the first match returned.
        ''' </summary>
        Public Function GetByEventTypeDescription(ByVal pValue As String) As cEvent
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.EventTypeDescription, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cFees
        ''' <summary>
        ''' Finds a fee by FeeCode, or returns Nothing if no fee carries that code.
        ''' </summary>
        Public Function GetByFeeCode(ByVal pValue As String) As cFee
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.FeeCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cFieldDefaults
        ''' <summary>
        ''' Matches the FieldName column of the field defaults.
        ''' </summary>
        Public Function GetByFieldName(ByVal pValue As String) As cFieldDefault
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.FieldName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Several defaults can sit in one LookupGroup, and only the first is returned.
        ''' </summary>
        Public Function GetByLookupGroup(ByVal pValue As String) As cFieldDefault
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.LookupGroup, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cInterestTypes
        ''' <summary>
        ''' Compares the trimmed, case-folded Description.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cInterestType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cJudgeDocketHighlights
        ''' <summary>
        ''' Matches the trimmed DocketCodeID text, as in cEfileDocuments.
        ''' </summary>
        Public Function GetByDocketCodeID(ByVal pValue As String) As cJudgeDocketHighlight
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.DocketCodeID, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cLookups
        ''' <summary>
        ''' Returns one lookup for the group, the first in order, not every lookup in it.
        ''' </summary>
        Public Function GetByLookupGroup(ByVal pValue As String) As cLookup
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.LookupGroup, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cMotionResults
        ''' <summary>
        ''' Matches the motion result's Description.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cMotionResult
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cParties
        ''' <summary>
        ''' Matches a party by PartyCode; cPartys below has the same two finders over the same
        ''' cParty type.
        ''' </summary>
        Public Function GetByPartyCode(ByVal pValue As String) As cParty
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.PartyCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' UserLogin is compared without case, so "Clerk1" and "clerk1" find the same party.
        ''' </summary>
        Public Function GetByUserLogin(ByVal pValue As String) As cParty
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.UserLogin, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPartyPhones
        ''' <summary>
        ''' Applies the text-only phone matching described for cEfilePartys.
        ''' </summary>
        Public Function GetByPhoneNumber(ByVal pValue As String) As cPartyPhone
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.PhoneNumber, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPartys
        ''' <summary>
        ''' Returns a cParty, as cParties.GetByPartyCode does, but searches this collection's items.
        ''' </summary>
        Public Function GetByPartyCode(ByVal pValue As String) As cParty
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.PartyCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Uses the same case-insensitive UserLogin match over cPartys.
        ''' </summary>
        Public Function GetByUserLogin(ByVal pValue As String) As cParty
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.UserLogin, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPaymentPlanActions
        ''' <summary>
        ''' Matches the payment plan action's Description.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cPaymentPlanAction
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPaymentPlans
        ''' <summary>
        ''' Many plans may share a Status, and only the first is returned.
        ''' </summary>
        Public Function GetByStatus(ByVal pValue As String) As cPaymentPlan
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Status, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPaymentTypes
        ''' <summary>
        ''' Matches on the PaymentType text.
        ''' </summary>
        Public Function GetByPaymentType(ByVal pValue As String) As cPaymentType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.PaymentType, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPersistTexts
        ''' <summary>
        ''' ElementName is the key here; trailing spaces in stored names are ignored.
        ''' </summary>
        Public Function GetByElementName(ByVal pValue As String) As cPersistText
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.ElementName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPersonalEvents
        ''' <summary>
        ''' Uses the Description of the personal event.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cPersonalEvent
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cProcessActionTypes
        ''' <summary>
        ''' Matches ProcessActionTypeCode, the same column cQueries.GetByProcessActionTypeCode
        ''' compares.
        ''' </summary>
        Public Function GetByProcessActionTypeCode(ByVal pValue As String) As cProcessActionType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.ProcessActionTypeCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cProsecutorFinalActions
        ''' <summary>
        ''' Matches the Description of the final action.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cProsecutorFinalAction
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

    End Class

    Partial Public Class cPurges
        ''' <summary>
        ''' Matches the purge entry by FieldName.
        ''' </summary>
        Public Function GetByFieldName(ByVal pValue As String) As cPurge
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.FieldName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cQueries
        ''' <summary>
        ''' Queries are found by trimmed Description without case.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cQuery
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Only pValue is defaulted and trimmed here; CStr converts the item's DocketCodeID to text
        ''' unchanged. A stored value with outer spaces therefore doesn't match, and a blank pValue
        ''' matches only an item whose converted value is exactly "".
        ''' </summary>
        Public Function GetByDocketCodeID(ByVal pValue As String) As cQuery
            Return Me.FirstOrDefault(Function(i) String.Equals(CStr(i.DocketCodeID), If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The queries of that type, read anew.</summary>
        Public Function GetByQueryType(ByVal pValue As String) As cQueries
            ' Unlike the finders around it, this ignores the items already in Me and fills a new
            ' collection. The object initializer gives the new collection this one's _DB, so _DB
            ' must be set before the call.
            Dim lQueries As New cQueries With {._DB = _DB}
            ' The trimmed value goes in as the @QueryType parameter rather than being spliced into
            ' the SQL text. Rows arrive sorted by Description.
            lQueries.LoadBySQL("SELECT * FROM tblQuery WHERE QueryType = @QueryType ORDER BY Description", _DB.Param("@QueryType", If(pValue, "").Trim))
            ' Returns the new collection; each call queries again and leaves Me unchanged.
            Return lQueries
        End Function

        ''' <summary>
        ''' This in-memory search matches ProcessActionTypeCode with the usual trim and case rules.
        ''' </summary>
        Public Function GetByProcessActionTypeCode(ByVal pValue As String) As cQuery
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.ProcessActionTypeCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cQueryFields
        ''' <summary>
        ''' Matches the query field by FieldName.
        ''' </summary>
        Public Function GetByFieldName(ByVal pValue As String) As cQueryField
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.FieldName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cRights
        ''' <summary>
        ''' Finds the right by RightName; the check account, scan batch and template finders compare
        ''' the same column.
        ''' </summary>
        Public Function GetByRightName(ByVal pValue As String) As cRight
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.RightName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cScanBatchQueueTypes
        ''' <summary>
        ''' Returns the first queue type tied to that RightName.
        ''' </summary>
        Public Function GetByRightName(ByVal pValue As String) As cScanBatchQueueType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.RightName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cScanBatchTypes
        ''' <summary>
        ''' Several batch types may share a RightName, and only the first is returned.
        ''' </summary>
        Public Function GetByRightName(ByVal pValue As String) As cScanBatchType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.RightName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Matches the ScanBatchTypeCode text.
        ''' </summary>
        Public Function GetByScanBatchTypeCode(ByVal pValue As String) As cScanBatchType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.ScanBatchTypeCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cSequenceNumbers
        ''' <summary>
        ''' Finds a sequence number entry by Description.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cSequenceNumber
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cStatutes
        ''' <summary>
        ''' Matches UserDefinedCode as text, so code formatting must agree except for case and outer
        ''' spaces.
        ''' </summary>
        Public Function GetByUserDefinedCode(ByVal pValue As String) As cStatute
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.UserDefinedCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cStorageContainers
        ''' <summary>
        ''' Matches the container's Description.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cStorageContainer
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cStorageItemTypes
        ''' <summary>
        ''' ApplicationKey is compared as trimmed text without case.
        ''' </summary>
        Public Function GetByApplicationKey(ByVal pValue As String) As cStorageItemType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.ApplicationKey, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Uses the same rules on Description for item types.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cStorageItemType
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cStorageItems
        ''' <summary>
        ''' Matches the storage item's Description.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cStorageItem
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cStorageLocations
        ''' <summary>
        ''' Matches the location's Description.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cStorageLocation
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cTemplateObjects
        ''' <summary>
        ''' Matches the template object by FieldName.
        ''' </summary>
        Public Function GetByFieldName(ByVal pValue As String) As cTemplateObject
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.FieldName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Matches the template object by RightName.
        ''' </summary>
        Public Function GetByRightName(ByVal pValue As String) As cTemplateObject
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.RightName, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cTransactions
        ''' <summary>
        ''' Many transactions may share a Status, and only the first is returned.
        ''' </summary>
        Public Function GetByStatus(ByVal pValue As String) As cTransaction
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Status, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cWaiveReasons
        ''' <summary>
        ''' Finds a waive reason by Description, or returns Nothing.
        ''' </summary>
        Public Function GetByDescription(ByVal pValue As String) As cWaiveReason
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

End Namespace
