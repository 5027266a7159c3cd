' Generated: the finders by an ID column that the screens call on the collections.
Namespace FENRIZA.Court.Business

    Partial Public Class cAppealCases
        ''' <summary>
        ''' Scans only the appeal cases this collection already holds and returns the first whose
        ''' CaseID matches, or Nothing; the method runs no query of its own.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cAppealCase
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' When several held entries share the appeal, only the earliest in enumeration order is
        ''' returned.
        ''' </summary>
        Public Function GetByAppealID(ByVal pValue As Integer) As cAppealCase
            Return Me.FirstOrDefault(Function(i) i.AppealID = pValue)
        End Function
    End Class

    Partial Public Class cAppealPartys
        ''' <summary>
        ''' Returns one party of the appeal; callers needing every party must filter the collection
        ''' themselves.
        ''' </summary>
        Public Function GetByAppealID(ByVal pValue As Integer) As cAppealParty
            Return Me.FirstOrDefault(Function(i) i.AppealID = pValue)
        End Function

        ''' <summary>
        ''' Exact integer match, so a pValue of 0 matches only items whose PartyID is 0.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cAppealParty
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cAppealRecordEntries
        ''' <summary>
        ''' Lookup by the entry's own ID; should two held items carry the same ID, the earlier one
        ''' wins.
        ''' </summary>
        Public Function GetByAppealRecordEntryID(ByVal pValue As Integer) As cAppealRecordEntry
            Return Me.FirstOrDefault(Function(i) i.AppealRecordEntryID = pValue)
        End Function

        ''' <summary>
        ''' The first record entry of the appeal in the order the collection enumerates, not sorted
        ''' by date or ID.
        ''' </summary>
        Public Function GetByAppealID(ByVal pValue As Integer) As cAppealRecordEntry
            Return Me.FirstOrDefault(Function(i) i.AppealID = pValue)
        End Function
    End Class

    Partial Public Class cAppeals
        ''' <summary>
        ''' An appeal that is stored but not loaded into this collection is reported as Nothing.
        ''' </summary>
        Public Function GetByAppealID(ByVal pValue As Integer) As cAppeal
            Return Me.FirstOrDefault(Function(i) i.AppealID = pValue)
        End Function

        ''' <summary>
        ''' Gives one appeal for the case even when the collection holds more than one.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cAppeal
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cAutoDispositions
        ''' <summary>
        ''' Compares CourtTypeID exactly; unlike the payment plan type filter, 0 is not read as
        ''' matching every court type.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cAutoDisposition
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseAdditionalFields
        ''' <summary>
        ''' First additional-field row for the case, or Nothing when the collection has none.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseAdditionalField
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseAlerts
        ''' <summary>
        ''' Returns a single alert; further alerts on the same case are skipped by the first-match
        ''' rule.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseAlert
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseBondActionTakenTransactions
        ''' <summary>
        ''' Nothing when no held action-taken transaction refers to the check.
        ''' </summary>
        Public Function GetByCheckID(ByVal pValue As Integer) As cCaseBondActionTakenTransaction
            Return Me.FirstOrDefault(Function(i) i.CheckID = pValue)
        End Function
    End Class

    Partial Public Class cCaseBonds
        ''' <summary>
        ''' Lookup by the bond's own ID among the loaded bonds.
        ''' </summary>
        Public Function GetByCaseBondID(ByVal pValue As Integer) As cCaseBond
            Return Me.FirstOrDefault(Function(i) i.CaseBondID = pValue)
        End Function

        ''' <summary>
        ''' First bond of the case in enumeration order; other bonds of that case are not returned.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseBond
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' Matches on CaseEventID, a different column from EventID used by GetByEventID below.
        ''' </summary>
        Public Function GetByCaseEventID(ByVal pValue As Integer) As cCaseBond
            Return Me.FirstOrDefault(Function(i) i.CaseEventID = pValue)
        End Function

        ''' <summary>
        ''' One bond for the charge, the first the collection yields.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseBond
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function

        ''' <summary>
        ''' Compares EventID, not CaseEventID, so the two finders can return different bonds.
        ''' </summary>
        Public Function GetByEventID(ByVal pValue As Integer) As cCaseBond
            Return Me.FirstOrDefault(Function(i) i.EventID = pValue)
        End Function
    End Class

    Partial Public Class cCaseChargeProbationConditions
        ''' <summary>
        ''' First probation condition held for the charge, or Nothing.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseChargeProbationCondition
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseChargeRecommendations
        ''' <summary>
        ''' Only the first recommendation for the charge is returned.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseChargeRecommendation
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseChargeSentenceProvisions
        ''' <summary>
        ''' One sentence provision for the charge; the rest need a filter over the collection.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseChargeSentenceProvision
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseChargeSentenceStatuses
        ''' <summary>
        ''' Searches by case; GetByCaseChargeID in the same class searches the same items by charge.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseChargeSentenceStatus
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First status row for the charge in enumeration order.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseChargeSentenceStatus
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseChargeSentences
        ''' <summary>
        ''' Nothing when no held sentence names the charge.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseChargeSentence
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseChargeSpecialSentenceProvisions
        ''' <summary>
        ''' Returns the first special provision for the charge only.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseChargeSpecialSentenceProvision
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseCharges
        ''' <summary>
        ''' Lookup by the charge's own ID within the loaded charges.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseCharge
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function

        ''' <summary>
        ''' First charge tied to the citation; a citation with several charges yields just one here.
        ''' </summary>
        Public Function GetByCitationID(ByVal pValue As Integer) As cCaseCharge
            Return Me.FirstOrDefault(Function(i) i.CitationID = pValue)
        End Function

        ''' <summary>
        ''' First charge of the case in enumeration order, not the lowest-numbered charge.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseCharge
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' Exact StatuteID match among the loaded charges.
        ''' </summary>
        Public Function GetByStatuteID(ByVal pValue As Integer) As cCaseCharge
            Return Me.FirstOrDefault(Function(i) i.StatuteID = pValue)
        End Function

        ''' <summary>
        ''' Nothing when no held charge refers to the document.
        ''' </summary>
        Public Function GetByDocumentID(ByVal pValue As Integer) As cCaseCharge
            Return Me.FirstOrDefault(Function(i) i.DocumentID = pValue)
        End Function
    End Class

    Partial Public Class cCaseCompliances
        ''' <summary>
        ''' First compliance row for the charge.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseCompliance
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function

        ''' <summary>
        ''' Matches on CaseFeeID, independent of the charge finder above.
        ''' </summary>
        Public Function GetByCaseFeeID(ByVal pValue As Integer) As cCaseCompliance
            Return Me.FirstOrDefault(Function(i) i.CaseFeeID = pValue)
        End Function

        ''' <summary>
        ''' Returns one compliance row for the case out of any number held.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseCompliance
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseDockets
        ''' <summary>
        ''' Lookup by the docket entry's own ID.
        ''' </summary>
        Public Function GetByCaseDocketID(ByVal pValue As Integer) As cCaseDocket
            Return Me.FirstOrDefault(Function(i) i.CaseDocketID = pValue)
        End Function

        ''' <summary>
        ''' First docket entry carrying the docket code; later entries with the same code are not
        ''' returned.
        ''' </summary>
        Public Function GetByDocketCodeID(ByVal pValue As Integer) As cCaseDocket
            Return Me.FirstOrDefault(Function(i) i.DocketCodeID = pValue)
        End Function

        ''' <summary>
        ''' One docket entry of the case, the first enumerated, not the newest.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseDocket
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First entry from the scan batch, or Nothing.
        ''' </summary>
        Public Function GetByScanBatchID(ByVal pValue As Integer) As cCaseDocket
            Return Me.FirstOrDefault(Function(i) i.ScanBatchID = pValue)
        End Function
    End Class

    Partial Public Class cCaseDocumentServices
        ''' <summary>
        ''' Nothing when no document service refers to the email.
        ''' </summary>
        Public Function GetByCaseEmailID(ByVal pValue As Integer) As cCaseDocumentService
            Return Me.FirstOrDefault(Function(i) i.CaseEmailID = pValue)
        End Function
    End Class

    Partial Public Class cCaseEmailDocuments
        ''' <summary>
        ''' First email-document row for the docket entry.
        ''' </summary>
        Public Function GetByCaseDocketID(ByVal pValue As Integer) As cCaseEmailDocument
            Return Me.FirstOrDefault(Function(i) i.CaseDocketID = pValue)
        End Function

        ''' <summary>
        ''' Returns a single row for the case even when several are held.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseEmailDocument
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseEmails
        ''' <summary>
        ''' Lookup by the email's own ID among the loaded emails.
        ''' </summary>
        Public Function GetByCaseEmailID(ByVal pValue As Integer) As cCaseEmail
            Return Me.FirstOrDefault(Function(i) i.CaseEmailID = pValue)
        End Function

        ''' <summary>
        ''' First email of the case in enumeration order.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseEmail
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseEventCaseParties
        ''' <summary>
        ''' First event-party link for the case party.
        ''' </summary>
        Public Function GetByCasePartyID(ByVal pValue As Integer) As cCaseEventCaseParty
            Return Me.FirstOrDefault(Function(i) i.CasePartyID = pValue)
        End Function

        ''' <summary>
        ''' One link for the event; other parties of the same event are not returned.
        ''' </summary>
        Public Function GetByCaseEventID(ByVal pValue As Integer) As cCaseEventCaseParty
            Return Me.FirstOrDefault(Function(i) i.CaseEventID = pValue)
        End Function
    End Class

    Partial Public Class cCaseEvents
        ''' <summary>
        ''' Lookup by the case event's own ID.
        ''' </summary>
        Public Function GetByCaseEventID(ByVal pValue As Integer) As cCaseEvent
            Return Me.FirstOrDefault(Function(i) i.CaseEventID = pValue)
        End Function

        ''' <summary>
        ''' Matches EventID, a different column from CaseEventID above.
        ''' </summary>
        Public Function GetByEventID(ByVal pValue As Integer) As cCaseEvent
            Return Me.FirstOrDefault(Function(i) i.EventID = pValue)
        End Function

        ''' <summary>
        ''' First event of the case in enumeration order, not the earliest by date.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseEvent
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseEvidences
        ''' <summary>
        ''' First case-evidence row for the evidence item.
        ''' </summary>
        Public Function GetByEvidenceID(ByVal pValue As Integer) As cCaseEvidence
            Return Me.FirstOrDefault(Function(i) i.EvidenceID = pValue)
        End Function

        ''' <summary>
        ''' Returns one evidence row for the case out of any held.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseEvidence
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' Nothing when no held evidence row names the case event.
        ''' </summary>
        Public Function GetByCaseEventID(ByVal pValue As Integer) As cCaseEvidence
            Return Me.FirstOrDefault(Function(i) i.CaseEventID = pValue)
        End Function
    End Class

    Partial Public Class cCaseFeeDisbursements
        ''' <summary>
        ''' Lookup by the disbursement line's own ID among the loaded lines.
        ''' </summary>
        Public Function GetByCaseFeeDisbursementID(ByVal pValue As Integer) As cCaseFeeDisbursement
            Return Me.FirstOrDefault(Function(i) i.CaseFeeDisbursementID = pValue)
        End Function

        ''' <summary>
        ''' Returns only the first line of the case fee, though a fee's lines are summed elsewhere,
        ''' so this is not the fee's whole disbursement.
        ''' </summary>
        Public Function GetByCaseFeeID(ByVal pValue As Integer) As cCaseFeeDisbursement
            Return Me.FirstOrDefault(Function(i) i.CaseFeeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseFeeInterestDisbursements
        ''' <summary>
        ''' First interest disbursement for the fee disbursement line, or Nothing.
        ''' </summary>
        Public Function GetByCaseFeeDisbursementID(ByVal pValue As Integer) As cCaseFeeInterestDisbursement
            Return Me.FirstOrDefault(Function(i) i.CaseFeeDisbursementID = pValue)
        End Function
    End Class

    Partial Public Class cCaseFeeInterests
        ''' <summary>
        ''' First interest row for the case fee; GetByCaseLienID on this class picks by lien with
        ''' the same first-match rule.
        ''' </summary>
        Public Function GetByCaseFeeID(ByVal pValue As Integer) As cCaseFeeInterest
            Return Me.FirstOrDefault(Function(i) i.CaseFeeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseFeeWaiveDisbursements
        ''' <summary>
        ''' Returns one line only; WaivedOn in cCaseFeeWaives sums every matching line's
        ''' AmountWaived, so a waive with two lines for a disbursement shows its full amount there
        ''' but one line here.
        ''' </summary>
        Public Function GetByCaseFeeDisbursementID(ByVal pValue As Integer) As cCaseFeeWaiveDisbursement
            Return Me.FirstOrDefault(Function(i) i.CaseFeeDisbursementID = pValue)
        End Function
    End Class

    Partial Public Class cCaseFeeWaives
        ''' <summary>
        ''' Takes the first waive for the fee whether or not it has an UnWaiveDate; the Last…
        ''' finders skip unwaived ones and order by WaiveDate, so the answers can differ.
        ''' </summary>
        Public Function GetByCaseFeeID(ByVal pValue As Integer) As cCaseFeeWaive
            Return Me.FirstOrDefault(Function(i) i.CaseFeeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseFees
        ''' <summary>
        ''' Lookup by the case fee's own ID among the loaded fees.
        ''' </summary>
        Public Function GetByCaseFeeID(ByVal pValue As Integer) As cCaseFee
            Return Me.FirstOrDefault(Function(i) i.CaseFeeID = pValue)
        End Function

        ''' <summary>
        ''' First case fee made from the fee; a fee assessed twice on the case yields only the
        ''' first.
        ''' </summary>
        Public Function GetByFeeID(ByVal pValue As Integer) As cCaseFee
            Return Me.FirstOrDefault(Function(i) i.FeeID = pValue)
        End Function

        ''' <summary>
        ''' First case fee tied to the payment plan, in enumeration order.
        ''' </summary>
        Public Function GetByPaymentPlanID(ByVal pValue As Integer) As cCaseFee
            Return Me.FirstOrDefault(Function(i) i.PaymentPlanID = pValue)
        End Function

        ''' <summary>
        ''' One fee of the case, not a total; callers summing a case's fees must filter the
        ''' collection.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseFee
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' Nothing when no held case fee names the charge.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseFee
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseFileTrails
        ''' <summary>
        ''' First file-trail row for the case, not the latest movement.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseFileTrail
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseForeclosures
        ''' <summary>
        ''' First foreclosure record of the case, the object whose sale and loan fields the
        ''' foreclosure tab edits.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseForeclosure
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseHoldingAccounts
        ''' <summary>
        ''' First holding account of the case, or Nothing.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseHoldingAccount
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseJudgeAssignmentHistorys
        ''' <summary>
        ''' Returns the first history row enumerated, which need not be the current judge
        ''' assignment.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseJudgeAssignmentHistory
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseLienCaseFees
        ''' <summary>
        ''' First lien link for the case fee.
        ''' </summary>
        Public Function GetByCaseFeeID(ByVal pValue As Integer) As cCaseLienCaseFee
            Return Me.FirstOrDefault(Function(i) i.CaseFeeID = pValue)
        End Function

        ''' <summary>
        ''' One link for the lien; other fees under the same lien are not returned.
        ''' </summary>
        Public Function GetByCaseLienID(ByVal pValue As Integer) As cCaseLienCaseFee
            Return Me.FirstOrDefault(Function(i) i.CaseLienID = pValue)
        End Function
    End Class

    Partial Public Class cCaseMarriages
        ''' <summary>
        ''' Nothing when no held marriage record belongs to the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseMarriage
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseMotionCaseCharges
        ''' <summary>
        ''' First motion link for the charge.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseMotionCaseCharge
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseMotions
        ''' <summary>
        ''' Matches CaseEventID among the loaded motions.
        ''' </summary>
        Public Function GetByCaseEventID(ByVal pValue As Integer) As cCaseMotion
            Return Me.FirstOrDefault(Function(i) i.CaseEventID = pValue)
        End Function

        ''' <summary>
        ''' Returns one motion of the case out of any held.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseMotion
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseNotes
        ''' <summary>
        ''' First note of the case in enumeration order.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseNote
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' Nothing when no held note is tied to the docket entry.
        ''' </summary>
        Public Function GetByCaseDocketID(ByVal pValue As Integer) As cCaseNote
            Return Me.FirstOrDefault(Function(i) i.CaseDocketID = pValue)
        End Function
    End Class

    Partial Public Class cCaseNotifications
        ''' <summary>
        ''' Lookup by the notification's own ID.
        ''' </summary>
        Public Function GetByCaseNotificationID(ByVal pValue As Integer) As cCaseNotification
            Return Me.FirstOrDefault(Function(i) i.CaseNotificationID = pValue)
        End Function

        ''' <summary>
        ''' First notification of the case only.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseNotification
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First notification for the case party, regardless of case.
        ''' </summary>
        Public Function GetByCasePartyID(ByVal pValue As Integer) As cCaseNotification
            Return Me.FirstOrDefault(Function(i) i.CasePartyID = pValue)
        End Function
    End Class

    Partial Public Class cCaseParcels
        ''' <summary>
        ''' First parcel of the case; the parcel number and subdivision fields live on the object it
        ''' returns.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseParcel
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseParties
        ''' <summary>
        ''' Lookup by the case party's own ID.
        ''' </summary>
        Public Function GetByCasePartyID(ByVal pValue As Integer) As cCaseParty
            Return Me.FirstOrDefault(Function(i) i.CasePartyID = pValue)
        End Function

        ''' <summary>
        ''' Matches PartyID, so the same person on the loaded cases yields only the first case party
        ''' row.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cCaseParty
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function

        ''' <summary>
        ''' One party of the case; callers needing every party must filter the collection.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseParty
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCasePartyAddresses
        ''' <summary>
        ''' First address link for the case party.
        ''' </summary>
        Public Function GetByCasePartyID(ByVal pValue As Integer) As cCasePartyAddress
            Return Me.FirstOrDefault(Function(i) i.CasePartyID = pValue)
        End Function

        ''' <summary>
        ''' Matches on PartyAddressID, the address row's ID, not the case party.
        ''' </summary>
        Public Function GetByPartyAddressID(ByVal pValue As Integer) As cCasePartyAddress
            Return Me.FirstOrDefault(Function(i) i.PartyAddressID = pValue)
        End Function
    End Class

    Partial Public Class cCasePartyAlerts
        ''' <summary>
        ''' Nothing when no held alert belongs to the case party.
        ''' </summary>
        Public Function GetByCasePartyID(ByVal pValue As Integer) As cCasePartyAlert
            Return Me.FirstOrDefault(Function(i) i.CasePartyID = pValue)
        End Function
    End Class

    Partial Public Class cCasePartyAttributes
        ''' <summary>
        ''' Returns only the first attribute of the case party.
        ''' </summary>
        Public Function GetByCasePartyID(ByVal pValue As Integer) As cCasePartyAttribute
            Return Me.FirstOrDefault(Function(i) i.CasePartyID = pValue)
        End Function
    End Class

    Partial Public Class cCasePartyEmailAddresss
        ''' <summary>
        ''' First email address row of the case party in enumeration order.
        ''' </summary>
        Public Function GetByCasePartyID(ByVal pValue As Integer) As cCasePartyEmailAddress
            Return Me.FirstOrDefault(Function(i) i.CasePartyID = pValue)
        End Function
    End Class

    Partial Public Class cCasePartyRelationships
        ''' <summary>
        ''' One relationship row for the case party.
        ''' </summary>
        Public Function GetByCasePartyID(ByVal pValue As Integer) As cCasePartyRelationship
            Return Me.FirstOrDefault(Function(i) i.CasePartyID = pValue)
        End Function
    End Class

    Partial Public Class cCasePartyTypes
        ''' <summary>
        ''' Exact CourtTypeID match; 0 matches only party types whose CourtTypeID is 0.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cCasePartyType
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cCasePetitionCaseDockets
        ''' <summary>
        ''' First petition link for the docket entry.
        ''' </summary>
        Public Function GetByCaseDocketID(ByVal pValue As Integer) As cCasePetitionCaseDocket
            Return Me.FirstOrDefault(Function(i) i.CaseDocketID = pValue)
        End Function
    End Class

    Partial Public Class cCaseProcessActionCaseCharges
        ''' <summary>
        ''' First process-action link for the charge.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseProcessActionCaseCharge
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseProcessActions
        ''' <summary>
        ''' One process action of the case out of any held.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseProcessAction
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' Matches CaseEventID among the loaded process actions.
        ''' </summary>
        Public Function GetByCaseEventID(ByVal pValue As Integer) As cCaseProcessAction
            Return Me.FirstOrDefault(Function(i) i.CaseEventID = pValue)
        End Function
    End Class

    Partial Public Class cCaseRearrests
        ''' <summary>
        ''' First rearrest row of the case, not necessarily the most recent.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseRearrest
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseReopenCaseCharges
        ''' <summary>
        ''' First reopen link for the charge.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cCaseReopenCaseCharge
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseReopenCasePartys
        ''' <summary>
        ''' First reopen link for the case party.
        ''' </summary>
        Public Function GetByCasePartyID(ByVal pValue As Integer) As cCaseReopenCaseParty
            Return Me.FirstOrDefault(Function(i) i.CasePartyID = pValue)
        End Function
    End Class

    Partial Public Class cCaseReopens
        ''' <summary>
        ''' Returns the first reopen of the case; a case reopened twice yields one row here.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseReopen
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseTasks
        ''' <summary>
        ''' First task of the case in enumeration order.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseTask
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCaseTypes
        ''' <summary>
        ''' Exact match on court type; returns a single case type even when the court type has many.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cCaseType
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cCaseUCRs
        ''' <summary>
        ''' Nothing when no held UCR row belongs to the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCaseUCR
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cCases
        ''' <summary>
        ''' Lookup by the case's own ID among the loaded cases only.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCase
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' Returns the first case of the court type, one out of possibly many.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cCase
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cCheckAccountApprovalLevels
        ''' <summary>
        ''' First approval level of the account, not the lowest or highest level.
        ''' </summary>
        Public Function GetByCheckAccountID(ByVal pValue As Integer) As cCheckAccountApprovalLevel
            Return Me.FirstOrDefault(Function(i) i.CheckAccountID = pValue)
        End Function
    End Class

    Partial Public Class cCheckAccounts
        ''' <summary>
        ''' Lookup by the account's own ID.
        ''' </summary>
        Public Function GetByCheckAccountID(ByVal pValue As Integer) As cCheckAccount
            Return Me.FirstOrDefault(Function(i) i.CheckAccountID = pValue)
        End Function

        ''' <summary>
        ''' First check account linked to the fee.
        ''' </summary>
        Public Function GetByFeeID(ByVal pValue As Integer) As cCheckAccount
            Return Me.FirstOrDefault(Function(i) i.FeeID = pValue)
        End Function
    End Class

    Partial Public Class cCheckApprovals
        ''' <summary>
        ''' One approval for the check out of any held.
        ''' </summary>
        Public Function GetByCheckID(ByVal pValue As Integer) As cCheckApproval
            Return Me.FirstOrDefault(Function(i) i.CheckID = pValue)
        End Function
    End Class

    Partial Public Class cCheckDetails
        ''' <summary>
        ''' First check detail of the transaction.
        ''' </summary>
        Public Function GetByTransactionID(ByVal pValue As Integer) As cCheckDetail
            Return Me.FirstOrDefault(Function(i) i.TransactionID = pValue)
        End Function

        ''' <summary>
        ''' Returns a single detail for the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCheckDetail
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' Nothing when no held detail names the docket entry.
        ''' </summary>
        Public Function GetByCaseDocketID(ByVal pValue As Integer) As cCheckDetail
            Return Me.FirstOrDefault(Function(i) i.CaseDocketID = pValue)
        End Function

        ''' <summary>
        ''' First detail line of the check; a check's other lines need a filter.
        ''' </summary>
        Public Function GetByCheckID(ByVal pValue As Integer) As cCheckDetail
            Return Me.FirstOrDefault(Function(i) i.CheckID = pValue)
        End Function
    End Class

    Partial Public Class cChecks
        ''' <summary>
        ''' Lookup by the check's own ID.
        ''' </summary>
        Public Function GetByCheckID(ByVal pValue As Integer) As cCheck
            Return Me.FirstOrDefault(Function(i) i.CheckID = pValue)
        End Function

        ''' <summary>
        ''' First check drawn on the account in enumeration order.
        ''' </summary>
        Public Function GetByCheckAccountID(ByVal pValue As Integer) As cCheck
            Return Me.FirstOrDefault(Function(i) i.CheckAccountID = pValue)
        End Function

        ''' <summary>
        ''' Returns one check payable to the party out of any held.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cCheck
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cChildContainers
        ''' <summary>
        ''' First child container for the sub-container.
        ''' </summary>
        Public Function GetBySubContainerID(ByVal pValue As Integer) As cChildContainer
            Return Me.FirstOrDefault(Function(i) i.SubContainerID = pValue)
        End Function
    End Class

    Partial Public Class cCitations
        ''' <summary>
        ''' Lookup by the citation's own ID.
        ''' </summary>
        Public Function GetByCitationID(ByVal pValue As Integer) As cCitation
            Return Me.FirstOrDefault(Function(i) i.CitationID = pValue)
        End Function

        ''' <summary>
        ''' First citation tied to the docket entry.
        ''' </summary>
        Public Function GetByCaseDocketID(ByVal pValue As Integer) As cCitation
            Return Me.FirstOrDefault(Function(i) i.CaseDocketID = pValue)
        End Function

        ''' <summary>
        ''' One citation of the case, the first enumerated.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cCitation
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' Exact StatuteID match among the loaded citations.
        ''' </summary>
        Public Function GetByStatuteID(ByVal pValue As Integer) As cCitation
            Return Me.FirstOrDefault(Function(i) i.StatuteID = pValue)
        End Function

        ''' <summary>
        ''' Nothing when no held citation refers to the document.
        ''' </summary>
        Public Function GetByDocumentID(ByVal pValue As Integer) As cCitation
            Return Me.FirstOrDefault(Function(i) i.DocumentID = pValue)
        End Function

        ''' <summary>
        ''' First citation made from the template.
        ''' </summary>
        Public Function GetByTemplateID(ByVal pValue As Integer) As cCitation
            Return Me.FirstOrDefault(Function(i) i.TemplateID = pValue)
        End Function
    End Class

    Partial Public Class cCourtTypeCourtResultReports
        ''' <summary>
        ''' First court-result report link that uses the query.
        ''' </summary>
        Public Function GetByQueryID(ByVal pValue As Integer) As cCourtTypeCourtResultReport
            Return Me.FirstOrDefault(Function(i) i.QueryID = pValue)
        End Function
    End Class

    Partial Public Class cCourtTypeFees
        ''' <summary>
        ''' First court-type link for the fee; a fee offered in several court types yields one link.
        ''' </summary>
        Public Function GetByFeeID(ByVal pValue As Integer) As cCourtTypeFee
            Return Me.FirstOrDefault(Function(i) i.FeeID = pValue)
        End Function
    End Class

    Partial Public Class cCourtTypeProcessActionTypes
        ''' <summary>
        ''' Exact CourtTypeID match among the loaded links.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cCourtTypeProcessActionType
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cCourtTypeQueries
        ''' <summary>
        ''' First query link of the court type.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cCourtTypeQuery
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function

        ''' <summary>
        ''' First court-type link for the query.
        ''' </summary>
        Public Function GetByQueryID(ByVal pValue As Integer) As cCourtTypeQuery
            Return Me.FirstOrDefault(Function(i) i.QueryID = pValue)
        End Function
    End Class

    Partial Public Class cCourtTypes
        ''' <summary>
        ''' Lookup by the court type's own ID.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cCourtType
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cDivisions
        ''' <summary>
        ''' Returns the first division of the court type only.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cDivision
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cDocketCodes
        ''' <summary>
        ''' Lookup by the docket code's own ID.
        ''' </summary>
        Public Function GetByDocketCodeID(ByVal pValue As Integer) As cDocketCode
            Return Me.FirstOrDefault(Function(i) i.DocketCodeID = pValue)
        End Function

        ''' <summary>
        ''' One docket code of the court type out of any held.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cDocketCode
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cDocketGroupDocketCodes
        ''' <summary>
        ''' First group link for the docket code.
        ''' </summary>
        Public Function GetByDocketCodeID(ByVal pValue As Integer) As cDocketGroupDocketCode
            Return Me.FirstOrDefault(Function(i) i.DocketCodeID = pValue)
        End Function
    End Class

    Partial Public Class cDocumentSignatures
        ''' <summary>
        ''' First signature by the party across the loaded documents.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cDocumentSignature
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function

        ''' <summary>
        ''' One signature of the document; multi-signer documents need a filter.
        ''' </summary>
        Public Function GetByDocumentID(ByVal pValue As Integer) As cDocumentSignature
            Return Me.FirstOrDefault(Function(i) i.DocumentID = pValue)
        End Function
    End Class

    Partial Public Class cDocuments
        ''' <summary>
        ''' Lookup by the document's own ID.
        ''' </summary>
        Public Function GetByDocumentID(ByVal pValue As Integer) As cDocument
            Return Me.FirstOrDefault(Function(i) i.DocumentID = pValue)
        End Function
    End Class

    Partial Public Class cEfileDocuments
        ''' <summary>
        ''' Nothing when no held e-file document uses the docket code.
        ''' </summary>
        Public Function GetByDocketCodeID(ByVal pValue As Integer) As cEfileDocument
            Return Me.FirstOrDefault(Function(i) i.DocketCodeID = pValue)
        End Function
    End Class

    Partial Public Class cEfilePartys
        ''' <summary>
        ''' Lookup by the e-file party's own ID.
        ''' </summary>
        Public Function GetByEfilePartyID(ByVal pValue As Integer) As cEfileParty
            Return Me.FirstOrDefault(Function(i) i.EfilePartyID = pValue)
        End Function

        ''' <summary>
        ''' First e-file party row for the party.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cEfileParty
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cEndorsements
        ''' <summary>
        ''' First endorsement on the document.
        ''' </summary>
        Public Function GetByDocumentID(ByVal pValue As Integer) As cEndorsement
            Return Me.FirstOrDefault(Function(i) i.DocumentID = pValue)
        End Function
    End Class

    Partial Public Class cEscrowAccounts
        ''' <summary>
        ''' Lookup by the escrow account's own ID among the loaded accounts.
        ''' </summary>
        Public Function GetByEscrowAccountID(ByVal pValue As Integer) As cEscrowAccount
            Return Me.FirstOrDefault(Function(i) i.EscrowAccountID = pValue)
        End Function
    End Class

    Partial Public Class cEventTypes
        ''' <summary>
        ''' Lookup by the event type's own ID.
        ''' </summary>
        Public Function GetByEventTypeID(ByVal pValue As Integer) As cEventType
            Return Me.FirstOrDefault(Function(i) i.EventTypeID = pValue)
        End Function
    End Class

    Partial Public Class cEvents
        ''' <summary>
        ''' Lookup by the event's own ID.
        ''' </summary>
        Public Function GetByEventID(ByVal pValue As Integer) As cEvent
            Return Me.FirstOrDefault(Function(i) i.EventID = pValue)
        End Function

        ''' <summary>
        ''' First event of the type in enumeration order.
        ''' </summary>
        Public Function GetByEventTypeID(ByVal pValue As Integer) As cEvent
            Return Me.FirstOrDefault(Function(i) i.EventTypeID = pValue)
        End Function
    End Class

    Partial Public Class cEvidences
        ''' <summary>
        ''' Lookup by the evidence item's own ID.
        ''' </summary>
        Public Function GetByEvidenceID(ByVal pValue As Integer) As cEvidence
            Return Me.FirstOrDefault(Function(i) i.EvidenceID = pValue)
        End Function
    End Class

    Partial Public Class cFeeDisbursements
        ''' <summary>
        ''' Matches FeeID, not the line's own ID that CalculatedAmount passes to GetByID, so this
        ''' returns only the fee's first disbursement line.
        ''' </summary>
        Public Function GetByFeeID(ByVal pValue As Integer) As cFeeDisbursement
            Return Me.FirstOrDefault(Function(i) i.FeeID = pValue)
        End Function
    End Class

    Partial Public Class cFeeGroups
        ''' <summary>
        ''' Lookup by the fee group's own ID.
        ''' </summary>
        Public Function GetByFeeGroupID(ByVal pValue As Integer) As cFeeGroup
            Return Me.FirstOrDefault(Function(i) i.FeeGroupID = pValue)
        End Function
    End Class

    Partial Public Class cFeeStatuteChangeSchedules
        ''' <summary>
        ''' First statute change schedule row for the fee, not the one in effect on any date.
        ''' </summary>
        Public Function GetByFeeID(ByVal pValue As Integer) As cFeeStatuteChangeSchedule
            Return Me.FirstOrDefault(Function(i) i.FeeID = pValue)
        End Function
    End Class

    Partial Public Class cFees
        ''' <summary>
        ''' PrintReceipt calls this through the global fee list; when it returns Nothing the receipt
        ''' line prints an empty fee description.
        ''' </summary>
        Public Function GetByFeeID(ByVal pValue As Integer) As cFee
            Return Me.FirstOrDefault(Function(i) i.FeeID = pValue)
        End Function

        ''' <summary>
        ''' Exact court-type match; returns one fee of the court type.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cFee
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cIcpPresentations
        ''' <summary>
        ''' First presentation row for the event type.
        ''' </summary>
        Public Function GetByEventTypeID(ByVal pValue As Integer) As cIcpPresentation
            Return Me.FirstOrDefault(Function(i) i.EventTypeID = pValue)
        End Function

        ''' <summary>
        ''' First presentation row for the court type.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cIcpPresentation
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cJudgeDocketHighlights
        ''' <summary>
        ''' Nothing when no held highlight uses the docket code.
        ''' </summary>
        Public Function GetByDocketCodeID(ByVal pValue As Integer) As cJudgeDocketHighlight
            Return Me.FirstOrDefault(Function(i) i.DocketCodeID = pValue)
        End Function
    End Class

    Partial Public Class cMasterGLs
        ''' <summary>
        ''' First GL row linked to the check account.
        ''' </summary>
        Public Function GetByCheckAccountID(ByVal pValue As Integer) As cMasterGL
            Return Me.FirstOrDefault(Function(i) i.CheckAccountID = pValue)
        End Function
    End Class

    Partial Public Class cPackageCaseDockets
        ''' <summary>
        ''' First package link for the docket entry.
        ''' </summary>
        Public Function GetByCaseDocketID(ByVal pValue As Integer) As cPackageCaseDocket
            Return Me.FirstOrDefault(Function(i) i.CaseDocketID = pValue)
        End Function
    End Class

    Partial Public Class cParties
        ''' <summary>
        ''' Same scan as cPartys.GetByPartyID; both collections hold cParty items.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cParty
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function

        ''' <summary>
        ''' First party holding the escrow account, matching cPartys.GetByEscrowAccountID.
        ''' </summary>
        Public Function GetByEscrowAccountID(ByVal pValue As Integer) As cParty
            Return Me.FirstOrDefault(Function(i) i.EscrowAccountID = pValue)
        End Function
    End Class

    Partial Public Class cPartyAddresses
        ''' <summary>
        ''' Lookup by the address row's own ID.
        ''' </summary>
        Public Function GetByPartyAddressID(ByVal pValue As Integer) As cPartyAddress
            Return Me.FirstOrDefault(Function(i) i.PartyAddressID = pValue)
        End Function

        ''' <summary>
        ''' First address of the party, not a preferred or current one.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cPartyAddress
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cPartyAttributes
        ''' <summary>
        ''' One attribute of the party out of any held.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cPartyAttribute
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cPartyEMails
        ''' <summary>
        ''' First email row of the party.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cPartyEMail
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cPartyNames
        ''' <summary>
        ''' Returns the first name row, which need not be the party's current name.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cPartyName
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cPartyNotifications
        ''' <summary>
        ''' First notification of the party.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cPartyNotification
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function

        ''' <summary>
        ''' First party notification for the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cPartyNotification
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cPartyPhones
        ''' <summary>
        ''' One phone row of the party, the first enumerated.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cPartyPhone
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cPartyRelationships
        ''' <summary>
        ''' First relationship row of the party.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cPartyRelationship
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cPartys
        ''' <summary>
        ''' First-match lookup, with the same result as cParties.GetByPartyID over the same items.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cParty
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function

        ''' <summary>
        ''' Nothing when no held party is tied to the escrow account.
        ''' </summary>
        Public Function GetByEscrowAccountID(ByVal pValue As Integer) As cParty
            Return Me.FirstOrDefault(Function(i) i.EscrowAccountID = pValue)
        End Function
    End Class

    Partial Public Class cPaymentPlanCaseFees
        ''' <summary>
        ''' First plan fee row for the case fee.
        ''' </summary>
        Public Function GetByCaseFeeID(ByVal pValue As Integer) As cPaymentPlanCaseFee
            Return Me.FirstOrDefault(Function(i) i.CaseFeeID = pValue)
        End Function

        ''' <summary>
        ''' Returns a single plan fee of the case; TotalAmount on this class sums them all instead.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cPaymentPlanCaseFee
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First fee row of the plan in enumeration order.
        ''' </summary>
        Public Function GetByPaymentPlanID(ByVal pValue As Integer) As cPaymentPlanCaseFee
            Return Me.FirstOrDefault(Function(i) i.PaymentPlanID = pValue)
        End Function
    End Class

    Partial Public Class cPaymentPlanCases
        ''' <summary>
        ''' First plan-case row for the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cPaymentPlanCase
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' One case row of the plan out of any held.
        ''' </summary>
        Public Function GetByPaymentPlanID(ByVal pValue As Integer) As cPaymentPlanCase
            Return Me.FirstOrDefault(Function(i) i.PaymentPlanID = pValue)
        End Function
    End Class

    Partial Public Class cPaymentPlanSchedules
        ''' <summary>
        ''' Returns the first schedule row of the plan; AmountOutstanding is not consulted, so this
        ''' is not the next unpaid installment.
        ''' </summary>
        Public Function GetByPaymentPlanID(ByVal pValue As Integer) As cPaymentPlanSchedule
            Return Me.FirstOrDefault(Function(i) i.PaymentPlanID = pValue)
        End Function
    End Class

    Partial Public Class cPaymentPlans
        ''' <summary>
        ''' Searches only the plans held here; PaymentPlanExists on this class counts stored rows in
        ''' tblPaymentPlan instead.
        ''' </summary>
        Public Function GetByPaymentPlanID(ByVal pValue As Integer) As cPaymentPlan
            Return Me.FirstOrDefault(Function(i) i.PaymentPlanID = pValue)
        End Function

        ''' <summary>
        ''' First plan of the party in enumeration order.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cPaymentPlan
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function

        ''' <summary>
        ''' Nothing when no held plan is tied to the lien.
        ''' </summary>
        Public Function GetByCaseLienID(ByVal pValue As Integer) As cPaymentPlan
            Return Me.FirstOrDefault(Function(i) i.CaseLienID = pValue)
        End Function

        ''' <summary>
        ''' Returns one plan for the case even when several are held.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cPaymentPlan
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cPaymentTypes
        ''' <summary>
        ''' Lookup by the payment type's own ID.
        ''' </summary>
        Public Function GetByPaymentTypeID(ByVal pValue As Integer) As cPaymentType
            Return Me.FirstOrDefault(Function(i) i.PaymentTypeID = pValue)
        End Function
    End Class

    Partial Public Class cPayments
        ''' <summary>
        ''' First payment of the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cPayment
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First payment tied to the check.
        ''' </summary>
        Public Function GetByCheckID(ByVal pValue As Integer) As cPayment
            Return Me.FirstOrDefault(Function(i) i.CheckID = pValue)
        End Function

        ''' <summary>
        ''' One payment for the escrow account out of any held.
        ''' </summary>
        Public Function GetByEscrowAccountID(ByVal pValue As Integer) As cPayment
            Return Me.FirstOrDefault(Function(i) i.EscrowAccountID = pValue)
        End Function

        ''' <summary>
        ''' First payment for the bond; GetReverseBondPaymentDetail matches the returned payment's
        ''' CaseBondID against the receipt's details.
        ''' </summary>
        Public Function GetByCaseBondID(ByVal pValue As Integer) As cPayment
            Return Me.FirstOrDefault(Function(i) i.CaseBondID = pValue)
        End Function

        ''' <summary>
        ''' First payment of the type in enumeration order.
        ''' </summary>
        Public Function GetByPaymentTypeID(ByVal pValue As Integer) As cPayment
            Return Me.FirstOrDefault(Function(i) i.PaymentTypeID = pValue)
        End Function
    End Class

    Partial Public Class cPersonalEvents
        ''' <summary>
        ''' First personal event of the party.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cPersonalEvent
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cPurges
        ''' <summary>
        ''' First purge row for the court type.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cPurge
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function

        ''' <summary>
        ''' First purge row that uses the query.
        ''' </summary>
        Public Function GetByQueryID(ByVal pValue As Integer) As cPurge
            Return Me.FirstOrDefault(Function(i) i.QueryID = pValue)
        End Function

        ''' <summary>
        ''' Nothing when no held purge row names the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cPurge
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cQueries
        ''' <summary>
        ''' Lookup by the query's own ID.
        ''' </summary>
        Public Function GetByQueryID(ByVal pValue As Integer) As cQuery
            Return Me.FirstOrDefault(Function(i) i.QueryID = pValue)
        End Function

        ''' <summary>
        ''' First query tied to the docket code.
        ''' </summary>
        Public Function GetByDocketCodeID(ByVal pValue As Integer) As cQuery
            Return Me.FirstOrDefault(Function(i) i.DocketCodeID = pValue)
        End Function
    End Class

    Partial Public Class cQueryActions
        ''' <summary>
        ''' One action of the query out of any held.
        ''' </summary>
        Public Function GetByQueryID(ByVal pValue As Integer) As cQueryAction
            Return Me.FirstOrDefault(Function(i) i.QueryID = pValue)
        End Function
    End Class

    Partial Public Class cQueryFields
        ''' <summary>
        ''' Lookup by the field's own ID.
        ''' </summary>
        Public Function GetByQueryFieldID(ByVal pValue As Integer) As cQueryField
            Return Me.FirstOrDefault(Function(i) i.QueryFieldID = pValue)
        End Function

        ''' <summary>
        ''' First field of the query, in enumeration order, not by any display order.
        ''' </summary>
        Public Function GetByQueryID(ByVal pValue As Integer) As cQueryField
            Return Me.FirstOrDefault(Function(i) i.QueryID = pValue)
        End Function
    End Class

    Partial Public Class cQuerySaveHeaders
        ''' <summary>
        ''' First save header for the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cQuerySaveHeader
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First save header for the query.
        ''' </summary>
        Public Function GetByQueryID(ByVal pValue As Integer) As cQuerySaveHeader
            Return Me.FirstOrDefault(Function(i) i.QueryID = pValue)
        End Function

        ''' <summary>
        ''' Matches EventID among the loaded headers.
        ''' </summary>
        Public Function GetByEventID(ByVal pValue As Integer) As cQuerySaveHeader
            Return Me.FirstOrDefault(Function(i) i.EventID = pValue)
        End Function
    End Class

    Partial Public Class cQuerySaves
        ''' <summary>
        ''' First saved query row for the party.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cQuerySave
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function

        ''' <summary>
        ''' First saved row for the query field.
        ''' </summary>
        Public Function GetByQueryFieldID(ByVal pValue As Integer) As cQuerySave
            Return Me.FirstOrDefault(Function(i) i.QueryFieldID = pValue)
        End Function

        ''' <summary>
        ''' One saved row of the query out of any held.
        ''' </summary>
        Public Function GetByQueryID(ByVal pValue As Integer) As cQuerySave
            Return Me.FirstOrDefault(Function(i) i.QueryID = pValue)
        End Function
    End Class

    Partial Public Class cQueueJudgeWarrants
        ''' <summary>
        ''' First queued warrant for the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cQueueJudgeWarrant
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First queued warrant naming the party, regardless of case.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cQueueJudgeWarrant
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cRecordDocuments
        ''' <summary>
        ''' First record document for the docket entry.
        ''' </summary>
        Public Function GetByCaseDocketID(ByVal pValue As Integer) As cRecordDocument
            Return Me.FirstOrDefault(Function(i) i.CaseDocketID = pValue)
        End Function

        ''' <summary>
        ''' First record document tied to the document.
        ''' </summary>
        Public Function GetByDocumentID(ByVal pValue As Integer) As cRecordDocument
            Return Me.FirstOrDefault(Function(i) i.DocumentID = pValue)
        End Function
    End Class

    Partial Public Class cRelatedCaseBonds
        ''' <summary>
        ''' First related-bond row for the charge.
        ''' </summary>
        Public Function GetByCaseChargeID(ByVal pValue As Integer) As cRelatedCaseBond
            Return Me.FirstOrDefault(Function(i) i.CaseChargeID = pValue)
        End Function

        ''' <summary>
        ''' One related-bond row of the case out of any held.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cRelatedCaseBond
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First related-bond row for the bond.
        ''' </summary>
        Public Function GetByCaseBondID(ByVal pValue As Integer) As cRelatedCaseBond
            Return Me.FirstOrDefault(Function(i) i.CaseBondID = pValue)
        End Function
    End Class

    Partial Public Class cRelatedCases
        ''' <summary>
        ''' First link naming the child case.
        ''' </summary>
        Public Function GetByChildCaseID(ByVal pValue As Integer) As cRelatedCase
            Return Me.FirstOrDefault(Function(i) i.ChildCaseID = pValue)
        End Function
    End Class

    Partial Public Class cRelatedFees
        ''' <summary>
        ''' First related-fee row for the fee; its other related fees need a filter.
        ''' </summary>
        Public Function GetByFeeID(ByVal pValue As Integer) As cRelatedFee
            Return Me.FirstOrDefault(Function(i) i.FeeID = pValue)
        End Function

        ''' <summary>
        ''' Exact court-type match among the related-fee rows.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cRelatedFee
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cRights
        ''' <summary>
        ''' First right held for the party.
        ''' </summary>
        Public Function GetByPartyID(ByVal pValue As Integer) As cRight
            Return Me.FirstOrDefault(Function(i) i.PartyID = pValue)
        End Function
    End Class

    Partial Public Class cRoles
        ''' <summary>
        ''' Lookup by the role's own ID.
        ''' </summary>
        Public Function GetByRoleID(ByVal pValue As Integer) As cRole
            Return Me.FirstOrDefault(Function(i) i.RoleID = pValue)
        End Function
    End Class

    Partial Public Class cScanBatchQueues
        ''' <summary>
        ''' First queue row for the scan batch.
        ''' </summary>
        Public Function GetByScanBatchID(ByVal pValue As Integer) As cScanBatchQueue
            Return Me.FirstOrDefault(Function(i) i.ScanBatchID = pValue)
        End Function
    End Class

    Partial Public Class cScanBatches
        ''' <summary>
        ''' Lookup by the batch's own ID.
        ''' </summary>
        Public Function GetByScanBatchID(ByVal pValue As Integer) As cScanBatch
            Return Me.FirstOrDefault(Function(i) i.ScanBatchID = pValue)
        End Function

        ''' <summary>
        ''' One batch of the court type, the first enumerated.
        ''' </summary>
        Public Function GetByCourtTypeID(ByVal pValue As Integer) As cScanBatch
            Return Me.FirstOrDefault(Function(i) i.CourtTypeID = pValue)
        End Function
    End Class

    Partial Public Class cSplitCheckDetails
        ''' <summary>
        ''' First split detail of the check.
        ''' </summary>
        Public Function GetByCheckID(ByVal pValue As Integer) As cSplitCheckDetail
            Return Me.FirstOrDefault(Function(i) i.CheckID = pValue)
        End Function
    End Class

    Partial Public Class cStatuteFees
        ''' <summary>
        ''' First statute link for the fee.
        ''' </summary>
        Public Function GetByFeeID(ByVal pValue As Integer) As cStatuteFee
            Return Me.FirstOrDefault(Function(i) i.FeeID = pValue)
        End Function

        ''' <summary>
        ''' First fee link for the statute; a statute with several fees yields one here.
        ''' </summary>
        Public Function GetByStatuteID(ByVal pValue As Integer) As cStatuteFee
            Return Me.FirstOrDefault(Function(i) i.StatuteID = pValue)
        End Function
    End Class

    Partial Public Class cStatutes
        ''' <summary>
        ''' Lookup by the statute's own ID.
        ''' </summary>
        Public Function GetByStatuteID(ByVal pValue As Integer) As cStatute
            Return Me.FirstOrDefault(Function(i) i.StatuteID = pValue)
        End Function
    End Class

    Partial Public Class cStorageItemTypes
        ''' <summary>
        ''' Lookup by the item type's own ID.
        ''' </summary>
        Public Function GetByStorageItemTypeID(ByVal pValue As Integer) As cStorageItemType
            Return Me.FirstOrDefault(Function(i) i.StorageItemTypeID = pValue)
        End Function
    End Class

    Partial Public Class cStorageItems
        ''' <summary>
        ''' First storage item of the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cStorageItem
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First storage item holding the evidence.
        ''' </summary>
        Public Function GetByEvidenceID(ByVal pValue As Integer) As cStorageItem
            Return Me.FirstOrDefault(Function(i) i.EvidenceID = pValue)
        End Function

        ''' <summary>
        ''' One storage item of the type out of any held.
        ''' </summary>
        Public Function GetByStorageItemTypeID(ByVal pValue As Integer) As cStorageItem
            Return Me.FirstOrDefault(Function(i) i.StorageItemTypeID = pValue)
        End Function
    End Class

    Partial Public Class cSupremeCourtReports
        ''' <summary>
        ''' Nothing when no held report row names the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cSupremeCourtReport
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function
    End Class

    Partial Public Class cTemplateHighlights
        ''' <summary>
        ''' First highlight of the template.
        ''' </summary>
        Public Function GetByTemplateID(ByVal pValue As Integer) As cTemplateHighlight
            Return Me.FirstOrDefault(Function(i) i.TemplateID = pValue)
        End Function
    End Class

    Partial Public Class cTemplateObjects
        ''' <summary>
        ''' Lookup by the template object's own ID.
        ''' </summary>
        Public Function GetByTemplateObjectID(ByVal pValue As Integer) As cTemplateObject
            Return Me.FirstOrDefault(Function(i) i.TemplateObjectID = pValue)
        End Function

        ''' <summary>
        ''' First object of the template in enumeration order.
        ''' </summary>
        Public Function GetByTemplateID(ByVal pValue As Integer) As cTemplateObject
            Return Me.FirstOrDefault(Function(i) i.TemplateID = pValue)
        End Function
    End Class

    Partial Public Class cTemplates
        ''' <summary>
        ''' Lookup by the template's own ID.
        ''' </summary>
        Public Function GetByTemplateID(ByVal pValue As Integer) As cTemplate
            Return Me.FirstOrDefault(Function(i) i.TemplateID = pValue)
        End Function
    End Class

    Partial Public Class cTransactionCases
        ''' <summary>
        ''' First transaction-case row for the case.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cTransactionCase
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' One case row of the transaction out of any held.
        ''' </summary>
        Public Function GetByTransactionID(ByVal pValue As Integer) As cTransactionCase
            Return Me.FirstOrDefault(Function(i) i.TransactionID = pValue)
        End Function
    End Class

    Partial Public Class cTransactionDetails
        ''' <summary>
        ''' First receipt detail for the case, voided details included.
        ''' </summary>
        Public Function GetByCaseID(ByVal pValue As Integer) As cTransactionDetail
            Return Me.FirstOrDefault(Function(i) i.CaseID = pValue)
        End Function

        ''' <summary>
        ''' First detail for the fee; a fee paid on two lines yields only the first.
        ''' </summary>
        Public Function GetByFeeID(ByVal pValue As Integer) As cTransactionDetail
            Return Me.FirstOrDefault(Function(i) i.FeeID = pValue)
        End Function

        ''' <summary>
        ''' Void details are not skipped, so a voided line for the case fee can be the one returned.
        ''' </summary>
        Public Function GetByCaseFeeID(ByVal pValue As Integer) As cTransactionDetail
            Return Me.FirstOrDefault(Function(i) i.CaseFeeID = pValue)
        End Function

        ''' <summary>
        ''' First detail tied to the escrow account.
        ''' </summary>
        Public Function GetByEscrowAccountID(ByVal pValue As Integer) As cTransactionDetail
            Return Me.FirstOrDefault(Function(i) i.EscrowAccountID = pValue)
        End Function

        ''' <summary>
        ''' First detail of the transaction in enumeration order.
        ''' </summary>
        Public Function GetByTransactionID(ByVal pValue As Integer) As cTransactionDetail
            Return Me.FirstOrDefault(Function(i) i.TransactionID = pValue)
        End Function

        ''' <summary>
        ''' Unlike GetReverseBondPaymentDetail, this does not require VoidDate to be Date.MinValue,
        ''' so a voided bond detail listed first is the one returned.
        ''' </summary>
        Public Function GetByCaseBondID(ByVal pValue As Integer) As cTransactionDetail
            Return Me.FirstOrDefault(Function(i) i.CaseBondID = pValue)
        End Function
    End Class

    Partial Public Class cTransactionPayments
        ''' <summary>
        ''' First payment of the type, voided payments included.
        ''' </summary>
        Public Function GetByPaymentTypeID(ByVal pValue As Integer) As cTransactionPayment
            Return Me.FirstOrDefault(Function(i) i.PaymentTypeID = pValue)
        End Function

        ''' <summary>
        ''' First payment for the bond, whether or not it was voided.
        ''' </summary>
        Public Function GetByCaseBondID(ByVal pValue As Integer) As cTransactionPayment
            Return Me.FirstOrDefault(Function(i) i.CaseBondID = pValue)
        End Function

        ''' <summary>
        ''' Voided payments are not skipped; AddEscrowPaymentsFromModify, by contrast, selects
        ''' escrow payments that have a VoidDate and are not new.
        ''' </summary>
        Public Function GetByEscrowAccountID(ByVal pValue As Integer) As cTransactionPayment
            Return Me.FirstOrDefault(Function(i) i.EscrowAccountID = pValue)
        End Function

        ''' <summary>
        ''' First payment of the transaction in enumeration order.
        ''' </summary>
        Public Function GetByTransactionID(ByVal pValue As Integer) As cTransactionPayment
            Return Me.FirstOrDefault(Function(i) i.TransactionID = pValue)
        End Function
    End Class

    Partial Public Class cTransactions
        ''' <summary>
        ''' Lookup by the transaction's own ID among the loaded receipts.
        ''' </summary>
        Public Function GetByTransactionID(ByVal pValue As Integer) As cTransaction
            Return Me.FirstOrDefault(Function(i) i.TransactionID = pValue)
        End Function

        ''' <summary>
        ''' One receipt tied to the payment plan, out of any number held.
        ''' </summary>
        Public Function GetByPaymentPlanID(ByVal pValue As Integer) As cTransaction
            Return Me.FirstOrDefault(Function(i) i.PaymentPlanID = pValue)
        End Function
    End Class

End Namespace
