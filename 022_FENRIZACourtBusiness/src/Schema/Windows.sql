-- The columns that the main program's (010) business members read and write. One statement a batch.
ALTER TABLE tblCaseType ADD CaseType NVARCHAR(255) NULL
GO
ALTER TABLE tblFieldDefault ADD FieldQuestion NVARCHAR(255) NULL
GO
ALTER TABLE tblFieldDefault ADD FieldReadOnly BIT NULL
GO
ALTER TABLE tblQueryField ADD FieldDefault NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD SchoolElection NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD ReOpenDate DATETIME NULL
GO
ALTER TABLE tblCase ADD ReOpenReason NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD ReOpenCloseDate DATETIME NULL
GO
ALTER TABLE tblCase ADD JudgeAssignReason NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD BookingNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseFileTrail ADD Volume NVARCHAR(255) NULL
GO
ALTER TABLE tblQuerySaveHeader ADD DocumentID INT NULL
GO
ALTER TABLE tblCaseType ADD CaseTypeDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeQuery ADD SpecialUseCode INT NULL
GO
ALTER TABLE tblTransactionPayment ADD Signature VARBINARY(MAX) NULL
GO
ALTER TABLE tblEvidence ADD Description NVARCHAR(255) NULL
GO
ALTER TABLE tblEvidence ADD Comment NVARCHAR(MAX) NULL
GO
ALTER TABLE tblEvidence ADD EvidenceSecurity INT NULL
GO
ALTER TABLE tblEvidence ADD Biohazard BIT NULL
GO
ALTER TABLE tblEvidence ADD Hold BIT NULL
GO
ALTER TABLE tblEvidence ADD ReleaseByUserID INT NULL
GO
ALTER TABLE tblCaseLien ADD InterestStartDate DATETIME NULL
GO
ALTER TABLE tblCaseLien ADD LienDate DATETIME NULL
GO
ALTER TABLE tblCaseLien ADD VacatedDate DATETIME NULL
GO
ALTER TABLE tblCaseLien ADD LienPercentage DECIMAL(18,2) NULL
GO
ALTER TABLE tblCasePsi ADD PSIDocumentsFolder NVARCHAR(255) NULL
GO
ALTER TABLE tblPaymentPlanType ADD PaymentPlanType NVARCHAR(255) NULL
GO
ALTER TABLE tblCitation ADD TCATSLastID INT NULL
GO
ALTER TABLE tblAppealParty ADD ParentAppealPartyID INT NULL
GO
ALTER TABLE tblAppealCase ADD PrimaryCase BIT NULL
GO
ALTER TABLE tblStatute ADD EssentialFacts NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCheck ADD PrintApproval BIT NULL
GO
ALTER TABLE tblCourtTypeCourtResultReport ADD IsProcessAction BIT NULL
GO

-- 010's notification types (admin screen, DataAccess): its INSERT names no columns, so the
-- table is made again with every column it writes, in the order of its VALUES.
DROP TABLE tblNotificationType
GO
CREATE TABLE tblNotificationType (
    NotificationTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    NotificationType NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL,
    Subject NVARCHAR(255) NULL,
    Message NVARCHAR(MAX) NULL,
    SendToCasePartyTypes NVARCHAR(255) NULL,
    QueryID INT NULL,
    Frequency NVARCHAR(50) NULL,
    Recurrence NVARCHAR(50) NULL,
    DailyFrequency NVARCHAR(50) NULL,
    LastRunDate DATETIME NULL,
    ReportID INT NULL,
    ExportShare NVARCHAR(255) NULL,
    PrinterName NVARCHAR(255) NULL,
    CreatedByUserID INT NULL,
    CreateDate DATETIME NULL,
    ModifyByUserID INT NULL,
    ModifyDate DATETIME NULL
)
GO
ALTER TABLE tblCaseRedemption ADD CaseID INT NULL
GO
ALTER TABLE tblCaseRedemption ADD RedemptionStartDate DATETIME NULL
GO
ALTER TABLE tblCaseRedemption ADD RedemptionEndDate DATETIME NULL
GO
ALTER TABLE tblCaseRedemption ADD IntentFiledDate DATETIME NULL
GO
ALTER TABLE tblCaseRedemption ADD FundsReceived BIT NULL
GO
ALTER TABLE tblCaseRecording ADD CaseID INT NULL
GO
ALTER TABLE tblCaseProgram ADD CaseID INT NULL
GO
ALTER TABLE tblCasePetition ADD CaseID INT NULL
GO
ALTER TABLE tblCaseCure ADD CaseID INT NULL
GO
ALTER TABLE tblCaseLien ADD CaseID INT NULL
GO
ALTER TABLE tblCaseLien ADD InterestTypeID INT NULL
GO
ALTER TABLE tblCaseLien ADD Description NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBankruptcy ADD CaseID INT NULL
GO
ALTER TABLE tblRestitutionDetail ADD RestitutionID INT NULL
GO
ALTER TABLE tblStatute ADD ChargeLevel NVARCHAR(255) NULL
GO
ALTER TABLE tblStatute ADD ChargeDegree NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyMarriage ADD PartyID INT NULL
GO
ALTER TABLE tblPartyMarriage ADD MarriageDate DATETIME NULL
GO
ALTER TABLE tblJailBooking ADD DateTimeIn DATETIME NULL
GO
ALTER TABLE tblComplianceType ADD ComplianceTypeDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseType ADD ManualAssignCaseNumber BIT NULL
GO
ALTER TABLE tblCourtTypeFee ADD CourtTypeID INT NULL
GO
ALTER TABLE tblCaseFeeDisbursement ADD MasterGLID INT NULL
GO
ALTER TABLE tblCase ADD LowerTribunalCaseNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD Remark NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCaseCharge ADD OBTSCreditTimeServedHours INT NULL
GO
ALTER TABLE tblCaseParty ADD PartyAlertCode NVARCHAR(255) NULL
GO
ALTER TABLE tblEfile ADD CourtTypeId INT NULL
GO
ALTER TABLE tblPartyEmployment ADD Name NVARCHAR(255) NULL
GO
ALTER TABLE tblAppeal ADD RecordXML NVARCHAR(MAX) NULL
GO
CREATE TABLE tblDocumentTemplateVersion (DocumentTemplateVersionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, DocumentTemplateId INT NULL, Title NVARCHAR(255) NULL, Description NVARCHAR(MAX) NULL, FileContent NVARCHAR(MAX) NULL, FieldList NVARCHAR(MAX) NULL, DocumentType NVARCHAR(50) NULL, CaseId INT NULL, CaseNumber NVARCHAR(255) NULL, PartyId INT NULL, CaseEventId INT NULL, PromptSelection NVARCHAR(MAX) NULL, IsQueued BIT NULL, IsSigned BIT NULL)
GO
ALTER TABLE tblLookup ADD OBTSCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD SchoolElectionDate DATETIME NULL
GO
ALTER TABLE tblCourtTypeProcessActionType ADD FinalizeStatusCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseType ADD CountyBranchID INT NULL
GO
ALTER TABLE tblCaseType ADD AllowDisposeCaseBeforeParties BIT NULL
GO
ALTER TABLE tblCasePartyType ADD Required BIT NULL
GO
ALTER TABLE tblCaseRedemption ADD Priority INT NULL
GO
ALTER TABLE tblCaseRedemption ADD LienAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblComplianceType ADD ShowRequired BIT NULL
GO
ALTER TABLE tblFee ADD FeeCategory NVARCHAR(255) NULL
GO
ALTER TABLE tblFee ADD AlertForNumberOfPages BIT NULL
GO
ALTER TABLE tblFeeDisbursement ADD FeePercentage DECIMAL(18,2) NULL
GO
ALTER TABLE tblFeeDisbursement ADD FSReference NVARCHAR(255) NULL
GO
ALTER TABLE tblGLDetail ADD DisburseAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblGLDetail ADD CaseBondID INT NULL
GO
ALTER TABLE tblMasterGL ADD GLDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyMarriage ADD MarriageEndedDate DATETIME NULL
GO
ALTER TABLE tblPartyEmployment ADD EmployerID INT NULL
GO
ALTER TABLE tblPartyEmployment ADD Address1 NVARCHAR(255) NULL
GO
ALTER TABLE tblCheckAccount ADD ReportID INT NULL
GO
ALTER TABLE tblCheckAccountApprovalLevel ADD RightName NVARCHAR(255) NULL
GO
ALTER TABLE tblCheckAccountApprovalLevel ADD ApprovalRank INT NULL
GO
ALTER TABLE tblEFileParcel ADD RecordingDate DATETIME NULL
GO
ALTER TABLE tblEFileParcel ADD DateOfDeedOfTrust DATETIME NULL
GO
ALTER TABLE tblEfileDocument ADD SequenceNumber INT NULL
GO
ALTER TABLE tblFieldDefault ADD UniqueOn BIT NULL
GO
ALTER TABLE tblFieldDefault ADD ValidationConditions NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCaseFeeDisbursement ADD InactivePerStatuteFeeChange DATETIME NULL
GO
ALTER TABLE tblCitation ADD TCATSErrors NVARCHAR(MAX) NULL
GO
ALTER TABLE tblEvidenceType ADD Code NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyPrescription ADD Name NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyTest ADD PartyID INT NULL
GO
ALTER TABLE tblPartyPrescription ADD PartyID INT NULL
GO
ALTER TABLE tblPartyEmployment ADD PartyID INT NULL
GO
ALTER TABLE tblJailBookingParty ADD JailBookingID INT NULL
GO
ALTER TABLE tblJailBookingPartyImage ADD JailBookingID INT NULL
GO
ALTER TABLE tblJailBookingPartyImage ADD ImageBlobBytes VARBINARY(MAX) NULL
GO
ALTER TABLE tblJailBookingDocument ADD JailBookingID INT NULL
GO
ALTER TABLE tblJailBookingDocument ADD ImageBlobBytes VARBINARY(MAX) NULL
GO
ALTER TABLE tblCaseRedemptionHolderFee ADD CaseRedemptionID INT NULL
GO
ALTER TABLE tblCaseRecording ADD CaseRedemptionID INT NULL
GO
ALTER TABLE tblCaseLien ADD LienAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseLien ADD CreateDate DATETIME NULL
GO
ALTER TABLE tblCaseParcel ADD LegalDescription NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCaseParcel ADD CountyID INT NULL
GO
ALTER TABLE tblCaseFeeDisbursement ADD PaymentPriority INT NULL
GO
ALTER TABLE tblCaseEvidence ADD Admitted BIT NULL
GO
ALTER TABLE tblCaseEmailDocument ADD DocumentName NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD DoNotDisplay BIT NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorDefermentType NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeSentence ADD ConfinementTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD ProbationStartDate DATETIME NULL
GO
ALTER TABLE tblQuery ADD SpecialUseCode INT NULL
GO
ALTER TABLE tblCaseFee ADD ParentCaseFeeID INT NULL
GO
ALTER TABLE tblCaseFee ADD CheckID INT NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentOwnerID INT NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentLienHolderID INT NULL
GO
ALTER TABLE tblCaseCharge ADD CourtChargeWeapons NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD InitialChargeWeapons NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorChargeWeapons NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD SentenceStatus INT NULL
GO
ALTER TABLE tblCaseCharge ADD SentenceStatusChargeCount INT NULL
GO
ALTER TABLE tblCase ADD CaseStyleEdited BIT NULL
GO
ALTER TABLE tblQuery ADD AppendToImage NVARCHAR(255) NULL
GO
ALTER TABLE tblPaymentPlanAction ADD Action NVARCHAR(255) NULL
GO
ALTER TABLE tblPaymentPlanAction ADD UndoAction NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseEmailDocument ADD DocumentPath NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCaseEmailDocument ADD IsServiceable BIT NULL
GO
ALTER TABLE tblCaseDocumentService ADD ToEmailAddress NVARCHAR(255) NULL
GO
ALTER TABLE tblCasePsi ADD CaseID INT NULL
GO
ALTER TABLE tblCaseListPartyTracker ADD CaseID INT NULL
GO
ALTER TABLE tblCaseCharge ADD InitialStatuteDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblWaiveReason ADD Code NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyAddress ADD ModifiedByDisplayName NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseFee ADD DepositFee BIT NULL
GO
ALTER TABLE tblStatute ADD WeaponsRelated BIT NULL
GO
ALTER TABLE tblStatute ADD DrugRelated BIT NULL
GO
ALTER TABLE tblStatute ADD StatuteLongDescription NVARCHAR(MAX) NULL
GO
ALTER TABLE tblTaskType ADD TaskTypeDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD OfficerID INT NULL
GO
ALTER TABLE tblInterestType ADD Lien BIT NULL
GO
ALTER TABLE tblInterestType ADD InterestType INT NULL
GO
ALTER TABLE tblInterestType ADD PercentageRate DECIMAL(18,2) NULL
GO
ALTER TABLE tblInterestType ADD PercentageRateType INT NULL
GO
ALTER TABLE tblInterestType ADD AllowChoosePercentageRate BIT NULL
GO
ALTER TABLE tblItemCheckout ADD RequestDate DATETIME NULL
GO
ALTER TABLE tblItemCheckout ADD RequestMadeByPartyID INT NULL
GO
ALTER TABLE tblItemCheckout ADD RequestToLocation NVARCHAR(255) NULL
GO
ALTER TABLE tblGLDetail ADD TransactionPaymentID INT NULL
GO
ALTER TABLE tblGLDetail ADD FeeDisbursementID INT NULL
GO
ALTER TABLE tblGLDetail ADD CaseFeeDisbursementID INT NULL
GO
ALTER TABLE tblRemoteSignature ADD QuerySaveID INT NULL
GO
ALTER TABLE tblRemoteSignature ADD PartyID INT NULL
GO
ALTER TABLE tblPartyPhone ADD CreateDate DATETIME NULL
GO
ALTER TABLE tblPartyEmployment ADD Address2 NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyEmployment ADD City NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyEmployment ADD State NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyEmployment ADD Zip NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyEmployment ADD Wages NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyEmployment ADD Supervisor NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyEmployment ADD Contact NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyEmployment ADD Outcome NVARCHAR(255) NULL
GO
ALTER TABLE tblPartyMarriage ADD SpouseName NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD Contested BIT NULL
GO
ALTER TABLE tblCase ADD Jury BIT NULL
GO
ALTER TABLE tblCase ADD ClaimAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCase ADD PIAFormsSentDate DATETIME NULL
GO
ALTER TABLE tblCase ADD PIACallDate DATETIME NULL
GO
ALTER TABLE tblCase ADD ProbationEndDate DATETIME NULL
GO
ALTER TABLE tblCase ADD WaiveSpeedyTrial BIT NULL
GO
ALTER TABLE tblCase ADD D6ClearanceFormPrinted BIT NULL
GO
ALTER TABLE tblCourtTypeCourtResultReport ADD CaseEventUse INT NULL
GO
ALTER TABLE tblCourtTypePresentation ADD Probate BIT NULL
GO
ALTER TABLE tblCourtTypePresentation ADD PartyImages BIT NULL
GO
ALTER TABLE tblCourtTypePresentation ADD EFileParcel BIT NULL
GO
ALTER TABLE tblCourtTypePresentation ADD CourtAppearanceOnChargeGrid BIT NULL
GO
ALTER TABLE tblCourtTypePresentation ADD Claimants BIT NULL
GO
ALTER TABLE tblCourtTypePresentation ADD CaseTypeID INT NULL
GO
ALTER TABLE tblCourtTypeDocketCodeRedact ADD DontSendToRedaction BIT NULL
GO
ALTER TABLE tblCourtType ADD ShowReferenceNumberOnDockets BIT NULL
GO
CREATE TABLE tblExternalImageRequest (
    ExternalImageRequestID INT IDENTITY(1,1) PRIMARY KEY,
    CaseID INT NULL,
    CaseNumber NVARCHAR(255) NULL,
    Provider NVARCHAR(255) NULL,
    RequestDate DATETIME NULL,
    RequestedByPartyID INT NULL
)
GO
ALTER TABLE tblCase ADD ExcludeFromBCCS BIT NULL
GO
