-- The court database: every table and column that FENRIZA.Court.Business and the given SQL of
-- the other parts read or write, the views, functions and stored procedures that the code calls
-- by name, the version rows that the login checks, and the seed data of a first login.
-- Plain T-SQL, run in one pass (GO separates the batches) on an empty database.
-- Seed login: user "admin", password "admin" (stored plain: UserGUID 0 means an unencrypted
-- password, which the login compares as typed).

CREATE TABLE tblAbbreviation (
    AbbreviationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Abbreviation NVARCHAR(255) NULL,
    Substitution NVARCHAR(255) NULL
)
GO
CREATE TABLE tblAccountingDate (
    AccountingDateID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CloseByID INT NULL,
    CloseDate DATETIME NULL,
    AccountingDate DATETIME NULL
)
GO
CREATE TABLE tblAction (
    ActionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    ActionKey NVARCHAR(255) NULL
)
GO
CREATE TABLE tblActionTask (
    ActionTaskID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RunQueryID INT NULL,
    ActionID INT NULL
)
GO
CREATE TABLE tblAppeal (
    AppealID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AppealDispositionDate DATETIME NULL,
    AppealDate DATETIME NULL,
    AppealType NVARCHAR(255) NULL,
    AppealCaseNumber NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    CaseID INT NULL,
    PrimaryCase BIT NULL,
    AppealDisposition NVARCHAR(255) NULL,
    HigherTribunal NVARCHAR(255) NULL,
    RecordXML NVARCHAR(MAX) NULL
)
GO
CREATE TABLE tblAppealCase (
    AppealCaseID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    AppealID INT NULL,
    PrimaryCase BIT NULL
)
GO
CREATE TABLE tblAppealParty (
    AppealPartyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AppealID INT NULL,
    PartyID INT NULL,
    PartyType NVARCHAR(255) NULL,
    Counter NVARCHAR(255) NULL,
    ParentAppealPartyID INT NULL
)
GO
CREATE TABLE tblAppealRecordEntry (
    AppealRecordEntryID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AppealID INT NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL,
    EntryType INT NULL
)
GO
CREATE TABLE tblApprovalLevel (
    ApprovalLevelID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ApprovalLevelText NVARCHAR(MAX) NULL,
    ApprovalLevel INT NULL,
    ApprovalLevelDescription NVARCHAR(255) NULL
)
GO
CREATE TABLE tblAttribute (
    AttributeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ObjectType NVARCHAR(255) NULL,
    FieldName NVARCHAR(255) NULL,
    FieldQuestion NVARCHAR(255) NULL
)
GO
CREATE TABLE tblAudit (
    AuditID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SourceTable NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    FieldName NVARCHAR(255) NULL,
    OldValue NVARCHAR(MAX) NULL,
    NewValue NVARCHAR(MAX) NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL
)
GO
CREATE TABLE tblAutoDisposition (
    AutoDispositionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FieldValue NVARCHAR(255) NULL,
    AutoDispositionType NVARCHAR(255) NULL,
    CourtTypeID INT NULL,
    FieldName NVARCHAR(255) NULL,
    ConditionalCompare NVARCHAR(255) NULL,
    Sequence INT NULL,
    FieldTableName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblBatch (
    BatchID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CompleteDate DATETIME NULL,
    CheckOutDate DATETIME NULL,
    CheckOutByUserID INT NULL,
    Sequence INT NULL,
    CreateDate DATETIME NULL,
    Agency NVARCHAR(255) NULL,
    CountyBranchID INT NULL,
    ScanCompleteDate DATETIME NULL,
    OfficerSworn BIT NULL,
    MagistrateSworn BIT NULL,
    ECitationBatch BIT NULL,
    SwornByDate DATETIME NULL,
    OfficerID INT NULL,
    MagistrateSignature VARBINARY(MAX) NULL,
    OfficerSignature VARBINARY(MAX) NULL,
    IgnoreCheckDigit BIT NULL,
    CreateBy NVARCHAR(255) NULL,
    CreateByUserID INT NULL
)
GO
CREATE TABLE tblBondAction (
    BondActionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PromptForActionDate BIT NULL,
    BondActionDescription NVARCHAR(255) NULL,
    UndoBondActionDescription NVARCHAR(255) NULL,
    BondAction NVARCHAR(255) NULL,
    UndoBondAction NVARCHAR(255) NULL
)
GO
CREATE TABLE tblBondStatus (
    BondStatusID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EnumBondStatus INT NULL,
    BondStatus NVARCHAR(255) NULL,
    BondStatusDescription NVARCHAR(255) NULL
)
GO
CREATE TABLE tblBondStatusBondAction (
    BondStatusBondActionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AllowAction BIT NULL,
    BondActionID INT NULL,
    AllowUndoAction BIT NULL,
    BondTypeBondStatusID INT NULL
)
GO
CREATE TABLE tblBondType (
    BondTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DefaultPostDateToIssueDate BIT NULL,
    RequireDepositorInfoToPost BIT NULL,
    RequireDefendantParty BIT NULL,
    DefaultIssueDate BIT NULL,
    RequireChargeLink BIT NULL,
    SuretyBondBehavior BIT NULL,
    BondTypeCode NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL,
    SequenceNumberID INT NULL,
    HoldFeeID INT NULL,
    PaymentTypeID INT NULL,
    PostDocketCodeID INT NULL,
    RequireCourtEvent BIT NULL,
    RequireDefendantInfoToPost BIT NULL,
    RequireDepositorParty BIT NULL,
    RequireIssuedDate BIT NULL,
    RequirePayFeesOnRelease BIT NULL,
    RequireChargesDisposedToRelease BIT NULL,
    PropmptForReceiptOnRelease BIT NULL,
    ShowInsuranceInfo BIT NULL,
    UseForFeesFines BIT NULL,
    WarnIfBookingNumberNotFound BIT NULL,
    ShowOriginalCase BIT NULL,
    SavePayEstreatureTransaction BIT NULL,
    DefaultInCase BIT NULL,
    DefaultOutOfCase BIT NULL
)
GO
CREATE TABLE tblBreach (
    BreachID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BreachText NVARCHAR(MAX) NULL,
    BreachCode NVARCHAR(255) NULL,
    Active BIT NULL,
    PartyID INT NULL
)
GO
CREATE TABLE tblCase (
    CaseID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtTypeID INT NULL,
    DefendantIdentifier NVARCHAR(255) NULL,
    CaseOpenYear INT NULL,
    CaseSequenceNumber INT NULL,
    CaseStatus NVARCHAR(255) NULL,
    CaseNumber NVARCHAR(255) NULL,
    JudgeID INT NULL,
    CaseOpenDate DATETIME NULL,
    DispositionDate DATETIME NULL,
    DispositionJudgeID INT NULL,
    DispositionCode NVARCHAR(255) NULL,
    CaseCloseDate DATETIME NULL,
    FirstDefendantID INT NULL,
    CaseTypeID INT NULL DEFAULT 0,
    ConsolidatedToCaseID INT NULL,
    TransferredToCaseID INT NULL,
    SwornByOfficerID INT NULL,
    AgencyID INT NULL,
    JurisdictionID INT NULL,
    CountyBranchID INT NULL,
    DivisionID INT NULL,
    DefendantAttorneyID INT NULL,
    PlaintiffAttorneyID INT NULL,
    FirstPlaintiffID INT NULL,
    UniformCaseNumber NVARCHAR(255) NULL,
    PurgeDocumentationComplete BIT NULL,
    PurgeID INT NULL,
    RetentionDate DATETIME NULL,
    SentToCollectionDate DATETIME NULL,
    SentToCollectionAmount DECIMAL(18,2) NULL,
    GeneralNotes NVARCHAR(MAX) NULL,
    SentToCollectionAgencyID INT NULL,
    ActiveProcess BIT NULL,
    SAOCaseNumber NVARCHAR(255) NULL,
    CaseSecurity INT NULL,
    CaseStyle NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL,
    ModifyDate DATETIME NULL,
    ModifyByUserID INT NULL,
    CourtDocketManagerID INT NULL,
    TotalCase BIT NULL,
    ParentProbationCaseID INT NULL,
    ParentProbationCaseChargeID INT NULL,
    CustodyLocationCode NVARCHAR(255) NULL,
    NeedToDisburseFunds BIT NULL,
    NeedToDisburseGarnishmentFunds BIT NULL,
    SchoolElection NVARCHAR(255) NULL,
    ReOpenDate DATETIME NULL,
    ReOpenReason NVARCHAR(255) NULL,
    ReOpenCloseDate DATETIME NULL,
    JudgeAssignReason NVARCHAR(255) NULL,
    BookingNumber NVARCHAR(255) NULL,
    LowerTribunalCaseNumber NVARCHAR(255) NULL,
    Remark NVARCHAR(MAX) NULL,
    SchoolElectionDate DATETIME NULL,
    ProbationStartDate DATETIME NULL,
    CaseStyleEdited BIT NULL,
    OfficerID INT NULL,
    Contested BIT NULL,
    Jury BIT NULL,
    ClaimAmount DECIMAL(18,2) NULL,
    PIAFormsSentDate DATETIME NULL,
    PIACallDate DATETIME NULL,
    ProbationEndDate DATETIME NULL,
    WaiveSpeedyTrial BIT NULL,
    RedactionNeeded BIT NULL,
    D6ClearanceFormPrinted BIT NULL,
    ExcludeFromBCCS BIT NULL
)
GO
CREATE TABLE tblCaseAdditionalField (
    CaseAdditionalFieldID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL
)
GO
CREATE TABLE tblCaseAlert (
    CaseAlertID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active BIT NULL,
    CaseAlertType NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    DeactivationDate DATETIME NULL,
    DeactivateByUserID INT NULL,
    ActivationDate DATETIME NULL,
    FollowUpDate DATETIME NULL,
    CreateByUserID INT NULL,
    CaseID INT NULL
)
GO
CREATE TABLE tblCaseBankruptcy (
    CaseBankruptcyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BankruptcyFileDate DATETIME NULL,
    BankruptcyReliefOfStayDate DATETIME NULL,
    CaseID INT NULL
)
GO
CREATE TABLE tblCaseBond (
    CaseBondID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BondAmountPaid DECIMAL(18,2) NULL,
    BondAmount DECIMAL(18,2) NULL,
    CaseID INT NULL,
    HoldFeeReceiptNumber NVARCHAR(255) NULL,
    IssuedBondTransactionID INT NULL,
    BondNumber NVARCHAR(255) NULL,
    CaseEventID INT NULL,
    NonCase BIT NULL,
    NewBond BIT NULL,
    BookingNumber NVARCHAR(255) NULL,
    DateIssued DATETIME NULL,
    Blanket BIT NULL,
    BondNumberHashCode NVARCHAR(255) NULL,
    HashCode NVARCHAR(255) NULL,
    BondTypeID INT NULL,
    CaseChargeID INT NULL,
    CaseProcessActionID INT NULL,
    DefendantPartyID INT NULL,
    DepositorPartyID INT NULL,
    Comment NVARCHAR(MAX) NULL,
    RelatedCaseBondID INT NULL,
    PostDate DATETIME NULL,
    PostTransactionID INT NULL,
    AssignedToPartyID INT NULL,
    AssignedToName NVARCHAR(255) NULL,
    AssignedToAddress1 NVARCHAR(255) NULL,
    AssignedToAddress2 NVARCHAR(255) NULL,
    AssignedToCity NVARCHAR(255) NULL,
    AssignedToState NVARCHAR(255) NULL,
    AssignedToZip NVARCHAR(255) NULL,
    DepositorAddress1 NVARCHAR(255) NULL,
    DepositorAddress2 NVARCHAR(255) NULL,
    DepositorCity NVARCHAR(255) NULL,
    DepositorState NVARCHAR(255) NULL,
    DepositorZip NVARCHAR(255) NULL,
    InsurancePartyID INT NULL,
    EventID INT NULL,
    ForfeitDate DATETIME NULL,
    ReleasedDate DATETIME NULL,
    ReleaseCount INT NULL,
    AssignedToCountry NVARCHAR(255) NULL,
    DepositorCountry NVARCHAR(255) NULL,
    CurrentBondStatusID INT NULL,
    InsurerPartyID INT NULL,
    OriginalCaseNumber NVARCHAR(255) NULL,
    OriginalCharge NVARCHAR(255) NULL,
    PostCaseDocketID INT NULL,
    PaymentTypeID INT NULL,
    RevokeDate DATETIME NULL,
    SurrenderDate DATETIME NULL,
    JudgmentDate DATETIME NULL,
    ForfeitBondFeeID INT NULL,
    ForfeitTransactionID INT NULL,
    DefendantAddress1 NVARCHAR(255) NULL,
    DefendantAddress2 NVARCHAR(255) NULL,
    DefendantCity NVARCHAR(255) NULL,
    DefendantState NVARCHAR(255) NULL,
    DefendantZip NVARCHAR(255) NULL,
    DefendantCountry NVARCHAR(255) NULL,
    BondAmountReleased DECIMAL(18,2) NULL,
    BondAmountAvailable DECIMAL(18,2) NULL,
    MotionToSetAsideAmount DECIMAL(18,2) NULL,
    MotionToSetAsideDate DATETIME NULL,
    DepositorName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseBondActionTaken (
    CaseBondActionTakenID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UndoDate DATETIME NULL,
    CaseBondID INT NULL,
    BondActionID INT NULL,
    ActionDate DATETIME NULL,
    ClerkLogin NVARCHAR(255) NULL,
    UndoClerkLogin NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseBondActionTakenTransaction (
    CaseBondActionTakenTransactionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CheckID INT NULL,
    CaseBondActionTakenID INT NULL,
    TransactionID INT NULL
)
GO
CREATE TABLE tblCaseBondHistory (
    CaseBondHistoryID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ActionDate DATETIME NULL,
    ClerkLogin NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseCharge (
    CaseChargeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ChargePhase NVARCHAR(255) NULL,
    InitialStatuteID INT NULL,
    CitationID INT NULL,
    InitialChargeStatus NVARCHAR(255) NULL,
    ArrestingAgencyID INT NULL,
    OBTSNumber NVARCHAR(255) NULL,
    ChargeCount INT NULL,
    OffenseDate DATETIME NULL,
    ArrestDate DATETIME NULL,
    ArrestingCaseNumber NVARCHAR(255) NULL,
    CaseID INT NULL,
    CourtActionTakenDescription NVARCHAR(255) NULL,
    CourtFinalPleaDescription NVARCHAR(255) NULL,
    ArrestPartyNameID INT NULL,
    CourtFinalPlea NVARCHAR(255) NULL,
    InitialSequenceNumber INT NULL,
    CaseProcessActionID INT NULL,
    CaseNumber NVARCHAR(255) NULL,
    ProsecutorSequenceNumber INT NULL,
    RestitutionID INT NULL,
    RestitutionAmount DECIMAL(18,2) NULL,
    CourtActionTaken NVARCHAR(255) NULL,
    DirectFiling BIT NULL,
    ProsecutorChargeStatus NVARCHAR(255) NULL,
    InitialDrugType NVARCHAR(255) NULL,
    ProsecutorDrugType NVARCHAR(255) NULL,
    ChargePoints INT NULL,
    ProsecutorStatuteID INT NULL,
    CourtStatuteID INT NULL,
    CourtChargeStatus NVARCHAR(255) NULL,
    ProsecutorStatuteDescription NVARCHAR(255) NULL,
    CourtDecisionDate DATETIME NULL,
    DispositionPartyNameID INT NULL,
    SentencingJudgeID INT NULL,
    CourtDrugType NVARCHAR(255) NULL,
    StatuteID INT NULL,
    BookingNumber NVARCHAR(255) NULL,
    InitialOffenseActivity NVARCHAR(255) NULL,
    ProsecutorOffenseActivity NVARCHAR(255) NULL,
    CourtOffenseActivity NVARCHAR(255) NULL,
    BondAmount DECIMAL(18,2) NULL,
    InitialStatuteCode NVARCHAR(255) NULL,
    CurrentPhaseStatuteDescription NVARCHAR(255) NULL,
    SentenceEffectiveDate DATETIME NULL,
    ChargeStatus NVARCHAR(255) NULL,
    ProsecutorFinalDecisionDate DATETIME NULL,
    SentencingSchoolHours INT NULL,
    BDISchoolSelected BIT NULL,
    BDISchoolHours INT NULL,
    ADISchoolSelected BIT NULL,
    ADISchoolHours INT NULL,
    SentenceProvision1 NVARCHAR(255) NULL,
    SentenceProvision2 NVARCHAR(255) NULL,
    VictimImpactPanelSelected BIT NULL,
    DocumentID INT NULL,
    CompleteByUserID INT NULL,
    CheckOutByUserID INT NULL,
    CheckOutDate DATETIME NULL,
    CitationNumber NVARCHAR(255) NULL,
    SentenceImposedDate DATETIME NULL,
    AmendedBondAmount DECIMAL(18,2) NULL,
    CourtChargeDegree NVARCHAR(255) NULL,
    ProsecutorChargeDegree NVARCHAR(255) NULL,
    ProsecutorFinalActionDescription NVARCHAR(255) NULL,
    CaseOrRelatedBondTypeDescription NVARCHAR(255) NULL,
    CaseOrRelatedBondAmount DECIMAL(18,2) NULL,
    CostOfSupervisionRate DECIMAL(18,2) NULL,
    CommunityServiceHours INT NULL,
    SentenceNotes NVARCHAR(MAX) NULL,
    ProbationLengthYears INT NULL,
    ProbationLengthMonths INT NULL,
    ProbationLengthDays INT NULL,
    MaxConfinementYears INT NULL,
    MaxConfinementMonths INT NULL,
    MaxConfinementDays INT NULL,
    MinConfinementYears INT NULL,
    MinConfinementMonths INT NULL,
    MinConfinementDays INT NULL,
    SuspendConfinementYears INT NULL,
    SuspendConfinementMonths INT NULL,
    SuspendConfinementDays INT NULL,
    CreditTimeServedYears INT NULL,
    CreditTimeServedMonths INT NULL,
    CreditTimeServedDays INT NULL,
    DrugTraffickingTermYears INT NULL,
    DrugTraffickingTermMonths INT NULL,
    DrugTraffickingTermDays INT NULL,
    CommunityControlYears INT NULL,
    CommunityControlMonths INT NULL,
    CommunityControlDays INT NULL,
    LicenseSuspendedYears INT NULL,
    LicenseSuspendedMonths INT NULL,
    LicenseSuspendedDays INT NULL,
    LicenseRestrictedYears INT NULL,
    LicenseRestrictedMonths INT NULL,
    LicenseRestrictedDays INT NULL,
    InitialChargeLevel INT NULL,
    ProsecutorChargeLevel INT NULL,
    CourtChargeLevel INT NULL,
    InitialChargeDegree NVARCHAR(255) NULL,
    FineAmount DECIMAL(18,2) NULL,
    DispositionJudgeID INT NULL,
    DocketText NVARCHAR(MAX) NULL,
    CaseBondAmount DECIMAL(18,2) NULL,
    CaseBondTypeDescription NVARCHAR(255) NULL,
    SpecialSentenceProvision7 NVARCHAR(255) NULL,
    SentenceProvision3 NVARCHAR(255) NULL,
    SentenceProvision4 NVARCHAR(255) NULL,
    SentenceProvision5 NVARCHAR(255) NULL,
    SpecialSentenceProvision1 NVARCHAR(255) NULL,
    SpecialSentenceProvision2 NVARCHAR(255) NULL,
    SpecialSentenceProvision3 NVARCHAR(255) NULL,
    SpecialSentenceProvision4 NVARCHAR(255) NULL,
    SpecialSentenceProvision5 NVARCHAR(255) NULL,
    SpecialSentenceProvision6 NVARCHAR(255) NULL,
    LicenseRestrictedCode NVARCHAR(255) NULL,
    CountyOfSupervision NVARCHAR(255) NULL,
    SetBondAmount DECIMAL(18,2) NULL,
    ProsecutorFinalAction NVARCHAR(255) NULL,
    ProbationLengthCode NVARCHAR(255) NULL,
    ProbationTypeCode NVARCHAR(255) NULL,
    MaxConfinementCode NVARCHAR(255) NULL,
    MinConfinementCode NVARCHAR(255) NULL,
    ConfinementTypeCode NVARCHAR(255) NULL,
    CreditTimeServedCode NVARCHAR(255) NULL,
    DLActionCode NVARCHAR(255) NULL,
    LicenseSuspendedCode NVARCHAR(255) NULL,
    RequiredBy DATETIME NULL,
    ProsecutorFileDate DATETIME NULL,
    CreateDate DATETIME NULL,
    ModifyDate DATETIME NULL,
    IDISchool BIT NULL,
    ChildRestraintSchool BIT NULL,
    DLReExam BIT NULL,
    CourtStatuteModifiedReason NVARCHAR(255) NULL,
    ProsecutorGeneralOffenseCharacter NVARCHAR(255) NULL,
    ProbationStartDate DATETIME NULL,
    ProbationEndDate DATETIME NULL,
    DLSuspensionStartDate DATETIME NULL,
    DLSuspensionEndDate DATETIME NULL,
    CourtFinalPleaEnteredDate DATETIME NULL,
    OBTSCreditTimeServedHours INT NULL,
    DoNotDisplay BIT NULL,
    ProsecutorDefermentType NVARCHAR(255) NULL,
    ImpoundmentOwnerID INT NULL,
    ImpoundmentLienHolderID INT NULL,
    CourtChargeWeapons NVARCHAR(255) NULL,
    InitialChargeWeapons NVARCHAR(255) NULL,
    ProsecutorChargeWeapons NVARCHAR(255) NULL,
    SentenceStatus INT NULL,
    SentenceStatusChargeCount INT NULL,
    InitialStatuteDescription NVARCHAR(255) NULL,
    CourtCostAmount DECIMAL(18,2) NULL,
    RestitutionAmountSentencing DECIMAL(18,2) NULL,
    TotalCourtCostsAndFine DECIMAL(18,2) NULL,
    FailureTermDays INT NULL,
    FailureTermCreditTimeServed INT NULL,
    GuidelinesWaived BIT NULL,
    LicenseReceivedByCourt BIT NULL,
    SentenceStatusCaseNumber NVARCHAR(255) NULL,
    CourtChargeAmount DECIMAL(18,2) NULL,
    CourtChargeRange NVARCHAR(255) NULL,
    CourtChargeUnit NVARCHAR(255) NULL,
    ImpoundmentDays INT NULL,
    ImpoundmentNoticeDate DATETIME NULL,
    ImpoundmentPlateNumber NVARCHAR(255) NULL,
    ImpoundmentVIN NVARCHAR(255) NULL,
    ImpoundmentVehicleColor NVARCHAR(255) NULL,
    ImpoundmentVehicleMake NVARCHAR(255) NULL,
    ImpoundmentVehicleModel NVARCHAR(255) NULL,
    ImpoundmentVehicleYear NVARCHAR(255) NULL,
    AppealDate DATETIME NULL,
    AppearanceTypeCode NVARCHAR(255) NULL,
    ComplaintNumber NVARCHAR(255) NULL,
    CourtEssentialFactID NVARCHAR(255) NULL,
    CourtEssentialFacts NVARCHAR(255) NULL,
    CourtGeneralOffenseCharacter NVARCHAR(255) NULL,
    CourtStatuteDescription NVARCHAR(255) NULL,
    InitialChargeAmount DECIMAL(18,2) NULL,
    InitialChargeRange NVARCHAR(255) NULL,
    InitialChargeUnit NVARCHAR(255) NULL,
    InitialEssentialFactID NVARCHAR(255) NULL,
    InitialEssentialFacts NVARCHAR(255) NULL,
    InitialGeneralOffenseCharacter NVARCHAR(255) NULL,
    ProsecutorChargeAmount DECIMAL(18,2) NULL,
    ProsecutorChargeRange NVARCHAR(255) NULL,
    ProsecutorChargeUnit NVARCHAR(255) NULL,
    ProsecutorDefermentDate DATETIME NULL,
    ProsecutorDefermentEndDate DATETIME NULL,
    ProsecutorDefermentStatus NVARCHAR(255) NULL,
    ProsecutorEssentialFactID NVARCHAR(255) NULL,
    ProsecutorEssentialFacts NVARCHAR(255) NULL,
    SAOCaseNumber NVARCHAR(255) NULL,
    TrialType NVARCHAR(255) NULL,
    VerdictDate DATETIME NULL,
    VerdictTypeCode NVARCHAR(255) NULL,
    OBTSProbationLengthYears INT NULL,
    OBTSProbationLengthMonths INT NULL,
    OBTSProbationLengthDays INT NULL,
    OBTSMaxConfinementYears INT NULL,
    OBTSMaxConfinementMonths INT NULL,
    OBTSMaxConfinementDays INT NULL,
    OBTSMinConfinementYears INT NULL,
    OBTSMinConfinementMonths INT NULL,
    OBTSMinConfinementDays INT NULL,
    OBTSSuspendConfinementYears INT NULL,
    OBTSSuspendConfinementMonths INT NULL,
    OBTSSuspendConfinementDays INT NULL,
    OBTSCommunityControlYears INT NULL,
    OBTSCommunityControlMonths INT NULL,
    OBTSCommunityControlDays INT NULL,
    OBTSLicenseSuspendedYears INT NULL,
    OBTSLicenseSuspendedMonths INT NULL,
    OBTSLicenseSuspendedDays INT NULL,
    OBTSLicenseRestrictedYears INT NULL,
    OBTSLicenseRestrictedMonths INT NULL,
    OBTSLicenseRestrictedDays INT NULL,
    OBTSDrugTraffickingTermYears INT NULL,
    OBTSDrugTraffickingTermMonths INT NULL,
    OBTSDrugTraffickingTermDays INT NULL
)
GO
CREATE TABLE tblCaseChargeProbationCondition (
    CaseChargeProbationConditionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProbationConditionCode NVARCHAR(255) NULL,
    CaseChargeID INT NULL
)
GO
CREATE TABLE tblCaseChargeProbationDosage (
    CaseChargeProbationDosageID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    InterventionDate DATETIME NULL,
    InterventionType NVARCHAR(255) NULL,
    InterventionStatus NVARCHAR(255) NULL,
    Hours INT NULL,
    CaseChargeID INT NULL
)
GO
CREATE TABLE tblCaseChargeProbationSanction (
    CaseChargeProbationSanctionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProbationOfficerID INT NULL,
    IncentiveDate DATETIME NULL,
    SanctionDate DATETIME NULL,
    Notes NVARCHAR(MAX) NULL,
    CaseChargeID INT NULL
)
GO
CREATE TABLE tblCaseChargeRecommendation (
    CaseChargeRecommendationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseChargeID INT NULL,
    Active BIT NULL,
    CourtActionTaken NVARCHAR(255) NULL,
    FineAmount DECIMAL(18,2) NULL,
    CostOfSupervisionRate DECIMAL(18,2) NULL,
    CommunityServiceHours INT NULL,
    CountyOfSupervision NVARCHAR(255) NULL,
    SentenceNotes NVARCHAR(MAX) NULL,
    RequiredBy DATETIME NULL,
    ProbationLengthYears INT NULL,
    ProbationLengthMonths INT NULL,
    ProbationLengthDays INT NULL,
    ProbationLengthCode NVARCHAR(255) NULL,
    ProbationTypeCode NVARCHAR(255) NULL,
    MaxConfinementYears INT NULL,
    MaxConfinementMonths INT NULL,
    MaxConfinementDays INT NULL,
    MaxConfinementCode NVARCHAR(255) NULL,
    ConfinementTypeCode NVARCHAR(255) NULL,
    MinConfinementYears INT NULL,
    MinConfinementMonths INT NULL,
    MinConfinementDays INT NULL,
    MinConfinementCode NVARCHAR(255) NULL,
    SuspendConfinementYears INT NULL,
    SuspendConfinementMonths INT NULL,
    SuspendConfinementDays INT NULL,
    CreditTimeServedYears INT NULL,
    CreditTimeServedMonths INT NULL,
    CreditTimeServedDays INT NULL,
    CreditTimeServedCode NVARCHAR(255) NULL,
    DrugTraffickingTermYears INT NULL,
    DrugTraffickingTermMonths INT NULL,
    DrugTraffickingTermDays INT NULL,
    CommunityControlYears INT NULL,
    CommunityControlMonths INT NULL,
    CommunityControlDays INT NULL,
    LicenseSuspendedYears INT NULL,
    LicenseSuspendedMonths INT NULL,
    LicenseSuspendedDays INT NULL,
    LicenseSuspendedCode NVARCHAR(255) NULL,
    DLActionCode NVARCHAR(255) NULL,
    LicenseRestrictedYears INT NULL,
    LicenseRestrictedMonths INT NULL,
    LicenseRestrictedDays INT NULL,
    LicenseRestrictedCode NVARCHAR(255) NULL,
    SentencingSchoolHours INT NULL,
    BDISchoolSelected BIT NULL,
    BDISchoolHours INT NULL,
    ADISchoolSelected BIT NULL,
    ADISchoolHours INT NULL,
    VictimImpactPanelSelected BIT NULL,
    IDISchool BIT NULL,
    ChildRestraintSchool BIT NULL,
    DLReExam BIT NULL,
    SentenceProvision1 NVARCHAR(255) NULL,
    SentenceProvision2 NVARCHAR(255) NULL,
    SentenceProvision3 NVARCHAR(255) NULL,
    SentenceProvision4 NVARCHAR(255) NULL,
    SentenceProvision5 NVARCHAR(255) NULL,
    SpecialSentenceProvision1 NVARCHAR(255) NULL,
    SpecialSentenceProvision2 NVARCHAR(255) NULL,
    SpecialSentenceProvision3 NVARCHAR(255) NULL,
    SpecialSentenceProvision4 NVARCHAR(255) NULL,
    SpecialSentenceProvision5 NVARCHAR(255) NULL,
    SpecialSentenceProvision6 NVARCHAR(255) NULL,
    SpecialSentenceProvision7 NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseChargeSentence (
    CaseChargeSentenceID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SentenceImposedDate DATETIME NULL,
    SentenceEffectiveDate DATETIME NULL,
    SentencestatusDescription NVARCHAR(255) NULL,
    SentenceActionDate DATETIME NULL,
    ADISchoolSelected BIT NULL,
    BDISchoolSelected BIT NULL,
    SpecialSentenceProvision1 NVARCHAR(255) NULL,
    SpecialSentenceProvision2 NVARCHAR(255) NULL,
    SpecialSentenceProvision3 NVARCHAR(255) NULL,
    SpecialSentenceProvision4 NVARCHAR(255) NULL,
    SpecialSentenceProvision5 NVARCHAR(255) NULL,
    SpecialSentenceProvision6 NVARCHAR(255) NULL,
    SpecialSentenceProvision7 NVARCHAR(255) NULL,
    SentenceProvision1 NVARCHAR(255) NULL,
    SentenceProvision2 NVARCHAR(255) NULL,
    SentenceProvision3 NVARCHAR(255) NULL,
    SentenceProvision4 NVARCHAR(255) NULL,
    SentenceProvision5 NVARCHAR(255) NULL,
    CaseChargeID INT NULL,
    CommunityControlDays INT NULL,
    CommunityControlMonths INT NULL,
    CommunityControlYears INT NULL,
    MaxConfinementCode NVARCHAR(255) NULL,
    MaxConfinementDays INT NULL,
    MaxConfinementMonths INT NULL,
    MaxConfinementYears INT NULL,
    MinConfinementCode NVARCHAR(255) NULL,
    MinConfinementDays INT NULL,
    MinConfinementMonths INT NULL,
    MinConfinementYears INT NULL,
    CreditTimeServedCode NVARCHAR(255) NULL,
    CreditTimeServedDays INT NULL,
    CreditTimeServedMonths INT NULL,
    CreditTimeServedYears INT NULL,
    LicenseRestrictedCode NVARCHAR(255) NULL,
    LicenseRestrictedDays INT NULL,
    LicenseRestrictedMonths INT NULL,
    LicenseRestrictedYears INT NULL,
    LicenseSuspendedCode NVARCHAR(255) NULL,
    LicenseSuspendedDays INT NULL,
    LicenseSuspendedMonths INT NULL,
    LicenseSuspendedYears INT NULL,
    DrugTraffickingTermDays INT NULL,
    DrugTraffickingTermMonths INT NULL,
    DrugTraffickingTermYears INT NULL,
    ProbationLengthCode NVARCHAR(255) NULL,
    ProbationLengthDays INT NULL,
    ProbationLengthMonths INT NULL,
    ProbationLengthYears INT NULL,
    SuspendConfinementDays INT NULL,
    SuspendConfinementMonths INT NULL,
    SuspendConfinementYears INT NULL,
    CommunityServiceHours INT NULL,
    CostOfSupervisionRate DECIMAL(18,2) NULL,
    CountyOfSupervision INT NULL,
    ProbationTypeCode NVARCHAR(255) NULL,
    SentenceAction NVARCHAR(255) NULL,
    ConfinementTypeCode NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseChargeSentenceProbationCondition (
    CaseChargeSentenceProbationConditionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProbationConditionCode NVARCHAR(255) NULL,
    CaseChargeSentenceID INT NULL
)
GO
CREATE TABLE tblCaseChargeSentenceProvision (
    CaseChargeSentenceProvisionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SentenceProvision NVARCHAR(255) NULL,
    Sequence INT NULL,
    CaseChargeID INT NULL
)
GO
CREATE TABLE tblCaseChargeSentenceSentenceProvision (
    CaseChargeSentenceSentenceProvisionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SentenceProvision NVARCHAR(255) NULL,
    CaseChargeSentenceID INT NULL
)
GO
CREATE TABLE tblCaseChargeSentenceSpecialSentenceProvision (
    CaseChargeSentenceSpecialSentenceProvisionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SpecialSentenceProvision NVARCHAR(255) NULL,
    CaseChargeSentenceID INT NULL
)
GO
CREATE TABLE tblCaseChargeSentenceStatus (
    CaseChargeSentenceStatusID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SentenceStatusType NVARCHAR(255) NULL,
    CaseNumber NVARCHAR(255) NULL,
    CaseID INT NULL,
    TargetCaseChargeID INT NULL,
    ChargeCount INT NULL,
    SentenceStatus NVARCHAR(255) NULL,
    CaseChargeID INT NULL
)
GO
CREATE TABLE tblCaseChargeSpecialSentenceProvision (
    CaseChargeSpecialSentenceProvisionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SpecialSentenceProvision NVARCHAR(255) NULL,
    Sequence INT NULL,
    CaseChargeID INT NULL
)
GO
CREATE TABLE tblCaseCompliance (
    CaseComplianceID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseChargeID INT NULL,
    CaseFeeID INT NULL,
    Complete BIT NULL,
    CompleteDate DATETIME NULL,
    Hold BIT NULL,
    ComplianceAction NVARCHAR(255) NULL,
    DateActionIssued DATETIME NULL,
    DateActionOrdered DATETIME NULL,
    Comment NVARCHAR(MAX) NULL,
    RequiredBy DATETIME NULL,
    RequiredAmount DECIMAL(18,2) NULL,
    TCATSD6Action INT NULL,
    CaseID INT NULL,
    ComplianceTypeID INT NULL,
    AssignedToPartyID INT NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL,
    RequiredUnits NVARCHAR(255) NULL,
    ComplianceType NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseComplianceRequiredAmount (
    CaseComplianceRequiredAmountID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ReceivedDate DATETIME NULL,
    StartDate DATETIME NULL,
    EndDate DATETIME NULL,
    ReceivedAmount DECIMAL(18,2) NULL,
    Comment NVARCHAR(MAX) NULL,
    CaseComplianceID INT NULL
)
GO
CREATE TABLE tblCaseCure (
    CaseCureID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    EntityType NVARCHAR(255) NULL,
    IntentToCureDate DATETIME NULL,
    FundsReceived BIT NULL,
    CaseID INT NULL
)
GO
CREATE TABLE tblCaseDocket (
    CaseDocketID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BatchMode INT NULL,
    IsSealed BIT NULL,
    DocketCodeID INT NULL,
    SourceTableID INT NULL,
    DocketDate DATETIME NULL,
    DocketText NVARCHAR(MAX) NULL,
    CCISSequenceNumber INT NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL,
    HideCode INT NULL,
    Highlight BIT NULL,
    RedactStatus INT NULL,
    DocketSequenceNumber INT NULL,
    SourceTableName NVARCHAR(255) NULL,
    DocketNumber NVARCHAR(255) NULL,
    HideFromWeb BIT NULL,
    KeyedStatus NVARCHAR(255) NULL,
    ExpectedImageCount INT NULL,
    CaseID INT NULL,
    ReferenceNumber INT NULL,
    FiledBy NVARCHAR(255) NULL,
    VORStatus INT NULL,
    ActionRequiredByUserID INT NULL,
    DisburseFunds BIT NULL,
    DisburseGarnishmentFunds BIT NULL,
    ActionCompleteDate DATETIME NULL,
    ScanBatchID INT NULL,
    AssignedByUserID INT NULL,
    GarnishmentFlag INT NULL,
    LockedByPartyID INT NULL,
    AdditionalScanBatchID INT NULL,
    FileDate DATETIME NULL,
    InsertOrder INT NULL,
    KeyedByUserID INT NULL,
    ICPEventID INT NULL,
    RegistryFlag INT NULL,
    VORRequired BIT NULL,
    ModifyDate DATETIME NULL,
    ModifyByUserID INT NULL,
    DocketIcon INT NULL,
    ActionTaken INT NULL,
    ActionFinalized BIT NULL,
    ActionFinalizedByUserID INT NULL,
    ActionFinalizedDate DATETIME NULL,
    DocumentActionDate DATETIME NULL,
    QueryID INT NULL,
    DocumentAction INT NULL,
    VORRequestedEmail NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseDocumentService (
    CaseDocumentServiceID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseEmailDocumentID INT NULL,
    CaseEmailID INT NULL,
    CaseDocketID INT NULL,
    EmailAddress NVARCHAR(255) NULL,
    ToEmailAddress NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseEmail (
    CaseEmailID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UID INT NULL,
    FromAddress NVARCHAR(255) NULL,
    Subject NVARCHAR(255) NULL,
    SentDate DATETIME NULL,
    SentByUserID INT NULL,
    Body NVARCHAR(MAX) NULL,
    CaseID INT NULL,
    ToAddresses NVARCHAR(255) NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblCaseEmailDocument (
    CaseEmailDocumentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseDocketID INT NULL,
    DocketNumber NVARCHAR(255) NULL,
    CaseEmailUID INT NULL,
    CaseID INT NULL,
    DocumentName NVARCHAR(255) NULL,
    DocumentPath NVARCHAR(MAX) NULL,
    IsServiceable BIT NULL
)
GO
CREATE TABLE tblCaseEvent (
    CaseEventID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EventID INT NULL,
    CaseStartDateTime DATETIME NULL,
    CourtResultDescription NVARCHAR(255) NULL,
    Remark NVARCHAR(255) NULL,
    CourtResult NVARCHAR(255) NULL,
    EventTypeCode NVARCHAR(255) NULL,
    CaseID INT NULL,
    CaseEventTypeID INT NULL,
    AppearanceReason NVARCHAR(255) NULL,
    InCourtPlea NVARCHAR(255) NULL,
    CourtResultDate DATETIME NULL,
    ContinuedToCaseEventID INT NULL,
    EventTypeDescription NVARCHAR(255) NULL,
    CaseEventTypeCode NVARCHAR(255) NULL,
    CaseEventTypeDescription NVARCHAR(255) NULL,
    Present BIT NULL,
    DefendantPresentDate DATETIME NULL,
    DefAttyPresent BIT NULL,
    DefAttyPresentDate DATETIME NULL,
    PltfAttyPresent BIT NULL,
    PltfAttyPresentDate DATETIME NULL,
    ActualStartDateTime DATETIME NULL,
    Routing NVARCHAR(255) NULL,
    CourtAppearanceLookupCodes NVARCHAR(255) NULL,
    CourtAppearancePartyIDs NVARCHAR(255) NULL,
    CancelReason NVARCHAR(255) NULL,
    JACSMotionDescription NVARCHAR(255) NULL,
    NoticeMailedTo NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseEventCaseParty (
    CaseEventCasePartyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasePartyID INT NULL,
    CaseEventID INT NULL
)
GO
CREATE TABLE tblCaseEvidence (
    CaseEvidenceID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EvidenceID INT NULL,
    CaseID INT NULL,
    ExhibitDate DATETIME NULL,
    ExhibitIDDate DATETIME NULL,
    CaseEventID INT NULL,
    SubmitByCasePartyID INT NULL,
    SubmitFor NVARCHAR(255) NULL,
    Exhibit NVARCHAR(255) NULL,
    ExhibitID INT NULL,
    Description NVARCHAR(255) NULL,
    Comment NVARCHAR(MAX) NULL,
    Admitted BIT NULL
)
GO
CREATE TABLE tblCaseFee (
    CaseFeeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FeeID INT NULL,
    Assessed BIT NULL,
    AmountOutstanding DECIMAL(18,2) NULL,
    TotalFee DECIMAL(18,2) NULL,
    PaymentPlanID INT NULL,
    CaseID INT NULL,
    AmountPaid DECIMAL(18,2) NULL,
    DueDate DATETIME NULL,
    CheckPayeePartyID INT NULL,
    CaseChargeID INT NULL,
    RestitutionTotalFee DECIMAL(18,2) NULL,
    RestitutionID INT NULL,
    RestitutionDetailID INT NULL,
    RestitutionAmountPaid DECIMAL(18,2) NULL,
    RestitutionAmountOutstanding DECIMAL(18,2) NULL,
    WaivedAmount DECIMAL(18,2) NULL,
    RestitutionPaymentPriority INT NULL,
    BaseFineAmount DECIMAL(18,2) NULL,
    DisplayPayeePartyID INT NULL,
    UseThisDateForCalculatingFeeInstead DATETIME NULL,
    UseThisFineAmountForCalculatingFeeInstead DECIMAL(18,2) NULL,
    FeePaymentPriority INT NULL,
    InterestRate DECIMAL(18,2) NULL,
    ConditionOfProbation BIT NULL,
    SentenceID INT NULL,
    EffectiveDate DATETIME NULL,
    InterestType INT NULL,
    DrawdownFee BIT NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL,
    ModifyDate DATETIME NULL,
    ModifyByUserID INT NULL,
    InterestAccrued DECIMAL(18,2) NULL,
    InterestPaid DECIMAL(18,2) NULL,
    InterestAccruedDate DATETIME NULL,
    ParentCaseFeeID INT NULL,
    CheckID INT NULL,
    DepositFee BIT NULL
)
GO
CREATE TABLE tblCaseFeeDisbursement (
    CaseFeeDisbursementID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GLDescription NVARCHAR(255) NULL,
    DisburseAmount DECIMAL(18,2) NULL,
    AmountPaid DECIMAL(18,2) NULL,
    WaivedAmount DECIMAL(18,2) NULL,
    AmountOutstanding DECIMAL(18,2) NULL,
    DisbursementPriority INT NULL,
    FeeDisbursementID INT NULL,
    AllowEditInCaseFeesGrid BIT NULL,
    Waived BIT NULL,
    WaivedReason NVARCHAR(255) NULL,
    WaivedByID INT NULL,
    WaivedDate DATETIME NULL,
    CaseFeeID INT NULL,
    FeeDisbursementType INT NULL,
    MasterGLID INT NULL,
    InactivePerStatuteFeeChange DATETIME NULL,
    PaymentPriority INT NULL
)
GO
CREATE TABLE tblCaseFeeInterest (
    CaseFeeInterestID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseFeeID INT NULL,
    CaseLienID INT NULL,
    InterestTypeID INT NULL,
    PercentageRate DECIMAL(18,6) NULL,
    InterestStartDate DATETIME NULL,
    Suspend BIT NULL
)
GO
CREATE TABLE tblCaseFeeInterestDisbursement (
    CaseFeeInterestDisbursementID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseFeeDisbursementID INT NULL,
    CaseFeeInterestID INT NULL
)
GO
CREATE TABLE tblCaseFeeWaive (
    CaseFeeWaiveID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WaiveReasonID INT NULL,
    WaiveDate DATETIME NULL,
    WaiveByPartyID INT NULL,
    UnWaiveDate DATETIME NULL,
    UnWaiveByPartyID INT NULL,
    WaiveAmount DECIMAL(18,2) NULL,
    WaiveInterest BIT NULL,
    CaseFeeID INT NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblCaseFeeWaiveDisbursement (
    CaseFeeWaiveDisbursementID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseFeeDisbursementID INT NULL,
    AmountWaived_Article5 NVARCHAR(255) NULL,
    CaseFeeWaiveID INT NULL
)
GO
CREATE TABLE tblCaseFileLocation (
    CaseFileLocationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LocationDescription NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseFileTrail (
    CaseFileTrailID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CreateDate DATETIME NULL,
    FromCaseLocation NVARCHAR(255) NULL,
    ToLocation NVARCHAR(255) NULL,
    Comment NVARCHAR(MAX) NULL,
    CaseID INT NULL,
    CreateByUserID INT NULL,
    Volume NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseForeclosure (
    CaseForeclosureID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    AttorneyFileNumber NVARCHAR(255) NULL,
    LoanNumber NVARCHAR(255) NULL,
    LoanType NVARCHAR(255) NULL,
    WrittenBid DECIMAL(18,2) NULL,
    Deficiency DECIMAL(18,2) NULL,
    BreachDescription NVARCHAR(MAX) NULL,
    PublisherPartyID INT NULL,
    IntentToCureDate DATETIME NULL,
    SaleAmount DECIMAL(18,2) NULL,
    OriginalSaleDate DATETIME NULL,
    CurrentSaleDate DATETIME NULL,
    MaxSaleDate DATETIME NULL,
    ProofOfPublication BIT NULL,
    IntentToRedeemDeadline DATETIME NULL,
    DateOfDeedOfTrust DATETIME NULL,
    InterestRate DECIMAL(18,4) NULL,
    OriginalLoanAmount DECIMAL(18,2) NULL,
    UnpaidPrincipalBalance DECIMAL(18,2) NULL
)
GO
CREATE TABLE tblCaseHoldingAccount (
    CaseHoldingAccountID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MasterGLID INT NULL,
    AmountToUse NVARCHAR(255) NULL,
    DisbursementsToDrawFrom NVARCHAR(255) NULL,
    CaseNumber NVARCHAR(255) NULL,
    CaseID INT NULL,
    TotalAmount DECIMAL(18,2) NULL,
    AmountInPendingChecks DECIMAL(18,2) NULL
)
GO
CREATE TABLE tblCaseJudgeAssignmentHistory (
    CaseJudgeAssignmentHistoryID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    JudgeID INT NULL,
    AssignedDate DATETIME NULL,
    JudgeDisplayName NVARCHAR(255) NULL,
    UnassignedDate DATETIME NULL,
    ModifyByUserID INT NULL,
    ModifiedByDisplayName NVARCHAR(255) NULL,
    ModifyDate DATETIME NULL,
    AssignedReason NVARCHAR(255) NULL,
    AssignedComment NVARCHAR(MAX) NULL,
    UnassignedReason NVARCHAR(255) NULL,
    UnassignedComment NVARCHAR(MAX) NULL
)
GO
CREATE TABLE tblCaseLien (
    CaseLienID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SatisfyDate DATETIME NULL,
    InterestStartDate DATETIME NULL,
    LienDate DATETIME NULL,
    VacatedDate DATETIME NULL,
    LienPercentage DECIMAL(18,2) NULL,
    CaseID INT NULL,
    InterestTypeID INT NULL,
    Description NVARCHAR(255) NULL,
    LienAmount DECIMAL(18,2) NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblCaseLienCaseFee (
    CaseLienCaseFeeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseFeeID INT NULL,
    SatisfyDate DATETIME NULL,
    CaseLienID INT NULL
)
GO
CREATE TABLE tblCaseListPartyTracker (
    CaseListPartyTrackerID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    QueryID INT NULL,
    PartyID INT NULL,
    CaseID INT NULL
)
GO
CREATE TABLE tblCaseMarriage (
    CaseMarriageID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL
)
GO
CREATE TABLE tblCaseMotion (
    CaseMotionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Conditions NVARCHAR(255) NULL,
    MotionTypeID INT NULL,
    MotionByID INT NULL,
    MotionResultID INT NULL,
    CaseEventID INT NULL,
    MotionTypeDescription NVARCHAR(255) NULL,
    MotionByDescription NVARCHAR(255) NULL,
    MotionResultDescription NVARCHAR(255) NULL,
    CaseEventICPDescription NVARCHAR(255) NULL,
    Comment NVARCHAR(MAX) NULL,
    CaseID INT NULL,
    CreateDate DATETIME NULL,
    ModifyDate DATETIME NULL
)
GO
CREATE TABLE tblCaseMotionCaseCharge (
    CaseMotionCaseChargeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseChargeID INT NULL,
    CaseMotionID INT NULL
)
GO
CREATE TABLE tblCaseNote (
    CaseNoteID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PrivateNote INT NULL,
    NoteText NVARCHAR(MAX) NULL,
    NoteDate DATETIME NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL,
    ModifyByUserID INT NULL,
    ModifyDate DATETIME NULL,
    CaseID INT NULL,
    CaseDocketID INT NULL,
    CourtTypePresentationID INT NULL
)
GO
CREATE TABLE tblCaseNoteDocument (
    CaseNoteDocumentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseNoteID INT NULL,
    IsUserUploaded BIT NULL,
    DocumentPath NVARCHAR(255) NULL,
    DocumentName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseNotification (
    CaseNotificationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    NotificationSentDate DATETIME NULL,
    CaseID INT NULL,
    CasePartyID INT NULL,
    CreateDate DATETIME NULL,
    ModifyDate DATETIME NULL,
    NotificationType NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseParcel (
    CaseParcelID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    PropertyAddress1 NVARCHAR(255) NULL,
    PropertyAddress2 NVARCHAR(255) NULL,
    PropertyCity NVARCHAR(255) NULL,
    PropertyState NVARCHAR(255) NULL,
    PropertyZip NVARCHAR(255) NULL,
    LegalDescription NVARCHAR(MAX) NULL,
    CountyID INT NULL,
    PropertyType NVARCHAR(255) NULL,
    StateParcelNumber NVARCHAR(255) NULL,
    CountyParcelNumber NVARCHAR(255) NULL,
    Portion BIT NULL,
    Subdivision NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseParty (
    CasePartyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    PartySequence INT NULL,
    DeactivateDate DATETIME NULL,
    DispositionCode NVARCHAR(255) NULL,
    DispositionDate DATETIME NULL,
    DispositionJudgeID INT NULL,
    CaseID INT NULL,
    OriginalPartyID INT NULL,
    PartySecurity INT NULL,
    CasePartySubType NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    AllowDisposition BIT NULL,
    AnswerDate DATETIME NULL,
    SatisfiedDate DATETIME NULL,
    ClaimType NVARCHAR(255) NULL,
    JudgementAmount DECIMAL(18,2) NULL,
    ForeclosureSaleDate DATETIME NULL,
    ForeclosureSaleAmount DECIMAL(18,2) NULL,
    TitleIssueDate DATETIME NULL,
    DocStamps NVARCHAR(255) NULL,
    ClaimDate DATETIME NULL,
    ClaimAmount DECIMAL(18,2) NULL,
    ClaimObjected NVARCHAR(255) NULL,
    ClaimObjectedDate DATETIME NULL,
    DrivingPrivilegesRestoredDate DATETIME NULL,
    DrivingPrivilegesRevokedDate DATETIME NULL,
    VotingPrivilegesRestoredDate DATETIME NULL,
    VotingPrivilegesRevokedDate DATETIME NULL,
    ExaminingDoctorAssignedDate DATETIME NULL,
    ExaminingPsychiatristAssignedDate DATETIME NULL,
    ExaminingNuetralPartyAssignedDate DATETIME NULL,
    DisplayPartyNameID INT NULL,
    CasePartyType NVARCHAR(255) NULL,
    ParentCasePartyID INT NULL,
    ModifyDate DATETIME NULL,
    ModifyByUserID INT NULL,
    CreateByUserID INT NULL,
    ExaminingDoctorPartyID INT NULL,
    ExaminingPsychiatristPartyID INT NULL,
    ExaminingNeutralPartyPartyID INT NULL,
    PartyAlertCode NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCasePartyAddress (
    CasePartyAddressID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ModifyDate DATETIME NULL,
    ModifiedByDisplayName NVARCHAR(255) NULL,
    CasePartyID INT NULL,
    PartyAddressID INT NULL
)
GO
CREATE TABLE tblCasePartyAlert (
    CasePartyAlertID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyAlertCode NVARCHAR(255) NULL,
    CasePartyID INT NULL
)
GO
CREATE TABLE tblCasePartyAttribute (
    CasePartyAttributeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasePartyID INT NULL,
    AttributeID INT NULL,
    AttributeValue NVARCHAR(MAX) NULL
)
GO
CREATE TABLE tblCasePartyEmailAddress (
    CasePartyEmailAddressID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EmailAddress NVARCHAR(255) NULL,
    EMailType NVARCHAR(255) NULL,
    OptOutFromCase NVARCHAR(255) NULL,
    ModifyDate DATETIME NULL,
    ModifiedByDisplayName NVARCHAR(255) NULL,
    ModifiedText NVARCHAR(MAX) NULL,
    PartyEMailID INT NULL,
    CasePartyID INT NULL
)
GO
CREATE TABLE tblCasePartyRelationship (
    CasePartyRelationshipID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DispositionCode NVARCHAR(255) NULL,
    DispositionDate DATETIME NULL,
    DispositionJudgeID INT NULL,
    RelatedCasePartyID INT NULL,
    RelationshipType NVARCHAR(255) NULL,
    ModifyDate DATETIME NULL,
    ModifiedByDisplayName NVARCHAR(255) NULL,
    CasePartyID INT NULL,
    AnswerDate DATETIME NULL,
    AllowMerging BIT NULL,
    Style NVARCHAR(255) NULL,
    AllowEditing BIT NULL
)
GO
CREATE TABLE tblCasePartyType (
    CasePartyTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SpecialUseCode NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL,
    SearchByPartyType BIT NULL,
    CourtTypeID INT NULL,
    AllowERecord BIT NULL,
    CaseTypeID INT NULL,
    AllowAttorney BIT NULL,
    ShowDOB_General BIT NULL,
    ShowDOD_General BIT NULL,
    ShowGender_General BIT NULL,
    PresentationOrder INT NULL,
    Active BIT NULL,
    AllowPartySeal BIT NULL,
    AllowPartyExpunge BIT NULL,
    AllowConfidentialParty BIT NULL,
    AllowPrimaryPartyType BIT NULL,
    AllowDeactivate BIT NULL,
    AllowChangeParty BIT NULL,
    AllowPartyHistory BIT NULL,
    RespondingParty BIT NULL,
    FilingParty BIT NULL,
    CasePartyType NVARCHAR(255) NULL,
    ShowActiveProcessAlert BIT NULL,
    ShowCasePartyAttributes BIT NULL,
    DisposeRelatedParties BIT NULL,
    AllowRestitution BIT NULL,
    Required BIT NULL
)
GO
CREATE TABLE tblCasePetition (
    CasePetitionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PetitionDate DATETIME NULL,
    PetitionType NVARCHAR(255) NULL,
    CaseID INT NULL
)
GO
CREATE TABLE tblCasePetitionAttribute (
    CasePetitionAttributeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasePetitionID INT NULL
)
GO
CREATE TABLE tblCasePetitionCaseDocket (
    CasePetitionCaseDocketID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseDocketID INT NULL,
    CasePetitionID INT NULL
)
GO
CREATE TABLE tblCasePetitionCaseProcessAction (
    CasePetitionCaseProcessActionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseProcessActionID INT NULL,
    CasePetitionID INT NULL
)
GO
CREATE TABLE tblCaseProcessAction (
    CaseProcessActionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyJudgeID INT NULL,
    CaseID INT NULL,
    OrderDate DATETIME NULL,
    ExecuteStatusCode NVARCHAR(255) NULL,
    ProcessActionTypeID INT NULL,
    WarrantNumber NVARCHAR(255) NULL,
    IssueDate DATETIME NULL,
    IssuedToPartyID INT NULL,
    IssuedToPartyAddressID INT NULL,
    RequestedByPartyID INT NULL,
    RequestedByAddressID INT NULL,
    ExecuteDate DATETIME NULL,
    CaseEventID INT NULL,
    ProcessActionReasonCode NVARCHAR(255) NULL,
    Method NVARCHAR(255) NULL,
    ExecuteAgencyPartyID INT NULL,
    ExecuteOfficerPartyID INT NULL,
    ReleaseOptions NVARCHAR(255) NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL,
    SetBondAmount DECIMAL(18,2) NULL,
    StatusCaseDocketID INT NULL,
    ArrestOBTSNumber NVARCHAR(255) NULL,
    IssuanceNotes NVARCHAR(255) NULL,
    OriginatingCaseNumber NVARCHAR(255) NULL,
    ArrestPartyAgencyID INT NULL,
    ModifyByUserID INT NULL,
    ModifyDate DATETIME NULL,
    ArrestCaseNumber NVARCHAR(255) NULL,
    ArrestReason NVARCHAR(255) NULL,
    BookingNumber NVARCHAR(255) NULL,
    ArrestDate DATETIME NULL,
    EndEffectiveDate DATETIME NULL
)
GO
CREATE TABLE tblCaseProcessActionCaseCharge (
    CaseProcessActionCaseChargeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BondAmount DECIMAL(18,2) NULL,
    ReleaseOptionCode NVARCHAR(255) NULL,
    CaseChargeID INT NULL,
    ExtraditionRadiusCode NVARCHAR(255) NULL,
    CaseProcessActionID INT NULL
)
GO
CREATE TABLE tblCaseProgram (
    CaseProgramID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProgramType NVARCHAR(255) NULL,
    Status NVARCHAR(255) NULL,
    Complete BIT NULL,
    CompleteByUserID INT NULL,
    CompleteDate DATETIME NULL,
    RequiredBy DATETIME NULL,
    AssignedToPartyID INT NULL,
    ProgramTypeDescription NVARCHAR(255) NULL,
    AssignedToPartyDisplayName NVARCHAR(255) NULL,
    CompletedByDisplayName NVARCHAR(255) NULL,
    CaseID INT NULL
)
GO
CREATE TABLE tblCasePsi (
    CasePsiID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    InterviewerPartyID INT NULL,
    PsiCategory NVARCHAR(255) NULL,
    InterviewDate DATETIME NULL,
    Consent NVARCHAR(255) NULL,
    PSIDocumentsFolder NVARCHAR(255) NULL,
    CaseID INT NULL
)
GO
CREATE TABLE tblCasePublication (
    CasePublicationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO
CREATE TABLE tblCaseRearrest (
    CaseRearrestID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseReopenID INT NULL,
    RearrestDate DATETIME NULL,
    RearrestReasonDescription NVARCHAR(255) NULL,
    RearrestAgencyName NVARCHAR(255) NULL,
    CaseID INT NULL,
    RearrestCaseNumber NVARCHAR(255) NULL,
    RearrestBookingNumber NVARCHAR(255) NULL,
    RearrestOBTSNumber NVARCHAR(255) NULL,
    RearrestPartyNameID INT NULL,
    RearrestAgencyID INT NULL,
    RearrestReasonCode NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseRecording (
    CaseRecordingID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    InstrumentNumber NVARCHAR(255) NULL,
    RecordingDate DATETIME NULL,
    ReRecorded BIT NULL,
    RecordDocumentType NVARCHAR(255) NULL,
    CaseID INT NULL,
    CaseRedemptionID INT NULL
)
GO
CREATE TABLE tblCaseRedemption (
    CaseRedemptionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    FinalizeByUserID INT NULL,
    FinalizeDate DATETIME NULL,
    FinalRedemptionAmountDue NVARCHAR(255) NULL,
    RedemptionAmountPaid DECIMAL(18,2) NULL,
    RefundAmount DECIMAL(18,2) NULL,
    ActualRedemptionAmount DECIMAL(18,2) NULL,
    EstimatedRedemptionAmountDue DECIMAL(18,2) NULL,
    CaseID INT NULL,
    RedemptionStartDate DATETIME NULL,
    RedemptionEndDate DATETIME NULL,
    IntentFiledDate DATETIME NULL,
    FundsReceived BIT NULL,
    Priority INT NULL,
    LienAmount DECIMAL(18,2) NULL
)
GO
CREATE TABLE tblCaseRedemptionHolderFee (
    CaseRedemptionHolderFeeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyType NVARCHAR(255) NULL,
    FeeType INT NULL,
    FeeAmount DECIMAL(18,2) NULL,
    Note NVARCHAR(MAX) NULL,
    CaseRedemptionID INT NULL
)
GO
CREATE TABLE tblCaseReopen (
    CaseReopenID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ReopenReason NVARCHAR(255) NULL,
    ReopenReasonDescription NVARCHAR(255) NULL,
    ReopenDate DATETIME NULL,
    ReopenCloseDate DATETIME NULL,
    DispositionDate DATETIME NULL,
    DispositionCode NVARCHAR(255) NULL,
    ReopenComment NVARCHAR(MAX) NULL,
    SRSCategory NVARCHAR(255) NULL,
    DispositionJudgeID INT NULL,
    ChargeText NVARCHAR(MAX) NULL,
    PartyText NVARCHAR(MAX) NULL,
    ReopenReasonCivilDescription NVARCHAR(255) NULL,
    CaseID INT NULL
)
GO
CREATE TABLE tblCaseReopenCaseCharge (
    CaseReopenCaseChargeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseChargeID INT NULL,
    CaseReopenID INT NULL
)
GO
CREATE TABLE tblCaseReopenCaseParty (
    CaseReopenCasePartyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseReopenID INT NULL,
    CasePartyID INT NULL
)
GO
CREATE TABLE tblCaseTask (
    CaseTaskID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TaskTypeID INT NULL,
    StartDate DATETIME NULL,
    DueDate DATETIME NULL,
    AssignedToPartyID INT NULL,
    Complete BIT NULL,
    CompleteDate DATETIME NULL,
    Amount DECIMAL(18,2) NULL,
    CompleteByUserID INT NULL,
    CaseID INT NULL,
    SourceTableName NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    TaskTypeCode NVARCHAR(255) NULL,
    BondTypeCode NVARCHAR(255) NULL,
    Waived BIT NULL
)
GO
CREATE TABLE tblCaseType (
    CaseTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseTypeWithDescription NVARCHAR(255) NULL,
    CourtTypeID INT NULL,
    CaseType NVARCHAR(255) NULL,
    CaseTypeDescription NVARCHAR(255) NULL,
    ManualAssignCaseNumber BIT NULL,
    CountyBranchID INT NULL,
    AllowDisposeCaseBeforeParties BIT NULL
)
GO
CREATE TABLE tblCaseUCR (
    CaseUCRID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    JudgeID INT NULL,
    DivisionID INT NULL,
    EventDate DATETIME NULL,
    CaseID INT NULL
)
GO
CREATE TABLE tblCheck (
    CheckID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CheckName NVARCHAR(255) NULL,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL,
    CheckAccountID INT NULL,
    CheckNumber NVARCHAR(255) NULL,
    Status INT NULL,
    CheckAmount DECIMAL(18,2) NULL,
    NativeCheckNumber NVARCHAR(255) NULL,
    ReconcileDate DATETIME NULL,
    VoidDate DATETIME NULL,
    DisburseImmediately BIT NULL,
    CreateDate DATETIME NULL,
    CheckDate DATETIME NULL,
    ModifyByUserID INT NULL,
    ReIssueCheckID INT NULL,
    DisapproveReason NVARCHAR(255) NULL,
    ModifyReason NVARCHAR(255) NULL,
    PartyID INT NULL,
    Description NVARCHAR(255) NULL,
    ReconcileAmount DECIMAL(18,2) NULL,
    ReconcilePayDate DATETIME NULL,
    VoidByUserID INT NULL,
    PrintApproval BIT NULL
)
GO
CREATE TABLE tblCheckAccount (
    CheckAccountID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active BIT NULL,
    RightName NVARCHAR(255) NULL,
    AccountName NVARCHAR(255) NULL,
    FeeID INT NULL,
    RequirePrintApproval BIT NULL,
    SequenceID INT NULL,
    ReconcileAccountNumber NVARCHAR(255) NULL,
    BankID INT NULL,
    MasterGLID INT NULL,
    ReportID INT NULL
)
GO
CREATE TABLE tblCheckAccountApprovalLevel (
    CheckAccountApprovalLevelID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ApprovalLevelID INT NULL,
    CheckAccountID INT NULL,
    ApprovalLevel INT NULL,
    RightName NVARCHAR(255) NULL,
    ApprovalRank INT NULL
)
GO
CREATE TABLE tblCheckApproval (
    CheckApprovalID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CheckID INT NULL,
    CheckAccountApprovalLevelID INT NULL,
    Status NVARCHAR(255) NULL,
    Comment NVARCHAR(MAX) NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL
)
GO
CREATE TABLE tblCheckDetail (
    CheckDetailID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TransactionID INT NULL,
    Valid BIT NULL,
    CaseID INT NULL,
    BondID INT NULL,
    RestitutionDetailID INT NULL,
    PONumber NVARCHAR(255) NULL,
    InvoiceAmount DECIMAL(18,2) NULL,
    NetAmount DECIMAL(18,2) NULL,
    Description NVARCHAR(255) NULL,
    RefundReason NVARCHAR(255) NULL,
    OriginatingTransactionID INT NULL,
    CaseDocketID INT NULL,
    CaseHoldingAccountID INT NULL,
    PermanentVendorID INT NULL,
    CheckID INT NULL
)
GO
CREATE TABLE tblCheckDetailImage (
    CheckDetailImageID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SourceTableName NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    CheckDetailID INT NULL
)
GO
CREATE TABLE tblCheckRecipient (
    CheckRecipientID INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO
CREATE TABLE tblChildContainer (
    ChildContainerID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StorageContainerID INT NULL,
    SubContainerID INT NULL
)
GO
CREATE TABLE tblCitation (
    CitationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SendToTCATS BIT NULL,
    TCATSFlag INT NULL,
    TCATSDisposition NVARCHAR(255) NULL,
    CaseDocketID INT NULL,
    PostedSpeed NVARCHAR(255) NULL,
    CaseID INT NULL,
    StatuteID INT NULL,
    CheckOutByUserID INT NULL,
    CheckOutDate DATETIME NULL,
    CompleteDate DATETIME NULL,
    CompleteByUserID INT NULL,
    JurisdictionID INT NULL,
    AgencyID INT NULL,
    CitationNumber NVARCHAR(255) NULL,
    Valid BIT NULL,
    ECitationSkip BIT NULL,
    SkipReason NVARCHAR(255) NULL,
    PageCount INT NULL,
    DocumentID INT NULL,
    SourceTableName NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    TemplateID INT NULL,
    TemplateHighlightID INT NULL,
    CheckDigit NVARCHAR(255) NULL,
    OfficerID INT NULL,
    ViolationDate DATETIME NULL,
    ActualSpeed INT NULL,
    InitialStatuteID INT NULL,
    ViolationLocation NVARCHAR(255) NULL,
    CompanionCitation BIT NULL,
    Crash BIT NULL,
    BatchID INT NULL,
    BatchSummaryID INT NULL,
    AggressiveDriver BIT NULL,
    CommercialVehicle BIT NULL,
    ConstructionZone BIT NULL,
    CriminalCourtAppearanceRequired BIT NULL,
    DLSeized BIT NULL,
    DUILicenseSurrendered BIT NULL,
    DUIRefused BIT NULL,
    DUITemporaryPermitEligible BIT NULL,
    DirectionE BIT NULL,
    DirectionN BIT NULL,
    DirectionS BIT NULL,
    DirectionW BIT NULL,
    FatalInjury BIT NULL,
    HazardousMaterials BIT NULL,
    InfractionCourtAppearanceRequired BIT NULL,
    Injury BIT NULL,
    Motorcycle BIT NULL,
    OfficerDeliveryVerification BIT NULL,
    OfficerReExam BIT NULL,
    PropertyDamage BIT NULL,
    SchoolZone BIT NULL,
    SeriousInjury BIT NULL,
    SixteenPassengerVehicle BIT NULL,
    ViolationDUI BIT NULL,
    AdditionalAlcoholLevel DECIMAL(18,2) NULL,
    AlcoholLevel DECIMAL(18,2) NULL,
    PropertyDamageAmount DECIMAL(18,2) NULL,
    DistanceFeet INT NULL,
    DistanceMiles INT NULL,
    OfNode INT NULL,
    Officer2ID INT NULL,
    FHPID INT NULL,
    MethodOfArrest INT NULL,
    VehicleTagExpirationYear INT NULL,
    VehicleYear INT NULL,
    DUILicenseNotSurrenderedReason NVARCHAR(255) NULL,
    DUITemporaryPermitNotEligibleReason NVARCHAR(255) NULL,
    Officer2Information NVARCHAR(255) NULL,
    OfficerInformation NVARCHAR(255) NULL,
    OtherComments NVARCHAR(255) NULL,
    RoadType NVARCHAR(255) NULL,
    SpeedMeasuringDevice NVARCHAR(255) NULL,
    VehicleColor NVARCHAR(255) NULL,
    VehicleMake NVARCHAR(255) NULL,
    VehicleState NVARCHAR(255) NULL,
    VehicleStyle NVARCHAR(255) NULL,
    VehicleTagNumber NVARCHAR(255) NULL,
    VehicleTrailerTagNumber NVARCHAR(255) NULL,
    Status NVARCHAR(255) NULL,
    ViolationTime DATETIME NULL,
    TCATSLastID INT NULL,
    TCATSErrors NVARCHAR(MAX) NULL
)
GO
CREATE TABLE tblCloseout (
    CloseoutID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CashierReconciledDate DATETIME NULL,
    CashierReconciled BIT NULL,
    SupervisorReconciled BIT NULL,
    StartingCash DECIMAL(18,2) NULL,
    EndingCash DECIMAL(18,2) NULL,
    TotalCash DECIMAL(18,2) NULL,
    CheckCount INT NULL,
    TotalChecks DECIMAL(18,2) NULL,
    CashierByUserID INT NULL,
    CloseoutDate DATETIME NULL,
    DepartmentID INT NULL,
    SystemCash DECIMAL(18,2) NULL,
    SystemChecks DECIMAL(18,2) NULL,
    CashOverShort DECIMAL(18,2) NULL,
    ChecksOverShort DECIMAL(18,2) NULL,
    PaymentLocation NVARCHAR(255) NULL,
    CloseoutSequence INT NULL
)
GO
CREATE TABLE tblCommandMap (
    CommandMapID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ShortCut NVARCHAR(255) NULL,
    DefaultShortCut NVARCHAR(255) NULL,
    CommandDescription NVARCHAR(255) NULL,
    CommandName NVARCHAR(255) NULL,
    CommandCategory NVARCHAR(255) NULL
)
GO
CREATE TABLE tblComplianceType (
    ComplianceTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ComplianceTypeCode NVARCHAR(255) NULL,
    ComplianceTypeDescription NVARCHAR(255) NULL,
    ShowRequired BIT NULL
)
GO
CREATE TABLE tblCounty (
    CountyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CountyName NVARCHAR(255) NULL,
    OBTSCode NVARCHAR(255) NULL,
    BookingNumberLengthMax INT NULL,
    BookingNumberLengthMin INT NULL,
    DisplayOrder INT NULL
)
GO
CREATE TABLE tblCountyBranch (
    CountyBranchID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CountyBranchCode NVARCHAR(255) NULL,
    CountyBranchDescription NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCourtType (
    CourtTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SequenceNumberID INT NULL,
    TabColorArgb INT NULL,
    AllowEditForConsolidatedCase BIT NULL,
    AllowEditForTransferredCase BIT NULL,
    CourtTypeDescription NVARCHAR(255) NULL,
    UseBranch BIT NULL,
    AutoAssignCaseNumber BIT NULL,
    DefaultJurisdictionID INT NULL,
    PurgeSequenceID INT NULL,
    CourtTypeCode NVARCHAR(255) NULL,
    Active BIT NULL,
    CourtTypePresentationID INT NULL,
    UseDefendantExtension BIT NULL,
    AssignReferenceNumbers BIT NULL,
    RegistryCheckAccountID INT NULL,
    CaseNumberFormat NVARCHAR(255) NULL,
    UniformCaseNumberFormat NVARCHAR(255) NULL,
    PartialPaymentFeeID INT NULL,
    MaxDefendantCount INT NULL,
    MaxPlaintiffCount INT NULL,
    DefaultPlaintiffPartyID INT NULL,
    AffidavitFeeID INT NULL,
    ExtensionFeeID INT NULL,
    IssueBondsFeeID INT NULL,
    CollectionFeeID INT NULL,
    DefaultAgencyID INT NULL,
    NumberSummonsFeeID INT NULL,
    NumberPagesLisPendensFeeID INT NULL,
    NumberDefendantsFeeID INT NULL,
    GarnishmentCheckAccountID INT NULL,
    D6LateFeeID INT NULL,
    RestitutionFeeID INT NULL,
    FilterStatutes BIT NULL,
    AllowCodefendants BIT NULL,
    UseAgencyAsPlaintiff BIT NULL,
    AllowSchoolElection BIT NULL,
    WarningCourtTypeStatute BIT NULL,
    AllowCloseCaseWithUndisposedCharges BIT NULL,
    AutoAssignCollectionAgency BIT NULL,
    CloseCaseIfChargesDisposed BIT NULL,
    NewMenuItem BIT NULL,
    UseOpenCaseJudge BIT NULL,
    AllowDisposeCaseBeforeParties BIT NULL,
    AllowDispsOnCaseReOpenClose BIT NULL,
    CashierWarningFutureEvent BIT NULL,
    AddSchoolEvent BIT NULL,
    AllowCancelNewCase BIT NULL,
    AllowPaymentsPriorToDisposition BIT NULL,
    AllowSRSCategoryOnCaseReopen BIT NULL,
    AutoCashierCase BIT NULL,
    AutomaticallyAddAffadavitFeeWhenSchoolElected BIT NULL,
    UpdateOnArrestDateCaseOpenDate BIT NULL,
    UseArrestNameAsDisplayName BIT NULL,
    ValidateOBTS BIT NULL,
    eRecordAllowSingleParty BIT NULL,
    Category NVARCHAR(255) NULL,
    FirstDefendantIdentifier NVARCHAR(255) NULL,
    CaseStyleFormat NVARCHAR(255) NULL,
    DocketCodeGroup NVARCHAR(255) NULL,
    CCISExportType NVARCHAR(255) NULL,
    UCNCourtType NVARCHAR(255) NULL,
    JudgeAssignMethod INT NULL,
    EscrowDepositFeeID INT NULL,
    ShowReferenceNumberOnDockets BIT NULL
)
GO
CREATE TABLE tblCourtTypeCourtResult (
    CourtTypeCourtResultID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtResult NVARCHAR(255) NULL,
    SwitchToLocation NVARCHAR(255) NULL,
    ShowPleaForm BIT NULL,
    CourtResultDescription NVARCHAR(255) NULL,
    CourtTypeID INT NULL,
    AtDisposition BIT NULL,
    DisplayOrder INT NULL,
    SelectNextEvent BIT NULL
)
GO
CREATE TABLE tblCourtTypeCourtResultReport (
    CourtTypeCourtResultReportID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    QueryID INT NULL,
    CourtTypeCourtResultID INT NULL,
    IsProcessAction BIT NULL,
    CaseEventUse INT NULL
)
GO
CREATE TABLE tblCourtTypeDocketCodeRedact (
    CourtTypeDocketCodeRedactID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtTypeID INT NULL,
    DocketCodeID INT NULL,
    DontSendToRedaction BIT NULL
)
GO
CREATE TABLE tblCourtTypeFee (
    CourtTypeFeeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FeeID INT NULL,
    Active BIT NULL,
    SpecialUseCode NVARCHAR(255) NULL,
    AutoAssess BIT NULL,
    InterestType INT NULL,
    CourtTypeID INT NULL
)
GO
CREATE TABLE tblCourtTypeJudge (
    CourtTypeJudgeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtTypeID INT NULL,
    JudgeID INT NULL
)
GO
CREATE TABLE tblCourtTypePresentation (
    CourtTypePresentationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseNotes BIT NULL,
    Fees BIT NULL,
    Parties BIT NULL,
    General_HeaderFormat NVARCHAR(255) NULL,
    NewCase_CaseTypeDetailFormat NVARCHAR(255) NULL,
    SentencingFormat NVARCHAR(255) NULL,
    ChargeDetailsFormat NVARCHAR(255) NULL,
    NewCase_ShowStatusDate BIT NULL,
    General_Events_AppearanceReason BIT NULL,
    Bonds BIT NULL,
    CaseAdditionalFields BIT NULL,
    CaseExports BIT NULL,
    CivilDisposition BIT NULL,
    ComplexCase BIT NULL,
    Divorce BIT NULL,
    Dockets BIT NULL,
    Emails BIT NULL,
    Evidence BIT NULL,
    Foreclosure BIT NULL,
    ForeclosureCure BIT NULL,
    ForeclosureRedemption BIT NULL,
    Garnishment BIT NULL,
    General BIT NULL,
    IsProbationCase BIT NULL,
    Motions BIT NULL,
    NewCase_ShowForeclosure BIT NULL,
    NewCase_ShowOBTS BIT NULL,
    NewCase_ShowProcessActions BIT NULL,
    Notifications BIT NULL,
    PartiesHistory BIT NULL,
    Petitions BIT NULL,
    Programs BIT NULL,
    Registry BIT NULL,
    SupremeCourtReport BIT NULL,
    Tasks BIT NULL,
    UniformCaseReporting BIT NULL,
    ForeclosureParcel BIT NULL,
    General_Garnishment BIT NULL,
    NewCase_LowerTribunal BIT NULL,
    NewCase_ShowAttorneys BIT NULL,
    NewCase_ShowCaseFees BIT NULL,
    NewCase_ShowEvents BIT NULL,
    ProsecutorRecommendation BIT NULL,
    General_Registry BIT NULL,
    LowerTribunal BIT NULL,
    Marriage BIT NULL,
    Menu_ReSendToTCATS BIT NULL,
    General_ActiveProcess BIT NULL,
    General_Charges BIT NULL,
    General_Compliances BIT NULL,
    General_Dockets BIT NULL,
    General_Events BIT NULL,
    General_Parties BIT NULL,
    NewCase_ShowCaseCharges BIT NULL,
    Charges BIT NULL,
    GeneralPresentationKey NVARCHAR(255) NULL,
    ActiveProcessFormat NVARCHAR(255) NULL,
    Probate BIT NULL,
    PartyImages BIT NULL,
    EFileParcel BIT NULL,
    CourtAppearanceOnChargeGrid BIT NULL,
    Claimants BIT NULL,
    CaseTypeID INT NULL
)
GO
CREATE TABLE tblCourtTypeProcessActionType (
    CourtTypeProcessActionTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RequiredSignature BIT NULL,
    CourtTypeID INT NULL,
    ProcessActionTypeID INT NULL,
    IssueToPartyType NVARCHAR(255) NULL,
    DefaultProcessActionReasonCode NVARCHAR(255) NULL,
    InitialStatusCode NVARCHAR(255) NULL,
    ExecutingAgencyPartyID INT NULL,
    ExecutingOfficerPartyID INT NULL,
    BondAmount DECIMAL(18,2) NULL,
    ChargeExtraditionRadius NVARCHAR(255) NULL,
    ChargeReleaseOptions NVARCHAR(255) NULL,
    Method NVARCHAR(255) NULL,
    ReleaseOptions NVARCHAR(255) NULL,
    ScanDocketCodes NVARCHAR(255) NULL,
    CourtTypeDefault BIT NULL,
    WarrantSequenceNumberID INT NULL,
    ReportsToPrint NVARCHAR(255) NULL,
    FinalizeStatusCode NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCourtTypeProcessActionTypeStatus (
    CourtTypeProcessActionTypeStatusID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtTypeProcessActionTypeID INT NULL,
    StatusCode NVARCHAR(255) NULL,
    CloseCase BIT NULL,
    RequireOfficer BIT NULL,
    AddEvent BIT NULL
)
GO
CREATE TABLE tblCourtTypeQuery (
    CourtTypeQueryID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtTypeID INT NULL,
    QueryID INT NULL,
    ShowInCourt BIT NULL,
    DisplayOrder INT NULL,
    SpecialUseCode INT NULL
)
GO
CREATE TABLE tblDepartment (
    DepartmentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DepartmentDescription NVARCHAR(255) NULL,
    Active BIT NULL
)
GO
CREATE TABLE tblDivision (
    DivisionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DivisionName NVARCHAR(255) NULL,
    DivisionCode NVARCHAR(255) NULL,
    CourtTypeID INT NULL,
    CaseTypeID INT NULL,
    Active BIT NULL
)
GO
CREATE TABLE tblDivisionJudge (
    DivisionJudgeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseLoadPercent DECIMAL(18,2) NULL,
    JudgeID INT NULL,
    DivisionID INT NULL
)
GO
CREATE TABLE tblDocketCode (
    DocketCodeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DocketText NVARCHAR(MAX) NULL,
    DocketDateDefault NVARCHAR(255) NULL,
    RADTableName NVARCHAR(255) NULL,
    Category NVARCHAR(255) NULL,
    DefaultHideCode NVARCHAR(255) NULL,
    DefaultHideFromWeb NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL,
    DefaultImage NVARCHAR(255) NULL,
    Active BIT NULL,
    PromptDialogue NVARCHAR(255) NULL,
    AutoDocket BIT NULL,
    DocketCode NVARCHAR(255) NULL,
    ERecord BIT NULL,
    ERecordWithCertification BIT NULL,
    CourtTypeID INT NULL,
    RightName NVARCHAR(255) NULL,
    DocketCodeGroup NVARCHAR(255) NULL,
    RecordingDocTypeCode NVARCHAR(255) NULL,
    TemplateKey NVARCHAR(255) NULL,
    ShortDescription NVARCHAR(255) NULL,
    DontSendToRedaction BIT NULL,
    AssignReferenceNumbers BIT NULL,
    PromptForExpectedPageCount BIT NULL,
    AutoPrintDocketLabel BIT NULL
)
GO
CREATE TABLE tblDocketDocument (
    DocketDocumentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseDocketID INT NULL,
    DocumentID INT NULL
)
GO
CREATE TABLE tblDocketGroup (
    DocketGroupID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtTypeID INT NULL,
    Code NVARCHAR(255) NULL
)
GO
CREATE TABLE tblDocketGroupDocketCode (
    DocketGroupDocketCodeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DocketGroupID INT NULL,
    DocketCodeID INT NULL,
    Sequence INT NULL
)
GO
CREATE TABLE tblDocketOrder (
    DocketOrderID INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO
CREATE TABLE tblDocument (
    DocumentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SourceTableName NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    DocumentExtension NVARCHAR(255) NULL,
    DocumentSequence INT NULL,
    PageSequence INT NULL,
    ImageAccessType INT NULL,
    FileDate DATETIME NULL,
    DocumentPath NVARCHAR(255) NULL,
    OCRed BIT NULL,
    FiledByUserID INT NULL,
    ImageStamped BIT NULL,
    AsyncImprintProcessed BIT NULL,
    PageCount INT NULL,
    PDFPageCount INT NULL,
    BatchScanInsertAtRow NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL,
    ModifyByUserID INT NULL,
    ModifyDate DATETIME NULL,
    HasImage BIT NULL,
    BatchMode INT NULL,
    HasCurrentImage BIT NULL,
    HasOriginalImage BIT NULL,
    OriginalDocumentExtension NVARCHAR(255) NULL,
    BadImage BIT NULL,
    PreviouslyStamped BIT NULL,
    QCByUserID INT NULL,
    VerifyByUserID INT NULL,
    QCDate DATETIME NULL,
    VerifyDate DATETIME NULL,
    DocumentShare NVARCHAR(255) NULL,
    OriginalDocumentPath NVARCHAR(255) NULL,
    ScanBatch_CaseNumber NVARCHAR(255) NULL,
    MediaFileName NVARCHAR(255) NULL,
    ExpectedPageCount INT NULL,
    DocumentImage VARBINARY(MAX) NULL,
    OriginalDocumentShare NVARCHAR(255) NULL,
    OriginalDocumentImage VARBINARY(MAX) NULL,
    eRecordID INT NULL,
    RedactStatus INT NULL,
    AppealID INT NULL,
    ImportFilePartyID INT NULL,
    ImageType NVARCHAR(255) NULL,
    DocumentDescription NVARCHAR(255) NULL,
    ImportFileDelimeter NVARCHAR(255) NULL,
    Hidden BIT NULL
)
GO
CREATE TABLE tblDocumentEndorsement (
    DocumentEndorsementID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DocumentID INT NULL,
    EndorsementText NVARCHAR(MAX) NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL
)
GO
CREATE TABLE tblDocumentSignature (
    DocumentSignatureID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    DocumentID INT NULL
)
GO
CREATE TABLE tblDocumentTemplate (
    DocumentTemplateID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Title NVARCHAR(255) NULL,
    ActionID INT NULL,
    Description NVARCHAR(255) NULL,
    Type INT NULL,
    PromptForCaseEvent BIT NULL,
    FileContent VARBINARY(MAX) NULL,
    UniqueId NVARCHAR(255) NULL,
    PartyId NVARCHAR(255) NULL,
    FieldList NVARCHAR(255) NULL,
    DocketCodeId INT NULL
)
GO
CREATE TABLE tblDocumentTemplatePrompt (
    DocumentTemplatePromptID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PromptName BIT NULL,
    ActionID INT NULL,
    DocumentTemplatePromptLinkID INT NULL,
    PromptType NVARCHAR(255) NULL,
    SelectionType INT NULL
)
GO
CREATE TABLE tblDocumentTemplatePromptLink (
    DocumentTemplatePromptLinkID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DocumentTemplatePromptID INT NULL,
    DocumentTemplateID INT NULL
)
GO
CREATE TABLE tblEfile (
    EfileID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CrossRefNumber NVARCHAR(255) NULL,
    FACCSubmissionDate DATETIME NULL,
    FilingPartyId INT NULL,
    PotentialDuplicateCount INT NULL,
    AcceptedDate DATETIME NULL,
    CaseID INT NULL,
    CaseNumber NVARCHAR(255) NULL,
    FeeAmount DECIMAL(18,2) NULL,
    PayAmount DECIMAL(18,2) NULL,
    PayAuthNumber NVARCHAR(255) NULL,
    PayerName NVARCHAR(255) NULL,
    PayerAddress1 NVARCHAR(255) NULL,
    PayerAddress2 NVARCHAR(255) NULL,
    PayerCity NVARCHAR(255) NULL,
    PayerState NVARCHAR(255) NULL,
    PayerZip NVARCHAR(255) NULL,
    RejectedDate DATETIME NULL,
    CaseTypeId INT NULL,
    PaymentType NVARCHAR(255) NULL,
    PaymentWaiverRequested BIT NULL,
    EfileType NVARCHAR(255) NULL,
    RejectionReason NVARCHAR(255) NULL,
    CourtTypeId INT NULL
)
GO
CREATE TABLE tblEfileDocument (
    EfileDocumentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DocketCodeID NVARCHAR(255) NULL,
    DocketText NVARCHAR(MAX) NULL,
    Type INT NULL,
    EFileDescription NVARCHAR(255) NULL,
    EfileID INT NULL,
    FileType NVARCHAR(255) NULL,
    SequenceNumber INT NULL
)
GO
CREATE TABLE tblEFileParcel (
    EFileParcelID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LoanType NVARCHAR(255) NULL,
    LoanNumber NVARCHAR(255) NULL,
    AttorneyFileNumber NVARCHAR(255) NULL,
    EfileID INT NULL,
    Subdivision NVARCHAR(255) NULL,
    PropertyType NVARCHAR(255) NULL,
    PropertyAddress NVARCHAR(255) NULL,
    PropertyAddress2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL,
    CountyParcelNumber NVARCHAR(255) NULL,
    StateParcelNumber NVARCHAR(255) NULL,
    ReceptionNumber NVARCHAR(255) NULL,
    LegalDescription NVARCHAR(MAX) NULL,
    BreachStatement NVARCHAR(MAX) NULL,
    InterestRate DECIMAL(18,4) NULL,
    OriginalNoteAmount DECIMAL(18,4) NULL,
    UnpaidPrincipalBalance DECIMAL(18,4) NULL,
    RecordingDate DATETIME NULL,
    DateOfDeedOfTrust DATETIME NULL
)
GO
CREATE TABLE tblEfileParty (
    EfilePartyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    LastOrBusinessName NVARCHAR(255) NULL,
    FirstName NVARCHAR(255) NULL,
    MiddleName NVARCHAR(255) NULL,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL,
    PartyType NVARCHAR(255) NULL,
    AttorneyID INT NULL,
    SSN NVARCHAR(255) NULL,
    DOB DATETIME NULL,
    EmailAddress NVARCHAR(255) NULL,
    PhoneNumber NVARCHAR(255) NULL,
    EfileID INT NULL,
    AliasName NVARCHAR(255) NULL,
    ServiceRequested BIT NULL
)
GO
CREATE TABLE tblEscrowAccount (
    EscrowAccountID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active BIT NULL,
    AccountName NVARCHAR(255) NULL,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL,
    EscrowBalance DECIMAL(18,2) NULL,
    MinEscrowBalance DECIMAL(18,2) NULL
)
GO
CREATE TABLE tblEvent (
    EventID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EventCountScheduled INT NULL,
    EventTypeCode NVARCHAR(255) NULL,
    JudgeName NVARCHAR(255) NULL,
    EventTypeID INT NULL,
    StartDateTime DATETIME NULL,
    EndDateTime DATETIME NULL,
    CourtRoomCode NVARCHAR(255) NULL,
    PrimaryClerkDisplayName NVARCHAR(255) NULL,
    SecondaryClerkDisplayName NVARCHAR(255) NULL,
    Active BIT NULL,
    CaseToScheduleEventFor NVARCHAR(255) NULL,
    StartDate DATETIME NULL,
    EventTypeDescription NVARCHAR(255) NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL,
    ModifyByUserID INT NULL,
    ModifyDate DATETIME NULL,
    KeyCode NVARCHAR(255) NULL,
    EventCountMax INT NULL,
    JudgeID INT NULL,
    PrimaryClerkID INT NULL,
    SecondaryClerkID INT NULL,
    Closed BIT NULL
)
GO
CREATE TABLE tblEventType (
    EventTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EventTypeDescription NVARCHAR(255) NULL,
    EventTypeCode NVARCHAR(255) NULL,
    Active BIT NULL,
    EventTypeKey NVARCHAR(255) NULL,
    CourtDocketListKey NVARCHAR(255) NULL,
    EventDateRangeRequirement INT NULL,
    ScheduleBeforeRequirement BIT NULL
)
GO
CREATE TABLE tblEvidence (
    EvidenceID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EvidenceTypeID INT NULL,
    ReleaseDate DATETIME NULL,
    RetentionDate DATETIME NULL,
    PurgeID INT NULL,
    PurgeDocumentationComplete BIT NULL,
    Description NVARCHAR(255) NULL,
    Comment NVARCHAR(MAX) NULL,
    EvidenceSecurity INT NULL,
    Biohazard BIT NULL,
    Hold BIT NULL,
    ReleaseByUserID INT NULL
)
GO
CREATE TABLE tblEvidenceType (
    EvidenceTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    Code NVARCHAR(255) NULL
)
GO
CREATE TABLE tblExportType (
    ExportTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TableName NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL
)
GO
CREATE TABLE tblFee (
    FeeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FeeType INT NULL,
    Active BIT NULL,
    AutoAssess BIT NULL,
    FeeBaseAmount DECIMAL(18,2) NULL,
    CCOCMandatoryCode NVARCHAR(255) NULL,
    AllowMultiple BIT NULL,
    DisplayOrder INT NULL,
    FeeCode NVARCHAR(255) NULL,
    FeeDescription NVARCHAR(255) NULL,
    FeeShortDescription NVARCHAR(255) NULL,
    CaseMasterFinancialID INT NULL,
    CourtTypeID INT NULL,
    CourtTypePresentationID INT NULL,
    ICPEnabled BIT NULL,
    FeePaymentPriority INT NULL,
    AddBasedOnEffectiveDates BIT NULL,
    EffectiveDateCompareField NVARCHAR(255) NULL,
    AllowFeeBaseOverride BIT NULL,
    AllowPaymentPriorToDisposition BIT NULL,
    FeeCategory NVARCHAR(255) NULL,
    AlertForNumberOfPages BIT NULL
)
GO
CREATE TABLE tblFeeDisbursement (
    FeeDisbursementID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DisbursementCode NVARCHAR(255) NULL,
    FeeID INT NULL,
    AgencyID INT NULL,
    JurisdictionID INT NULL,
    FeeBasedOn NVARCHAR(255) NULL,
    FeePercentage DECIMAL(18,2) NULL,
    FSReference NVARCHAR(255) NULL,
    MasterGLID INT NULL
)
GO
CREATE TABLE tblFeeGroup (
    FeeGroupID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DefaultBaseFineAmount DECIMAL(18,2) NULL,
    FeeGroupDescription NVARCHAR(255) NULL,
    DisplayOrder INT NULL
)
GO
CREATE TABLE tblFeeGroupFee (
    FeeGroupFeeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FeeGroupID INT NULL,
    FeeID INT NULL
)
GO
CREATE TABLE tblFeeStatuteChangeSchedule (
    FeeStatuteChangeScheduleID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StartDateTime DATETIME NULL,
    FeeID INT NULL,
    CompleteDateTime DATETIME NULL,
    MachineName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblFHP (
    FHPID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CitationNumber NVARCHAR(255) NULL,
    Section NVARCHAR(255) NULL,
    SubSection NVARCHAR(255) NULL,
    DriverFirstName NVARCHAR(255) NULL,
    DriverMiddleName NVARCHAR(255) NULL,
    DriverLastName NVARCHAR(255) NULL,
    DriverSuffix NVARCHAR(255) NULL,
    StreetAddress NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    StateofDriversAddress NVARCHAR(255) NULL,
    ZipCode NVARCHAR(255) NULL,
    BirthDate NVARCHAR(255) NULL,
    Sex NVARCHAR(255) NULL,
    Height NVARCHAR(255) NULL,
    DriverLicenseState NVARCHAR(255) NULL,
    DriverLicenseNumber NVARCHAR(255) NULL,
    DriverLicenseClass NVARCHAR(255) NULL,
    DriverLicenseExpireYear NVARCHAR(255) NULL,
    Telephone NVARCHAR(255) NULL,
    CheckDigit NVARCHAR(255) NULL
)
GO
CREATE TABLE tblFieldDefault (
    FieldDefaultID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ComboListValue NVARCHAR(255) NULL,
    FieldName NVARCHAR(255) NULL,
    FieldFormat NVARCHAR(255) NULL,
    DisplayOrder INT NULL,
    DefaultValue NVARCHAR(255) NULL,
    LookupGroup NVARCHAR(255) NULL,
    FieldTableName NVARCHAR(255) NULL,
    LookupColumns NVARCHAR(MAX) NULL,
    LookupSortOrder NVARCHAR(255) NULL,
    FieldType NVARCHAR(255) NULL,
    ToolTipText NVARCHAR(MAX) NULL,
    GridColumnName NVARCHAR(255) NULL,
    LookupTable NVARCHAR(255) NULL,
    LookupDisplayField NVARCHAR(255) NULL,
    LookupDescriptionField NVARCHAR(255) NULL,
    LookupCaption NVARCHAR(255) NULL,
    LookupGroupField NVARCHAR(255) NULL,
    LookupRequired BIT NULL,
    LookupAllowNull BIT NULL,
    ExportTypeID INT NULL,
    LookupValueField NVARCHAR(255) NULL,
    FieldVisible BIT NULL,
    IsRequired BIT NULL,
    MultiCaseIgnoreUpdate BIT NULL,
    FieldQuestion NVARCHAR(255) NULL,
    FieldReadOnly BIT NULL,
    UniqueOn BIT NULL,
    ValidationConditions NVARCHAR(MAX) NULL
)
GO
CREATE TABLE tblGLDetail (
    GLDetailID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL,
    ModifyDate DATETIME NULL,
    ModifyByUserID INT NULL,
    TransactionDetailID INT NULL,
    CheckDetailID INT NULL,
    CashierDate DATETIME NULL,
    DisburseAmount DECIMAL(18,2) NULL,
    CaseBondID INT NULL,
    TransactionPaymentID INT NULL,
    FeeDisbursementID INT NULL,
    CaseFeeDisbursementID INT NULL
)
GO
CREATE TABLE tblIcpPresentation (
    IcpPresentationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IncludePartyEmails BIT NULL,
    EventTypeID INT NULL,
    CourtTypeID INT NULL,
    IcpPresentationCode NVARCHAR(255) NULL,
    EmailSubjectDefault NVARCHAR(MAX) NULL,
    EMailBodyDefault NVARCHAR(MAX) NULL,
    EmailDefaultAdresses NVARCHAR(255) NULL
)
GO
CREATE TABLE tblInterestType (
    InterestTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    SynchronizeWithJudgmentDate BIT NULL,
    Lien BIT NULL,
    InterestType INT NULL,
    PercentageRate DECIMAL(18,2) NULL,
    PercentageRateType INT NULL,
    AllowChoosePercentageRate BIT NULL
)
GO
-- The interest sources that a fee's Interest (frmAddInterest) offers: simple interest at the
-- statutory rate of the day (tblInterestRate), or at a rate typed for the fee.
INSERT INTO tblInterestType (Description, SynchronizeWithJudgmentDate, Lien, InterestType, PercentageRate, PercentageRateType, AllowChoosePercentageRate) VALUES
    ('Judgment Interest', 0, 0, 1, 0, 0, 0), ('Contract Interest', 0, 0, 1, 0, 2, 1)
GO
CREATE TABLE tblItemCheckout (
    ItemCheckoutID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StorageItemID INT NULL,
    RequestPriority INT NULL,
    Comment NVARCHAR(MAX) NULL,
    CheckOutDate DATETIME NULL,
    CheckOutBy_UserLogin NVARCHAR(255) NULL,
    CheckOutTo_UserLogin NVARCHAR(255) NULL,
    RequestTo_UserLogin NVARCHAR(255) NULL,
    CheckInDate DATETIME NULL,
    CheckInBy_UserLogin NVARCHAR(255) NULL,
    ToLocation NVARCHAR(255) NULL,
    RequestDate DATETIME NULL,
    RequestMadeByPartyID INT NULL,
    RequestToLocation NVARCHAR(255) NULL,
    RequestNotProcessed AS CAST(CASE WHEN RequestTo_UserLogin <> '' AND CheckOutDate IS NULL AND CheckInDate IS NULL THEN 1 ELSE 0 END AS BIT)
)
GO
CREATE TABLE tblJailBooking (
    JailBookingID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BookingNumber NVARCHAR(255) NULL,
    LastName NVARCHAR(255) NULL,
    FirstName NVARCHAR(255) NULL,
    UpdateType NVARCHAR(255) NULL,
    Custody NVARCHAR(255) NULL,
    MiddleName NVARCHAR(255) NULL,
    HomePhone NVARCHAR(255) NULL,
    WorkPhone NVARCHAR(255) NULL,
    CellPhone NVARCHAR(255) NULL,
    Height NVARCHAR(255) NULL,
    Weight NVARCHAR(255) NULL,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    ZipCode NVARCHAR(255) NULL,
    HairColor NVARCHAR(255) NULL,
    EyeColor NVARCHAR(255) NULL,
    IdentifyingCharacteristics NVARCHAR(255) NULL,
    RawImportData NVARCHAR(MAX) NULL,
    DateTimeIn DATETIME NULL
)
GO
CREATE TABLE tblJailBookingCharge (
    JailBookingChargeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    OffenseDescription NVARCHAR(255) NULL,
    RefNumber NVARCHAR(255) NULL,
    WarrantNumber NVARCHAR(255) NULL,
    BondAmount DECIMAL(18,2) NULL,
    JailBookingID INT NULL,
    Statute NVARCHAR(255) NULL
)
GO
CREATE TABLE tblJailBookingDocument (
    JailBookingDocumentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    Extension NVARCHAR(255) NULL,
    JailBookingID INT NULL,
    ImageBlobBytes VARBINARY(MAX) NULL
)
GO
CREATE TABLE tblJailBookingParty (
    JailBookingPartyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LastName NVARCHAR(255) NULL,
    FirstName NVARCHAR(255) NULL,
    MiddleName NVARCHAR(255) NULL,
    PartyType NVARCHAR(255) NULL,
    JailBookingID INT NULL
)
GO
CREATE TABLE tblJailBookingPartyImage (
    JailBookingPartyImageID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ImageType NVARCHAR(255) NULL,
    Extension NVARCHAR(255) NULL,
    JailBookingID INT NULL,
    ImageBlobBytes VARBINARY(MAX) NULL
)
GO
CREATE TABLE tblJudgeDocketHighlight (
    JudgeDocketHighlightID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DocketCodeID NVARCHAR(255) NULL,
    HighlightArgb NVARCHAR(255) NULL,
    JudgeID INT NULL
)
GO
CREATE TABLE tblLookup (
    LookupID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL,
    LookupKey NVARCHAR(255) NULL,
    LookupGroup NVARCHAR(255) NULL,
    Active BIT NULL,
    DisplayOrder INT NULL,
    NoteTypeCode NVARCHAR(255) NULL,
    RequestPriority INT NULL,
    ICPEnabled BIT NULL,
    AllowUndoAction BIT NULL,
    SentenceProvision NVARCHAR(255) NULL,
    SpecialSentenceProvision NVARCHAR(255) NULL,
    ProbationConditionCode NVARCHAR(255) NULL,
    SRSCode NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL,
    ModifyDate DATETIME NULL,
    ModifyByUserID INT NULL,
    RecordID INT NULL,
    Item2Code NVARCHAR(255) NULL,
    Item3Code NVARCHAR(255) NULL,
    OBTSCode NVARCHAR(255) NULL
)
GO
CREATE TABLE tblMasterGL (
    MasterGLID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AgencyID INT NULL,
    CheckAccountID INT NULL,
    GLCode NVARCHAR(255) NULL,
    MasterGLDescription NVARCHAR(255) NULL,
    Active BIT NULL,
    MasterFundID INT NULL,
    MasterAccountID INT NULL,
    GLDescription NVARCHAR(255) NULL
)
GO
CREATE TABLE tblMotionBy (
    MotionByID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL
)
GO
CREATE TABLE tblMotionResult (
    MotionResultID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL
)
GO
CREATE TABLE tblMotionType (
    MotionTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL
)
GO
CREATE TABLE tblNoteType (
    NoteTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RightKey NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL,
    NoteTypeCode NVARCHAR(255) NULL,
    RightName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblOverride (
    OverrideID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SourceTableID INT NULL,
    SourceTableName NVARCHAR(255) NULL,
    OverrideByUserID INT NULL,
    LoginHistoryID INT NULL,
    OverrideType NVARCHAR(255) NULL,
    OverrideReason NVARCHAR(255) NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblPackage (
    PackageID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    Subject NVARCHAR(255) NULL,
    Comments NVARCHAR(MAX) NULL,
    ToPartyID INT NULL,
    Status NVARCHAR(255) NULL,
    StatusDate DATETIME NULL,
    CreateByUserID INT NULL,
    FromPartyID INT NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblPackageCaseDocket (
    PackageCaseDocketID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseDocketID INT NULL,
    PackageID INT NULL,
    Sign BIT NULL,
    Reject BIT NULL,
    Review BIT NULL
)
GO
CREATE TABLE tblParty (
    PartyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EscrowAccountID INT NULL,
    PartyCode NVARCHAR(255) NULL,
    UserLogin NVARCHAR(255) NULL,
    PrimaryPartyType NVARCHAR(255) NULL,
    DOB DATETIME NULL,
    DriversLicenseNumber NVARCHAR(255) NULL,
    SSN NVARCHAR(255) NULL,
    Race NVARCHAR(255) NULL,
    Active BIT NULL,
    PasswordDigitRequired BIT NULL,
    PasswordDuplicateControlCount INT NULL,
    PasswordExpiredDays INT NULL,
    PasswordLetterRequired BIT NULL,
    PasswordMaximumLength INT NULL,
    PasswordMinimumLength INT NULL,
    PasswordSpecialCharacterRequired BIT NULL,
    UserDefaultCheckoutLocation NVARCHAR(255) NULL,
    BadgeNumber NVARCHAR(255) NULL,
    PrimaryPartySubType NVARCHAR(255) NULL,
    PasswordLastModified DATETIME NULL,
    UserGUID INT NULL,
    UserPassword NVARCHAR(255) NULL,
    UserRoleID INT NULL,
    UserActive BIT NULL,
    ModifyDate DATETIME NULL,
    FamilyCode NVARCHAR(255) NULL,
    InmateID NVARCHAR(255) NULL,
    DOCNumber NVARCHAR(255) NULL,
    DOD DATETIME NULL,
    PIACallDate DATETIME NULL,
    PartyAlertCode NVARCHAR(255) NULL,
    VisibleInOfficerCalendar BIT NULL,
    BondInsurancePartyID INT NULL,
    Signature VARBINARY(MAX) NULL,
    MergedToPartyID INT NULL,
    DefaultParentPartyID INT NULL,
    CountyBranchID INT NULL,
    ShowInBatchScan BIT NULL,
    DriversLicenseClass NVARCHAR(255) NULL,
    DriversLicenseExpirationYear INT NULL,
    DriversLicenseState NVARCHAR(255) NULL,
    Gender NVARCHAR(255) NULL,
    Height NVARCHAR(255) NULL,
    Weight NVARCHAR(255) NULL,
    EyeColor NVARCHAR(255) NULL,
    HairColor NVARCHAR(255) NULL,
    PasswordOld1 NVARCHAR(255) NULL,
    PasswordOld2 NVARCHAR(255) NULL,
    PasswordOld3 NVARCHAR(255) NULL,
    LastLoginDate DATETIME NULL,
    LoginCount INT NULL,
    AgencyID INT NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL,
    ModifyByUserID INT NULL,
    CourtTypePresentationID INT NULL,
    InterpreterLanguage NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPartyAddress (
    PartyAddressID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL,
    ModifyDate DATETIME NULL,
    CreateDate DATETIME NULL,
    AddressType NVARCHAR(255) NULL,
    CreateByUserID INT NULL,
    CreatedWithinCaseID INT NULL,
    Country NVARCHAR(255) NULL,
    PartyID INT NULL,
    Active BIT NULL,
    Confidential BIT NULL,
    PrimaryCitationAddress BIT NULL,
    UseForCitation BIT NULL,
    ModifiedByDisplayName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPartyAttribute (
    PartyAttributeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL
)
GO
CREATE TABLE tblPartyAvailability (
    PartyAvailabilityID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    StartDateTime DATETIME NULL,
    EndDateTime DATETIME NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL,
    ModifyByUserID INT NULL,
    ModifyDate DATETIME NULL
)
GO
CREATE TABLE tblPartyEMail (
    PartyEMailID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EMailAddress NVARCHAR(255) NULL,
    EMailType NVARCHAR(255) NULL,
    ModifyDate DATETIME NULL,
    ModifiedByDisplayName NVARCHAR(255) NULL,
    PartyID INT NULL,
    Active BIT NULL,
    CreateDate DATETIME NULL,
    UnsubscribeDate DATETIME NULL
)
GO
CREATE TABLE tblPartyEmployment (
    PartyEmploymentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ActivityType NVARCHAR(255) NULL,
    ProgramType NVARCHAR(255) NULL,
    StartDate DATETIME NULL,
    EndDate DATETIME NULL,
    AddressFormat NVARCHAR(255) NULL,
    Phone NVARCHAR(255) NULL,
    Name NVARCHAR(255) NULL,
    EmployerID INT NULL,
    Address1 NVARCHAR(255) NULL,
    PartyID INT NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL,
    Wages NVARCHAR(255) NULL,
    Supervisor NVARCHAR(255) NULL,
    Contact NVARCHAR(255) NULL,
    Outcome NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPartyImage (
    PartyImageID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    CaseID INT NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblPartyMarriage (
    PartyMarriageID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    MarriageDate DATETIME NULL,
    MarriageEndedDate DATETIME NULL,
    SpouseName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPartyName (
    PartyNameID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LastOrBusinessName NVARCHAR(255) NULL,
    FirstName NVARCHAR(255) NULL,
    MiddleName NVARCHAR(255) NULL,
    SuffixName NVARCHAR(255) NULL,
    PartyNameType NVARCHAR(255) NULL,
    PartyID INT NULL,
    ModifyDate DATETIME NULL,
    ModifiedByDisplayName NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    PrefixName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPartyNotification (
    PartyNotificationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    NotificationSeverity NVARCHAR(255) NULL,
    PartyID INT NULL,
    NotificationTitle NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    CaseID INT NULL,
    CreateByUserID INT NULL,
    NotificationMessage NVARCHAR(MAX) NULL
)
GO
CREATE TABLE tblPartyPhone (
    PartyPhoneID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PhoneNumber NVARCHAR(255) NULL,
    PhoneType NVARCHAR(255) NULL,
    ModifyDate DATETIME NULL,
    ModifiedByDisplayName NVARCHAR(255) NULL,
    OptIn NVARCHAR(255) NULL,
    OptOutDate DATETIME NULL,
    PartyID INT NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblPartyPrescription (
    PartyPrescriptionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StartDateTime DATETIME NULL,
    Dosage NVARCHAR(255) NULL,
    NumberOfRefills NVARCHAR(255) NULL,
    Notes NVARCHAR(MAX) NULL,
    Name NVARCHAR(255) NULL,
    PartyID INT NULL
)
GO
CREATE TABLE tblPartyRelationship (
    PartyRelationshipID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RelatedPartyID INT NULL,
    RelationshipType NVARCHAR(255) NULL,
    RelationshipComment NVARCHAR(MAX) NULL,
    CreateDate DATETIME NULL,
    ModifyDate DATETIME NULL,
    PartyID INT NULL
)
GO
CREATE TABLE tblPartyResult (
    PartyResultID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PIN NVARCHAR(255) NULL,
    LastOrBusinessName NVARCHAR(255) NULL,
    FirstName NVARCHAR(255) NULL,
    MiddleName NVARCHAR(255) NULL,
    NameType NVARCHAR(255) NULL,
    DOB DATETIME NULL,
    SSN NVARCHAR(255) NULL,
    Gender NVARCHAR(255) NULL,
    Address NVARCHAR(255) NULL,
    DL NVARCHAR(255) NULL,
    Phone NVARCHAR(255) NULL,
    PartyType NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPartyTest (
    PartyTestID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RequestedByPartyID INT NULL,
    TestType NVARCHAR(255) NULL,
    Result NVARCHAR(255) NULL,
    TestDate DATETIME NULL,
    ControlName NVARCHAR(255) NULL,
    Summary NVARCHAR(MAX) NULL,
    PartyID INT NULL
)
GO
CREATE TABLE tblPayment (
    PaymentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PaymentAmount DECIMAL(18,2) NULL,
    CaseHoldingAccountID INT NULL,
    VoidOnly BIT NULL,
    CaseID INT NULL,
    CheckID INT NULL,
    EscrowAccountID INT NULL,
    CaseBondID INT NULL,
    CheckAmount DECIMAL(18,2) NULL,
    CheckNumber NVARCHAR(255) NULL,
    ReferenceNumber NVARCHAR(255) NULL,
    VoidDate DATETIME NULL,
    PaymentTypeID INT NULL,
    RealPaymentID INT NULL,
    PaymentCategory NVARCHAR(255) NULL,
    CashierDate DATETIME NULL,
    RAR_DetailID INT NULL
)
GO
CREATE TABLE tblPaymentPlan (
    PaymentPlanID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PaymentPlanType NVARCHAR(255) NULL,
    TotalAmount DECIMAL(18,2) NULL,
    Status NVARCHAR(255) NULL,
    ReferenceNumber NVARCHAR(255) NULL,
    PaymentPlanTypeID INT NULL,
    PartyID INT NULL,
    AmountPaid DECIMAL(18,2) NULL,
    InterestRate DECIMAL(18,2) NULL,
    PerDiem NVARCHAR(255) NULL,
    DisplayPayeePartyID INT NULL,
    CheckPayeePartyID INT NULL,
    CurrentStatus NVARCHAR(255) NULL,
    CaseLienID INT NULL,
    CaseID INT NULL,
    TermAmount DECIMAL(18,2) NULL,
    CreateDate DATETIME NULL,
    SentToCollections BIT NULL,
    SentToCollectionsDate DATETIME NULL,
    SentToCollectionsAmount DECIMAL(18,2) NULL,
    ServiceFeeAmount DECIMAL(18,2) NULL,
    SentToCollectionAgencyID INT NULL
)
GO
CREATE TABLE tblPaymentPlanAction (
    PaymentPlanActionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    UndoDescription NVARCHAR(255) NULL,
    AccessibleName NVARCHAR(255) NULL,
    Visible NVARCHAR(255) NULL,
    PromptForDate BIT NULL,
    RightName NVARCHAR(255) NULL,
    ExtendPlan BIT NULL,
    Action NVARCHAR(255) NULL,
    UndoAction NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPaymentPlanCase (
    PaymentPlanCaseID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    PaymentPlanID INT NULL
)
GO
CREATE TABLE tblPaymentPlanCaseFee (
    PaymentPlanCaseFeeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AmountOutstanding DECIMAL(18,2) NULL,
    CaseFeeID INT NULL,
    TotalAmount DECIMAL(18,2) NULL,
    Percentage DECIMAL(18,2) NULL,
    ControlName NVARCHAR(255) NULL,
    ReferenceNumber NVARCHAR(255) NULL,
    CaseID INT NULL,
    AmountPaid DECIMAL(18,2) NULL,
    PaymentPlanID INT NULL
)
GO
CREATE TABLE tblPaymentPlanSchedule (
    PaymentPlanScheduleID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AmountDue NVARCHAR(255) NULL,
    PaymentDueDate DATETIME NULL,
    PaidAmount DECIMAL(18,2) NULL,
    PaymentPlanID INT NULL,
    BaseDueDate DATETIME NULL,
    InterestRate DECIMAL(18,2) NULL,
    PerDiem NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPaymentPlanStatus (
    PaymentPlanStatusID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    Status NVARCHAR(255) NULL,
    AllowPayment BIT NULL
)
GO
CREATE TABLE tblPaymentPlanType (
    PaymentPlanTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AllowAddCase BIT NULL,
    ControlName NVARCHAR(255) NULL,
    DefaultType NVARCHAR(255) NULL,
    CourtTypeID INT NULL,
    FeeID INT NULL,
    PaymentPlanType NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPaymentProvider (
    PaymentProviderID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProviderType NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPaymentType (
    PaymentTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PaymentCategory NVARCHAR(255) NULL,
    EnableNSF BIT NULL,
    PaymentProviderID INT NULL,
    ControlName NVARCHAR(255) NULL,
    PaymentTypeDescription NVARCHAR(255) NULL,
    PaymentType NVARCHAR(255) NULL,
    CashierAlone BIT NULL,
    UseCashDrawer BIT NULL,
    ForApplicationUseOnly BIT NULL
)
GO
CREATE TABLE tblPersistText (
    PersistTextID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TextReplacement NVARCHAR(255) NULL,
    FormName NVARCHAR(255) NULL,
    ControlName NVARCHAR(255) NULL,
    ControlType NVARCHAR(255) NULL,
    ElementName NVARCHAR(255) NULL,
    Hidden BIT NULL,
    ParentName NVARCHAR(255) NULL,
    ParentContainerName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPersonalEvent (
    PersonalEventID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EndDateTime DATETIME NULL,
    StartDateTime DATETIME NULL,
    Title NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL,
    PartyID INT NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblPersonalEventPartyLink (
    PersonalEventPartyLinkID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CreateDate DATETIME NULL,
    ModifyDate DATETIME NULL,
    EditorPartyID INT NULL,
    EditingPartyID INT NULL,
    CreateByUserID INT NULL,
    ModifyByUserID INT NULL
)
GO
CREATE TABLE tblProcessActionType (
    ProcessActionTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProcessActionTypeCode NVARCHAR(255) NULL,
    ProcessActionTypeDescription NVARCHAR(255) NULL,
    FinalizeStatus NVARCHAR(255) NULL,
    PrintOnFinalize BIT NULL,
    EnableMultiCase BIT NULL,
    RequireCaseEvent BIT NULL,
    ActiveProcess BIT NULL,
    RequireCaseCharge BIT NULL
)
GO
CREATE TABLE tblProsecutorFinalAction (
    ProsecutorFinalActionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    Active BIT NULL,
    AllowCourtPhase BIT NULL,
    ProsecutorCode NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPurge (
    PurgeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PurgeByPartyID INT NULL,
    PurgeDate DATETIME NULL,
    CubicFeet NVARCHAR(255) NULL,
    Comment NVARCHAR(MAX) NULL,
    ItemsMovedToTempLocation BIT NULL,
    CourtTypeID INT NULL,
    QueryID INT NULL,
    CaseID INT NULL,
    FieldTableName NVARCHAR(255) NULL,
    FieldName NVARCHAR(255) NULL,
    PurgeDispositionNumber NVARCHAR(255) NULL,
    SizeAtDisk DECIMAL(18,0) NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblQuery (
    QueryID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active BIT NULL,
    Description NVARCHAR(255) NULL,
    QueryKey NVARCHAR(255) NULL,
    StorageItemID INT NULL,
    AccessRightName NVARCHAR(255) NULL,
    PreserveUserEnteredValues BIT NULL,
    DocumentTemplateID INT NULL,
    QueryText NVARCHAR(MAX) NULL,
    DocketCodeID NVARCHAR(255) NULL,
    AutoFinalize BIT NULL,
    SkipRowCount INT NULL,
    DefaultDelimiter NVARCHAR(255) NULL,
    AutoDocketImage BIT NULL,
    DefaultDirectory NVARCHAR(255) NULL,
    DefaultProcessedDirectory NVARCHAR(255) NULL,
    DefaultExtension NVARCHAR(255) NULL,
    DefaultFilter NVARCHAR(255) NULL,
    RequireUserInput BIT NULL,
    UseSearchGrid BIT NULL,
    QueryType NVARCHAR(255) NULL,
    DashboardRightName NVARCHAR(255) NULL,
    DefaultTextQualifier NVARCHAR(255) NULL,
    RunCaseListID INT NULL,
    QueryGroup NVARCHAR(255) NULL,
    HideOnMainMenu BIT NULL,
    LongDescription NVARCHAR(255) NULL,
    ProcessActionTypeCode NVARCHAR(255) NULL,
    DisplayOrder INT NULL,
    ProgramControl NVARCHAR(255) NULL,
    Printer NVARCHAR(255) NULL,
    WordForm BIT NULL,
    ExportFieldNames NVARCHAR(255) NULL,
    DelayPrintingUntilAfterPost BIT NULL,
    TruncateOnImport BIT NULL,
    RefreshAfterListAction BIT NULL,
    WordAllowEditing BIT NULL,
    ICPReport BIT NULL,
    SpecialUseCode INT NULL,
    AppendToImage NVARCHAR(255) NULL
)
GO
CREATE TABLE tblQueryAction (
    QueryActionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    QueryID INT NULL,
    ActionName NVARCHAR(255) NULL
)
GO
CREATE TABLE tblQueryField (
    QueryFieldID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FieldType NVARCHAR(255) NULL,
    FieldName NVARCHAR(255) NULL,
    FieldValue NVARCHAR(255) NULL,
    FieldDBType NVARCHAR(255) NULL,
    MultiPrintQueryFieldID INT NULL,
    FieldValueSet BIT NULL,
    AutoDocketSource BIT NULL,
    SignatureRequired BIT NULL,
    ObjectFieldName NVARCHAR(255) NULL,
    ComboListValue NVARCHAR(255) NULL,
    FieldSystemType NVARCHAR(255) NULL,
    QueryID INT NULL,
    FieldQuestion NVARCHAR(255) NULL,
    Required BIT NULL,
    FieldObject NVARCHAR(255) NULL,
    MultiPrintOption INT NULL,
    MultiPrintGlobalProperty NVARCHAR(255) NULL,
    MultiPrintConditionalCompare NVARCHAR(255) NULL,
    MultiPrintDisplayField NVARCHAR(255) NULL,
    FieldDefault NVARCHAR(255) NULL
)
GO
CREATE TABLE tblQuerySave (
    QuerySaveID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SignatureDescription NVARCHAR(255) NULL,
    ExpectedSignature NVARCHAR(255) NULL,
    SignedDate DATETIME NULL,
    PartyID INT NULL,
    EnteredValue NVARCHAR(255) NULL,
    SourceTableName NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    QueryFieldID INT NULL,
    QueryID INT NULL,
    Signature VARBINARY(MAX) NULL,
    QuerySaveHeaderID INT NULL
)
GO
CREATE TABLE tblQuerySaveHeader (
    QuerySaveHeaderID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    SourceTableName NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    FinalizeStatus INT NULL,
    QueryID INT NULL,
    CreateDate DATETIME NULL,
    EventID INT NULL,
    ClerkPartyID INT NULL,
    DocumentExtension NVARCHAR(255) NULL,
    DocumentSequence INT NULL,
    PageSequence INT NULL,
    FinalizeByUserID INT NULL,
    FinalizeDate DATETIME NULL,
    DocumentID INT NULL
)
GO
CREATE TABLE tblQueueJudgeWarrant (
    QueueJudgeWarrantID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    CreateByUserID INT NULL,
    SignatureComplete BIT NULL,
    ModifyByUserID INT NULL,
    ModifyDate DATETIME NULL,
    gID NVARCHAR(255) NULL,
    PartyID INT NULL,
    CaseDocketID INT NULL,
    CaseProcessActionID INT NULL,
    QueryID INT NULL
)
GO
CREATE TABLE tblRecordDocument (
    RecordDocumentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseDocketID INT NULL,
    CaseNumber NVARCHAR(255) NULL,
    CaseDocketDate DATETIME NULL,
    CaseDocketSequence INT NULL,
    DocumentRecord_DocumentExtension NVARCHAR(255) NULL,
    DocumentID INT NULL
)
GO
CREATE TABLE tblRecurrence (
    RecurrenceID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SourceTableName NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    ExcludeHolidays BIT NULL,
    ExcludeWeekends BIT NULL,
    StartDate DATETIME NULL,
    EndDate DATETIME NULL,
    EndNumber NVARCHAR(255) NULL,
    PaymentAmount DECIMAL(18,2) NULL,
    NumberWeeks NVARCHAR(255) NULL,
    Weekdays NVARCHAR(255) NULL,
    NumberMonths INT NULL,
    DayOfMonth NVARCHAR(255) NULL,
    RecurrenceType INT NULL,
    RecurrenceEndType INT NULL,
    RecurrenceMonthType INT NULL,
    RecurrenceMonthDay INT NULL,
    RecurrenceMonthDayType INT NULL
)
GO
CREATE TABLE tblRelatedCase (
    RelatedCaseID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ChildCaseID INT NULL,
    Relation NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    CreateByUserID INT NULL,
    ParentCaseID INT NULL
)
GO
CREATE TABLE tblRelatedCaseBond (
    RelatedCaseBondID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseChargeID INT NULL,
    CaseID INT NULL,
    CaseBondID INT NULL,
    CaseNumber NVARCHAR(255) NULL
)
GO
CREATE TABLE tblRelatedFee (
    RelatedFeeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ServiceFeeID INT NULL,
    FeeID INT NULL,
    CourtTypeID INT NULL
)
GO
CREATE TABLE tblRemoteSignature (
    RemoteSignatureID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SignatureCode NVARCHAR(255) NULL,
    Complete BIT NULL,
    Signature VARBINARY(MAX) NULL,
    CaseID INT NULL,
    CreateDate DATETIME NULL,
    QuerySaveID INT NULL,
    PartyID INT NULL
)
GO
CREATE TABLE tblRestitution (
    RestitutionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TotalRestitutionAmount DECIMAL(18,2) NULL,
    TotalAmountOutstanding DECIMAL(18,2) NULL
)
GO
CREATE TABLE tblRestitutionDetail (
    RestitutionDetailID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RestitutionAmount DECIMAL(18,2) NULL,
    AmountPaid DECIMAL(18,2) NULL,
    AmountOutstanding DECIMAL(18,2) NULL,
    RestitutionType NVARCHAR(255) NULL,
    VictimDisplayName NVARCHAR(255) NULL,
    PartyID INT NULL,
    BadCheckNumber NVARCHAR(255) NULL,
    BadCheckDate DATETIME NULL,
    BadCheckAmount DECIMAL(18,2) NULL,
    PaymentPriority INT NULL,
    RestitutionID INT NULL
)
GO
CREATE TABLE tblRight (
    RightID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RightCategory NVARCHAR(255) NULL,
    RightDescription NVARCHAR(255) NULL,
    RightName NVARCHAR(255) NULL,
    RightType NVARCHAR(255) NULL,
    PartyID INT NULL
)
GO
CREATE TABLE tblRole (
    RoleID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RoleName NVARCHAR(255) NULL,
    RoleDescription NVARCHAR(255) NULL,
    Active BIT NULL,
    RoleType NVARCHAR(255) NULL,
    WebTimeout INT NULL
)
GO
CREATE TABLE tblScanBatch (
    ScanBatchID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CheckedOutByUserID INT NULL,
    ScanBatchTypeID INT NULL,
    CourtTypeID INT NULL,
    CheckedOutDate DATETIME NULL,
    BadImageCount INT NULL,
    FinalizeByUserID INT NULL,
    FinalizeDate DATETIME NULL,
    FileDate DATETIME NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL,
    ImprintImage BIT NULL,
    DefaultDocumentCount INT NULL,
    ExpectedPageCount INT NULL,
    StampOnlyQueueTypeID INT NULL,
    DefaultDocketCodeID INT NULL,
    Comments NVARCHAR(255) NULL
)
GO
CREATE TABLE tblScanBatchQueue (
    ScanBatchQueueID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ScanBatchID INT NULL,
    ScanBatchQueueTypeID INT NULL,
    StartDate DATETIME NULL,
    StartByUserID INT NULL,
    CompleteDate DATETIME NULL,
    CompleteByUserID INT NULL
)
GO
CREATE TABLE tblScanBatchQueueType (
    ScanBatchQueueTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ShowImageControl BIT NULL,
    VerifyImageCount INT NULL,
    AllowMultiUser BIT NULL,
    ShowCaseFileLocation BIT NULL,
    RightName NVARCHAR(255) NULL,
    ScanBatchQueueTypeKey NVARCHAR(255) NULL,
    ScanBatchTypeID INT NULL,
    Sequence INT NULL,
    ScanBatchQueueTypeDescription NVARCHAR(255) NULL,
    RequireViewEveryImage BIT NULL,
    FinalizeBatch BIT NULL,
    CaseNumberFormat INT NULL,
    ScanImages BIT NULL,
    AddImages BIT NULL,
    RemoveImages BIT NULL,
    RescanImages BIT NULL,
    RedactImages BIT NULL,
    EditDockets BIT NULL,
    CreateDockets BIT NULL,
    EditDocketInfo BIT NULL,
    AssignReferenceNumbers BIT NULL,
    AllowPrintDocketLabel BIT NULL,
    AutoPrintDocketLabel BIT NULL,
    AutoDisplayCaseSearch BIT NULL,
    ShowReferenceNumberField BIT NULL,
    ViewStyle NVARCHAR(255) NULL
)
GO
CREATE TABLE tblScanBatchType (
    ScanBatchTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RightName NVARCHAR(255) NULL,
    ScanBatchTypeCode NVARCHAR(255) NULL,
    ScanBatchTypeDescription NVARCHAR(255) NULL,
    DocketsOnly BIT NULL,
    ScanImagesToDocketsOnlyBatch BIT NULL,
    DocketCodeGroup NVARCHAR(255) NULL,
    EnableTimeStamp BIT NULL
)
GO
CREATE TABLE tblSentenceTemplate (
    SentenceTemplateID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TemplateName NVARCHAR(255) NULL,
    DisplayOrder INT NULL,
    StatuteID INT NULL,
    CourtTypeID INT NULL,
    JudgeID INT NULL,
    CourtActionTaken NVARCHAR(255) NULL,
    FineAmount DECIMAL(18,2) NULL,
    CostOfSupervisionRate DECIMAL(18,2) NULL,
    CommunityServiceHours INT NULL,
    CountyOfSupervision NVARCHAR(255) NULL,
    SentenceNotes NVARCHAR(MAX) NULL,
    RequiredBy DATETIME NULL,
    ProbationLengthYears INT NULL,
    ProbationLengthMonths INT NULL,
    ProbationLengthDays INT NULL,
    ProbationLengthCode NVARCHAR(255) NULL,
    ProbationTypeCode NVARCHAR(255) NULL,
    MaxConfinementYears INT NULL,
    MaxConfinementMonths INT NULL,
    MaxConfinementDays INT NULL,
    MaxConfinementCode NVARCHAR(255) NULL,
    ConfinementTypeCode NVARCHAR(255) NULL,
    MinConfinementYears INT NULL,
    MinConfinementMonths INT NULL,
    MinConfinementDays INT NULL,
    MinConfinementCode NVARCHAR(255) NULL,
    SuspendConfinementYears INT NULL,
    SuspendConfinementMonths INT NULL,
    SuspendConfinementDays INT NULL,
    CreditTimeServedYears INT NULL,
    CreditTimeServedMonths INT NULL,
    CreditTimeServedDays INT NULL,
    CreditTimeServedCode NVARCHAR(255) NULL,
    DrugTraffickingTermYears INT NULL,
    DrugTraffickingTermMonths INT NULL,
    DrugTraffickingTermDays INT NULL,
    CommunityControlYears INT NULL,
    CommunityControlMonths INT NULL,
    CommunityControlDays INT NULL,
    LicenseSuspendedYears INT NULL,
    LicenseSuspendedMonths INT NULL,
    LicenseSuspendedDays INT NULL,
    LicenseSuspendedCode NVARCHAR(255) NULL,
    DLActionCode NVARCHAR(255) NULL,
    LicenseRestrictedYears INT NULL,
    LicenseRestrictedMonths INT NULL,
    LicenseRestrictedDays INT NULL,
    LicenseRestrictedCode NVARCHAR(255) NULL,
    SentencingSchoolHours INT NULL,
    BDISchoolSelected BIT NULL,
    BDISchoolHours INT NULL,
    ADISchoolSelected BIT NULL,
    ADISchoolHours INT NULL,
    VictimImpactPanelSelected BIT NULL,
    IDISchool BIT NULL,
    ChildRestraintSchool BIT NULL,
    DLReExam BIT NULL,
    SentenceProvision1 NVARCHAR(255) NULL,
    SentenceProvision2 NVARCHAR(255) NULL,
    SentenceProvision3 NVARCHAR(255) NULL,
    SentenceProvision4 NVARCHAR(255) NULL,
    SentenceProvision5 NVARCHAR(255) NULL,
    SpecialSentenceProvision1 NVARCHAR(255) NULL,
    SpecialSentenceProvision2 NVARCHAR(255) NULL,
    SpecialSentenceProvision3 NVARCHAR(255) NULL,
    SpecialSentenceProvision4 NVARCHAR(255) NULL,
    SpecialSentenceProvision5 NVARCHAR(255) NULL,
    SpecialSentenceProvision6 NVARCHAR(255) NULL,
    SpecialSentenceProvision7 NVARCHAR(255) NULL
)
GO
CREATE TABLE tblSentencingPresentation (
    SentencingPresentationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SentencingPresentationCode NVARCHAR(255) NULL,
    SentencingPresentationDescription NVARCHAR(255) NULL,
    ShowDLSuspensionDateFields BIT NULL,
    Provisions NVARCHAR(255) NULL,
    SpecialProvisions NVARCHAR(255) NULL
)
GO
CREATE TABLE tblSequenceNumber (
    SequenceNumberID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SequenceNumber INT NULL,
    RequireFirstSequence BIT NULL,
    Description NVARCHAR(255) NULL
)
GO
CREATE TABLE tblSetting (
    SettingID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SettingValue NVARCHAR(255) NULL,
    SettingKey NVARCHAR(255) NULL,
    SettingCategory NVARCHAR(255) NULL,
    SettingGroup NVARCHAR(255) NULL,
    SettingDataType NVARCHAR(50) NULL
)
GO
CREATE TABLE tblSplitCheckDetail (
    SplitCheckDetailID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    InvoiceAmount DECIMAL(18,2) NULL,
    UsedAmount DECIMAL(18,2) NULL,
    CheckID INT NULL
)
GO
CREATE TABLE tblStatute (
    StatuteID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UserDefinedCode NVARCHAR(255) NULL,
    StatuteShortDescription NVARCHAR(255) NULL,
    DefaultCourtTypeID INT NULL,
    StatuteNumber NVARCHAR(255) NULL,
    MinBondAmount DECIMAL(18,2) NULL,
    AllowedOffenseActivity NVARCHAR(255) NULL,
    AllowedDrugType NVARCHAR(255) NULL,
    ViolationCode NVARCHAR(255) NULL,
    RequireSpeeds BIT NULL,
    DefaultCourtTypeCode NVARCHAR(255) NULL,
    MinFineAmount DECIMAL(18,2) NULL,
    DefaultCaseTypeID INT NULL,
    CaseTypeID INT NULL,
    StatuteDescription NVARCHAR(255) NULL,
    StatuteCode NVARCHAR(255) NULL,
    Active BIT NULL,
    CitationRequired BIT NULL,
    CaseEventRequired INT NULL,
    MinAgeRequired INT NULL,
    TemplateID INT NULL,
    AllowSchool BIT NULL,
    EssentialFacts NVARCHAR(MAX) NULL,
    ChargeLevel NVARCHAR(255) NULL,
    ChargeDegree NVARCHAR(255) NULL,
    WeaponsRelated BIT NULL,
    DrugRelated BIT NULL,
    StatuteLongDescription NVARCHAR(MAX) NULL
)
GO
CREATE TABLE tblStatuteFee (
    StatuteFeeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FeeID INT NULL,
    AutoAssess BIT NULL,
    ReducedFeeID INT NULL,
    ReducedWaivedReason NVARCHAR(255) NULL,
    DismissedWaivedReason NVARCHAR(255) NULL,
    DismissalFeeID INT NULL,
    StatuteID INT NULL
)
GO
CREATE TABLE tblStorageContainer (
    StorageContainerID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    MaxNumberStorageItems NVARCHAR(255) NULL,
    AcceptsStorageItems BIT NULL,
    ContainerType NVARCHAR(255) NULL,
    StorageLocationID INT NULL
)
GO
CREATE TABLE tblStorageItem (
    StorageItemID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    EvidenceID INT NULL,
    CaseNumber NVARCHAR(255) NULL,
    StorageDescription NVARCHAR(255) NULL,
    CurrentLocation NVARCHAR(255) NULL,
    GroupType NVARCHAR(255) NULL,
    GroupName NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL,
    StorageItemTypeID INT NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL,
    Location NVARCHAR(255) NULL,
    ExhibitID INT NULL,
    StorageContainerID INT NULL,
    VolumeNumber NVARCHAR(255) NULL
)
GO
CREATE TABLE tblStorageItemGroup (
    StorageItemGroupID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MemberStorageItemID INT NULL,
    StorageItemID INT NULL,
    MemberDescription NVARCHAR(255) NULL
)
GO
CREATE TABLE tblStorageItemType (
    StorageItemTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RequireToLocationToCheckOut BIT NULL,
    RequirePartyToCheckOut BIT NULL,
    ItemMaintenanceRightName NVARCHAR(255) NULL,
    AllowTransfer BIT NULL,
    ApplicationKey NVARCHAR(255) NULL,
    PurgeTempStorageLocationID INT NULL,
    Description NVARCHAR(255) NULL,
    ItemAccessRightName NVARCHAR(255) NULL,
    CheckinRightName NVARCHAR(255) NULL,
    CheckoutRightName NVARCHAR(255) NULL,
    TransferRightName NVARCHAR(255) NULL,
    SetHomeLocRightName NVARCHAR(255) NULL,
    CheckCourtTypeAccess BIT NULL,
    SwipeFormat NVARCHAR(255) NULL,
    SwipeQueryKey NVARCHAR(255) NULL
)
GO
CREATE TABLE tblStorageLocation (
    StorageLocationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    AcceptsContainers BIT NULL,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL,
    Active BIT NULL DEFAULT 1,
    Contact NVARCHAR(255) NULL,
    Phone NVARCHAR(255) NULL,
    AvailableOnWeb BIT NULL
)
GO
CREATE TABLE tblStorageSpecialCheckoutRight (
    StorageSpecialCheckoutRightID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RightID INT NULL,
    StorageType NVARCHAR(255) NULL,
    StorageID INT NULL
)
GO
CREATE TABLE tblSupremeCourtReport (
    SupremeCourtReportID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL
)
GO
CREATE TABLE tblTaskType (
    TaskTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TaskTypeCode NVARCHAR(255) NULL,
    TaskTypeDescription NVARCHAR(255) NULL
)
GO
CREATE TABLE tblTemplate (
    TemplateID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ControlName NVARCHAR(255) NULL,
    TemplateKey NVARCHAR(255) NULL,
    TemplateDescription NVARCHAR(255) NULL,
    DefaultTemplate BIT NULL,
    TemplateGroup NVARCHAR(255) NULL,
    CreateByUserID INT NULL,
    ModifyByUserID INT NULL,
    CreateDate DATETIME NULL,
    ModifyDate DATETIME NULL
)
GO
CREATE TABLE tblTemplateHighlight (
    TemplateHighlightID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    HighlightDescription NVARCHAR(255) NULL,
    HighlightCode NVARCHAR(255) NULL,
    DefaultZoomFactor NVARCHAR(255) NULL,
    DefaultScrollX NVARCHAR(255) NULL,
    DefaultScrollY NVARCHAR(255) NULL,
    TemplateID INT NULL
)
GO
CREATE TABLE tblTemplateHighlightTemplateObject (
    TemplateHighlightTemplateObjectID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FieldLocationX INT NULL,
    FieldLocationY INT NULL,
    FieldLocationH INT NULL,
    FieldLocationW INT NULL,
    TemplateHighlightID INT NULL,
    TemplateObjectID INT NULL
)
GO
CREATE TABLE tblTemplateObject (
    TemplateObjectID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FontName NVARCHAR(255) NULL,
    FontSize INT NULL,
    FontStyle NVARCHAR(255) NULL,
    IsRequired BIT NULL,
    FieldName NVARCHAR(255) NULL,
    DefaultValue NVARCHAR(255) NULL,
    FieldType NVARCHAR(255) NULL,
    FieldTableNameDotFieldName NVARCHAR(255) NULL,
    DisplayFilter NVARCHAR(255) NULL,
    FieldTableName NVARCHAR(255) NULL,
    DisplayValueField NVARCHAR(255) NULL,
    DisplayDescriptionField NVARCHAR(255) NULL,
    LookupClass NVARCHAR(255) NULL,
    DisplayClass NVARCHAR(255) NULL,
    RestrictionMaxDate DATETIME NULL DEFAULT '99971231',
    RestrictionMinDate DATETIME NULL,
    ObjectType NVARCHAR(255) NULL,
    FieldReadOnly BIT NULL,
    RightName NVARCHAR(255) NULL,
    LookupValueField NVARCHAR(255) NULL,
    DataFormat NVARCHAR(255) NULL,
    FieldVisible BIT NULL,
    FontNameQuestion NVARCHAR(255) NULL,
    FontSizeQuestion INT NULL,
    FontStyleQuestion NVARCHAR(255) NULL,
    RowSequence INT NULL,
    UniqueOn BIT NULL,
    ColumnSequence INT NULL,
    ToolTipText NVARCHAR(MAX) NULL,
    ComboListValue NVARCHAR(255) NULL,
    FieldQuestion NVARCHAR(255) NULL,
    IsLookupButtonLookup BIT NULL,
    TemplateID INT NULL,
    RowStyle NVARCHAR(255) NULL
)
GO
CREATE TABLE tblTransaction (
    TransactionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PaymentLocation NVARCHAR(255) NULL,
    RefundReason NVARCHAR(255) NULL,
    CreateDate DATETIME NULL,
    ReceiptNumber NVARCHAR(255) NULL,
    Comment NVARCHAR(MAX) NULL,
    CashierDate DATETIME NULL,
    Status NVARCHAR(255) NULL,
    PaymentPlanID INT NULL,
    TransactionName NVARCHAR(255) NULL,
    VoidDate DATETIME NULL,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL,
    VoidByUserID INT NULL,
    CreateByUserID INT NULL,
    ModifyDate DATETIME NULL,
    ModifyByUserID INT NULL,
    TransactionStatus INT NULL,
    CashierByUserID INT NULL,
    TotalAmount DECIMAL(18,2) NULL,
    OBOCasePartyID INT NULL,
    EscrowAccountID INT NULL,
    RefundAmount DECIMAL(18,2) NULL,
    LockByUserID INT NULL
)
GO
CREATE TABLE tblTransactionCase (
    TransactionCaseID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    TransactionID INT NULL,
    Amount DECIMAL(18,2) NULL
)
GO
CREATE TABLE tblTransactionDetail (
    TransactionDetailID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    RemovedFromReceiptDate DATETIME NULL,
    RemovedFromReceiptPartyID INT NULL,
    FeeID INT NULL,
    CaseFeeID INT NULL,
    FeeBaseAmount DECIMAL(18,2) NULL,
    TotalFee DECIMAL(18,2) NULL,
    AmountOutstanding DECIMAL(18,2) NULL,
    AmountPaid DECIMAL(18,2) NULL,
    AllocationAmount DECIMAL(18,2) NULL,
    DoNotModify BIT NULL,
    EscrowAccountID INT NULL,
    VoidDate DATETIME NULL,
    VoidByUserID INT NULL,
    RAR_DetailID INT NULL,
    TransactionID INT NULL,
    TransactionPaymentID INT NULL,
    EntryType INT NULL,
    Quantity INT NULL,
    MasterGLID INT NULL,
    CaseBondID INT NULL,
    Comment NVARCHAR(255) NULL,
    WaivedRelatedFees NVARCHAR(MAX) NULL
)
GO
CREATE TABLE tblTransactionPayment (
    TransactionPaymentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Balance DECIMAL(18,2) NULL,
    ReferenceNumber NVARCHAR(255) NULL,
    PaymentTypeID INT NULL,
    PaymentAmount DECIMAL(18,2) NULL,
    Change NVARCHAR(255) NULL,
    Refund NVARCHAR(255) NULL,
    Overage NVARCHAR(255) NULL,
    CaseBondID INT NULL,
    RestitutionID INT NULL,
    SignatureDescription NVARCHAR(255) NULL,
    ExpectedSignature NVARCHAR(255) NULL,
    CardName NVARCHAR(255) NULL,
    EscrowAccountID INT NULL,
    VoidDate DATETIME NULL,
    TransactionID INT NULL,
    CheckPartyID INT NULL,
    CheckName NVARCHAR(255) NULL,
    CloseoutID INT NULL,
    VoidByUserID INT NULL,
    Signature VARBINARY(MAX) NULL
)
GO
CREATE TABLE tblUserPreference (
    UserPreferenceID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ElementData NVARCHAR(MAX) NULL,
    UserID INT NULL,
    ElementName NVARCHAR(255) NULL,
    NeedsAudit NVARCHAR(255) NULL,
    ElementType NVARCHAR(255) NULL
)
GO
CREATE TABLE tblWaiveReason (
    WaiveReasonID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active BIT NULL,
    Description NVARCHAR(255) NULL,
    WaiveFee BIT NULL,
    Code NVARCHAR(255) NULL
)
GO
CREATE TABLE tblZipCode (
    ZipCodeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    CreateByUserID INT NULL,
    ModifyByUserID INT NULL,
    CreateDate DATETIME NULL,
    ModifyDate DATETIME NULL,
    ZipCode NVARCHAR(255) NULL
)
GO
CREATE TABLE tblHoliday (
    HolidayID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    HolidayDate DATETIME NULL,
    Description NVARCHAR(255) NULL
)
GO
CREATE TABLE tblJurisdiction (
    JurisdictionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    JurisdictionCode NVARCHAR(255) NULL,
    JurisdictionDescription NVARCHAR(255) NULL
)
GO
CREATE TABLE tblServiceSetting (
    ServiceSettingID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SettingName NVARCHAR(255) NULL,
    SettingValue NVARCHAR(255) NULL
)
GO
-- Tables that only the given SQL names (no business class of their own).
CREATE TABLE tblRoleRight (
    RoleRightID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RoleID INT NULL,
    RightID INT NULL,
    RightPermission INT NULL
)
GO
CREATE TABLE tblPartyTracker (
    PartyTrackerID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    MachineName NVARCHAR(255) NULL,
    Location NVARCHAR(255) NULL,
    SourceTableName NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    LastUpdate DATETIME NULL
)
GO
CREATE TABLE tblLoginHistory (
    LoginHistoryID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    LoginUserID INT NULL,
    LoginDate DATETIME NULL,
    MachineName NVARCHAR(255) NULL,
    ApplicationName NVARCHAR(255) NULL,
    Successful BIT NULL
)
GO
CREATE TABLE tblUserActiveCase (
    UserActiveCaseID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    CaseID INT NULL,
    MachineName NVARCHAR(255) NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblCaseViewHistory (
    CaseViewHistoryID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    LoginHistoryID INT NULL,
    SourceTableName NVARCHAR(255) NULL,
    SourceTableID INT NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblCourtTypeEventType (
    CourtTypeEventTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtTypeID INT NULL,
    EventTypeID INT NULL
)
GO
CREATE TABLE tblNotificationType (
    NotificationTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    NotificationType NVARCHAR(255) NULL,
    QueryID INT NULL,
    ReportID INT NULL,
    PrinterName NVARCHAR(255) NULL,
    ExportShare NVARCHAR(255) NULL,
    ModifyByUserID INT NULL,
    ModifyDate DATETIME NULL
)
GO
CREATE TABLE tblCourtRoom (
    CourtRoomID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtRoomCode NVARCHAR(255) NULL,
    CourtRoomDescription NVARCHAR(255) NULL,
    Active BIT NULL
)
GO
CREATE TABLE tblJudge (
    JudgeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    Active BIT NULL
)
GO
CREATE TABLE OfficerSchedule (
    OfficerScheduleID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    [Date] NVARCHAR(50) NULL,
    StartTime NVARCHAR(50) NULL,
    EndTime NVARCHAR(50) NULL
)
GO
CREATE TABLE MLParty (
    MLPartyID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    AttorneyFileNumber NVARCHAR(255) NULL,
    [Type] NVARCHAR(255) NULL,
    LastOrBusinessName NVARCHAR(255) NULL,
    FirstName NVARCHAR(255) NULL,
    MiddleName NVARCHAR(255) NULL,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL,
    CreateByUserID INT NULL,
    CreateDate DATETIME NULL
)
GO
CREATE TABLE tblErrorLog (
    ErrorLogID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ErrorType NVARCHAR(50) NULL,
    ErrorText NVARCHAR(MAX) NULL,
    ErrorSource NVARCHAR(255) NULL,
    MachineName NVARCHAR(255) NULL,
    PartyID INT NULL,
    CreateDate DATETIME NULL
)
GO
-- A charge with its statute's description, by the phase the charge is in.
CREATE VIEW view_CaseCharge AS
SELECT cc.*, COALESCE(sc.StatuteDescription, sp.StatuteDescription, si.StatuteDescription) AS StatuteDescription
FROM tblCaseCharge cc
LEFT OUTER JOIN tblStatute sc ON sc.StatuteID = cc.CourtStatuteID
LEFT OUTER JOIN tblStatute sp ON sp.StatuteID = cc.ProsecutorStatuteID
LEFT OUTER JOIN tblStatute si ON si.StatuteID = cc.InitialStatuteID
GO
-- "Last, First Middle" of a party's newest name; a business name alone.
CREATE FUNCTION dbo.fnGetDisplayNameByPartyID (@PartyID INT)
RETURNS NVARCHAR(800)
AS
BEGIN
    RETURN ISNULL((SELECT TOP 1 CASE WHEN ISNULL(FirstName, '') = '' THEN LastOrBusinessName
        ELSE ISNULL(LastOrBusinessName, '') + ', ' + FirstName + CASE WHEN ISNULL(MiddleName, '') = '' THEN '' ELSE ' ' + MiddleName END END
        FROM tblPartyName WHERE PartyID = @PartyID ORDER BY PartyNameID DESC), '')
END
GO
-- The date part of a date and time given as text.
CREATE FUNCTION dbo.fnToShortDateTime (@Value NVARCHAR(50))
RETURNS DATETIME
AS
BEGIN
    RETURN CAST(CAST(@Value AS DATE) AS DATETIME)
END
GO
-- Adds (ID 0) or changes a party's availability and returns its ID; 0 when the time overlaps
-- another availability of the party.
CREATE PROCEDURE win_AddEditPartyAvailability_2_7
    @PartyAvailabilityID INT, @PartyID INT, @StartDateTime DATETIME, @EndDateTime DATETIME, @UserID INT
AS
BEGIN
    IF EXISTS (SELECT 1 FROM tblPartyAvailability WHERE PartyID = @PartyID AND PartyAvailabilityID <> @PartyAvailabilityID
               AND StartDateTime < @EndDateTime AND EndDateTime > @StartDateTime)
    BEGIN
        SELECT 0
        RETURN
    END
    IF @PartyAvailabilityID = 0
    BEGIN
        INSERT INTO tblPartyAvailability (PartyID, StartDateTime, EndDateTime, CreateByUserID, CreateDate, ModifyByUserID, ModifyDate)
        VALUES (@PartyID, @StartDateTime, @EndDateTime, @UserID, GETDATE(), @UserID, GETDATE())
        SELECT CAST(SCOPE_IDENTITY() AS INT)
    END
    ELSE
    BEGIN
        UPDATE tblPartyAvailability SET StartDateTime = @StartDateTime, EndDateTime = @EndDateTime, ModifyByUserID = @UserID, ModifyDate = GETDATE()
        WHERE PartyAvailabilityID = @PartyAvailabilityID
        SELECT @PartyAvailabilityID
    END
END
GO
-- One member of a case's mailing list.
CREATE PROCEDURE win_spInsertMailListParty_2_7
    @CaseID INT, @AttorneyFileNumber NVARCHAR(255), @Type NVARCHAR(255), @LastOrBusinessName NVARCHAR(255),
    @FirstName NVARCHAR(255), @MiddleName NVARCHAR(255), @Address1 NVARCHAR(255), @Address2 NVARCHAR(255),
    @City NVARCHAR(255), @State NVARCHAR(255), @Zip NVARCHAR(255), @CreateByUserID INT
AS
BEGIN
    INSERT INTO MLParty (CaseID, AttorneyFileNumber, [Type], LastOrBusinessName, FirstName, MiddleName, Address1, Address2, City, State, Zip, CreateByUserID, CreateDate)
    VALUES (@CaseID, @AttorneyFileNumber, @Type, @LastOrBusinessName, @FirstName, @MiddleName, @Address1, @Address2, @City, @State, @Zip, @CreateByUserID, GETDATE())
    -- The member becomes a party with that name and address, on the case as a MAIL party.
    DECLARE @PartyID INT, @CasePartyID INT
    INSERT INTO tblParty (PrimaryPartyType, Active, CreateByUserID, CreateDate) VALUES ('MAIL', 1, @CreateByUserID, GETDATE())
    SET @PartyID = SCOPE_IDENTITY()
    INSERT INTO tblPartyName (PartyID, PartyNameType, LastOrBusinessName, FirstName, MiddleName, CreateDate) VALUES (@PartyID, '0', @LastOrBusinessName, @FirstName, @MiddleName, GETDATE())
    INSERT INTO tblPartyAddress (PartyID, Address1, Address2, City, State, Zip, AddressType, CreatedWithinCaseID, Active, CreateByUserID, CreateDate)
    VALUES (@PartyID, @Address1, @Address2, @City, @State, @Zip, 'MAIL', @CaseID, 1, @CreateByUserID, GETDATE())
    INSERT INTO tblCaseParty (CaseID, PartyID, PartySequence, CasePartyType, CreateByUserID, CreateDate)
    VALUES (@CaseID, @PartyID, (SELECT ISNULL(MAX(PartySequence), 0) + 1 FROM tblCaseParty WHERE CaseID = @CaseID), 'MAIL', @CreateByUserID, GETDATE())
    SET @CasePartyID = SCOPE_IDENTITY()
    INSERT INTO tblCasePartyAddress (CasePartyID, PartyAddressID) SELECT @CasePartyID, MAX(PartyAddressID) FROM tblPartyAddress WHERE PartyID = @PartyID
END
GO
-- The jail booking charge of a case's charge (same booking number) with its bond amount.
CREATE PROCEDURE win_GetJailbookingChargeWithBondAmountByCaseIDAndCaseChargeID_2_5
    @CaseID INT, @CaseChargeID INT
AS
BEGIN
    SELECT TOP 1 jbc.*
    FROM tblJailBookingCharge jbc
    INNER JOIN tblJailBooking jb ON jb.JailBookingID = jbc.JailBookingID
    INNER JOIN tblCaseCharge cc ON cc.BookingNumber = jb.BookingNumber
    WHERE cc.CaseID = @CaseID AND cc.CaseChargeID = @CaseChargeID AND ISNULL(jbc.BondAmount, 0) > 0
    ORDER BY jbc.JailBookingChargeID DESC
END
GO
-- The other cases where the party stands with the same party type.
CREATE PROCEDURE win_RelatedCasesContainingPartyAndPartyTypeExists_2_7
    @CaseID INT, @PartyID INT, @CasePartyType NVARCHAR(255)
AS
BEGIN
    SELECT 0 AS [Select], c.CaseID, c.CaseNumber, cp.CasePartyID, cp.CasePartyType
    FROM tblCaseParty cp INNER JOIN tblCase c ON c.CaseID = cp.CaseID
    WHERE cp.PartyID = @PartyID AND cp.CasePartyType = @CasePartyType AND cp.CaseID <> @CaseID
    ORDER BY c.CaseNumber
END
GO
-- Fees whose scheduled statute change has not been applied yet.
CREATE PROCEDURE win_GetFeesToRecalculatePerCurrentStatute_2_6
AS
BEGIN
    SELECT f.* FROM tblFee f
    WHERE EXISTS (SELECT 1 FROM tblFeeStatuteChangeSchedule s WHERE s.FeeID = f.FeeID AND s.CompleteDateTime IS NULL AND s.StartDateTime <= GETDATE())
END
GO
-- How many open case fees of a fee a statute change would recalculate.
CREATE PROCEDURE win_GetCaseFeeCountForFeeIDPerStatuteChanged_2_6
    @FEEID INT
AS
BEGIN
    SELECT COUNT(*) FROM tblCaseFee WHERE FeeID = @FEEID AND ISNULL(AmountOutstanding, 0) > 0
END
GO
-- Active users a case note can be shared with.
CREATE PROCEDURE win_GetUsersForCaseNoteSharing_2_7
AS
BEGIN
    SELECT p.PartyID, dbo.fnGetDisplayNameByPartyID(p.PartyID) AS DisplayName, p.UserRoleID, p.UserLogin
    FROM tblParty p
    WHERE ISNULL(p.UserLogin, '') <> '' AND ISNULL(p.UserActive, 0) = 1
    ORDER BY DisplayName
END
GO
-- A case of the defendant, with a citation of the same offense date written by the same officer.
CREATE PROCEDURE win_FindCaseForSimilarCitation_2_7
    @DefendantID INT, @OffenseDate DATETIME, @OfficerBadgeNumber NVARCHAR(255)
AS
BEGIN
    SELECT TOP 1 c.CaseID
    FROM tblCase c
    INNER JOIN tblCaseParty cp ON cp.CaseID = c.CaseID AND cp.PartyID = @DefendantID
    INNER JOIN tblCaseCharge cc ON cc.CaseID = c.CaseID
    INNER JOIN tblCaseParty ocp ON ocp.CaseID = c.CaseID
    INNER JOIN tblParty o ON o.PartyID = ocp.PartyID AND o.BadgeNumber = @OfficerBadgeNumber
    WHERE CAST(CONVERT(VARCHAR(10), cc.OffenseDate, 112) AS DATETIME) = CAST(CONVERT(VARCHAR(10), @OffenseDate, 112) AS DATETIME)
    ORDER BY c.CaseID DESC
END
GO
-- Agencies (parties of a type) for the citation search.
CREATE PROCEDURE win_GetAgenciesForCitationSearch_2_5
    @PartyType NVARCHAR(50)
AS
BEGIN
    SELECT p.PartyID, p.PartyCode, dbo.fnGetDisplayNameByPartyID(p.PartyID) AS DisplayName
    FROM tblParty p WHERE p.PrimaryPartyType = @PartyType AND ISNULL(p.Active, 1) = 1
    ORDER BY p.PartyCode
END
GO
CREATE PROCEDURE win_GetCountyBranchesForCitationSearch_2_5
AS
BEGIN
    SELECT CountyBranchID, CountyBranchCode, CountyBranchDescription FROM tblCountyBranch ORDER BY CountyBranchCode
END
GO
-- Activates a web registration: the party's login becomes active.
CREATE PROCEDURE Web_ActivateRegistration
    @PartyID INT
AS
BEGIN
    UPDATE tblParty SET UserActive = 1, Active = 1, ModifyDate = GETDATE() WHERE PartyID = @PartyID
END
GO
-- Rejects an attorney's web registration: the party's login stays inactive.
CREATE PROCEDURE Win_RejectAttorneyRegistration
    @PartyID INT
AS
BEGIN
    UPDATE tblParty SET UserActive = 0, ModifyDate = GETDATE() WHERE PartyID = @PartyID
END
GO
CREATE PROCEDURE InsertErrorLog
    @ErrorType NVARCHAR(50), @ErrorText NVARCHAR(MAX), @ErrorSource NVARCHAR(255) = NULL, @MachineName NVARCHAR(255) = NULL, @PartyID INT = NULL
AS
BEGIN
    INSERT INTO tblErrorLog (ErrorType, ErrorText, ErrorSource, MachineName, PartyID, CreateDate)
    VALUES (@ErrorType, @ErrorText, @ErrorSource, @MachineName, @PartyID, GETDATE())
END
GO
-- Seed: the versions the login checks, one court type with its case number sequence, one administrator.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'System', 'DBVersion', '2.7.0.0')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'System', 'AppMinVersion', '0.0.0.0')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'System', 'EncryptPassword', 'False')
-- Civil and traffic citations (013's citation entry and batch search under Case > New From Batch).
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'System', 'CivilTraffic', 'True')
-- The citation scan transmitter (001) under Case > New From Batch.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'System', 'EnableCitationScanTransmitterOption', 'True')
INSERT INTO tblSequenceNumber (SequenceNumber, RequireFirstSequence, Description) VALUES (0, 0, 'Case numbers')
INSERT INTO tblCourtType (CourtTypeCode, CourtTypeDescription, Active, SequenceNumberID, CaseNumberFormat) VALUES ('CT', 'Court', 1, 1, '{YYYY}-{CT}-{SEQ6}{ID}')
INSERT INTO tblRole (RoleName, RoleDescription, Active) VALUES ('Administrator', 'Administrator', 1)
INSERT INTO tblParty (PartyCode, PrimaryPartyType, UserLogin, UserPassword, UserGUID, UserRoleID, UserActive, Active, CreateDate)
VALUES ('ADMIN', 'USER', 'admin', 'admin', 0, 1, 1, 1, GETDATE())
INSERT INTO tblPartyName (PartyID, PartyNameType, LastOrBusinessName, FirstName, CreateDate) VALUES (1, '0', 'Administrator', '', GETDATE())
GO
-- The rights the program asks for by name, all granted to the administrator's role.
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('AcceptPendingCase', 'AcceptPendingCase'),
    ('AccessCaseType_', 'AccessCaseType_'),
    ('AccessCourtType_', 'AccessCourtType_'),
    ('AccessEventType_', 'AccessEventType_'),
    ('AddFeeToAllCases', 'AddFeeToAllCases'),
    ('AddRemoveCaseFees', 'AddRemoveCaseFees'),
    ('AddSpecialEvent', 'AddSpecialEvent'),
    ('AddStorageItem', 'AddStorageItem'),
    ('AdministerUITextReplacements', 'AdministerUITextReplacements'),
    ('Admin_tblZipCode', 'Admin_tblZipCode'),
    ('AllowChargeResequence', 'AllowChargeResequence'),
    ('AllowCheckSendToCollections', 'AllowCheckSendToCollections'),
    ('AllowEditPartyCalendars', 'AllowEditPartyCalendars'),
    ('AllowLinkEditPartyCalendars', 'AllowLinkEditPartyCalendars'),
    ('AllowRelateCasesToolOption', 'AllowRelateCasesToolOption'),
    ('AllowScheduleAboveMaxCaseLoad', 'AllowScheduleAboveMaxCaseLoad'),
    ('AllowViewConfidentialCase', 'AllowViewConfidentialCase'),
    ('AllowViewConfidentialParty', 'AllowViewConfidentialParty'),
    ('AllowViewExpungedCase', 'AllowViewExpungedCase'),
    ('AllowViewExpungedParty', 'AllowViewExpungedParty'),
    ('AllowViewSealedCase', 'AllowViewSealedCase'),
    ('AllowViewSealedParty', 'AllowViewSealedParty'),
    ('AllowWeaponsLicenseGetLicenseNumber', 'AllowWeaponsLicenseGetLicenseNumber'),
    ('AllowWeaponsLicensePrintSubmission', 'AllowWeaponsLicensePrintSubmission'),
    ('AllowWeaponsLicenseReprintSubmission', 'AllowWeaponsLicenseReprintSubmission'),
    ('AppealCase', 'AppealCase'),
    ('ApplyBondToFees', 'ApplyBondToFees'),
    ('ApplySealWithName', 'ApplySealWithName'),
    ('ApplySignatureCurrentUser', 'ApplySignatureCurrentUser'),
    ('ApplySignatureDateTime', 'ApplySignatureDateTime'),
    ('ApplySignatureDefendant', 'ApplySignatureDefendant'),
    ('ApplySignatureJudge', 'ApplySignatureJudge'),
    ('ApplySignatureMagistrate', 'ApplySignatureMagistrate'),
    ('ApplySignatureOfficer', 'ApplySignatureOfficer'),
    ('ApplySignaturePlaintiff', 'ApplySignaturePlaintiff'),
    ('ApplySignaturePrompt', 'ApplySignaturePrompt'),
    ('ApplySignatureSelectParty', 'ApplySignatureSelectParty'),
    ('ApproveChecks', 'ApproveChecks'),
    ('AssessedCaseFeeEffectiveDateReadOnly', 'AssessedCaseFeeEffectiveDateReadOnly'),
    ('AssignBondsToNewCaseByBookingNumber', 'AssignBondsToNewCaseByBookingNumber'),
    ('AssignHomeLocation_Casefile', 'AssignHomeLocation_Casefile'),
    ('AssignHomeLocation_Evidence', 'AssignHomeLocation_Evidence'),
    ('AssignPartiesToCompliances', 'AssignPartiesToCompliances'),
    ('AssignStartingCheckNumber', 'AssignStartingCheckNumber'),
    ('AutoDisposeCase', 'AutoDisposeCase'),
    ('AutoPostTransactionsInList', 'AutoPostTransactionsInList'),
    ('BondForfeitureRealization', 'BondForfeitureRealization'),
    ('BondManagement', 'BondManagement'),
    ('BypassSwearInMagistrate', 'BypassSwearInMagistrate'),
    ('BypassSwearInOfficer', 'BypassSwearInOfficer'),
    ('CaseDocketDeleteImage', 'CaseDocketDeleteImage'),
    ('CaseFileAccess', 'CaseFileAccess'),
    ('CaseListPartyTrackerUnlock', 'CaseListPartyTrackerUnlock'),
    ('CasePartyAlertManagement', 'CasePartyAlertManagement'),
    ('CashierAccess', 'CashierAccess'),
    ('ChangeCourtTypeAndCaseTypeOnChildCase', 'ChangeCourtTypeAndCaseTypeOnChildCase'),
    ('ChangeDivision', 'ChangeDivision'),
    ('ChangePartyType', 'ChangePartyType'),
    ('ChangeResponsibleParty', 'ChangeResponsibleParty'),
    ('ChangeTransaction', 'ChangeTransaction'),
    ('ChecksAccess', 'ChecksAccess'),
    ('CompleteMarriageHistory', 'CompleteMarriageHistory'),
    ('ConfidentialCase', 'ConfidentialCase'),
    ('CopyClosedCase', 'CopyClosedCase'),
    ('CopyDriversLicense', 'CopyDriversLicense'),
    ('CopyEvidenceFromPrevious', 'CopyEvidenceFromPrevious'),
    ('CreateAgencyChecks', 'CreateAgencyChecks'),
    ('CreatePaymentPlan', 'CreatePaymentPlan'),
    ('CreatePendingCase', 'CreatePendingCase'),
    ('DeleteCase', 'DeleteCase'),
    ('DeleteCaseAlert', 'DeleteCaseAlert'),
    ('DeleteCaseCharge', 'DeleteCaseCharge'),
    ('DeleteCaseCompliance', 'DeleteCaseCompliance'),
    ('DeleteCaseDocket', 'DeleteCaseDocket'),
    ('DeleteRequestStorageItem', 'DeleteRequestStorageItem'),
    ('DeleteStorageItem', 'DeleteStorageItem'),
    ('DeleteUnassessedFees', 'DeleteUnassessedFees'),
    ('DisapproveChecks', 'DisapproveChecks'),
    ('DisburseBondRelease', 'DisburseBondRelease'),
    ('EditBatchAgency', 'EditBatchAgency'),
    ('EditBatchCountyBranch', 'EditBatchCountyBranch'),
    ('EditCaseJudgeAssignmentHistory', 'EditCaseJudgeAssignmentHistory'),
    ('EditCaseNumberAllFields', 'EditCaseNumberAllFields'),
    ('EditCaseParty_', 'EditCaseParty_'),
    ('EditCaseParty_ATT', 'EditCaseParty_ATT'),
    ('EditCaseParty_DefaultPlaintiff', 'EditCaseParty_DefaultPlaintiff'),
    ('EditCaseParty_JDG', 'EditCaseParty_JDG'),
    ('EditCaseStyle', 'EditCaseStyle'),
    ('EditCaseStyleText', 'EditCaseStyleText'),
    ('EditChargeIdentifierFields_Court', 'EditChargeIdentifierFields_Court'),
    ('EditChargeIdentifierFields_Initial', 'EditChargeIdentifierFields_Initial'),
    ('EditChargeIdentifierFields_Prosecutor', 'EditChargeIdentifierFields_Prosecutor'),
    ('EditCitationNumber', 'EditCitationNumber'),
    ('EditClosedFile', 'EditClosedFile'),
    ('EditEFileRejectReason', 'EditEFileRejectReason'),
    ('EditFinalizedRedemptionAmount', 'EditFinalizedRedemptionAmount'),
    ('EditPaymentPlanSchedule', 'EditPaymentPlanSchedule'),
    ('EditPaymentPlanScheduleDueDate', 'EditPaymentPlanScheduleDueDate'),
    ('EditPendingCheck', 'EditPendingCheck'),
    ('EditSpecialRights', 'EditSpecialRights'),
    ('EditTransactionWithoutSupervisorOverride', 'EditTransactionWithoutSupervisorOverride'),
    ('EvidenceAccess', 'EvidenceAccess'),
    ('ExportImagesFromCaseList', 'ExportImagesFromCaseList'),
    ('ExpungeCase', 'ExpungeCase'),
    ('FinalizePurge', 'FinalizePurge'),
    ('FinalizeRedemptionAmountDue', 'FinalizeRedemptionAmountDue'),
    ('FinalizeReport', 'FinalizeReport'),
    ('FinanceCloseoutAccess', 'FinanceCloseoutAccess'),
    ('HideCase', 'HideCase'),
    ('ICPMuniModifyCharge', 'ICPMuniModifyCharge'),
    ('ImportExportPayments', 'ImportExportPayments'),
    ('ManageOwnSignature', 'ManageOwnSignature'),
    ('ManagePartySignature', 'ManagePartySignature'),
    ('ManageSignatures', 'ManageSignatures'),
    ('MergeParties', 'MergeParties'),
    ('ModifyOrReissueChecks', 'ModifyOrReissueChecks'),
    ('ModifyTransaction', 'ModifyTransaction'),
    ('MoveBatch', 'MoveBatch'),
    ('MoveToNextqueue', 'MoveToNextqueue'),
    ('OpenOrCloseAccountingDate', 'OpenOrCloseAccountingDate'),
    ('PaymentPlan_SendToCollections', 'PaymentPlan_SendToCollections'),
    ('PostIssuedBonds', 'PostIssuedBonds'),
    ('PrintChecks', 'PrintChecks'),
    ('ProsecutorRecommendation', 'ProsecutorRecommendation'),
    ('PublicTerminalUser', 'PublicTerminalUser'),
    ('RegistryAllowCommentEdit', 'RegistryAllowCommentEdit'),
    ('RequestManagement', 'RequestManagement'),
    ('RequestStorageItem', 'RequestStorageItem'),
    ('RetentionManagement', 'RetentionManagement'),
    ('Run_IFAS_AP_Export', 'Run_IFAS_AP_Export'),
    ('SealCase', 'SealCase'),
    ('SealCaseDocket', 'SealCaseDocket'),
    ('SelectDefaultConsolidationDocketDate', 'SelectDefaultConsolidationDocketDate'),
    ('SelectItemsForChildCase', 'SelectItemsForChildCase'),
    ('SendToRedaction', 'SendToRedaction'),
    ('SendToTCATS', 'SendToTCATS'),
    ('ShowCreatedInCaseDockets', 'ShowCreatedInCaseDockets'),
    ('SplitChecks', 'SplitChecks'),
    ('StorageMaintenance', 'StorageMaintenance'),
    ('SupervisorOverride', 'SupervisorOverride'),
    ('TransactionAddREGISTRYorGARNISHMENTPayment', 'TransactionAddREGISTRYorGARNISHMENTPayment'),
    ('TransactionAddRemoveCase', 'TransactionAddRemoveCase'),
    ('TransactionAddRemoveHoldAcntPayment', 'TransactionAddRemoveHoldAcntPayment'),
    ('TransactionAddRemoveNonCaseFee', 'TransactionAddRemoveNonCaseFee'),
    ('TransactionAddRemovePayment', 'TransactionAddRemovePayment'),
    ('TransactionCreate', 'TransactionCreate'),
    ('TransactionDeleteUnposted', 'TransactionDeleteUnposted'),
    ('TransactionEditNonCaseFee', 'TransactionEditNonCaseFee'),
    ('TransactionOpen', 'TransactionOpen'),
    ('TransactionPost', 'TransactionPost'),
    ('TransactionSaveUnposted', 'TransactionSaveUnposted'),
    ('TransferClosedCase', 'TransferClosedCase'),
    ('UnassessFees', 'UnassessFees'),
    ('UnlockBatch', 'UnlockBatch'),
    ('UnlockReadOnlyCase', 'UnlockReadOnlyCase'),
    ('UnsealCaseDocket', 'UnsealCaseDocket'),
    ('UpdateCaseFees', 'UpdateCaseFees'),
    ('UpdateFeesPerStatuteChange', 'UpdateFeesPerStatuteChange'),
    ('UpdateOtherCasePartyAddresses', 'UpdateOtherCasePartyAddresses'),
    ('ViewAuditHistory', 'ViewAuditHistory'),
    ('ViewCaseAlways', 'ViewCaseAlways'),
    ('ViewCaseMarkedHideFromWeb', 'ViewCaseMarkedHideFromWeb'),
    ('ViewCaseOnlyWhenCaseParty', 'ViewCaseOnlyWhenCaseParty'),
    ('ViewCashierCloseoutPaymentsReceived', 'ViewCashierCloseoutPaymentsReceived'),
    ('ViewChecksInfrmChecks', 'ViewChecksInfrmChecks'),
    ('ViewConfidentialAddress', 'ViewConfidentialAddress'),
    ('ViewEditCourtNote', 'ViewEditCourtNote'),
    ('ViewEditJudgeNote', 'ViewEditJudgeNote'),
    ('ViewEditPrivateNote', 'ViewEditPrivateNote'),
    ('ViewEditProsecutorNote', 'ViewEditProsecutorNote'),
    ('ViewEditUserInfo', 'ViewEditUserInfo'),
    ('ViewOriginalImages', 'ViewOriginalImages'),
    ('ViewOtherActiveCaseUsers', 'ViewOtherActiveCaseUsers'),
    ('ViewSealedCaseDocket', 'ViewSealedCaseDocket'),
    ('ViewSealedCaseDocketText', 'ViewSealedCaseDocketText'),
    ('ViewVORStatusColumn', 'ViewVORStatusColumn'),
    ('WaiveFees', 'WaiveFees')
GO
-- The right of the seed court type (cCourtType.GetRightName).
INSERT INTO tblRight (RightName, RightDescription) VALUES ('CourtTypeCT', 'Cases of court type CT')
GO
-- The main window's menus: each needs its item right and its category right (frmMain.CanAccessMenu).
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('Menu_mnuFile', 'Menu_mnuFile'),
    ('MenuCategory_mnuFile', 'MenuCategory_mnuFile'),
    ('Menu_mnuCaseManagement', 'Menu_mnuCaseManagement'),
    ('MenuCategory_mnuCaseManagement', 'MenuCategory_mnuCaseManagement'),
    ('Menu_mnuPrint', 'Menu_mnuPrint'),
    ('MenuCategory_mnuPrint', 'MenuCategory_mnuPrint'),
    ('Menu_mnuAccounting', 'Menu_mnuAccounting'),
    ('MenuCategory_mnuAccounting', 'MenuCategory_mnuAccounting'),
    ('Menu_mnuReports', 'Menu_mnuReports'),
    ('MenuCategory_mnuReports', 'MenuCategory_mnuReports'),
    ('Menu_mnuAdmin', 'Menu_mnuAdmin'),
    ('MenuCategory_mnuAdmin', 'MenuCategory_mnuAdmin'),
    ('Menu_mnuTracking', 'Menu_mnuTracking'),
    ('MenuCategory_mnuTracking', 'MenuCategory_mnuTracking'),
    ('Menu_mnuTools', 'Menu_mnuTools'),
    ('MenuCategory_mnuTools', 'MenuCategory_mnuTools'),
    ('Menu_mnuHelp', 'Menu_mnuHelp'),
    ('MenuCategory_mnuHelp', 'MenuCategory_mnuHelp')
GO
-- And each item of those menus, by its name.
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('Menu_mnuNewMuni', 'Menu_mnuNewMuni'),
    ('MenuCategory_mnuNewMuni', 'MenuCategory_mnuNewMuni'),
    ('Menu_btnNewCaseMuni', 'Menu_btnNewCaseMuni'),
    ('MenuCategory_btnNewCaseMuni', 'MenuCategory_btnNewCaseMuni'),
    ('Menu_btnNewPendingCaseMuni', 'Menu_btnNewPendingCaseMuni'),
    ('MenuCategory_btnNewPendingCaseMuni', 'MenuCategory_btnNewPendingCaseMuni'),
    ('Menu_mnuNewCaseBatchMuni', 'Menu_mnuNewCaseBatchMuni'),
    ('MenuCategory_mnuNewCaseBatchMuni', 'MenuCategory_mnuNewCaseBatchMuni'),
    ('Menu_btnCitationBatchMuni', 'Menu_btnCitationBatchMuni'),
    ('MenuCategory_btnCitationBatchMuni', 'MenuCategory_btnCitationBatchMuni'),
    ('Menu_btnCitationScanTransmitterMuni', 'Menu_btnCitationScanTransmitterMuni'),
    ('MenuCategory_btnCitationScanTransmitterMuni', 'MenuCategory_btnCitationScanTransmitterMuni'),
    ('Menu_btnBatchSearchMuni', 'Menu_btnBatchSearchMuni'),
    ('MenuCategory_btnBatchSearchMuni', 'MenuCategory_btnBatchSearchMuni'),
    ('Menu_mnuSearchCasesMuni', 'Menu_mnuSearchCasesMuni'),
    ('MenuCategory_mnuSearchCasesMuni', 'MenuCategory_mnuSearchCasesMuni'),
    ('Menu_mnuByListPopupMuni', 'Menu_mnuByListPopupMuni'),
    ('MenuCategory_mnuByListPopupMuni', 'MenuCategory_mnuByListPopupMuni'),
    ('Menu_btnCourtDocketMuni', 'Menu_btnCourtDocketMuni'),
    ('MenuCategory_btnCourtDocketMuni', 'MenuCategory_btnCourtDocketMuni'),
    ('Menu_mnuImportListPopupMuni', 'Menu_mnuImportListPopupMuni'),
    ('MenuCategory_mnuImportListPopupMuni', 'MenuCategory_mnuImportListPopupMuni'),
    ('Menu_mnuMostRecentCasesMuni', 'Menu_mnuMostRecentCasesMuni'),
    ('MenuCategory_mnuMostRecentCasesMuni', 'MenuCategory_mnuMostRecentCasesMuni'),
    ('Menu_btnCaseFileTrackerMuni', 'Menu_btnCaseFileTrackerMuni'),
    ('MenuCategory_btnCaseFileTrackerMuni', 'MenuCategory_btnCaseFileTrackerMuni'),
    ('Menu_btnCentralScanningMuni', 'Menu_btnCentralScanningMuni'),
    ('MenuCategory_btnCentralScanningMuni', 'MenuCategory_btnCentralScanningMuni'),
    ('Menu_btnLogOff', 'Menu_btnLogOff'),
    ('MenuCategory_btnLogOff', 'MenuCategory_btnLogOff'),
    ('Menu_btnRelog', 'Menu_btnRelog'),
    ('MenuCategory_btnRelog', 'MenuCategory_btnRelog'),
    ('Menu_btnExit', 'Menu_btnExit'),
    ('MenuCategory_btnExit', 'MenuCategory_btnExit'),
    ('Menu_btnNewCase', 'Menu_btnNewCase'),
    ('MenuCategory_btnNewCase', 'MenuCategory_btnNewCase'),
    ('Menu_btnNewPendingCase', 'Menu_btnNewPendingCase'),
    ('MenuCategory_btnNewPendingCase', 'MenuCategory_btnNewPendingCase'),
    ('Menu_mnuNewCaseBatch', 'Menu_mnuNewCaseBatch'),
    ('MenuCategory_mnuNewCaseBatch', 'MenuCategory_mnuNewCaseBatch'),
    ('Menu_btnCitationBatch', 'Menu_btnCitationBatch'),
    ('MenuCategory_btnCitationBatch', 'MenuCategory_btnCitationBatch'),
    ('Menu_btnCitationScanTransmitter', 'Menu_btnCitationScanTransmitter'),
    ('MenuCategory_btnCitationScanTransmitter', 'MenuCategory_btnCitationScanTransmitter'),
    ('Menu_btnBatchSearch', 'Menu_btnBatchSearch'),
    ('MenuCategory_btnBatchSearch', 'MenuCategory_btnBatchSearch'),
    ('Menu_btnSearch', 'Menu_btnSearch'),
    ('MenuCategory_btnSearch', 'MenuCategory_btnSearch'),
    ('Menu_mnuByListPopup', 'Menu_mnuByListPopup'),
    ('MenuCategory_mnuByListPopup', 'MenuCategory_mnuByListPopup'),
    ('Menu_btnByCourtDocket', 'Menu_btnByCourtDocket'),
    ('MenuCategory_btnByCourtDocket', 'MenuCategory_btnByCourtDocket'),
    ('Menu_mnuImportListPopup', 'Menu_mnuImportListPopup'),
    ('MenuCategory_mnuImportListPopup', 'MenuCategory_mnuImportListPopup'),
    ('Menu_mnuExportListPopup', 'Menu_mnuExportListPopup'),
    ('MenuCategory_mnuExportListPopup', 'MenuCategory_mnuExportListPopup'),
    ('Menu_mnuMostRecentCases', 'Menu_mnuMostRecentCases'),
    ('MenuCategory_mnuMostRecentCases', 'MenuCategory_mnuMostRecentCases'),
    ('Menu_btnOldCaseFileTracking', 'Menu_btnOldCaseFileTracking'),
    ('MenuCategory_btnOldCaseFileTracking', 'MenuCategory_btnOldCaseFileTracking'),
    ('Menu_btnCentralScanning', 'Menu_btnCentralScanning'),
    ('MenuCategory_btnCentralScanning', 'MenuCategory_btnCentralScanning'),
    ('Menu_btnCashier', 'Menu_btnCashier'),
    ('MenuCategory_btnCashier', 'MenuCategory_btnCashier'),
    ('Menu_btnBondManagement', 'Menu_btnBondManagement'),
    ('MenuCategory_btnBondManagement', 'MenuCategory_btnBondManagement'),
    ('Menu_btnIssuedBonds', 'Menu_btnIssuedBonds'),
    ('MenuCategory_btnIssuedBonds', 'MenuCategory_btnIssuedBonds'),
    ('Menu_btnBondForfeitureRealization', 'Menu_btnBondForfeitureRealization'),
    ('MenuCategory_btnBondForfeitureRealization', 'MenuCategory_btnBondForfeitureRealization'),
    ('Menu_btnCashierCloseout', 'Menu_btnCashierCloseout'),
    ('MenuCategory_btnCashierCloseout', 'MenuCategory_btnCashierCloseout'),
    ('Menu_btnSupervisorCloseout', 'Menu_btnSupervisorCloseout'),
    ('MenuCategory_btnSupervisorCloseout', 'MenuCategory_btnSupervisorCloseout'),
    ('Menu_btnChecks', 'Menu_btnChecks'),
    ('MenuCategory_btnChecks', 'MenuCategory_btnChecks'),
    ('Menu_btnCreateAgencyChecks', 'Menu_btnCreateAgencyChecks'),
    ('MenuCategory_btnCreateAgencyChecks', 'MenuCategory_btnCreateAgencyChecks'),
    ('Menu_btnPaymentPlans', 'Menu_btnPaymentPlans'),
    ('MenuCategory_btnPaymentPlans', 'MenuCategory_btnPaymentPlans'),
    ('Menu_btnPayoff', 'Menu_btnPayoff'),
    ('MenuCategory_btnPayoff', 'MenuCategory_btnPayoff'),
    ('Menu_mnuCalendar', 'Menu_mnuCalendar'),
    ('MenuCategory_mnuCalendar', 'MenuCategory_mnuCalendar'),
    ('Menu_btnJudgesCalendar', 'Menu_btnJudgesCalendar'),
    ('MenuCategory_btnJudgesCalendar', 'MenuCategory_btnJudgesCalendar'),
    ('Menu_btnPartyCalendar', 'Menu_btnPartyCalendar'),
    ('MenuCategory_btnPartyCalendar', 'MenuCategory_btnPartyCalendar'),
    ('Menu_btnPartyEditPartyCalendarLinks', 'Menu_btnPartyEditPartyCalendarLinks'),
    ('MenuCategory_btnPartyEditPartyCalendarLinks', 'MenuCategory_btnPartyEditPartyCalendarLinks'),
    ('Menu_btnOfficerCalendar', 'Menu_btnOfficerCalendar'),
    ('MenuCategory_btnOfficerCalendar', 'MenuCategory_btnOfficerCalendar'),
    ('Menu_btnDashboard', 'Menu_btnDashboard'),
    ('MenuCategory_btnDashboard', 'MenuCategory_btnDashboard'),
    ('Menu_btnTracking', 'Menu_btnTracking'),
    ('MenuCategory_btnTracking', 'MenuCategory_btnTracking'),
    ('Menu_btnMyCheckouts', 'Menu_btnMyCheckouts'),
    ('MenuCategory_btnMyCheckouts', 'MenuCategory_btnMyCheckouts'),
    ('Menu_btnSendEmail', 'Menu_btnSendEmail'),
    ('MenuCategory_btnSendEmail', 'MenuCategory_btnSendEmail'),
    ('Menu_btnClearAttachments', 'Menu_btnClearAttachments'),
    ('MenuCategory_btnClearAttachments', 'MenuCategory_btnClearAttachments'),
    ('Menu_btnPrintScreen', 'Menu_btnPrintScreen'),
    ('MenuCategory_btnPrintScreen', 'MenuCategory_btnPrintScreen'),
    ('Menu_btnCloseOpenCases', 'Menu_btnCloseOpenCases'),
    ('MenuCategory_btnCloseOpenCases', 'MenuCategory_btnCloseOpenCases'),
    ('Menu_btnConsolidateOpenCases', 'Menu_btnConsolidateOpenCases'),
    ('MenuCategory_btnConsolidateOpenCases', 'MenuCategory_btnConsolidateOpenCases'),
    ('Menu_btnTransferCase', 'Menu_btnTransferCase'),
    ('MenuCategory_btnTransferCase', 'MenuCategory_btnTransferCase'),
    ('Menu_btnCopyDockets', 'Menu_btnCopyDockets'),
    ('MenuCategory_btnCopyDockets', 'MenuCategory_btnCopyDockets'),
    ('Menu_btnSeal', 'Menu_btnSeal'),
    ('MenuCategory_btnSeal', 'MenuCategory_btnSeal'),
    ('Menu_btnExpunge', 'Menu_btnExpunge'),
    ('MenuCategory_btnExpunge', 'MenuCategory_btnExpunge'),
    ('Menu_btnConfidential', 'Menu_btnConfidential'),
    ('MenuCategory_btnConfidential', 'MenuCategory_btnConfidential'),
    ('Menu_btnHideFromWeb', 'Menu_btnHideFromWeb'),
    ('MenuCategory_btnHideFromWeb', 'MenuCategory_btnHideFromWeb'),
    ('Menu_btnVORRequired', 'Menu_btnVORRequired'),
    ('MenuCategory_btnVORRequired', 'MenuCategory_btnVORRequired'),
    ('Menu_btnPrinters', 'Menu_btnPrinters'),
    ('MenuCategory_btnPrinters', 'MenuCategory_btnPrinters'),
    ('Menu_btnSetLabelPrinter', 'Menu_btnSetLabelPrinter'),
    ('MenuCategory_btnSetLabelPrinter', 'MenuCategory_btnSetLabelPrinter'),
    ('Menu_btnSetReportsPrinter', 'Menu_btnSetReportsPrinter'),
    ('MenuCategory_btnSetReportsPrinter', 'MenuCategory_btnSetReportsPrinter'),
    ('Menu_btnSetFormsPrinter', 'Menu_btnSetFormsPrinter'),
    ('MenuCategory_btnSetFormsPrinter', 'MenuCategory_btnSetFormsPrinter'),
    ('Menu_btnSetCheckPrinter', 'Menu_btnSetCheckPrinter'),
    ('MenuCategory_btnSetCheckPrinter', 'MenuCategory_btnSetCheckPrinter'),
    ('Menu_btnClearPrinters', 'Menu_btnClearPrinters'),
    ('MenuCategory_btnClearPrinters', 'MenuCategory_btnClearPrinters'),
    ('Menu_mnuWindowSize', 'Menu_mnuWindowSize'),
    ('MenuCategory_mnuWindowSize', 'MenuCategory_mnuWindowSize'),
    ('Menu_btn1280', 'Menu_btn1280'),
    ('MenuCategory_btn1280', 'MenuCategory_btn1280'),
    ('Menu_btn1024', 'Menu_btn1024'),
    ('MenuCategory_btn1024', 'MenuCategory_btn1024'),
    ('Menu_btn800', 'Menu_btn800'),
    ('MenuCategory_btn800', 'MenuCategory_btn800'),
    ('Menu_btn640', 'Menu_btn640'),
    ('MenuCategory_btn640', 'MenuCategory_btn640'),
    ('Menu_btnChangePassword', 'Menu_btnChangePassword'),
    ('MenuCategory_btnChangePassword', 'MenuCategory_btnChangePassword'),
    ('Menu_btnUserOptions', 'Menu_btnUserOptions'),
    ('MenuCategory_btnUserOptions', 'MenuCategory_btnUserOptions'),
    ('Menu_btnRepairScan', 'Menu_btnRepairScan'),
    ('MenuCategory_btnRepairScan', 'MenuCategory_btnRepairScan'),
    ('Menu_btnViewUserGuide', 'Menu_btnViewUserGuide'),
    ('MenuCategory_btnViewUserGuide', 'MenuCategory_btnViewUserGuide'),
    ('Menu_btnWhatsNew', 'Menu_btnWhatsNew'),
    ('MenuCategory_btnWhatsNew', 'MenuCategory_btnWhatsNew'),
    ('Menu_btnAbout', 'Menu_btnAbout'),
    ('MenuCategory_btnAbout', 'MenuCategory_btnAbout'),
    ('Menu_btnCopyCase', 'Menu_btnCopyCase'),
    ('MenuCategory_btnCopyCase', 'MenuCategory_btnCopyCase')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight
GO
-- What the administration screens of the main program (010) need: the
-- Admin menu's queries (frmMain lists each tblQuery row of type Admin as Admin_<QueryKey>_<QueryID>),
-- the field defaults that frmAdmin and frmAdminDetail show and require, the rights they ask for,
-- the Tools menu's item rights, and the commands that frmKeyboardCustomize binds to keys.
-- (frmAdmin drops the character before ORDER BY as it joins its WHERE part: two spaces stand there.)
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, AccessRightName, QueryText) VALUES
    (1, 'Roles and Rights', 'Rights', 'Admin', 'RightsAdmin', ''),
    (1, 'Keyboard Shortcuts', 'tblCommandMap', 'Admin', '', ''),
    (1, 'Fees', 'tblFee', 'Admin', 'Admin_tblFee', 'SELECT * FROM tblFee  ORDER BY FeeCode'),
    (1, 'Lookups', 'tblLookup', 'Admin', 'Admin_tblLookup', 'SELECT * FROM tblLookup  ORDER BY LookupGroup, Code'),
    (1, 'Notification Types', 'tblNotificationType', 'Admin', 'Admin_tblNotificationType', 'SELECT * FROM tblNotificationType  ORDER BY NotificationType')
GO
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, DisplayOrder, FieldVisible, IsRequired) VALUES
    ('tblFee', 'FeeID', 'int', 1, 1, 0),
    ('tblFee', 'FeeCode', 'string', 2, 1, 1),
    ('tblFee', 'FeeDescription', 'string', 3, 1, 1),
    ('tblFee', 'FeeBaseAmount', 'decimal', 4, 1, 0),
    ('tblFee', 'Active', 'boolean', 5, 1, 0),
    ('tblFeeDisbursement', 'FeeDisbursementID', 'int', 1, 1, 0),
    ('tblFeeDisbursement', 'FeeID', 'int', 2, 1, 0),
    ('tblFeeDisbursement', 'DisbursementCode', 'string', 3, 1, 1),
    ('tblFeeDisbursement', 'FeePercentage', 'decimal', 4, 1, 0),
    ('tblLookup', 'LookupID', 'int', 1, 1, 0),
    ('tblLookup', 'LookupGroup', 'string', 2, 1, 1),
    ('tblLookup', 'Code', 'string', 3, 1, 1),
    ('tblLookup', 'Description', 'string', 4, 1, 0),
    ('tblLookup', 'Active', 'boolean', 5, 1, 0),
    ('tblNotificationType', 'NotificationTypeID', 'int', 1, 1, 0),
    ('tblNotificationType', 'NotificationType', 'string', 2, 1, 1),
    ('tblNotificationType', 'Description', 'string', 3, 1, 0),
    ('tblNotificationType', 'Subject', 'string', 4, 1, 0)
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('RightsAdmin', 'RightsAdmin'), ('Admin_tblFee', 'Admin_tblFee'), ('Admin_tblLookup', 'Admin_tblLookup'),
    ('Admin_tblNotificationType', 'Admin_tblNotificationType')
GO
-- The administrator's role holds every right.
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission)
SELECT 1, RightID, 5 FROM tblRight WHERE RightID NOT IN (SELECT RightID FROM tblRoleRight WHERE RoleID = 1)
GO
-- The commands that the screens read through CourtKeys; ShortCut and DefaultShortCut hold the
-- key code as a number (System.Windows.Forms.Keys), 0 for none.
INSERT INTO tblCommandMap (CommandCategory, CommandName, CommandDescription, DefaultShortCut, ShortCut) VALUES
    ('General', 'CancelOperation', 'Cancel the dialog', '27', '27'),
    ('General', 'RefreshScreen', 'Refresh the screen', '116', '116'),
    ('General', 'Print', 'Print', '0', '0'),
    ('General', 'FocusOnSearch', 'Move to the search or the other grid', '0', '0'),
    ('General', 'TemplateEdit', 'Edit the field''s template', '0', '0'),
    ('Grid', 'AddRow', 'Add a row', '0', '0'),
    ('Grid', 'DeleteRow', 'Delete a row (Ctrl) or clear the cell', '0', '0'),
    ('Grid', 'DeleteRowForce', 'Delete a row without asking', '0', '0'),
    ('Grid', 'DuplicateRow', 'Duplicate the row', '0', '0'),
    ('Grid', 'ShowDetail', 'Show the row in detail', '0', '0'),
    ('Grid', 'StartEdit', 'Edit the cell', '13', '13'),
    ('Grid', 'ViewAudit', 'Audit history of the cell', '0', '0'),
    ('Grid', 'ViewAuditTree', 'Audit history of the record', '0', '0'),
    ('Grid', 'FieldInfo', 'Field information', '0', '0'),
    ('Grid', 'DoLookup', 'Look up a value', '0', '0'),
    ('Grid', 'SetCurrentDate', 'Enter the current date', '0', '0'),
    ('Case', 'NewCase', 'New case', '0', '0'),
    ('Case', 'OpenCase', 'Open a case', '0', '0'),
    ('Case', 'CloseCaseForm', 'Close the case', '0', '0'),
    ('Case', 'EditParty', 'Edit the party', '0', '0'),
    ('Case', 'EditChargeCountSequence', 'Change the charges'' count order', '0', '0'),
    ('Case', 'ToggleDetails', 'Show or hide details', '0', '0'),
    ('Case', 'SetTabColor', 'Colour the case tab', '0', '0'),
    ('Docket', 'DocketFind', 'Find in the dockets', '131142', '131142'),
    ('Docket', 'DocketFindNext', 'Find the next', '114', '114'),
    ('Docket', 'DocketHighlight', 'Highlight the docket', '0', '0'),
    ('Images', 'Scan', 'Scan', '0', '0'),
    ('Images', 'CopyImages', 'Copy pages', '0', '0'),
    ('Images', 'PasteImages', 'Paste pages', '0', '0'),
    ('Wizard', 'WizardNext', 'Next step', '0', '0'),
    ('Wizard', 'WizardPrevious', 'Previous step', '0', '0'),
    ('Wizard', 'WizardFinish', 'Finish', '0', '0')
GO
-- What frmResetPassword asks of a new password when the court sets no stricter rules.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES
    ('', 'System', 'PasswordRegEx', '^.{5,}$'),
    ('', 'System', 'PasswordSecurityRequirement', 'A password has at least 5 characters.')
GO
-- What 010's calendars, reports and dashboard need: the reports that the
-- Reports menu lists (tblQuery rows of type Report, with their fields; the layouts are
-- 010_FENRIZACourtWindows/src/Reports/<QueryKey>.rpt), the dashboard's query, its right and grouping.

INSERT INTO tblRight (RightName, RightDescription) VALUES ('DashboardOpenCases', 'Dashboard: open cases')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName = 'DashboardOpenCases'
GO
-- Report layouts are read from this folder (relative to the program's working folder).
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'System', 'DefaultReportPath', 'Reports/')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'System', 'DashboardGroupFields', 'CaseStatus')
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) VALUES (1, 'Court Events', 'CourtEventsByDate', 'Report', '',
    'SELECT e.StartDateTime, e.EventTypeDescription, e.JudgeName, e.CourtRoomCode, c.CaseNumber FROM tblEvent e LEFT JOIN tblCaseEvent ce ON ce.EventID = e.EventID LEFT JOIN tblCase c ON c.CaseID = ce.CaseID WHERE e.StartDateTime >= CAST(@BeginDate AS DATE) AND e.StartDateTime < DATEADD(day, 1, CAST(@EndDate AS DATE)) ORDER BY e.StartDateTime, c.CaseNumber')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'BeginDate', 'DateTime', '6', 'Begin Date', 1 FROM tblQuery WHERE QueryKey = 'CourtEventsByDate'
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'EndDate', 'DateTime', '6', 'End Date', 1 FROM tblQuery WHERE QueryKey = 'CourtEventsByDate'
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) VALUES (1, 'Cases by Status', 'CasesByStatus', 'Report', '',
    'SELECT CaseNumber, CaseStyle, CaseStatus, CreateDate FROM tblCase WHERE CaseStatus = @CaseStatus ORDER BY CaseNumber')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'CaseStatus', 'String', '16', 'Case Status', 1 FROM tblQuery WHERE QueryKey = 'CasesByStatus'
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, DashboardRightName, HideOnMainMenu, QueryText) VALUES (1, 'Open Cases', 'DashboardOpenCases', 'CaseList', 'DashboardOpenCases', 1,
    'SELECT CaseID, CaseNumber, CaseStatus, CreateDate FROM tblCase WHERE CaseStatus <> ''CLOS'' ORDER BY CaseNumber')
GO
-- The Print menu lists the reports of ProgramControl Case while a case is open; this one is shown on screen.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, QueryText) VALUES (1, 'Case Events', 'CaseEvents', 'Report', 'Case', 'Screen',
    'SELECT c.CaseNumber, ce.CaseStartDateTime, e.EventTypeDescription, e.CourtRoomCode FROM tblCase c JOIN tblCaseEvent ce ON ce.CaseID = c.CaseID JOIN tblEvent e ON e.EventID = ce.EventID WHERE c.CaseID = @CaseID ORDER BY ce.CaseStartDateTime')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseID', 'Int32', '11', 'Case', 1, 'cCase', 'CaseID' FROM tblQuery WHERE QueryKey = 'CaseEvents'
GO
-- The court docket's Indigent Status Form (layout Reports/ApplicationOfCriminalIndigentStatus.rpt): the
-- selected case's defendant, shown on screen.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, HideOnMainMenu, QueryText) VALUES (1, 'Application of Criminal Indigent Status', 'ApplicationOfCriminalIndigentStatus', 'Report', '', 'Screen', 1,
    'SELECT c.CaseNumber, n.LastOrBusinessName, n.FirstName, n.MiddleName, p.DOB FROM tblCase c LEFT JOIN tblParty p ON p.PartyID = c.FirstDefendantID LEFT JOIN tblPartyName n ON n.PartyID = p.PartyID AND n.PartyNameType = ''0'' WHERE c.CaseID = @CaseID')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseID', 'Int32', '11', 'Case', 1, 'cCase', 'CaseID' FROM tblQuery WHERE QueryKey = 'ApplicationOfCriminalIndigentStatus'
GO
-- The court docket's Plea Form (layout Reports/PleaForm.rpt), the court type's query of special use PLEA:
-- the case's defendant, and the pleas entered (the case event's InCourtPlea).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, HideOnMainMenu, QueryText) VALUES (1, 'Plea Form', 'PleaForm', 'Report', '', 'Screen', 1,
    'SELECT c.CaseNumber, n.LastOrBusinessName, n.FirstName FROM tblCase c LEFT JOIN tblPartyName n ON n.PartyID = c.FirstDefendantID AND n.PartyNameType = ''0'' WHERE c.CaseID = @CaseID')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseID', 'Int32', '11', 'Case', 1, 'cCase', 'CaseID' FROM tblQuery WHERE QueryKey = 'PleaForm'
    UNION ALL SELECT QueryID, 'InCourtPlea', 'String', '16', 'Plea', 0, 'cCaseEvent', 'InCourtPlea' FROM tblQuery WHERE QueryKey = 'PleaForm'
GO
-- A case event's notice to appear (layout Reports/NoticeToAppearCaseEvent.rpt): the Print menu of the
-- case's Events and the court docket's Batch Print (reports of ProgramControl CaseEvents), one a selected hearing;
-- not on the Reports menu, which hands it no hearing.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, HideOnMainMenu, QueryText) VALUES (1, 'Hearing Notice', 'NoticeToAppearCaseEvent', 'Report', 'CaseEvents', 'Screen', 1,
    'SELECT c.CaseNumber, n.LastOrBusinessName, n.FirstName, ce.CaseStartDateTime, e.EventTypeDescription, e.CourtRoomCode FROM tblCaseEvent ce JOIN tblCase c ON c.CaseID = ce.CaseID LEFT JOIN tblEvent e ON e.EventID = ce.EventID LEFT JOIN tblPartyName n ON n.PartyID = c.FirstDefendantID AND n.PartyNameType = ''0'' WHERE ce.CaseEventID = @CaseEventID')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseEventID', 'Int32', '11', 'Hearing', 1, 'cCaseEvent', 'CaseEventID' FROM tblQuery WHERE QueryKey = 'NoticeToAppearCaseEvent'
GO
-- The bond issued (layout Reports/BondIssued.rpt), the report that the Bonds tab's Print menu (reports of
-- ProgramControl CaseBonds) names "bondissued": the selected bond, its case and defendant; not on the Reports menu.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, HideOnMainMenu, QueryText) VALUES (1, 'Bond Issued', 'BondIssued', 'Report', 'CaseBonds', 'Screen', 1,
    'SELECT c.CaseNumber, b.BondNumber, b.BondAmount, b.DateIssued, n.LastOrBusinessName, n.FirstName FROM tblCaseBond b LEFT JOIN tblCase c ON c.CaseID = b.CaseID LEFT JOIN tblPartyName n ON n.PartyID = b.DefendantPartyID AND n.PartyNameType = ''0'' WHERE b.CaseBondID = @CaseBondID')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseBondID', 'Int32', '11', 'Bond', 1, 'cCaseBond', 'CaseBondID' FROM tblQuery WHERE QueryKey = 'BondIssued'
GO
-- The warrant (layout Reports/WAR.rpt): Print > Process Action of the Active Process prints the report keyed by
-- the process action's type code (PrintDoc), here the seeded type WAR: the warrant with its case and defendant.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, HideOnMainMenu, QueryText) VALUES (1, 'Warrant', 'WAR', 'Report', '', 'Screen', 1,
    'SELECT c.CaseNumber, pa.WarrantNumber, pa.OrderDate, pa.SetBondAmount, n.LastOrBusinessName, n.FirstName FROM tblCaseProcessAction pa JOIN tblCase c ON c.CaseID = pa.CaseID LEFT JOIN tblPartyName n ON n.PartyID = c.FirstDefendantID AND n.PartyNameType = ''0'' WHERE pa.CaseProcessActionID = @CaseProcessActionID')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseProcessActionID', 'Int32', '11', 'Process Action', 1, 'cCaseProcessAction', 'CaseProcessActionID' FROM tblQuery WHERE QueryKey = 'WAR'
GO
-- The label reports that the code prints by key, each a plain layout under Reports/:
-- CaseLabel (the new case screens with the option to print a case label, to the label printer), EvidenceLabel (Evidences >
-- Print Label; an empty Printer shows it on screen) and CaseDocketBarcode (a docket's label, from a docket added
-- under a code that prints its label and from the scan batch), shown on screen.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, HideOnMainMenu, QueryText) VALUES (1, 'Case Label', 'CaseLabel', 'Report', '', 'Label', 1,
    'SELECT c.CaseNumber, c.CaseStyle, n.LastOrBusinessName, n.FirstName FROM tblCase c LEFT JOIN tblPartyName n ON n.PartyID = c.FirstDefendantID AND n.PartyNameType = ''0'' WHERE c.CaseID = @CaseID')
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, HideOnMainMenu, QueryText) VALUES (1, 'Evidence Label', 'EvidenceLabel', 'Report', '', '', 1,
    'SELECT c.CaseNumber, ce.Exhibit, e.EvidenceID, e.Description FROM tblEvidence e LEFT JOIN tblCaseEvidence ce ON ce.EvidenceID = e.EvidenceID LEFT JOIN tblCase c ON c.CaseID = ce.CaseID WHERE e.EvidenceID = @EvidenceID')
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, HideOnMainMenu, QueryText) VALUES (1, 'Docket Label', 'CaseDocketBarcode', 'Report', '', 'Screen', 1,
    'SELECT c.CaseNumber, d.CaseDocketID, d.DocketDate, d.DocketText FROM tblCaseDocket d JOIN tblCase c ON c.CaseID = d.CaseID WHERE d.CaseDocketID = @CaseDocketID')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseID', 'Int32', '11', 'Case', 1, 'cCase', 'CaseID' FROM tblQuery WHERE QueryKey = 'CaseLabel'
    UNION ALL SELECT QueryID, 'EvidenceID', 'Int32', '11', 'Evidence', 1, 'cEvidence', 'EvidenceID' FROM tblQuery WHERE QueryKey = 'EvidenceLabel'
    UNION ALL SELECT QueryID, 'CaseDocketID', 'Int32', '11', 'Docket', 1, 'cCaseDocket', 'CaseDocketID' FROM tblQuery WHERE QueryKey = 'CaseDocketBarcode'
GO
CREATE TABLE tblJudgeAssignmentCounter (
    JudgeAssignmentCounterID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtTypeID INT NULL,
    DivisionID INT NULL,
    JudgeID INT NULL,
    AssignmentCount INT NULL,
    ModifyDate DATETIME NULL
)
GO
-- Case search and the case screen (010): the seed court type's uniform case number, which the
-- case search matches as county code, year, court type and six-digit sequence.
UPDATE tblCourtType SET UniformCaseNumberFormat = '{YYYY}{CT}{SEQ6}{ID}' WHERE CourtTypeCode = 'CT' AND UniformCaseNumberFormat IS NULL
GO
-- The case screen opens a case of the seed court type with the right AccessCourtType_ and its code.
INSERT INTO tblRight (RightName, RightDescription) SELECT 'AccessCourtType_CT', 'Open cases of court type CT' WHERE NOT EXISTS (SELECT 1 FROM tblRight WHERE RightName = 'AccessCourtType_CT')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight r WHERE RightName = 'AccessCourtType_CT' AND NOT EXISTS (SELECT 1 FROM tblRoleRight rr WHERE rr.RoleID = 1 AND rr.RightID = r.RightID)
GO
-- The seed court type's presentation: which tabs of the case screen and sections of its General
-- tab show (the screen hides every tab of a court type without one).
INSERT INTO tblCourtTypePresentation (General, Parties, Charges, Dockets, Fees, Bonds, CaseNotes, General_Parties, General_Charges, General_Dockets, General_Events, GeneralPresentationKey)
SELECT 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 'CT' WHERE EXISTS (SELECT 1 FROM tblCourtType WHERE CourtTypeCode = 'CT' AND CourtTypePresentationID IS NULL)
GO
UPDATE tblCourtType SET CourtTypePresentationID = (SELECT MAX(CourtTypePresentationID) FROM tblCourtTypePresentation WHERE GeneralPresentationKey = 'CT') WHERE CourtTypeCode = 'CT' AND CourtTypePresentationID IS NULL
GO
-- The cashier's seed (010's Accounting menu): the payment types it takes and the fees of the seed
-- court type CT that cases owe (each added only when no other script seeded its code).
INSERT INTO tblPaymentType (PaymentType, PaymentTypeDescription, PaymentCategory, EnableNSF)
    SELECT 'CASH', 'Cash', 'CASH', 0 WHERE NOT EXISTS (SELECT 1 FROM tblPaymentType WHERE PaymentType = 'CASH')
GO
INSERT INTO tblPaymentType (PaymentType, PaymentTypeDescription, PaymentCategory, EnableNSF)
    SELECT 'CHECK', 'Check', 'CHECK', 0 WHERE NOT EXISTS (SELECT 1 FROM tblPaymentType WHERE PaymentType = 'CHECK')
GO
INSERT INTO tblFee (CourtTypeID, FeeCode, FeeShortDescription, FeeDescription, FeeBaseAmount, Active)
    SELECT 1, 'FINE', 'Fine', 'Fine', 100, 1 WHERE NOT EXISTS (SELECT 1 FROM tblFee WHERE FeeCode = 'FINE')
GO
INSERT INTO tblFee (CourtTypeID, FeeCode, FeeShortDescription, FeeDescription, FeeBaseAmount, Active)
    SELECT 1, 'COST', 'Court Cost', 'Court Cost', 50, 1 WHERE NOT EXISTS (SELECT 1 FROM tblFee WHERE FeeCode = 'COST')
GO
-- Court type CT's restitution fee (fee type 2, Restitution): a charge's restitution details are
-- owed on the case as fees of it (tblCourtType.RestitutionFeeID).
INSERT INTO tblFee (FeeType, CourtTypeID, FeeCode, FeeShortDescription, FeeDescription, FeeBaseAmount, Active) VALUES (2, 1, 'REST', 'Restitution', 'Restitution', 0, 1)
GO
UPDATE tblCourtType SET RestitutionFeeID = (SELECT FeeID FROM tblFee WHERE FeeCode = 'REST') WHERE CourtTypeCode = 'CT'
GO
-- The fee groups that the Fees tab's Add Fee Group offers (a court type's groups are those of its
-- fees, tblFeeGroupFee, the fee group's child table in frmAdmin): one for the fine, one for the court cost.
INSERT INTO tblFeeGroup (FeeGroupDescription, DefaultBaseFineAmount, DisplayOrder) VALUES ('Fine', 0, 1), ('Court Cost', 0, 2)
GO
INSERT INTO tblFeeGroupFee (FeeGroupID, FeeID) SELECT g.FeeGroupID, f.FeeID FROM tblFeeGroup g, tblFee f WHERE g.FeeGroupDescription = 'Fine' AND f.FeeCode = 'FINE'
INSERT INTO tblFeeGroupFee (FeeGroupID, FeeID) SELECT g.FeeGroupID, f.FeeID FROM tblFeeGroup g, tblFee f WHERE g.FeeGroupDescription = 'Court Cost' AND f.FeeCode = 'COST'
GO
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, DisplayOrder, FieldVisible, IsRequired, ComboListValue) VALUES
    ('tblFeeGroupFee', 'FeeGroupFeeID', 'int', 1, 1, 0, NULL),
    ('tblFeeGroupFee', 'FeeGroupID', 'int', 2, 1, 0, NULL),
    ('tblFeeGroupFee', 'FeeID', 'int', 3, 1, 1, '-tblFee|FeeID|FeeCode|')
GO
-- Each fee's money goes to one disbursement (a case fee is paid through its disbursements).
INSERT INTO tblFeeDisbursement (FeeID, DisbursementCode)
    SELECT FeeID, FeeCode FROM tblFee WHERE FeeCode IN ('FINE', 'COST', 'REST') AND FeeID NOT IN (SELECT FeeID FROM tblFeeDisbursement WHERE FeeID IS NOT NULL)
GO
-- The receipt that the cashier prints and files with the cases (the query keyed Receipt, its layout
-- 010_FENRIZACourtWindows/src/Reports/Receipt.rpt): what the transaction paid on each case's fees.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES (1, 'Receipt', 'Receipt', 'Report', 1,
    'SELECT t.ReceiptNumber, t.CashierDate, t.TransactionName, c.CaseNumber, f.FeeCode, d.AmountPaid FROM tblTransaction t JOIN tblTransactionDetail d ON d.TransactionID = t.TransactionID LEFT JOIN tblCase c ON c.CaseID = d.CaseID LEFT JOIN tblFee f ON f.FeeID = d.FeeID WHERE t.TransactionID = @TransactionID ORDER BY c.CaseNumber, f.FeeCode')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'TransactionID', 'Integer', '11', 'Transaction', 1 FROM tblQuery WHERE QueryKey = 'Receipt'
GO
-- A transaction's detail (the Fees tab's Transactions > Detail, layout Reports/TransactionDetail.rpt):
-- each entry with its case, fee, amount owed and paid.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES (1, 'Transaction Detail', 'TransactionDetail', 'Report', 1,
    'SELECT t.ReceiptNumber, t.CashierDate, t.Status, c.CaseNumber, f.FeeCode, d.TotalFee, d.AmountPaid FROM tblTransaction t JOIN tblTransactionDetail d ON d.TransactionID = t.TransactionID LEFT JOIN tblCase c ON c.CaseID = d.CaseID LEFT JOIN tblFee f ON f.FeeID = d.FeeID WHERE t.TransactionID = @TransactionID ORDER BY d.TransactionDetailID')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'TransactionID', 'Integer', '11', 'Transaction', 1 FROM tblQuery WHERE QueryKey = 'TransactionDetail'
GO
-- The docket that files a posted receipt on each of its cases.
INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, AutoDocket, DocketCodeGroup)
    SELECT 'RECEIPT', 'Receipt', 'Receipt', 1, 1, '' WHERE NOT EXISTS (SELECT 1 FROM tblDocketCode WHERE DocketCode = 'RECEIPT')
GO
-- Open Existing (frmOpenReceipt): the receipts that its search fields find (@Predicate).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES (1, 'Search receipts', 'SearchTransaction', 'Financial', 1,
    'SELECT DISTINCT t.TransactionID, t.ReceiptNumber, chk.CheckNumber, t.CashierDate, t.TransactionName, tp.ReferenceNumber, t.Status FROM tblTransaction t LEFT JOIN tblTransactionPayment tp ON tp.TransactionID = t.TransactionID LEFT JOIN tblTransactionDetail d ON d.TransactionID = t.TransactionID LEFT JOIN tblCase c ON c.CaseID = d.CaseID LEFT JOIN tblCheckDetail cd ON cd.TransactionID = t.TransactionID LEFT JOIN tblCheck chk ON chk.CheckID = cd.CheckID @Predicate ORDER BY t.TransactionID DESC')
GO
-- Rights and seed rows of the checks, agency checks, payment plan, payoff and bond screens of the
-- main program (010), reached from frmMain's Accounting menu (their menu rights are above).
-- A defendant with two open cases whose fines are outstanding (payment plans, bonds), an agency
-- owed its share of last month's payments (agency checks), and a bondsman's pending purchase of
-- bonds (issued bonds). The fine is the cashier's FINE above.
INSERT INTO tblFee (FeeType, Active, FeeBaseAmount, FeeCode, FeeDescription, FeeShortDescription, CourtTypeID, DisplayOrder) VALUES
    (0, 1, 0, 'AGYDISB', 'Agency Disbursement', 'Agency Disb', 1, 2), (0, 1, 0, 'BONDISSUE', 'Issued Bonds', 'Issued Bonds', 0, 3)
GO
INSERT INTO tblParty (PartyCode, PrimaryPartyType, Active, CreateDate) VALUES ('PLANDEF1', 'DEF', 1, GETDATE()), ('AGENCY1', 'AGENCY', 1, GETDATE()), ('AGENCY2', 'AGENCY', 1, GETDATE()), ('BONDSMAN1', 'BONDSMAN', 1, GETDATE())
GO
INSERT INTO tblPartyName (PartyID, PartyNameType, LastOrBusinessName, FirstName, CreateDate)
    SELECT PartyID, '0', CASE PartyCode WHEN 'PLANDEF1' THEN 'Doe' WHEN 'AGENCY1' THEN 'County Sheriff' WHEN 'AGENCY2' THEN 'City Police' ELSE 'Quick Bail' END, CASE PartyCode WHEN 'PLANDEF1' THEN 'John' ELSE '' END, GETDATE()
    FROM tblParty WHERE PartyCode IN ('PLANDEF1', 'AGENCY1', 'AGENCY2', 'BONDSMAN1')
GO
INSERT INTO tblPartyAddress (PartyID, Address1, City, State, Zip, AddressType, Active, CreateDate)
    SELECT PartyID, '1 Main St', 'Springfield', 'FL', '32000', 'HOME', 1, GETDATE() FROM tblParty WHERE PartyCode IN ('PLANDEF1', 'AGENCY1', 'AGENCY2', 'BONDSMAN1')
GO
INSERT INTO tblCase (CourtTypeID, CaseNumber, CaseStatus, CaseOpenDate, CaseOpenYear, FirstDefendantID, CreateDate)
    SELECT 1, '2026-CT-900001', 'OPEN', GETDATE(), 2026, PartyID, GETDATE() FROM tblParty WHERE PartyCode = 'PLANDEF1'
GO
INSERT INTO tblCase (CourtTypeID, CaseNumber, CaseStatus, CaseOpenDate, CaseOpenYear, FirstDefendantID, CreateDate)
    SELECT 1, '2026-CT-900002', 'OPEN', GETDATE(), 2026, PartyID, GETDATE() FROM tblParty WHERE PartyCode = 'PLANDEF1'
GO
INSERT INTO tblCaseParty (CaseID, PartyID, PartySequence, CasePartyType, CreateDate)
    SELECT CaseID, FirstDefendantID, 1, 'DEF', GETDATE() FROM tblCase WHERE CaseNumber LIKE '2026-CT-90000%'
GO
INSERT INTO tblCaseFee (CaseID, FeeID, Assessed, TotalFee, AmountOutstanding, AmountPaid, WaivedAmount, CreateDate, EffectiveDate)
    SELECT c.CaseID, f.FeeID, 1, CASE c.CaseNumber WHEN '2026-CT-900001' THEN 600 ELSE 300 END, CASE c.CaseNumber WHEN '2026-CT-900001' THEN 600 ELSE 300 END, 0, 0, GETDATE(), GETDATE()
    FROM tblCase c, tblFee f WHERE c.CaseNumber LIKE '2026-CT-90000%' AND f.FeeCode = 'FINE'
GO
INSERT INTO tblCaseBond (CaseID, BondNumber, BondAmount, BondAmountPaid, BondAmountAvailable, DefendantPartyID, PostDate, ForfeitDate, NonCase)
    SELECT CaseID, 'B-' + RIGHT(CaseNumber, 1), 250, 250, 250, FirstDefendantID, GETDATE(), CASE CaseNumber WHEN '2026-CT-900002' THEN DATEADD(day, -10, GETDATE()) ELSE NULL END, 0
    FROM tblCase WHERE CaseNumber LIKE '2026-CT-90000%'
GO
INSERT INTO tblSequenceNumber (SequenceNumber, Description) VALUES (1000, 'Agency Disbursement checks')
GO
INSERT INTO tblCheckAccount (Active, RightName, AccountName, FeeID, RequirePrintApproval, SequenceID)
    SELECT 1, '', 'Agency Disbursement', FeeID, 0, (SELECT MAX(SequenceNumberID) FROM tblSequenceNumber) FROM tblFee WHERE FeeCode = 'AGYDISB'
GO
INSERT INTO tblMasterGL (AgencyID, CheckAccountID, GLCode, MasterGLDescription, GLDescription, Active)
    SELECT p.PartyID, a.CheckAccountID, CASE p.PartyCode WHEN 'AGENCY1' THEN '001-3510' ELSE '001-3520' END, 'Agency share of fines', 'Agency share of fines', 1
    FROM tblParty p, tblCheckAccount a WHERE p.PartyCode IN ('AGENCY1', 'AGENCY2') AND a.AccountName = 'Agency Disbursement'
GO
INSERT INTO tblTransaction (CreateDate, CashierDate, Status, TransactionName, TotalAmount, CreateByUserID) VALUES (DATEADD(day, -(DAY(GETDATE()) + 5), GETDATE()), DATEADD(day, -(DAY(GETDATE()) + 5), GETDATE()), 'POSTED', 'John Doe', 150, 1)
GO
INSERT INTO tblTransactionDetail (TransactionID, CaseID, FeeID, AmountPaid, EntryType, Quantity, MasterGLID)
    SELECT (SELECT MAX(TransactionID) FROM tblTransaction), c.CaseID, f.FeeID, CASE c.CaseNumber WHEN '2026-CT-900001' THEN 100 ELSE 50 END, 0, 1, g.MasterGLID
    FROM tblCase c, tblFee f, tblMasterGL g WHERE f.FeeCode = 'FINE' AND ((c.CaseNumber = '2026-CT-900001' AND g.GLCode = '001-3510') OR (c.CaseNumber = '2026-CT-900002' AND g.GLCode = '001-3520'))
GO
INSERT INTO tblGLDetail (TransactionDetailID, DisburseAmount, CreateDate, CreateByUserID)
    SELECT d.TransactionDetailID, d.AmountPaid, t.CreateDate, 1 FROM tblTransactionDetail d JOIN tblTransaction t ON t.TransactionID = d.TransactionID WHERE d.MasterGLID IS NOT NULL
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES
    (1, 'Agency checks: amounts owed to agencies', 'AgencyChecks_BMClient', 'System',
     'SELECT g.AgencyID, g.CheckAccountID, d.GLDetailID, g.GLCode, '''' AS FundNumber, '''' AS AccountNumber, g.MasterGLDescription AS AccountDescription, d.DisburseAmount AS Amount, 0 AS AgencyYearlyPayAmount, 0 AS PayAmountExceededAgencyID, 0 AS AmountPaidToAgencyThisYear, g.MasterGLID, a.AccountName FROM tblGLDetail d JOIN tblTransactionDetail td ON td.TransactionDetailID = d.TransactionDetailID LEFT JOIN tblCaseFeeDisbursement cfd ON cfd.CaseFeeDisbursementID = d.CaseFeeDisbursementID JOIN tblMasterGL g ON g.MasterGLID = COALESCE(cfd.MasterGLID, td.MasterGLID) JOIN tblCheckAccount a ON a.CheckAccountID = g.CheckAccountID WHERE d.CheckDetailID IS NULL AND d.CreateDate >= @StartDate AND d.CreateDate < @EndDate ORDER BY g.AgencyID, d.GLDetailID'),
    (1, 'Agency checks: GL details paid by a check', 'AgencyChecks_Update', 'System', 'UPDATE tblGLDetail SET CheckDetailID = @CheckDetailID WHERE GLDetailID IN (@GLDetailIDs)'),
    (1, 'Check search', 'CheckSearch', 'Checks', 'SELECT DISTINCT chk.* FROM tblCheck chk LEFT JOIN tblCheckDetail cd ON cd.CheckID = chk.CheckID @Predicate'),
    (1, 'Receipts of issued bonds', 'ReceiptNumberForBondsISSUED', 'System',
     'SELECT * FROM tblTransaction WHERE Status = ''@TransStatus'' AND TransactionID IN (SELECT TransactionID FROM tblTransactionDetail WHERE FeeID = @IssueBondsFeeID)')
GO
INSERT INTO tblCourtType (CourtTypeCode, CourtTypeDescription, Active, IssueBondsFeeID) SELECT 'NONCASE', 'Non-case receipts', 0, FeeID FROM tblFee WHERE FeeCode = 'BONDISSUE'
GO
INSERT INTO tblTransaction (CreateDate, Status, TransactionName, TotalAmount, CreateByUserID) VALUES (GETDATE(), 'PENDINGTRANS', 'Quick Bail', 500, 1)
GO
INSERT INTO tblTransactionDetail (TransactionID, FeeID, AmountPaid, TotalFee, EntryType, Quantity)
    SELECT (SELECT MAX(TransactionID) FROM tblTransaction), FeeID, 500, 500, 0, 1 FROM tblFee WHERE FeeCode = 'BONDISSUE'
GO
-- What the civil and traffic citation entry (013) reads: the jurisdictions that each agency serves (cPartyAgency.Jurisdictions).
CREATE TABLE tblPartyAgencyJurisdiction (
    PartyAgencyJurisdictionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    JurisdictionID INT NULL
)
GO
-- The party grid of the citation entry (ucPartyGrid) shows one row per field default of the
-- party's fields, all shown; only the last or business name is required until a court changes them.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, DisplayOrder, FieldVisible, IsRequired) VALUES
    ('tblParty', 'SSN', 1, 1, 0), ('tblParty', 'DriversLicenseState', 2, 1, 0), ('tblParty', 'DriversLicenseNumber', 3, 1, 0),
    ('tblParty', 'DriversLicenseClass', 4, 1, 0), ('tblParty', 'DriversLicenseExpirationYear', 5, 1, 0),
    ('tblPartyName', 'LastOrBusinessName', 6, 1, 1), ('tblPartyName', 'FirstName', 7, 1, 0), ('tblPartyName', 'MiddleName', 8, 1, 0),
    ('tblPartyName', 'SuffixName', 9, 1, 0), ('tblParty', 'DOB', 10, 1, 0), ('tblParty', 'Gender', 11, 1, 0), ('tblParty', 'Race', 12, 1, 0),
    ('tblParty', 'Height', 13, 1, 0), ('tblParty', 'Weight', 14, 1, 0), ('tblParty', 'EyeColor', 15, 1, 0), ('tblParty', 'HairColor', 16, 1, 0),
    ('tblPartyAddress', 'Address1', 17, 1, 0), ('tblPartyAddress', 'Address2', 18, 1, 0), ('tblPartyAddress', 'City', 19, 1, 0),
    ('tblPartyAddress', 'State', 20, 1, 0), ('tblPartyAddress', 'Zip', 21, 1, 0), ('tblPartyPhone', 'PhoneNumber', 22, 1, 0)
GO
-- The citation grid's lookup boxes (agency, officers, jurisdiction, the vehicle's state, colour,
-- make and style) take what they list and show from these field defaults.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblCitation', 'AgencyID', 'tblParty', 'agency', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCitation', 'OfficerID', 'tblParty', 'officer', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCitation', 'Officer2ID', 'tblParty', 'officer', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCitation', 'JurisdictionID', 'tblJurisdiction', '', '', 'JurisdictionID', 'JurisdictionCode', 'JurisdictionDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCitation', 'VehicleState', 'tblLookup', 'State', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCitation', 'VehicleColor', 'tblLookup', 'VehicleColor', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCitation', 'VehicleMake', 'tblLookup', 'VehicleMake', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCitation', 'VehicleStyle', 'tblLookup', 'VehicleStyle', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0)
-- Actual and posted speed, which the citation grid makes required when a citation's statute is a
-- speeding one (violation codes 574 and 575).
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldVisible, IsRequired) VALUES
    ('tblCitation', 'ActualSpeed', 1, 0), ('tblCitation', 'PostedSpeed', 1, 0)
GO
CREATE TABLE tblEFileReRecording (
    EFileReRecordingID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EfileID INT NULL,
    ReRecordingNumber NVARCHAR(255) NULL,
    ReRecordingDate DATETIME NULL
)
GO
CREATE TABLE tblEFilePartyAddress (
    EFilePartyAddressID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EfilePartyID INT NULL,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL
)
GO
CREATE TABLE tbleRecord (
    eRecordID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseDocketID INT NULL,
    DocumentType NVARCHAR(255) NULL,
    Names NVARCHAR(MAX) NULL,
    DateSubmitted DATETIME NULL,
    RecordDate DATETIME NULL,
    DocumentRequestDate DATETIME NULL
)
GO
CREATE TABLE tblStorageItemTypePurgeDocumentation (
    StorageItemTypePurgeDocumentationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StorageItemTypeID INT NULL,
    Code NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL
)
GO
CREATE TABLE tblCaseNoteShare (
    CaseNoteShareID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseNoteID INT NULL,
    PartyID INT NULL
)
GO
CREATE TABLE tblDocketRefNumber (
    DocketRefNumberID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    CaseDocketID INT NULL,
    DocketDate DATETIME NULL,
    DocketSequenceNumber INT NULL
)
GO
CREATE TABLE tblInterestRate (
    InterestRateID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BeginDate DATETIME NULL,
    EndDate DATETIME NULL,
    InterestRate DECIMAL(18,6) NULL
)
GO
INSERT INTO tblInterestRate (BeginDate, InterestRate) VALUES ('2020-01-01', 0.05)
GO
CREATE TABLE tblMasterFund (
    MasterFundID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL
)
GO
CREATE TABLE tblMasterAccount (
    MasterAccountID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description NVARCHAR(255) NULL,
    AccountNumber NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPaymentPlanActionTaken (
    PaymentPlanActionTakenID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PaymentPlanID INT NULL,
    PaymentPlanActionID INT NULL,
    ActionDate DATETIME NULL,
    UndoDate DATETIME NULL,
    PriorStatus NVARCHAR(255) NULL,
    DaysExtended INT NULL
)
GO
CREATE TABLE tblPaymentPlanStatusAction (
    PaymentPlanStatusActionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PaymentPlanStatusID INT NULL,
    PaymentPlanActionID INT NULL
)
GO
CREATE TABLE tblEssentialFact (
    EssentialFactID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StatuteID INT NULL,
    Description NVARCHAR(255) NULL
)
GO
CREATE TABLE tblPaymentProviderSetting (
    PaymentProviderSettingID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PaymentProviderID INT NULL,
    SettingName NVARCHAR(255) NULL,
    SettingValue NVARCHAR(255) NULL
)
GO
-- The quick links and sentencing tabs that an in-court presentation (tblIcpPresentation) shows.
CREATE TABLE tblIcpPresentationQuickLink (
    IcpPresentationQuickLinkID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IcpPresentationID INT NULL,
    ControlName NVARCHAR(255) NULL,
    Caption NVARCHAR(255) NULL,
    Sequence INT NULL,
    Visible BIT NULL
)
GO
CREATE TABLE tblIcpPresentationSentencingTab (
    IcpPresentationSentencingTabID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IcpPresentationID INT NULL,
    TabName NVARCHAR(255) NULL,
    Caption NVARCHAR(255) NULL,
    Sequence INT NULL,
    Visible BIT NULL
)
GO
-- The quick links of presentation 0, shown where no presentation fits: every tab, under the button's own caption.
INSERT INTO tblIcpPresentationQuickLink (IcpPresentationID, ControlName, Caption, Sequence, Visible) VALUES
    (0, 'CourtAppearance', '', 1, 1), (0, 'ProcessActions', '', 2, 1), (0, 'ProsecutorPhase', '', 3, 1),
    (0, 'Sentencing', '', 4, 1), (0, 'Fees', '', 5, 1), (0, 'Dockets', '', 6, 1), (0, 'Motions', '', 7, 1),
    (0, 'Compliances', '', 8, 1), (0, 'Events', '', 9, 1), (0, 'Forms', '', 10, 1), (0, 'Summary', '', 11, 1),
    (0, 'MuniSentencing', '', 12, 1)
GO
-- The statuses each bond type has, and the code that undoes a bond action.
CREATE TABLE tblBondTypeBondStatus (
    BondTypeBondStatusID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BondTypeID INT NULL,
    BondStatusID INT NULL
)
GO
-- The charges a fee was assessed for.
CREATE TABLE tblCaseFeeCharge (
    CaseFeeChargeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseFeeID INT NULL,
    CaseChargeID INT NULL
)
GO
-- The court docket's query (the list of a session's cases on its events, that the docket screen and
-- the in-court window show); @EventIDs and @CourtTypeIDs are replaced by lists of IDs.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Court Docket', 'CourtDocket_System', 'CourtDocket',
    'SELECT ce.CaseEventID, c.CaseID, c.CaseNumber, c.CaseStyle, ce.CaseStartDateTime, ce.EventTypeDescription, ce.CourtResult, ce.Remark, ce.InCourtPlea AS Plea FROM tblCaseEvent ce JOIN tblCase c ON c.CaseID = ce.CaseID WHERE ce.EventID IN (@EventIDs) AND c.CourtTypeID IN (@CourtTypeIDs) ORDER BY c.CaseNumber')
GO
-- The in-court window's sentencing tabs are shown unless a setting turns one off.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABCommService', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABCommunity', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABConfineMax', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABConfineMin', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABCredit', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABDLRes', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABDLSus', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABDrug', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABProbation', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABProvNotes', 'True')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'InCourt', 'ICTABSuspended', 'True')
GO
-- Seed rows for 010's new-case, party and copy/transfer screens: their menu rights (granted to the
-- Administrator, with the party types that Admin > Parties edits), the party types a new case takes
-- and charges to file.
INSERT INTO tblRight (RightName, RightDescription)
SELECT n, n FROM (SELECT 'Menu_btnNewCase' AS n UNION ALL SELECT 'MenuCategory_btnNewCase' UNION ALL SELECT 'Menu_btnNewPendingCase'
    UNION ALL SELECT 'MenuCategory_btnNewPendingCase' UNION ALL SELECT 'Menu_btnCopyCase' UNION ALL SELECT 'MenuCategory_btnCopyCase'
    UNION ALL SELECT 'Menu_btnTransferCase' UNION ALL SELECT 'MenuCategory_btnTransferCase' UNION ALL SELECT 'AccessPartyType_'
    UNION ALL SELECT 'AccessPartyType_DEF' UNION ALL SELECT 'AccessPartyType_USER' UNION ALL SELECT 'AccessPartyType_JDG'
    UNION ALL SELECT 'AccessPartyType_OFF' UNION ALL SELECT 'AccessPartyType_AGCY' UNION ALL SELECT 'AccessPartyType_AGENCY' UNION ALL SELECT 'AccessPartyType_BONDSMAN') v WHERE NOT EXISTS (SELECT 1 FROM tblRight r WHERE r.RightName = v.n)
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission)
SELECT 1, RightID, 5 FROM tblRight r WHERE (RightName LIKE 'Menu%btn%Case' OR RightName LIKE 'AccessPartyType%')
    AND NOT EXISTS (SELECT 1 FROM tblRoleRight rr WHERE rr.RoleID = 1 AND rr.RightID = r.RightID)
GO
INSERT INTO tblLookup (LookupGroup, Code, Description, LookupKey, Active, DisplayOrder) VALUES ('PrimaryPartyType', 'DEF', 'Defendant', 'AccessPartyType_DEF', 1, 1),
    ('PrimaryPartyType', 'USER', 'Court user', 'AccessPartyType_USER', 1, 2),
    ('PrimaryPartyType', 'JDG', 'Judge', 'AccessPartyType_JDG', 1, 3), ('PrimaryPartyType', 'OFF', 'Officer', 'AccessPartyType_OFF', 1, 4),
    ('PrimaryPartyType', 'AGCY', 'Agency', 'AccessPartyType_AGCY', 1, 5), ('PrimaryPartyType', 'AGENCY', 'Agency (payee)', 'AccessPartyType_AGENCY', 1, 6),
    ('PrimaryPartyType', 'BONDSMAN', 'Bondsman', 'AccessPartyType_BONDSMAN', 1, 7)
GO
INSERT INTO tblCasePartyType (CasePartyType, Description, SpecialUseCode, CourtTypeID, SearchByPartyType, AllowAttorney, PresentationOrder, Active) VALUES
    ('DEF', 'Defendant', '1', 1, 0, 1, 1, 1),
    ('PLTF', 'Plaintiff', '2', 1, 0, 1, 2, 1),
    ('MAIL', 'Mailing List Recipient', '0', 1, 0, 0, 99, 1)
GO
-- The Parties History tab lists the defendant's other cases.
UPDATE tblCasePartyType SET AllowPartyHistory = 1 WHERE CasePartyType = 'DEF'
GO
INSERT INTO tblStatute (UserDefinedCode, StatuteShortDescription, StatuteDescription, StatuteNumber, DefaultCourtTypeID, Active, CaseEventRequired) VALUES
    ('THEFT', 'Petit theft', 'Petit theft', '812.014', 1, 1, 0),
    ('DUI', 'Driving under the influence', 'Driving under the influence', '316.193', 1, 1, 0)
GO
-- The fees that a charge of petit theft brings (the Fees tab's Add Statute Fees).
INSERT INTO tblStatuteFee (StatuteID, FeeID, AutoAssess)
    SELECT s.StatuteID, f.FeeID, 0 FROM tblStatute s, tblFee f WHERE s.UserDefinedCode = 'THEFT' AND f.FeeCode IN ('FINE', 'COST')
GO
-- The court type's presentation (made here unless another seed made it) shows the criminal new case layout
-- and sentencing.
INSERT INTO tblCourtTypePresentation (General, Parties, Charges, Dockets, Fees, CaseNotes, General_Parties, General_Charges, General_Events, General_Dockets)
SELECT 1, 1, 1, 1, 1, 1, 1, 1, 1, 1 WHERE NOT EXISTS (SELECT 1 FROM tblCourtType WHERE CourtTypeCode = 'CT' AND CourtTypePresentationID IS NOT NULL)
GO
UPDATE tblCourtType SET AutoAssignCaseNumber = 1, CourtTypePresentationID = COALESCE(CourtTypePresentationID, (SELECT MAX(CourtTypePresentationID) FROM tblCourtTypePresentation)) WHERE CourtTypeCode = 'CT'
GO
UPDATE tblCourtTypePresentation SET NewCase_CaseTypeDetailFormat = 'CRIMINAL', NewCase_ShowCaseCharges = 1, NewCase_ShowEvents = 1, NewCase_ShowCaseFees = 1,
    NewCase_ShowAttorneys = 1, NewCase_ShowOBTS = 1, NewCase_ShowStatusDate = 1, General_Events_AppearanceReason = 'True', SentencingFormat = 'Criminal'
WHERE CourtTypePresentationID IN (SELECT CourtTypePresentationID FROM tblCourtType WHERE CourtTypeCode = 'CT')
GO
-- What the new case screen's lookup boxes list and show.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblCase', 'CourtTypeID', 'tblCourtType', '', '', 'CourtTypeID', 'CourtTypeCode', 'CourtTypeDescription', '<ArrayOfAnyType />', 1, 1, 1, 1),
    ('tblCase', 'CaseTypeID', 'tblCaseType', '', '', 'CaseTypeID', 'CaseType', 'CaseTypeDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'AgencyID', 'tblParty', 'agency', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'JudgeID', 'tblParty', 'judge', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'JurisdictionID', 'tblJurisdiction', '', '', 'JurisdictionID', 'JurisdictionCode', 'JurisdictionDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'CountyBranchID', 'tblCountyBranch', '', '', 'CountyBranchID', 'CountyBranchCode', 'CountyBranchDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'CustodyLocationCode', 'tblLookup', 'CustodyLocation', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCaseParty', 'CasePartyType', 'tblCasePartyType', '', '', 'CasePartyType', 'CasePartyType', 'Description', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCaseCharge', 'InitialStatuteID', 'tblStatute', '', '', 'StatuteID', 'UserDefinedCode', 'StatuteShortDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCaseCharge', 'ArrestingAgencyID', 'tblParty', 'agency', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCaseCharge', 'InitialChargeStatus', 'tblLookup', 'InitialChargeStatus', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCaseCharge', 'ProsecutorChargeStatus', 'tblLookup', 'ProsecutorChargeStatus', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblEvent', 'EventTypeID', 'tblEventType', '', '', 'EventTypeID', 'EventTypeCode', 'EventTypeDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblEvent', 'PrimaryClerkID', 'tblParty', 'user', '', 'PartyID', 'UserLogin', 'DisplayName', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblEvent', 'SecondaryClerkID', 'tblParty', 'user', '', 'PartyID', 'UserLogin', 'DisplayName', '<ArrayOfAnyType />', 0, 1, 1, 0)
GO
CREATE TABLE tblDocumentTemplateField (
    DocumentTemplateFieldID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FieldName NVARCHAR(255) NULL,
    FieldType NVARCHAR(255) NULL,
    FieldDefaultName NVARCHAR(255) NULL,
    Prompt BIT NULL
)
GO
CREATE TABLE tblDocumentTemplateAccess (
    DocumentTemplateAccessID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UserID INT NULL,
    PartyId INT NULL
)
GO
CREATE TABLE tblDocumentTemplateShare (
    DocumentTemplateShareID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UserID INT NULL,
    PartyId INT NULL
)
GO
-- The scanning screens of the main program (010): a batch type with its queues (scan, then index
-- and finalize), the central scanning monitor's two queries, docket codes for scanned documents,
-- and the rights that the menus and queues ask for, given to the Administrator.
INSERT INTO tblScanBatchType (RightName, ScanBatchTypeCode, ScanBatchTypeDescription, DocketsOnly, ScanImagesToDocketsOnlyBatch, DocketCodeGroup, EnableTimeStamp)
VALUES ('ScanBatchTypeGEN', 'GEN', 'General Filings', 0, 0, '', 0)
GO
INSERT INTO tblScanBatchQueueType (ScanBatchTypeID, Sequence, ScanBatchQueueTypeKey, ScanBatchQueueTypeDescription, RightName, ShowImageControl, VerifyImageCount, AllowMultiUser,
    ShowCaseFileLocation, RequireViewEveryImage, FinalizeBatch, CaseNumberFormat, ScanImages, AddImages, RemoveImages, RescanImages, RedactImages, EditDockets, CreateDockets,
    EditDocketInfo, AssignReferenceNumbers, AllowPrintDocketLabel, AutoPrintDocketLabel, AutoDisplayCaseSearch, ShowReferenceNumberField, ViewStyle)
VALUES (1, 1, 'SCAN', 'Scanning', 'ScanQueueSCAN', 1, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1, 0, 1, 1, 1, 0, 0, 0, 0, 0, '0'),
       (1, 2, 'INDEX', 'Indexing', 'ScanQueueINDEX', 1, 0, 0, 0, 0, 1, 0, 0, 1, 1, 0, 0, 1, 1, 1, 0, 0, 0, 0, 0, '0')
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Scan batches of the monitor', 'ScanBatchLoad', 'System',
    'SELECT sb.* FROM tblScanBatch sb WHERE sb.ScanBatchID IN (SELECT sbq.ScanBatchID FROM tblScanBatchQueue sbq INNER JOIN tblScanBatch b ON b.ScanBatchID = sbq.ScanBatchID INNER JOIN tblScanBatchType sbt ON sbt.ScanBatchTypeID = b.ScanBatchTypeID @Predicate)')
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Scan batch queues of the monitor', 'ScanBatchLoadDT', 'System',
    'SELECT sbq.ScanBatchID, sbq.ScanBatchQueueTypeID, sbq.CompleteDate, (SELECT COUNT(*) FROM tblCaseDocket d WHERE d.ScanBatchID = sbq.ScanBatchID AND ISNULL(d.CaseID, 0) = 0) AS RemainingDockets FROM tblScanBatchQueue sbq INNER JOIN tblScanBatch b ON b.ScanBatchID = sbq.ScanBatchID INNER JOIN tblScanBatchType sbt ON sbt.ScanBatchTypeID = b.ScanBatchTypeID @Predicate ORDER BY sbq.ScanBatchID')
GO
INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, DocketCodeGroup) VALUES
    ('SCANDOC', 'Scanned document', 'Scanned document filed', 1, ''),
    ('FREETYPE', 'Free text', '', 1, '')
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('Menu_imagedocketentry', 'Menu_imagedocketentry'),
    ('MenuCategory_imagedocketentry', 'MenuCategory_imagedocketentry'),
    ('ScanBatchTypeGEN', 'Scan batches of type GEN'),
    ('ScanQueueSCAN', 'The scanning queue'),
    ('ScanQueueINDEX', 'The indexing queue'),
    ('MoveBatch', 'Move scan batches between queues'),
    ('MoveToNextqueue', 'Move a scan batch to its next queue')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight
    WHERE RightName IN ('Menu_imagedocketentry', 'MenuCategory_imagedocketentry',
        'ScanBatchTypeGEN', 'ScanQueueSCAN', 'ScanQueueINDEX', 'MoveBatch', 'MoveToNextqueue')
GO
-- The new batch dialog's batch type and default docket code boxes look up from these.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblScanBatch', 'ScanBatchTypeID', 'tblScanBatchType', '', '', 'ScanBatchTypeID', 'ScanBatchTypeCode', 'ScanBatchTypeDescription', '<ArrayOfAnyType />', 1, 0, 1, 1),
    ('tblCaseDocket', 'DocketCodeID', 'tblDocketCode', '', '', 'DocketCodeID', 'DocketCode', 'Description', '<ArrayOfAnyType />', 1, 1, 1, 0)
GO
-- The reason that the document queue shows for a warrant waiting for the judge's signature.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('ProcessActionReason', 'FTA', 'Failure to appear', 1)
GO
-- The reason that Image Docket Entry's Reject Document offers; its code becomes the docket's KeyedStatus.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('ScanBatchStatusCode', 'REJ', 'Rejected', 1)
GO
CREATE TABLE tblExportTypeCourtType (
    ExportTypeCourtTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ExportTypeID INT NULL,
    CourtTypeID INT NULL
)
GO
-- The citation entry (013) keys each citation on a citation template (cTemplates.DefaultUTCTemplateID):
-- the court's uniform traffic citation, keyed in the citation grid (ucCitationWizard's Citation tab).
INSERT INTO tblTemplate (TemplateKey, TemplateDescription, TemplateGroup, DefaultTemplate, ControlName) VALUES ('UTC', 'Uniform Traffic Citation', 'Citation', 1, 'ucCitationGrid')
GO
-- Its citation type (the template combos of citation entry and of 001 list template--highlight).
INSERT INTO tblTemplateHighlight (HighlightDescription, HighlightCode, TemplateID) SELECT 'Citation', 'CIT', TemplateID FROM tblTemplate WHERE TemplateKey = 'UTC'
GO
-- Its fields (the citation grid's controls are tagged tblCitation.<field>), which Edit Template lists.
INSERT INTO tblTemplateObject (TemplateID, FieldTableName, FieldName, FieldQuestion, ObjectType, FieldVisible, FieldReadOnly, IsRequired, RowSequence)
    SELECT t.TemplateID, 'tblCitation', o.FieldName, o.FieldQuestion, 'Field', 1, 0, 0, o.RowSequence FROM tblTemplate t,
    (VALUES ('CitationNumber', 'Citation Number', 1), ('CheckDigit', 'Check Digit', 2), ('ViolationDate', 'Violation Date', 3),
        ('ViolationLocation', 'Location', 4), ('VehicleTagNumber', 'Tag Number', 5), ('OfficerID', 'Officer', 6)
    ) o (FieldName, FieldQuestion, RowSequence) WHERE t.TemplateKey = 'UTC'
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
CREATE TABLE tblDocumentTemplateVersion (DocumentTemplateVersionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, DocumentTemplateId INT NULL, Title NVARCHAR(255) NULL, Description NVARCHAR(MAX) NULL, FileContent NVARCHAR(MAX) NULL, FieldList NVARCHAR(MAX) NULL, DocumentType NVARCHAR(50) NULL, CaseId INT NULL, CaseNumber NVARCHAR(255) NULL, PartyId INT NULL, CaseEventId INT NULL, PromptSelection NVARCHAR(MAX) NULL, IsQueued BIT NULL, IsSigned BIT NULL)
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
-- Seed rows that the case screen's fee tab (010: ucCaseFeesGrid, frmAddFees, frmManageWaives)
-- offers for the seed court type CT: a waive reason beside the cashier's fees FINE and COST above.
INSERT INTO tblWaiveReason (Code, Description, Active, WaiveFee) VALUES ('IND', 'Indigent', 1, 1)
GO
-- The bonds tab (ucBondManagement, ucCaseBond): a cash bond type, the case's default, and the
-- Administrator's right to add it (cBondType.BondTypeCode & "Bonds").
INSERT INTO tblBondType (BondTypeCode, Description, DefaultInCase, DefaultOutOfCase, UseForFeesFines, PaymentTypeID) SELECT 'CASH', 'Cash Bond', 1, 1, 1, PaymentTypeID FROM tblPaymentType WHERE PaymentType = 'CASH'
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES ('CASHBonds', 'Cash bonds')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName = 'CASHBonds'
GO
-- The process actions of a case (ucProcessActionGrid, frmAddEditWarrant): a warrant type offered
-- for court type CT, and the grid's columns (its field defaults).
INSERT INTO tblProcessActionType (ProcessActionTypeCode, ProcessActionTypeDescription, ActiveProcess) VALUES ('WAR', 'Warrant', 1)
GO
INSERT INTO tblCourtTypeProcessActionType (CourtTypeID, ProcessActionTypeID) SELECT 1, ProcessActionTypeID FROM tblProcessActionType WHERE ProcessActionTypeCode = 'WAR'
GO
-- Court type CT's court results (dispositions of a hearing) that the in-court window and the docket offer.
INSERT INTO tblCourtTypeCourtResult (CourtTypeID, CourtResult, CourtResultDescription, AtDisposition, DisplayOrder) VALUES (1, 'CONT', 'Continued', 0, 1), (1, 'DISP', 'Disposed', 1, 2)
GO
-- The statuses that the warrant screen's Status box lists (lookup group ExecuteStatus).
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES ('ExecuteStatus', 'ISSUED', 'Issued', 1, 1), ('ExecuteStatus', 'SERVED', 'Served', 1, 2), ('ExecuteStatus', 'RECALLED', 'Recalled', 1, 3)
-- The cashier's Import Payment File types (lookup group Imports.Payments): an agency's comma-separated
-- file of case numbers and amounts, paid by the seeded agency County Sheriff.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder)
    SELECT 'Imports.Payments', 'AGENCYCSV', 'FileTypeName=Agency payments|Delimeter=,|SkipFirstLine=True|PartyID=' + CAST(PartyID AS NVARCHAR(10)) + '|CaseNumber|Amount', 1, 1 FROM tblParty WHERE PartyCode = 'AGENCY1'
GO
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldQuestion, DisplayOrder, FieldVisible) VALUES
    ('tblCaseProcessAction', 'ProcessActionTypeID', 'Type', 1, 1),
    ('tblCaseProcessAction', 'OrderDate', 'Ordered', 2, 1),
    ('tblCaseProcessAction', 'WarrantNumber', 'Warrant #', 3, 1)
GO
-- The seed court type's presentation (above): the further case screen tabs it shows; the
-- process action screen (frmAddEditWarrant) reads its ActiveProcessFormat (none: the standard one);
-- the General tab shows the case's process actions (warrants) with General_ActiveProcess.
UPDATE tblCourtTypePresentation SET PartiesHistory = 1, Bonds = 1, Motions = 1, Tasks = 1, Evidence = 1, General_ActiveProcess = 1, Petitions = 1, Emails = 1
WHERE CourtTypePresentationID IN (SELECT CourtTypePresentationID FROM tblCourtType WHERE CourtTypeID = 1)
GO
-- Court type CT allows codefendant cases (Add Codefendants on the case toolbar) and shows the case's
-- Foreclosure tab, Additional Fields (template CaseAdditionalFields) and the General tab's compliances.
UPDATE tblCourtType SET AllowCodefendants = 1 WHERE CourtTypeCode = 'CT'
GO
UPDATE tblCourtTypePresentation SET Foreclosure = 1, CaseAdditionalFields = 1, General_Compliances = 1
WHERE CourtTypePresentationID IN (SELECT CourtTypePresentationID FROM tblCourtType WHERE CourtTypeCode = 'CT')
GO
-- Seed rows for the case screen's tabs (parties, charges, dockets, events).
-- A docket code of court type 1 that the Dockets tab's entry line knows.
INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, DocketCodeGroup, CourtTypeID) VALUES
    ('MF', 'Motion filed', 'MOTION FILED', 1, '', 1)
GO
-- The docket that the court docket's Plea Form files (its default image courtplea), with the pleas entered.
INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, DocketCodeGroup, DefaultImage) VALUES
    ('PLEA', 'Plea entered', 'PLEA ENTERED: [InCourtPlea]', 1, '', 'courtplea')
GO
-- The admin screen (frmAdmin) of Admin > Lookups shows its category tree of lookup groups; a
-- group chosen there lists only its lookups.
UPDATE tblQuery SET ProgramControl = 'Filter=LookupGroup' WHERE QueryType = 'Admin' AND QueryKey = 'tblLookup'
GO
-- Accounting > Issued Bonds Manager, Add Bond: the bonds issued to a bondsman that no case and no
-- receipt holds yet (System_SearchIssuedBonds), and two such bonds of Quick Bail (BONDSMAN1).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Issued bonds to add to a receipt', 'System_SearchIssuedBonds', 'System',
    'SELECT * FROM tblCaseBond WHERE (CaseID IS NULL OR CaseID = 0) AND (IssuedBondTransactionID IS NULL OR IssuedBondTransactionID = 0) AND PostDate IS NULL ORDER BY BondNumber')
GO
INSERT INTO tblCaseBond (BondNumber, BondAmount, BondAmountPaid, BondTypeID, DepositorPartyID, DateIssued, NonCase)
    SELECT 'IB-' + x.n, 250, 0, t.BondTypeID, p.PartyID, GETDATE(), 1
    FROM (SELECT '1' AS n UNION SELECT '2') x, tblBondType t, tblParty p WHERE t.BondTypeCode = 'CASH' AND p.PartyCode = 'BONDSMAN1'
GO
-- Case > My Documents Queue: its menu rights, and the query frmMain runs for the logged-in party
-- (MyPendingDocuments): the pending documents (query save headers) that the party prepared.
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('Menu_MyDocumentsQueue', 'Menu_MyDocumentsQueue'),
    ('MenuCategory_MyDocumentsQueue', 'MenuCategory_MyDocumentsQueue')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight
    WHERE RightName IN ('Menu_MyDocumentsQueue', 'MenuCategory_MyDocumentsQueue')
GO
-- Tools > View MyCourt (frmMyCourt: the recent cases and the notifications): its menu rights.
INSERT INTO tblRight (RightName, RightDescription) VALUES ('Menu_ViewMyCourt', 'Menu_ViewMyCourt'), ('MenuCategory_ViewMyCourt', 'MenuCategory_ViewMyCourt')
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName IN ('Menu_ViewMyCourt', 'MenuCategory_ViewMyCourt')
GO
-- Admin > Calendar > Calendar Grid (frmCalendarGrid: the calendar's events in a grid): its menu rights.
INSERT INTO tblRight (RightName, RightDescription) VALUES ('Menu_frmCalendarGrid', 'Menu_frmCalendarGrid'), ('MenuCategory_frmCalendarGrid', 'MenuCategory_frmCalendarGrid')
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName IN ('Menu_frmCalendarGrid', 'MenuCategory_frmCalendarGrid')
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'My pending documents', 'MyPendingDocuments', 'System',
    'SELECT qsh.* FROM tblQuerySaveHeader qsh INNER JOIN tblQuery q ON q.QueryID = qsh.QueryID WHERE qsh.FinalizeStatus = 2 AND qsh.ClerkPartyID = @PartyID ORDER BY qsh.CreateDate')
GO
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, ObjectFieldName) SELECT QueryID, '@PartyID', 'Integer', 'PartyID' FROM tblQuery WHERE QueryKey = 'MyPendingDocuments'
GO
-- The case screen's parties tab: editing and removing a case party needs the right
-- EditCaseParty_<its primary party type> (ucCasePartiesGroup.SetContextMenu); granted to the administrator.
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('EditCaseParty_DEF', 'EditCaseParty_DEF'),
    ('EditCaseParty_PLTF', 'EditCaseParty_PLTF'),
    ('EditCaseParty_AGENCY', 'EditCaseParty_AGENCY'),
    ('EditCaseParty_AGCY', 'EditCaseParty_AGCY'),
    ('EditCaseParty_BONDSMAN', 'EditCaseParty_BONDSMAN'),
    ('EditCaseParty_OFF', 'EditCaseParty_OFF')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName IN ('EditCaseParty_DEF', 'EditCaseParty_PLTF', 'EditCaseParty_AGENCY', 'EditCaseParty_AGCY', 'EditCaseParty_BONDSMAN', 'EditCaseParty_OFF')
    AND RightID NOT IN (SELECT RightID FROM tblRoleRight WHERE RoleID = 1)
GO
-- An event type for the calendar's events that cases are scheduled on (the Events of the case
-- screen, Case > By Court Docket).
INSERT INTO tblEventType (EventTypeCode, EventTypeDescription, Active) VALUES ('HRG', 'Hearing', 1)
GO
-- Seed for 010's court docket and audio recorder (Case > By Court Docket, frmAudioRecorder).
-- The court docket hides and reads the EventID of each row, so its query returns it.
UPDATE tblQuery SET QueryText = REPLACE(QueryText, 'SELECT ce.CaseEventID, c.CaseID,', 'SELECT ce.CaseEventID, ce.EventID, c.CaseID,') WHERE QueryKey = 'CourtDocket_System' AND QueryText NOT LIKE '%ce.EventID,%'
GO
-- The recorder button of the court docket and of the case events grid.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) SELECT '', 'System', 'CaseEventRecorderEnabled', 'True'
    WHERE NOT EXISTS (SELECT 1 FROM tblSetting WHERE SettingKey = 'CaseEventRecorderEnabled')
GO
-- A case list of the cases the user adds to it (Case > By List; its Add Case opens the case search),
-- the list that Tools > Consolidate Open Cases consolidates; ProgramControl Custom offers its List
-- Actions > Create Payment Plan on the list's cases.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) SELECT 1, 'Custom Case List', 'CustomCaseList', 'CaseList', 'Custom',
    'SELECT CaseID, CaseNumber, CaseStyle, CaseStatus FROM tblCase WHERE CaseID IN (@CaseIDs) ORDER BY CaseNumber'
    WHERE NOT EXISTS (SELECT 1 FROM tblQuery WHERE QueryKey = 'CustomCaseList')
GO
INSERT INTO tblRight (RightName, RightDescription)
    SELECT CONCAT(v.p, 'CaseList_CustomCaseList_', q.QueryID), CONCAT(v.p, 'CaseList_CustomCaseList_', q.QueryID)
    FROM tblQuery q CROSS JOIN (SELECT 'Menu_' AS p UNION ALL SELECT 'MenuCategory_') v WHERE q.QueryKey = 'CustomCaseList'
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight r WHERE RightName LIKE 'Menu%CustomCaseList%'
    AND NOT EXISTS (SELECT 1 FROM tblRoleRight rr WHERE rr.RoleID = 1 AND rr.RightID = r.RightID)
GO
-- Lists of 010's Case menu that run through the spreadsheet and PDF stand-ins: an import list
-- (Case > Import List) that reads the columns A to C of a workbook into tblImportedCase, an
-- export list (Case > Export List, then Tools > Export To Excel) and the pending e-filings
-- (Case > By List), whose row opens the e-file review.
CREATE TABLE tblImportedCase (
    ImportedCaseID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseNumber NVARCHAR(255) NULL,
    PartyName NVARCHAR(255) NULL,
    CaseStatus NVARCHAR(255) NULL,
    FileName NVARCHAR(255) NULL,
    ImportDate DATETIME NULL,
    ImportByUserID INT NULL
)
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, SkipRowCount, QueryText) VALUES (1, 'Cases from a spreadsheet', 'tblImportedCase', 'ImportList', 0, '')
INSERT INTO tblQueryField (QueryID, FieldName, FieldQuestion)
    SELECT QueryID, f.FieldName, f.FieldQuestion FROM tblQuery, (VALUES ('A', 'CaseNumber'), ('B', 'PartyName'), ('C', 'CaseStatus'), ('FileName', 'FileName'), ('ImportDate', 'ImportDate'), ('ImportByUserID', 'ImportByUserID')) f (FieldName, FieldQuestion)
    WHERE QueryKey = 'tblImportedCase'
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES
    (1, 'Cases to a spreadsheet', 'ExportCases', 'ExportList', 'SELECT CaseID, CaseNumber, CaseStyle, CaseStatus FROM tblCase ORDER BY CaseNumber'),
    (1, 'Pending e-filings', 'PendingEfilings', 'CaseList', 'SELECT e.CaseID, e.EfileID, e.CaseNumber, e.CrossRefNumber, e.FACCSubmissionDate FROM tblEfile e WHERE e.AcceptedDate IS NULL AND e.RejectedDate IS NULL ORDER BY e.EfileID')
GO
-- The menu items (named groupPrefix_QueryKey_QueryID) and their categories, for the administrator.
INSERT INTO tblRight (RightName, RightDescription)
    SELECT p.Prefix + QueryType + '_' + QueryKey + '_' + CAST(QueryID AS NVARCHAR(10)), Description
    FROM tblQuery, (VALUES ('Menu_'), ('MenuCategory_')) p (Prefix) WHERE QueryKey IN ('tblImportedCase', 'ExportCases', 'PendingEfilings')
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission)
    SELECT 1, RightID, 5 FROM tblRight WHERE RightID NOT IN (SELECT RightID FROM tblRoleRight WHERE RoleID = 1)
GO
-- Payments read from a workbook (Case > Import List > "Payments from a spreadsheet": case number,
-- amount and reference in the columns A to C) and the case list that posts them (Case > By List >
-- "Imported payments", ProgramControl PostTransactionsInList): Post Transactions In List posts a
-- cash receipt for each selected row and writes its TransactionID back (UpdateTableName and
-- UpdateFieldName); Add Case To List, Edit Source Table and Remove Case add, edit and delete the
-- table's rows in the detail dialog (its fields by tblFieldDefault).
CREATE TABLE ImportedPayment (
    ImportedPaymentID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseNumber NVARCHAR(255) NULL,
    PaymentAmount DECIMAL(18, 2) NULL,
    ReferenceNumber NVARCHAR(255) NULL,
    TransactionID INT NULL,
    FileName NVARCHAR(255) NULL,
    ImportDate DATETIME NULL,
    ImportByUserID INT NULL
)
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, SkipRowCount, QueryText) VALUES (1, 'Payments from a spreadsheet', 'ImportedPayment', 'ImportList', 0, '')
INSERT INTO tblQueryField (QueryID, FieldName, FieldQuestion)
    SELECT QueryID, f.FieldName, f.FieldQuestion FROM tblQuery, (VALUES ('A', 'CaseNumber'), ('B', 'PaymentAmount'), ('C', 'ReferenceNumber'), ('FileName', 'FileName'), ('ImportDate', 'ImportDate'), ('ImportByUserID', 'ImportByUserID')) f (FieldName, FieldQuestion)
    WHERE QueryKey = 'ImportedPayment'
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, DisplayOrder, FieldVisible, IsRequired) VALUES
    ('ImportedPayment', 'CaseNumber', 'string', 1, 1, 1),
    ('ImportedPayment', 'PaymentAmount', 'decimal', 2, 1, 1),
    ('ImportedPayment', 'ReferenceNumber', 'string', 3, 1, 0)
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) VALUES (1, 'Imported payments', 'ImportedPayments', 'CaseList', 'PostTransactionsInList',
    'SELECT c.CaseID, i.CaseNumber, p.PaymentTypeID, i.PaymentAmount, i.ReferenceNumber, i.TransactionID, ''ImportedPayment'' AS UpdateTableName, ''ImportedPaymentID'' AS UpdateFieldName, i.ImportedPaymentID AS UpdateTableID FROM ImportedPayment i INNER JOIN tblCase c ON c.CaseNumber = i.CaseNumber INNER JOIN tblPaymentType p ON p.PaymentType = ''CASH'' ORDER BY i.ImportedPaymentID')
-- The dockets that hold documents (Case > By List > "Docket documents"): the list shows the selected
-- docket's pages in its viewer (column CaseDocketID) and the case's Tools > Export Images writes each
-- row's PDF under its ExportFileName (the source table and ID from the column tblCaseDocket.CaseDocketID).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Docket documents', 'DocketDocuments', 'CaseList',
    'SELECT c.CaseID, cd.CaseDocketID, c.CaseNumber, cd.DocketText, c.CaseNumber + ''-'' + CAST(cd.CaseDocketID AS NVARCHAR(10)) + ''.pdf'' AS ExportFileName, cd.CaseDocketID AS [tblCaseDocket.CaseDocketID] FROM tblCaseDocket cd INNER JOIN tblCase c ON c.CaseID = cd.CaseID WHERE EXISTS (SELECT 1 FROM tblDocument d WHERE d.SourceTableName = ''tblCaseDocket'' AND d.SourceTableID = cd.CaseDocketID) ORDER BY c.CaseNumber, cd.CaseDocketID')
-- Officers' hours read from a workbook into OfficerSchedule (Case > Import List > "Officer schedules
-- from a spreadsheet": the officer's PartyID, date, start and end time as 0000 - 2359 in the columns A
-- to D) and their list (Case > By List > "Officer schedules", ProgramControl ImportOfficerSchedule),
-- whose Import Officer Schedule makes each selected row the officer's available time and Edit Source
-- Table edits a row in the detail dialog (its fields by tblFieldDefault; the dialog's UPDATE takes
-- column names as they are, so the table's have no spaces and the list names them as the import reads them).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, SkipRowCount, QueryText) VALUES (1, 'Officer schedules from a spreadsheet', 'OfficerSchedule', 'ImportList', 0, '')
INSERT INTO tblQueryField (QueryID, FieldName, FieldQuestion)
    SELECT QueryID, f.FieldName, f.FieldQuestion FROM tblQuery, (VALUES ('A', 'PartyID'), ('B', 'Date'), ('C', 'StartTime'), ('D', 'EndTime')) f (FieldName, FieldQuestion)
    WHERE QueryKey = 'OfficerSchedule'
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, DisplayOrder, FieldVisible, IsRequired) VALUES
    ('OfficerSchedule', 'PartyID', 'int', 1, 1, 1), ('OfficerSchedule', 'Date', 'string', 2, 1, 1),
    ('OfficerSchedule', 'StartTime', 'string', 3, 1, 1), ('OfficerSchedule', 'EndTime', 'string', 4, 1, 1)
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) VALUES (1, 'Officer schedules', 'OfficerSchedules', 'CaseList', 'ImportOfficerSchedule',
    'SELECT s.OfficerScheduleID, s.PartyID, p.PartyCode, s.[Date], s.StartTime AS [Start Time], s.EndTime AS [End Time], ''OfficerSchedule'' AS UpdateTableName, s.OfficerScheduleID AS UpdateTableID FROM OfficerSchedule s LEFT JOIN tblParty p ON p.PartyID = s.PartyID ORDER BY s.OfficerScheduleID')
-- The cases with a compliance past its date and not complete (Case > By List > "Overdue compliances",
-- ProgramControl OverdueCompliances), whose Send All To Collections sends the selected cases.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) VALUES (1, 'Overdue compliances', 'OverdueCompliances', 'CaseList', 'OverdueCompliances',
    'SELECT c.CaseID, c.CaseNumber, c.CaseStatus, c.SentToCollectionDate FROM tblCase c WHERE EXISTS (SELECT 1 FROM tblCaseCompliance cc WHERE cc.CaseID = c.CaseID AND ISNULL(cc.Complete, 0) = 0 AND cc.RequiredBy < GETDATE()) ORDER BY c.CaseNumber')
-- The cases whose overdue compliances were not yet reported to the state (Case > By List > "D6 cases",
-- ProgramControl D6CasesInList: D6 Cases In List reports them), and the cases whose citations are
-- flagged for the state (Case > By List > "Citations for TCATS", ProgramControl SendCitationsToTCATS:
-- Send Citations To TCATS approves them, Un-Approve Selected Citations takes the approval back).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) VALUES (1, 'D6 cases', 'D6Cases', 'CaseList', 'D6CasesInList',
    'SELECT c.CaseID, c.CaseNumber, c.CaseStatus FROM tblCase c WHERE EXISTS (SELECT 1 FROM tblCaseCompliance cc WHERE cc.CaseID = c.CaseID AND ISNULL(cc.Complete, 0) = 0 AND ISNULL(cc.TCATSD6Action, 0) = 0 AND cc.DateActionIssued IS NULL AND cc.RequiredBy < GETDATE()) ORDER BY c.CaseNumber'),
    (1, 'Citations for TCATS', 'CitationsForTCATS', 'CaseList', 'SendCitationsToTCATS',
    'SELECT c.CaseID, c.CaseNumber, '''' AS TCATSApprovalStatus FROM tblCase c WHERE EXISTS (SELECT 1 FROM tblCaseCharge ch INNER JOIN tblCitation ct ON ct.CitationID = ch.CitationID WHERE ch.CaseID = c.CaseID AND (ct.TCATSFlag IN (1, 2, 3, 4) OR ct.TCATSDisposition IN (''1'', ''3''))) ORDER BY c.CaseNumber')
-- The cases' e-mails not sent yet (Case > By List > "Pending e-mails", ProgramControl PendingEmails):
-- Send Pending Email sends the selected rows' e-mails (SmtpHost, SmtpPort), Cancel Pending Email
-- deletes them.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) VALUES (1, 'Pending e-mails', 'PendingEmails', 'CaseList', 'PendingEmails',
    'SELECT e.CaseID, e.CaseEmailID, c.CaseNumber, e.ToAddresses, e.Subject, e.CreateDate FROM tblCaseEmail e INNER JOIN tblCase c ON c.CaseID = e.CaseID WHERE e.SentDate IS NULL ORDER BY e.CaseEmailID')
INSERT INTO tblRight (RightName, RightDescription)
    SELECT p.Prefix + QueryType + '_' + QueryKey + '_' + CAST(QueryID AS NVARCHAR(10)), Description
    FROM tblQuery, (VALUES ('Menu_'), ('MenuCategory_')) p (Prefix) WHERE QueryKey IN ('ImportedPayment', 'ImportedPayments', 'DocketDocuments', 'OfficerSchedule', 'OfficerSchedules', 'OverdueCompliances', 'D6Cases', 'CitationsForTCATS', 'PendingEmails')
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission)
    SELECT 1, RightID, 5 FROM tblRight WHERE RightID NOT IN (SELECT RightID FROM tblRoleRight WHERE RoleID = 1)
GO
-- Word forms of the main program (010): a document template (its file a .docx, as the template
-- editor frmWordEditor saves it) whose {Field} marks the Word form fills from the case, the Print
-- menu's query that opens it (tblQuery.DocumentTemplateID), and Admin's list of templates
-- (frmAdmin shows the editor for the table named DocumentTemplate, its rows by Id).
ALTER TABLE tblDocumentTemplate ALTER COLUMN FieldList NVARCHAR(MAX)
GO
CREATE VIEW DocumentTemplate AS SELECT DocumentTemplateID AS Id, Title, Description, Type, DocketCodeId FROM tblDocumentTemplate
GO
INSERT INTO tblDocumentTemplate (Title, Description, Type, PromptForCaseEvent, FileContent, UniqueId, PartyId, DocketCodeId, FieldList)
    SELECT 'Notice to Appear', 'Notice to the defendant', 0, 0, 0x504B030414000000080003148F5DCC548C10E00000009C010000130000005B436F6E74656E745F54797065735D2E786D6C7D90CB4EC33010457FC5F216C513BA400825E902CA1258940FB0EC4962E1973C6E297FCFA42D5DA0C2D2BE8F33BADDFA10BCD8632197622F6F552B054693AC8B532FDFB7CFCDBD5C0FDDF62B2309B646EAE55C6B7E00203363D0A452C6C8CA984AD0959F6582ACCD879E10566D7B0726C58AB13675E99043F784A3DEF92A3607FE3E610B7A92E2F1645C58BDD4397B6774651DF6D1FEA2346782E2E4D143B3CB74C3060957098BF237E09C7BE51D8AB328DE74A92F3AB00B3E53B16093D9054EAAFF6BAEDC99C6D119BCE497B65C9241221E387875518276F1E77E38CE3D7C03504B030414000000080003148F5D3657DEDCA2000000180100000B0000005F72656C732F2E72656C738DCF3B0EC2300C06E0AB44DEA90B0342A8691784D415950344899B46340F25E1757B323050C4C068FBF767B9E91E7666378AC978C7615DD5C0C849AF8CD31CCEC371B583AE6D4E348B5C12693221B1B2E2128729E7B0474C72222B52E503B932197DB42297326A0C425E8426DCD4F516E3A7014B93F58A43ECD51AD8F00CF48FEDC7D1483A7879B5E4F28F135F89228BA82973B8FBA850BDDB556101DB06172FB62F504B030414000000080003148F5DBD71F428050100003A02000011000000776F72642F646F63756D656E742E786D6CA591CB6AC33010457F45685FCBEDA214633B8434856EE2D0BA1F204B93D8603D9891E386D27FAF6452BAE9A2A49B2B2E1ACEC09C72F56E467602A4C1D98ADF6639676095D3833D56FCAD7DBA79E08C82B45A8ECE42C5CF407C559773A19D9A0CD8C022C0523157BC0FC1174290EAC148CA9C071BFF0E0E8D0CB1E251CC0EB547A78028F2CD28EEF2FC5E1839589E909DD3E7F4FA149862A117E4A58AAB3D02019E80D7BBA67DDE6C59DBB0F57EBF5DBF94228ED6297149FF27CA4612303B990EB0601FA9ED96F2F90F5C3C5598E8827B5DCA95B8269E0FF48594CAA30C7025ABED81693840B41885512FC79149EF4122EB200A0216E284721386EC970DE25B8DF8D15E7F01504B0102140314000000080003148F5DCC548C10E00000009C0100001300000000000000000000008001000000005B436F6E74656E745F54797065735D2E786D6C504B0102140314000000080003148F5D3657DEDCA2000000180100000B00000000000000000000008001110100005F72656C732F2E72656C73504B0102140314000000080003148F5DBD71F428050100003A0200001100000000000000000000008001DC010000776F72642F646F63756D656E742E786D6C504B05060000000003000300B9000000100300000000, NEWID(), '1', DocketCodeID,
    '{"Lists":[],"SingleValues":[{"Display":"CaseNumber","Field":"CaseNumber","Hidden":false,"Sign":false,"TemplateField":{"FieldName":"CaseNumber","FieldType":"Text"},"Value":""},{"Display":"CaseStatus","Field":"CaseStatus","Hidden":false,"Sign":false,"TemplateField":{"FieldName":"CaseStatus","FieldType":"Text"},"Value":""},{"Display":"CaseOpenDate","Field":"CaseOpenDate","Hidden":false,"Sign":false,"TemplateField":{"FieldName":"CaseOpenDate","FieldType":"Date"},"Value":""}]}'
    FROM tblDocketCode WHERE DocketCode = 'MF'
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, DocumentTemplateID, QueryText)
    SELECT 1, 'Notice to Appear', 'NoticeToAppear', 'Report', 'Case', 'Screen', DocumentTemplateID, '' FROM tblDocumentTemplate WHERE Title = 'Notice to Appear'
-- In Court's Print Forms lists the forms of the case's court type (tblCourtTypeQuery, ShowInCourt).
INSERT INTO tblCourtTypeQuery (CourtTypeID, QueryID, ShowInCourt, DisplayOrder)
    SELECT t.CourtTypeID, q.QueryID, 1, 0 FROM tblCourtType t, tblQuery q WHERE t.CourtTypeCode = 'CT' AND q.QueryKey IN ('CaseEvents', 'NoticeToAppear')
INSERT INTO tblCourtTypeQuery (CourtTypeID, QueryID, ShowInCourt, DisplayOrder, SpecialUseCode)
    SELECT t.CourtTypeID, q.QueryID, 0, 0, 1 FROM tblCourtType t, tblQuery q WHERE t.CourtTypeCode = 'CT' AND q.QueryKey = 'PleaForm'
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, AccessRightName, QueryText) VALUES
    (1, 'Document Templates', 'DocumentTemplate', 'Admin', 'Admin_DocumentTemplate', 'SELECT * FROM DocumentTemplate  ORDER BY Title')
INSERT INTO tblRight (RightName, RightDescription) VALUES ('Admin_DocumentTemplate', 'Admin_DocumentTemplate')
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName = 'Admin_DocumentTemplate'
GO
-- The docket code box of the Word form and of the template editor (tblDocumentTemplate.DocketCodeId).
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblDocumentTemplate', 'DocketCodeId', 'tblDocketCode', '', '', 'DocketCodeID', 'DocketCode', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0)
GO
-- Word reports (010's cWordReport): a case notice filled from the Word template Reports/CaseLetter.dot,
-- listed in the Print menu while a case is open. Its form fields are named Field<FieldDefaultID>_...,
-- so the field defaults that they name are seeded with fixed IDs.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, WordForm, WordAllowEditing, QueryText) VALUES (1, 'Case Notice', 'CaseLetter', 'Report', 'Case', 'Screen', 1, 1, '')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseID', 'Int32', '11', 'Case', 1, 'cCase', 'CaseID' FROM tblQuery WHERE QueryKey = 'CaseLetter'
GO
SET IDENTITY_INSERT tblFieldDefault ON
GO
INSERT INTO tblFieldDefault (FieldDefaultID, FieldTableName, FieldName, FieldType, FieldFormat) VALUES
    (9001, 'tblCase', 'CaseNumber', 'string', ''),
    (9002, 'tblCase', 'CaseStyle', 'string', ''),
    (9003, 'tblCase', 'CaseStatus', 'string', ''),
    (9004, 'tblCaseParty', 'ProperName', 'string', ''),
    (9005, 'tblCaseParty', 'CasePartyType', 'string', '')
GO
SET IDENTITY_INSERT tblFieldDefault OFF
GO
-- The record on appeal (010's AppealGeneration): its font size and page margins in inches.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES
    ('', 'Appeals', 'AppealFontSize', '12'),
    ('', 'Appeals', 'DefaultTopMargin', '1'),
    ('', 'Appeals', 'DefaultBottomMargin', '1'),
    ('', 'Appeals', 'DefaultLeftMargin', '1'),
    ('', 'Appeals', 'DefaultRightMargin', '1')
GO
-- Seed rows for the Admin and Tools menus of the main program (010), loaded after Court.sql.
-- Fees' and Queries' Set Court Types (frmAdminChildLinks) heads its list with the field question
-- of the join table's court type field.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, FieldQuestion, FieldVisible, IsRequired) VALUES
    ('tblCourtTypeFee', 'CourtTypeID', 'int', 'Court Type', 1, 0),
    ('tblCourtTypeQuery', 'CourtTypeID', 'int', 'Court Type', 1, 0)
GO
-- The seeded cases as the case search finds them: a case type (0, none, as new cases get) their sequence and uniform numbers.
UPDATE tblCase SET CaseTypeID = 0, CaseSequenceNumber = CAST(RIGHT(CaseNumber, 6) AS INT), UniformCaseNumber = CaseNumber WHERE CaseNumber IN ('2026-CT-900001', '2026-CT-900002')
GO
-- Seed of the Accounting menu (010): the fines of the two seeded plan cases get their
-- disbursements, without which the cashier refuses to take a payment on them.
INSERT INTO tblCaseFeeDisbursement (CaseFeeID, FeeDisbursementID, DisburseAmount, AmountPaid, WaivedAmount, AmountOutstanding, DisbursementPriority)
    SELECT cf.CaseFeeID, fd.FeeDisbursementID, cf.TotalFee, 0, 0, cf.AmountOutstanding, 1
    FROM tblCaseFee cf JOIN tblCase c ON c.CaseID = cf.CaseID JOIN tblFeeDisbursement fd ON fd.FeeID = cf.FeeID WHERE c.CaseNumber LIKE '2026-CT-90000%'
GO
-- The bond screen's bond type box looks its types up through this field default.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblCaseBond', 'BondTypeID', 'tblBondType', 'BondTypeID', 'BondTypeCode', 'Description', 1, 0, 1, 0)
GO
-- What the party screens of the main program (010) need: the Admin menu's Parties item (frmMain opens
-- the party search for maintenance and merging on a tblQuery row of type Admin keyed Parties), and the
-- party search's query (frmSearchParty and 013's bPartySearch add their WHERE part from the fields filled, on the aliases p and pn; 013 reads PIN, Name Type, Address, Phone and Type).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, AccessRightName, QueryText) VALUES (1, 'Parties', 'Parties', 'Admin', '', ''),
    (1, '', 'GeneralPartySearch', 'PartySearch', '', 'SELECT TOP (500) p.PartyID AS PIN, pn.LastOrBusinessName AS [Last/Business], pn.FirstName AS [First], pn.MiddleName AS [Middle], l.Description AS [Name Type], p.DOB, p.Gender, p.DriversLicenseNumber AS [DL#], p.DriversLicenseState AS [DL State], p.SSN, pa.Address1 + '', '' + pa.City AS Address, ISNULL(pp.PhoneNumber, '''') AS Phone, p.PrimaryPartyType AS Type, p.PartyCode AS [Party Code], p.UserLogin AS [Login], p.PartyID FROM tblParty p INNER JOIN tblPartyName pn ON p.PartyID = pn.PartyID LEFT OUTER JOIN tblPartyPhone pp ON p.PartyID = pp.PartyID AND pp.PhoneType = ''PRIMARY'' LEFT OUTER JOIN tblPartyAddress pa ON p.PartyID = pa.PartyID LEFT OUTER JOIN tblLookup l ON pn.PartyNameType = l.Code AND l.LookupGroup = ''PartyNameType''')
GO
-- The question grids' templates: the party editor's Party Information (ucPartyInfoGrid: key the party's type,
-- here DEF, or PartyDefault for a party with none) and the simple new case screen's case questions (ucNewCaseQAGrid, key
-- CourtType<court type code>, else CourtTypeDefault).
INSERT INTO tblTemplate (TemplateKey, TemplateDescription, TemplateGroup, DefaultTemplate) VALUES ('PartyDefault', 'Party', 'Party', 0), ('DEF', 'Defendant', 'Party', 0), ('CourtTypeDefault', 'New case', 'CourtType', 0)
GO
INSERT INTO tblTemplateObject (TemplateID, FieldTableName, FieldName, FieldQuestion, ObjectType, FieldVisible, FieldReadOnly, IsRequired, RowSequence)
    SELECT t.TemplateID, o.FieldTableName, o.FieldName, o.FieldQuestion, 'Field', 1, 0, 0, o.RowSequence FROM tblTemplate t,
    (VALUES ('PartyDefault', 'tblPartyName', 'LastOrBusinessName', 'Last/Business Name', 1), ('PartyDefault', 'tblPartyName', 'FirstName', 'First Name', 2),
        ('PartyDefault', 'tblPartyName', 'MiddleName', 'Middle Name', 3), ('PartyDefault', 'tblParty', 'DOB', 'Date of Birth', 4), ('PartyDefault', 'tblParty', 'Gender', 'Gender', 5),
        ('PartyDefault', 'tblParty', 'SSN', 'SSN', 6), ('PartyDefault', 'tblParty', 'DriversLicenseNumber', 'DL#', 7), ('CourtTypeDefault', 'tblCase', 'CaseOpenDate', 'File Date', 1), ('CourtTypeDefault', 'tblCase', 'CaseStyle', 'Case Style', 2)
    ) o (TemplateKey, FieldTableName, FieldName, FieldQuestion, RowSequence) WHERE t.TemplateKey = o.TemplateKey OR t.TemplateKey = 'DEF' AND o.TemplateKey = 'PartyDefault'
GO
-- The case's Additional Fields (frmAdditionalFields, template CaseAdditionalFields on the case's own columns).
INSERT INTO tblTemplate (TemplateKey, TemplateDescription, TemplateGroup, DefaultTemplate) VALUES ('CaseAdditionalFields', 'Case additional fields', 'Case', 0)
GO
INSERT INTO tblTemplateObject (TemplateID, FieldTableName, FieldName, FieldQuestion, ObjectType, FieldVisible, FieldReadOnly, IsRequired, RowSequence)
    SELECT TemplateID, 'tblCase', o.FieldName, o.FieldQuestion, 'Field', 1, 0, 0, o.RowSequence FROM tblTemplate,
    (VALUES ('ClaimAmount', 'Claim Amount', 1), ('Remark', 'Remark', 2)) o (FieldName, FieldQuestion, RowSequence) WHERE TemplateKey = 'CaseAdditionalFields'
GO
UPDATE tblSetting SET SettingDataType = CASE WHEN SettingValue IN ('True', 'False') THEN 'Boolean' ELSE 'String' END
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, AccessRightName, QueryText) VALUES
    (1, 'Settings', 'tblSetting', 'Admin', 'Admin_tblSetting', 'SELECT * FROM tblSetting  ORDER BY SettingKey'),
    (1, 'Queries', 'tblQuery', 'Admin', 'Admin_tblQuery', 'SELECT * FROM tblQuery  ORDER BY QueryType, Description'),
    (1, 'Templates', 'tblTemplate', 'Admin', 'Admin_tblTemplate', 'SELECT * FROM tblTemplate ORDER BY TemplateGroup, TemplateKey')
GO
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, DisplayOrder, FieldVisible, IsRequired) VALUES
    ('tblSetting', 'SettingID', 'int', 1, 1, 0),
    ('tblSetting', 'SettingKey', 'string', 2, 1, 1),
    ('tblSetting', 'SettingValue', 'string', 3, 1, 0),
    ('tblSetting', 'SettingDataType', 'string', 4, 1, 0),
    ('tblQuery', 'QueryID', 'int', 1, 1, 0),
    ('tblQuery', 'QueryKey', 'string', 2, 1, 1),
    ('tblQuery', 'QueryType', 'string', 3, 1, 1),
    ('tblQuery', 'Description', 'string', 4, 1, 0),
    ('tblQuery', 'Active', 'boolean', 5, 1, 0),
    ('tblQuery', 'QueryText', 'string', 6, 1, 0),
    ('tblQueryField', 'QueryFieldID', 'int', 1, 1, 0),
    ('tblQueryField', 'QueryID', 'int', 2, 1, 0),
    ('tblQueryField', 'FieldName', 'string', 3, 1, 1),
    ('tblQueryField', 'FieldQuestion', 'string', 4, 1, 0),
    ('tblQueryField', 'FieldType', 'string', 5, 1, 0),
    ('tblQueryField', 'Required', 'boolean', 6, 1, 0),
    ('tblTemplate', 'TemplateID', 'int', 1, 1, 0),
    ('tblTemplate', 'TemplateKey', 'string', 2, 1, 1),
    ('tblTemplate', 'TemplateDescription', 'string', 3, 1, 0),
    ('tblTemplate', 'TemplateGroup', 'string', 4, 1, 0),
    ('tblTemplate', 'DefaultTemplate', 'boolean', 5, 1, 0),
    ('tblTemplate', 'ControlName', 'string', 6, 1, 0),
    ('tblTemplateObject', 'TemplateObjectID', 'int', 1, 1, 0),
    ('tblTemplateObject', 'TemplateID', 'int', 2, 1, 0),
    ('tblTemplateObject', 'FieldTableName', 'string', 3, 1, 1),
    ('tblTemplateObject', 'FieldName', 'string', 4, 1, 1),
    ('tblTemplateObject', 'FieldQuestion', 'string', 5, 1, 0),
    ('tblTemplateObject', 'ObjectType', 'string', 6, 1, 0),
    ('tblTemplateObject', 'RowSequence', 'int', 7, 1, 0),
    ('tblTemplateObject', 'FieldVisible', 'boolean', 8, 1, 0),
    ('tblTemplateObject', 'FieldReadOnly', 'boolean', 9, 1, 0),
    ('tblTemplateObject', 'IsRequired', 'boolean', 10, 1, 0)
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES ('Admin_tblSetting', 'Admin_tblSetting'), ('Admin_tblQuery', 'Admin_tblQuery'), ('Admin_tblTemplate', 'Admin_tblTemplate')
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName IN ('Admin_tblSetting', 'Admin_tblQuery', 'Admin_tblTemplate')
GO
-- Seed rows that the court calendar needs to schedule a hearing from a case: a judge and two court
-- rooms (lookup group CourtRoom). The judge's login makes the judge a recipient of Send Documents.
INSERT INTO tblParty (PartyCode, PrimaryPartyType, UserLogin, Active, CreateDate) VALUES ('JUDGE1', 'JDG', 'judge1', 1, GETDATE())
GO
INSERT INTO tblPartyName (PartyID, PartyNameType, LastOrBusinessName, FirstName, CreateDate)
    SELECT PartyID, '0', 'Baker', 'Ann', GETDATE() FROM tblParty WHERE PartyCode = 'JUDGE1'
GO
-- The judge sits for court type CT (Copy Case and Transfer Case offer the court type's judges).
INSERT INTO tblCourtTypeJudge (CourtTypeID, JudgeID) SELECT c.CourtTypeID, p.PartyID FROM tblCourtType c, tblParty p WHERE c.CourtTypeCode = 'CT' AND p.PartyCode = 'JUDGE1'
GO
-- Court type CT's divisions, which the case toolbar's Division item offers once the case has a judge.
INSERT INTO tblDivision (DivisionName, DivisionCode, CourtTypeID, Active) SELECT 'Civil Division', 'CIV', CourtTypeID, 1 FROM tblCourtType WHERE CourtTypeCode = 'CT'
INSERT INTO tblDivision (DivisionName, DivisionCode, CourtTypeID, Active) SELECT 'Criminal Division', 'CRIM', CourtTypeID, 1 FROM tblCourtType WHERE CourtTypeCode = 'CT'
GO
INSERT INTO tblLookup (Code, Description, LookupGroup, Active, DisplayOrder) VALUES ('CR1', 'Courtroom 1', 'CourtRoom', 1, 1), ('CR2', 'Courtroom 2', 'CourtRoom', 1, 2)
GO
-- The party address grid's type, state and country boxes, and the phone and e-mail grids' type
-- boxes, take their lists from these field defaults (lookup groups AddressType, State, Country,
-- PhoneType, EMailType; a value not in the list is kept as typed).
UPDATE tblFieldDefault SET LookupTable = 'tblLookup', LookupGroup = 'State', LookupGroupField = 'LookupGroup', LookupValueField = 'Code', LookupDisplayField = 'Code', LookupDescriptionField = 'Description', LookupColumns = '<ArrayOfAnyType />', LookupRequired = 0, LookupAllowNull = 1
    WHERE FieldTableName = 'tblPartyAddress' AND FieldName = 'State'
GO
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblPartyAddress', 'AddressType', 'tblLookup', 'AddressType', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblPartyAddress', 'Country', 'tblLookup', 'Country', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblPartyPhone', 'PhoneType', 'tblLookup', 'PhoneType', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblPartyEMail', 'EMailType', 'tblLookup', 'EMailType', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0)
GO
-- The party search (query GeneralPartySearch) shows a party's PRIMARY phone.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('PhoneType', 'PRIMARY', 'Primary', 1)
GO
-- The lists of the address type, state and country boxes (the seeded addresses are HOME, FL).
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('AddressType', 'HOME', 'Home', 1), ('AddressType', 'MAIL', 'Mailing', 1),
    ('State', 'FL', 'Florida', 1), ('State', 'GA', 'Georgia', 1), ('Country', 'US', 'United States', 1)
GO
-- What the bond panel's booking number check needs: the court's county in tblCounty, found by
-- the setting CountyCode, which the seed leaves empty (a code would prefix the case search's
-- uniform case numbers), with no length rule (BookingNumberLengthMax 0).
INSERT INTO tblCounty (CountyName, OBTSCode, BookingNumberLengthMax, BookingNumberLengthMin, DisplayOrder) VALUES ('Home County', '', 0, 0, 1)
GO
-- Seed for the case screens: the case statuses that New Pending Case (PEND) and the seeded cases
-- (OPEN) have, so that the case screen's status box lists them and keeps them when a case is opened.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('CaseStatus', 'PEND', 'Pending', 1), ('CaseStatus', 'OPEN', 'Open', 1), ('CaseStatus', 'CLOS', 'Closed', 1)
-- A closed case is reopened from its status box (REOP) for a reason of the General tab's ReOpen Reason box.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('CaseStatus', 'REOP', 'Reopened', 1), ('ReopenReason', 'NEWEV', 'New evidence', 1), ('ReopenReason', 'MOTION', 'Motion granted', 1)
GO
-- The admin and scanning screens: roles 1 and 2 are the built-in roles that the role editor keeps (it removes only RoleID > 2);
-- the batch monitor's Delete Batch asks for the right DeleteBatch, which the Administrator has.
INSERT INTO tblRole (RoleName, RoleDescription, Active) VALUES ('User', 'User', 1)
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES ('RoleType', 'COURT', 'Court staff', 1, 1), ('RoleType', 'WEB', 'Web user', 1, 2)
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES ('DeleteBatch', 'Delete scan batches')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName = 'DeleteBatch'
GO
-- Citation Batch Search (013's frmBatch2): its fields are written as b. (the batch), c. (its
-- citations), p. (who checked it out) and cb. (county branch); @SearchBatchComplete filters on the
-- count of the batch's citations not complete.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Search citation batches', 'SearchBatches', 'CitationEntry',
'SELECT * FROM (SELECT b.*, (SELECT COUNT(*) FROM tblCitation x WHERE x.BatchID = b.BatchID AND x.CompleteDate IS NULL) AS CitationsCountNotComplete FROM tblBatch b
 WHERE b.BatchID IN (SELECT b.BatchID FROM tblBatch b LEFT JOIN tblCitation c ON c.BatchID = b.BatchID LEFT JOIN tblParty p ON p.PartyID = b.CheckOutByUserID
 LEFT JOIN tblCountyBranch cb ON cb.CountyBranchID = b.CountyBranchID @Predicate)) s WHERE @SearchBatchComplete ORDER BY BatchID')
GO
-- A charge's court phase (Charges tab, Court), which opens its Sentencing tab once filled: the
-- court statute and judge boxes, the charge status, plea and court action lists; the prosecutor
-- phase's statute and the Sentencing panel's judge boxes. In court's Add Charge, the court statute
-- lookup lists each statute's code and description (its LookupColumns).
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblCaseCharge', 'CourtStatuteID', 'tblStatute', '', '', 'StatuteID', 'UserDefinedCode', 'StatuteShortDescription', '<ArrayOfAnyType xmlns:i="http://www.w3.org/2001/XMLSchema-instance"><anyType i:type="FENRIZAColumnInfo"><DataField>UserDefinedCode</DataField><Caption>Code</Caption></anyType><anyType i:type="FENRIZAColumnInfo"><DataField>StatuteShortDescription</DataField><Caption>Statute</Caption></anyType></ArrayOfAnyType>', 1, 1, 1, 0),
    ('tblCaseCharge', 'DispositionJudgeID', 'tblParty', 'JDG', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCaseCharge', 'ProsecutorStatuteID', 'tblStatute', '', '', 'StatuteID', 'UserDefinedCode', 'StatuteShortDescription', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCaseCharge', 'SentencingJudgeID', 'tblParty', 'JDG', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 0, 1, 1, 0)
GO
-- A charge's statute (the Initial and Court phases' * Charge Cd) is required: cleared on the
-- Charges tab, it is refused with "Charge Validation Error: Statute is required.".
UPDATE tblFieldDefault SET IsRequired = 1, LookupCaption = 'Statute' WHERE FieldTableName = 'tblCaseCharge' AND FieldName IN ('InitialStatuteID', 'CourtStatuteID')
GO
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('CourtChargeStatus', 'DISP', 'Disposed', 1),
    ('CourtFinalPlea', 'G', 'Guilty', 1), ('CourtFinalPlea', 'NG', 'Not guilty', 1), ('CourtActionTaken', 'ADJ', 'Adjudicated guilty', 1),
    ('InitialChargeStatus', 'ARR', 'Arrested', 1), ('InitialChargeStatus', 'FILED', 'Filed', 1), ('ProsecutorChargeStatus', 'FILED', 'Filed', 1), ('ProsecutorChargeStatus', 'NOLLE', 'Nolle prosequi', 1)
GO
-- The pleas of the court docket's plea dialog (frmEnterPlea2) by their OBTS codes: 2 guilty, 3 no
-- contest, 5 not guilty; and the special use of the Plea Form's query (tblCourtTypeQuery).
UPDATE tblLookup SET OBTSCode = CASE Code WHEN 'G' THEN '2' ELSE '5' END WHERE LookupGroup = 'CourtFinalPlea' AND Code IN ('G', 'NG')
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, OBTSCode) VALUES ('CourtFinalPlea', 'NC', 'No contest', 1, '3'), ('QuerySpecialUseCodes', '1', 'PLEA', 1, '')
-- The in-court window offers a charge's status, plea and disposition from its ICP-enabled lookups.
UPDATE tblLookup SET ICPEnabled = 1 WHERE LookupGroup IN ('CourtChargeStatus', 'CourtFinalPlea', 'CourtActionTaken')
-- The in-court Sentencing panel's probation and confinement codes.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, ICPEnabled) VALUES ('ProbationType', 'SUP', 'Supervised', 1, 1), ('ProbationType', 'UNSUP', 'Unsupervised', 1, 1),
    ('ProbationLengthCode', 'STD', 'Standard term', 1, 1), ('ProbationCondition', 'NOCON', 'No contact with the victim', 1, 1),
    ('ConfinementType', 'JAIL', 'County jail', 1, 1), ('ConfinementLengthCode', 'TS', 'Time served', 1, 1)
GO
-- Seed rows of the bond and issued-bond screens: the bond statuses that the bond
-- screens and cCaseBond look up by code (EnumBondStatus is cCaseBond.eBondStatus: a bond is
-- editable below FilingPending, posted from Posted on), the payment type that Issued Bonds posts
-- each bond with, and the bondsman's payment on the seeded pending receipt of issued bonds.
INSERT INTO tblBondStatus (EnumBondStatus, BondStatus, BondStatusDescription) VALUES
    (0, 'NOTREADYTOPOST', 'Not Ready To Post'), (0, 'READYTOPOST', 'Ready To Post'), (2, 'ISSUED', 'Issued'),
    (4, 'POSTED', 'Posted'), (5, 'FORFEITED', 'Forfeited'), (5, 'ESTREATUREUNPAID', 'Estreature Unpaid'),
    (5, 'ESTREATUREPAID', 'Estreature Paid'), (7, 'RELEASED', 'Released')
GO
INSERT INTO tblPaymentType (PaymentType, PaymentTypeDescription, PaymentCategory, EnableNSF) VALUES ('CASH BOND DEPOSIT', 'Cash Bond Deposit', 'CASH', 0)
GO
INSERT INTO tblTransactionPayment (TransactionID, PaymentTypeID, PaymentAmount, ReferenceNumber)
    SELECT t.TransactionID, p.PaymentTypeID, 500, '' FROM tblTransaction t, tblPaymentType p WHERE t.Status = 'PENDINGTRANS' AND t.TransactionName = 'Quick Bail' AND p.PaymentType = 'CASH'
GO
-- Bond Management's actions on cash bonds (ucBondManagement): each toolbar and Options item
-- needs the rights <bond type code><item name without btn> and <code>_<name>; the actions (tblBondAction, named
-- as the items) show where the bond's type and status allow them (tblBondStatusBondAction).
INSERT INTO tblRight (RightName, RightDescription) SELECT 'CASH' + n.Name, 'Cash bonds: ' + n.Name FROM (VALUES ('mnuAddOptions'), ('StartNewBond'), ('AddBond'), ('EditCharge'), ('AddExistingBond'), ('Delete'), ('RemoveBond'), ('SplitBond'), ('Post'), ('Forfeit'), ('Estreat'), ('PayEstreature'), ('Release'), ('Motion'), ('ReleasePaidAmount'), ('Revoke'), ('Surrender'), ('Issue'), ('UndoPost'), ('UndoForfeit'), ('UndoEstreat'), ('UndoPayEstreature'), ('UndoRelease'), ('UndoMotion'), ('UndoReleasePaidAmount'), ('UndoRevoke'), ('UndoSurrender'), ('UndoIssue'), ('Search'), ('PostAll'), ('Scan'), ('AddCreate'), ('Assign'), ('UnAssign'), ('PayEstreated'), ('Bonds')) n (Name) UNION SELECT 'CASH_' + n.Name, 'Cash bonds: ' + n.Name FROM (VALUES ('mnuAddOptions'), ('StartNewBond'), ('AddBond'), ('EditCharge'), ('AddExistingBond'), ('Delete'), ('RemoveBond'), ('SplitBond'), ('Post'), ('Forfeit'), ('Estreat'), ('PayEstreature'), ('Release'), ('Motion'), ('ReleasePaidAmount'), ('Revoke'), ('Surrender'), ('Issue'), ('UndoPost'), ('UndoForfeit'), ('UndoEstreat'), ('UndoPayEstreature'), ('UndoRelease'), ('UndoMotion'), ('UndoReleasePaidAmount'), ('UndoRevoke'), ('UndoSurrender'), ('UndoIssue'), ('Search'), ('PostAll'), ('Scan')) n (Name)
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightDescription LIKE 'Cash bonds: %'
GO
INSERT INTO tblBondAction (BondAction, BondActionDescription, UndoBondAction, UndoBondActionDescription, PromptForActionDate) VALUES
    ('Post', 'Post', 'UndoPost', 'Undo Post', 0), ('Forfeit', 'Forfeit', 'UndoForfeit', 'Undo Forfeit', 0),
    ('Release', 'Release', 'UndoRelease', 'Undo Release', 0), ('Delete', 'Delete Bond', '', '', 0)
GO
INSERT INTO tblBondTypeBondStatus (BondTypeID, BondStatusID) SELECT t.BondTypeID, s.BondStatusID FROM tblBondType t, tblBondStatus s WHERE t.BondTypeCode = 'CASH'
GO
INSERT INTO tblBondStatusBondAction (BondTypeBondStatusID, BondActionID, AllowAction, AllowUndoAction)
    SELECT ts.BondTypeBondStatusID, a.BondActionID, CASE WHEN s.BondStatus IN ('NOTREADYTOPOST', 'READYTOPOST') OR a.BondAction <> 'Post' AND s.BondStatus = 'POSTED' THEN 1 ELSE 0 END,
        CASE WHEN (s.BondStatus = 'POSTED' AND a.BondAction = 'Post') OR (s.BondStatus = 'FORFEITED' AND a.BondAction = 'Forfeit') OR (s.BondStatus = 'RELEASED' AND a.BondAction = 'Release') THEN 1 ELSE 0 END
    FROM tblBondTypeBondStatus ts JOIN tblBondStatus s ON s.BondStatusID = ts.BondStatusID, tblBondAction a
    WHERE (s.BondStatus IN ('NOTREADYTOPOST', 'READYTOPOST') AND a.BondAction IN ('Post', 'Delete')) OR (s.BondStatus = 'POSTED' AND a.BondAction IN ('Post', 'Forfeit', 'Release'))
       OR (s.BondStatus = 'FORFEITED' AND a.BondAction = 'Forfeit') OR (s.BondStatus = 'RELEASED' AND a.BondAction = 'Release')
GO
-- The check that Checks > Print prints (the check account's ReportID; its layout
-- 010_FENRIZACourtWindows/src/Reports/BankCheck.rpt): payee, address, number, date and amount.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES (1, 'Bank check', 'BankCheck', 'Report', 1,
    'SELECT CheckNumber, CheckDate, CheckName, Address1, Address2, City, State, Zip, CheckAmount, Description FROM tblCheck WHERE CheckID = @CheckID')
GO
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'CheckID', 'Integer', '11', 'Check', 1 FROM tblQuery WHERE QueryKey = 'BankCheck'
GO
UPDATE tblCheckAccount SET ReportID = (SELECT QueryID FROM tblQuery WHERE QueryKey = 'BankCheck') WHERE AccountName = 'Agency Disbursement'
GO
-- Payment plan statuses: a new plan is ACTIVE and takes payments; the action CANCEL (its name
-- becomes the plan's status) is offered on an active plan, its undo on a cancelled one.
INSERT INTO tblPaymentPlanStatus (Status, Description, AllowPayment) VALUES ('ACTIVE', 'Active', 1), ('CANCEL', 'Cancelled', 0)
GO
INSERT INTO tblPaymentPlanAction (Action, Description, UndoAction, UndoDescription, PromptForDate, ExtendPlan, RightName) VALUES ('CANCEL', 'Cancel Plan', 'UNDOCANCEL', 'Undo Cancel Plan', 0, 0, '')
GO
INSERT INTO tblPaymentPlanStatusAction (PaymentPlanStatusID, PaymentPlanActionID)
    SELECT s.PaymentPlanStatusID, a.PaymentPlanActionID FROM tblPaymentPlanStatus s, tblPaymentPlanAction a WHERE a.Action = 'CANCEL'
GO
-- The plan screen's Print menu lists the reports of ProgramControl ManagePaymentPlan, a case's
-- Payment Plans tab those of PaymentPlans (layouts Reports/<QueryKey>.rpt): the plan's agreement
-- and its coupons, each installment with its due date and amount, shown on screen; not on the Reports menu,
-- which hands them no plan.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, HideOnMainMenu, QueryText) VALUES
    (1, 'Payment Plan Agreement', 'PaymentPlanAgreement', 'Report', 'ManagePaymentPlan', 'Screen', 1,
     'SELECT p.PaymentPlanID, p.Status, p.TotalAmount, s.PaymentDueDate, s.AmountDue, s.PaidAmount FROM tblPaymentPlan p JOIN tblPaymentPlanSchedule s ON s.PaymentPlanID = p.PaymentPlanID WHERE p.PaymentPlanID = @PaymentPlanID ORDER BY s.PaymentDueDate'),
    (1, 'Payment Plan Coupons', 'CourtPaymentCouponPerPlan', 'Report', 'PaymentPlans', 'Screen', 1,
     'SELECT s.PaymentPlanScheduleID, p.PaymentPlanID, s.PaymentDueDate, s.AmountDue FROM tblPaymentPlan p JOIN tblPaymentPlanSchedule s ON s.PaymentPlanID = p.PaymentPlanID WHERE p.PaymentPlanID = @PaymentPlanID ORDER BY s.PaymentDueDate')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'PaymentPlanID', 'Integer', '11', 'Payment Plan', 1 FROM tblQuery WHERE QueryKey IN ('PaymentPlanAgreement', 'CourtPaymentCouponPerPlan')
GO
-- The plan details' Collections Agency box looks its agency up among the agencies, as the case's does.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblPaymentPlan', 'SentToCollectionAgencyID', 'tblParty', 'AGCY', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 0, 1, 1, 0)
GO
-- The cashier's escrow account box looks its account up by name; with no account chosen it stays
-- empty (without the row it showed "{Base obj not found}" and refused it when the cashier closed).
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblEscrowAccount', 'EscrowAccountID', 'tblEscrowAccount', '', '', 'EscrowAccountID', 'AccountName', '', '<ArrayOfAnyType />', 0, 1, 1, 0)
GO
-- The closeouts list each cashier by login (the grid's lookup: table|key|display|clause).
INSERT INTO tblFieldDefault (FieldTableName, FieldName, ComboListValue, FieldVisible, IsRequired) VALUES
    ('tblCloseout', 'CashierByUserID', '-tblParty|PartyID|UserLogin|WHERE UserLogin IS NOT NULL', 1, 0)
GO
-- Each Case Search query lists the case's ActiveProcess beside its CaseID (the result grid hides both).
-- Case search by payment plan (contract #) or installment (coupon #): the cases the plan holds;
-- the search screen appends its WHERE on tblPaymentPlan.PaymentPlanID or
-- tblPaymentPlanSchedule.PaymentPlanScheduleID and the court and case type rights. By property:
-- the cases of a parcel, its WHERE on tblCaseParcel, tblCaseForeclosure and the law firm (lf). By
-- statute #: the cases with a charge of that statute (@StatuteNumber, with the box's wildcards);
-- by arresting case #, warrant # and complaint #: the screen's WHERE on the charges (and rearrests)
-- or warrants; by vehicle tag # and bond #: its WHERE on tblCitation or tblCaseBond (a subquery);
-- by attorney file #: its WHERE on tblCaseForeclosure. By party (CasePartySearch, for both the
-- party's boxes and a party's key): the screen's WHERE names the party as vp (vpo with its
-- sealed/expunged box), its case party as cp and its case as c.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES
    (1, 'Cases of a payment plan', 'PaymentPlan', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase JOIN tblPaymentPlanCase ppc ON ppc.CaseID = tblCase.CaseID JOIN tblPaymentPlan ON tblPaymentPlan.PaymentPlanID = ppc.PaymentPlanID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of a payment plan installment', 'PaymentPlanSchedule', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase JOIN tblPaymentPlanCase ppc ON ppc.CaseID = tblCase.CaseID JOIN tblPaymentPlanSchedule ON tblPaymentPlanSchedule.PaymentPlanID = ppc.PaymentPlanID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of a property', 'PropertySearch', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, tblCaseParcel.PropertyAddress1, tblCaseParcel.PropertyCity, tblCaseParcel.PropertyZip, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase JOIN tblCaseParcel ON tblCaseParcel.CaseID = tblCase.CaseID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID LEFT JOIN tblCaseForeclosure ON tblCaseForeclosure.CaseID = tblCase.CaseID LEFT JOIN tblCaseParty lfcp ON lfcp.CaseID = tblCase.CaseID LEFT JOIN tblParty lf ON lf.PartyID = lfcp.PartyID LEFT JOIN tblPartyName ON tblPartyName.PartyID = lf.PartyID'),
    (1, 'Cases of a statute', 'StatuteNumberSearch', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, s.StatuteNumber, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase JOIN tblCaseCharge cc ON cc.CaseID = tblCase.CaseID JOIN tblStatute s ON s.StatuteID = cc.InitialStatuteID AND s.StatuteNumber LIKE @StatuteNumber LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of an arresting agency case number', 'ArrestingCaseNumber', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCaseCharge.ArrestingCaseNumber, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase LEFT JOIN tblCaseCharge ON tblCaseCharge.CaseID = tblCase.CaseID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of a warrant number', 'WarrantNumberSearch', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCaseProcessAction.WarrantNumber, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase JOIN tblCaseProcessAction ON tblCaseProcessAction.CaseID = tblCase.CaseID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of a complaint number', 'ComplaintNumber', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCaseCharge.ComplaintNumber, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase JOIN tblCaseCharge ON tblCaseCharge.CaseID = tblCase.CaseID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of a vehicle tag number', 'CitationVehicleTagNumber', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of a bond number', 'BondNumber', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of an attorney file number', 'AttorneyFileNumber', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCaseForeclosure.AttorneyFileNumber, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase JOIN tblCaseForeclosure ON tblCaseForeclosure.CaseID = tblCase.CaseID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of a party', 'CasePartySearch', 'CaseSearch', 1,
     'SELECT DISTINCT c.CaseNumber, vp.LastOrBusinessName, vp.FirstName, vp.MiddleName, vp.DOB, vp.Gender, vp.DriversLicenseNumber, cp.CasePartyType, (SELECT SUM(f.AmountOutstanding) FROM tblCaseFee f WHERE f.CaseID = c.CaseID) AS [Outstanding Amount], c.ActiveProcess, c.CaseID FROM tblCase c JOIN tblCaseParty cp ON cp.CaseID = c.CaseID JOIN (SELECT p.PartyID, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, p.DOB, p.Gender, p.DriversLicenseNumber, p.SSN, p.InmateID, p.DOCNumber, p.FamilyCode FROM tblParty p LEFT JOIN tblPartyName pn ON pn.PartyID = p.PartyID) vp ON vp.PartyID = cp.PartyID JOIN (SELECT p.PartyID, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, p.DOB, p.Gender, p.DriversLicenseNumber, p.SSN, p.InmateID, p.DOCNumber, p.FamilyCode FROM tblParty p LEFT JOIN tblPartyName pn ON pn.PartyID = p.PartyID) vpo ON vpo.PartyID = cp.PartyID')
GO
-- By case number (year, sequence, court and case type, offense and file dates) and by citation #,
-- SAO case #, booking # and OBTS # (sub-types with no query of their own take CaseNumberSearch): the
-- screen's WHERE on the case, its charges and citations (and rearrests, which it joins on).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES
    (1, 'Cases of a case number', 'CaseNumberSearch', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCase.ActiveProcess, tblCase.CaseID FROM tblCase LEFT JOIN tblCaseCharge ON tblCaseCharge.CaseID = tblCase.CaseID LEFT JOIN tblCitation ON tblCitation.CaseID = tblCase.CaseID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID')
GO
-- Seed rows of the reports, print and tools menus.
-- The Case Events layout's header formula CaseNumber is filled from the query field of that name, taken from the case.
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseNumber', 'String', '16', 'Case Number', 0, 'cCase', 'CaseNumber' FROM tblQuery WHERE QueryKey = 'CaseEvents'
GO
-- Case file locations for the case file tracker (setting CaseTrackerEnabled 1) and the tracking screens.
INSERT INTO tblCaseFileLocation (LocationDescription) VALUES ('FILE ROOM'), ('CLERK OFFICE')
GO
-- The tracked item types of Tracking > Management's Item Management and My Checkouts (which opens on CASEFILE).
INSERT INTO tblStorageItemType (Description, ApplicationKey, ItemAccessRightName, ItemMaintenanceRightName, CheckinRightName, CheckoutRightName, TransferRightName, SetHomeLocRightName, AllowTransfer, RequirePartyToCheckOut, RequireToLocationToCheckOut, CheckCourtTypeAccess, SwipeFormat) VALUES
    ('Case File', 'CASEFILE', 'CaseFileAccess', 'CaseFileAccess', 'CaseFileAccess', 'CaseFileAccess', 'CaseFileAccess', 'CaseFileAccess', 1, 0, 1, 0, 'CaseNumber'),
    ('Evidence', 'EVIDENCE', 'EvidenceAccess', 'EvidenceAccess', 'EvidenceAccess', 'EvidenceAccess', 'EvidenceAccess', 'EvidenceAccess', 1, 0, 1, 0, '')
GO
-- The case screen's Evidences tab: its grid's columns (tblCaseEvidence, and the evidence's type
-- from tblEvidence), the evidence types and whom an exhibit is submitted for.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldQuestion, DisplayOrder, FieldVisible) VALUES
    ('tblCaseEvidence', 'Exhibit', 'Exhibit', 1, 1), ('tblCaseEvidence', 'ExhibitID', 'Exhibit ID', 2, 1),
    ('tblCaseEvidence', 'Admitted', 'Admitted', 3, 1), ('tblCaseEvidence', 'Description', 'Description', 4, 1),
    ('tblEvidence', 'EvidenceType', 'Type', 5, 1), ('tblCaseEvidence', 'ExhibitDate', 'Exhibit Date', 6, 1),
    ('tblCaseEvidence', 'ExhibitIDDate', 'ID Date', 7, 1), ('tblCaseEvidence', 'CaseEventID', 'Event', 8, 1),
    ('tblCaseEvidence', 'SubmitByCasePartyID', 'Submitted By', 9, 1), ('tblCaseEvidence', 'SubmitFor', 'Submitted For', 10, 1),
    ('tblCaseEvidence', 'Comment', 'Comment', 11, 1)
GO
-- The right that adding, editing and deleting a case's evidence asks for.
INSERT INTO tblRight (RightName, RightDescription) VALUES ('Evidence', 'Case evidence')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName = 'Evidence'
GO
INSERT INTO tblEvidenceType (Code, Description) VALUES ('DOC', 'Document'), ('PHOTO', 'Photograph'), ('WEAPON', 'Weapon')
GO
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES
    ('EvidenceSubmitFor', 'ST', 'State', 1, 1), ('EvidenceSubmitFor', 'DF', 'Defense', 1, 2)
GO
-- The case screen's Tasks tab and a docket's Add Task list the task types; Add Case Alert lists the alert types.
INSERT INTO tblTaskType (TaskTypeCode, TaskTypeDescription) VALUES ('REVIEW', 'Review file'), ('CALL', 'Call party')
GO
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES
    ('CaseAlertTypes', 'FTA', 'Failed to appear', 1, 1), ('CaseAlertTypes', 'SAFETY', 'Officer safety', 1, 2)
GO
-- A case party's alerts (Parties tab > Party Alert, lookup group PartyAlerts).
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES
    ('PartyAlerts', 'VIOLENT', 'Violent history', 1, 1), ('PartyAlerts', 'ESCAPE', 'Escape risk', 1, 2)
GO
-- The Petitions tab's Type box (lookup group PetitionType).
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES
    ('PetitionType', 'INJ', 'Petition for injunction', 1, 1), ('PetitionType', 'MOD', 'Petition to modify', 1, 2)
GO
-- Tools > Relate Cases: the Relationship column's list (lookup group CaseRelationshipType).
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES
    ('CaseRelationshipType', 'COMPANION', 'Companion case', 1, 1), ('CaseRelationshipType', 'PRIOR', 'Prior case', 1, 2)
GO
-- The interest type that a lien judgment (Fees > Manage Liens > Add Judgment) takes by default, at its own rate.
INSERT INTO tblInterestType (Description, SynchronizeWithJudgmentDate, Lien, InterestType, PercentageRate, PercentageRateType, AllowChoosePercentageRate) VALUES ('Lien interest', 1, 1, 0, 0.05, 2, 1)
GO
-- Seed of the case screen's Appeal tab: the lists of its grid's Type and Higher Tribunal columns and of its Disposition box.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES
    ('AppealType', 'CIV', 'Civil', 1, 1), ('AppealType', 'CRIM', 'Criminal', 1, 2),
    ('AppealTribunals', 'CIRCUIT', 'Circuit Court', 1, 1), ('AppealTribunals', 'DCA', 'District Court of Appeal', 1, 2),
    ('AppealDisposition', 'AFF', 'Affirmed', 1, 1), ('AppealDisposition', 'REV', 'Reversed', 1, 2)
GO
-- The fine and the court cost are offered by the in-court window's Add Fee (ICP enabled).
UPDATE tblFee SET ICPEnabled = 1 WHERE FeeCode IN ('FINE', 'COST')
GO
-- What the in-court Motions tab offers for a motion's type, who moved it and its result.
INSERT INTO tblMotionType (Description) VALUES ('Continuance'), ('Dismiss')
GO
INSERT INTO tblMotionBy (Description) VALUES ('Defense'), ('State')
GO
INSERT INTO tblMotionResult (Description) VALUES ('Granted'), ('Denied')
GO
-- What the in-court Compliances tab offers for a compliance's type and action.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES ('ComplianceType', 'CS', 'Community service', 1, 1), ('ComplianceType', 'DS', 'Driving school', 1, 2), ('ComplianceAction', 'CONT', 'Continue', 1, 1), ('ComplianceAction', 'CLOSE', 'Close', 1, 2)
GO
-- The columns of the case screen's compliances grid (ucCompliances).
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, FieldFormat, FieldQuestion, DisplayOrder, FieldVisible) VALUES
    ('tblCaseCompliance', 'ComplianceType', 'nvarchar', '', 'Type', 1, 1), ('tblCaseCompliance', 'RequiredBy', 'datetime', 'MM/dd/yyyy', 'Required By', 2, 1),
    ('tblCaseCompliance', 'Complete', 'bit', '', 'Complete', 3, 1), ('tblCaseCompliance', 'CompleteDate', 'datetime', 'MM/dd/yyyy', 'Completed', 4, 1),
    ('tblCaseCompliance', 'ComplianceAction', 'nvarchar', '', 'Action', 5, 1), ('tblCaseCompliance', 'Comment', 'nvarchar', '', 'Comment', 6, 1)
GO
INSERT INTO tblMasterAccount (Description, AccountNumber) VALUES ('Fines and costs', '001-3510')
GO
INSERT INTO tblMasterGL (GLCode, GLDescription, MasterGLDescription, MasterAccountID, Active)
    SELECT '001-3510-100', 'Court fines and costs', 'Court fines and costs', MasterAccountID, 1 FROM tblMasterAccount WHERE AccountNumber = '001-3510'
GO
UPDATE tblFeeDisbursement SET MasterGLID = (SELECT MAX(MasterGLID) FROM tblMasterGL WHERE GLCode = '001-3510-100')
    WHERE FeeID IN (SELECT FeeID FROM tblFee WHERE FeeCode IN ('FINE', 'COST', 'REST'))
GO
-- The admin screen's fee disbursements pick their GL account (one of an account number) by its code; every reader of a disbursement takes it.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, DisplayOrder, FieldVisible, IsRequired, ComboListValue) VALUES
    ('tblFeeDisbursement', 'MasterGLID', 'int', 5, 1, 1, '-tblMasterGL|MasterGLID|GLCode|WHERE MasterAccountID IS NOT NULL')
GO
-- The seeded cases' fine disbursements take their fee disbursement's GL and its description, as a fee added on a case does.
UPDATE tblCaseFeeDisbursement SET MasterGLID = (SELECT fd.MasterGLID FROM tblFeeDisbursement fd WHERE fd.FeeDisbursementID = tblCaseFeeDisbursement.FeeDisbursementID)
    WHERE MasterGLID IS NULL
GO
UPDATE tblCaseFeeDisbursement SET GLDescription = (SELECT m.GLDescription FROM tblMasterGL m WHERE m.MasterGLID = tblCaseFeeDisbursement.MasterGLID)
    WHERE GLDescription IS NULL
GO
-- Bond Management's Post All tells ready bonds from bonds not ready by their status's step; the
-- seeded cases' bonds are cash bonds, posted (and the second forfeited), with that status.
UPDATE tblBondStatus SET EnumBondStatus = 1 WHERE BondStatus = 'READYTOPOST'
GO
UPDATE tblCaseBond SET BondTypeID = (SELECT MAX(BondTypeID) FROM tblBondType WHERE BondTypeCode = 'CASH'),
    CurrentBondStatusID = (SELECT MAX(BondStatusID) FROM tblBondStatus WHERE BondStatus = CASE WHEN tblCaseBond.ForfeitDate IS NULL THEN 'POSTED' ELSE 'FORFEITED' END)
    WHERE BondNumber IN ('B-1', 'B-2')
GO
-- Post All posts only bonds whose type names the docket of a posting.
INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, AutoDocket, DocketCodeGroup) VALUES ('BONDPOST', 'Bond posted', 'Bond posted', 1, 1, '')
GO
UPDATE tblBondType SET PostDocketCodeID = (SELECT MAX(DocketCodeID) FROM tblDocketCode WHERE DocketCode = 'BONDPOST') WHERE BondTypeCode = 'CASH'
GO
-- The warrant list (Case > By List > "Warrants", QueryKey WarrantsMaster), which
-- the list screen filters by its Execute Status box and From/To dates (it keeps the text before
-- WHERE), and the attorneys' web registrations not yet active (ProgramControl AttorneyRegistration:
-- Accept Registration activates the selected parties' logins, Reject Registration rejects them).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Warrants', 'WarrantsMaster', 'CaseList',
    'SELECT c.CaseID, c.CaseNumber, cpa.WarrantNumber, cpa.ExecuteStatusCode, cpa.ExecuteDate FROM tblCaseProcessAction cpa INNER JOIN tblCase c ON c.CaseID = cpa.CaseID WHERE DATEADD(dd,0,DATEDIFF(dd,0,cpa.ExecuteDate)) = DATEADD(dd,0,DATEDIFF(dd,0,GETDATE())) ORDER BY cpa.ExecuteDate ASC')
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, RefreshAfterListAction, QueryText) VALUES (1, 'Attorney registrations', 'AttorneyRegistrations', 'CaseList', 'AttorneyRegistration', 1,
    'SELECT p.PartyID, p.PartyCode, p.UserLogin, p.CreateDate FROM tblParty p WHERE p.PrimaryPartyType = ''ATT'' AND ISNULL(p.UserLogin, '''') <> '''' AND ISNULL(p.UserActive, 0) = 0 ORDER BY p.PartyID')
INSERT INTO tblRight (RightName, RightDescription)
    SELECT p.Prefix + QueryType + '_' + QueryKey + '_' + CAST(QueryID AS NVARCHAR(10)), Description
    FROM tblQuery, (VALUES ('Menu_'), ('MenuCategory_')) p (Prefix) WHERE QueryKey IN ('WarrantsMaster', 'AttorneyRegistrations')
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission)
    SELECT 1, RightID, 5 FROM tblRight WHERE RightID NOT IN (SELECT RightID FROM tblRoleRight WHERE RoleID = 1)
GO
-- The party editor's Party Relationship tab lists its relationship types (lookup group RelationshipType).
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES
    ('RelationshipType', 'PARENT', 'Parent', 1, 1), ('RelationshipType', 'SPOUSE', 'Spouse', 1, 2)
GO
-- The court's fines and costs GL is paid to the County Sheriff by agency check,
-- so Create Agency Checks pays what the cashier posts on the seeded fines.
UPDATE tblMasterGL SET AgencyID = (SELECT PartyID FROM tblParty WHERE PartyCode = 'AGENCY1'),
    CheckAccountID = (SELECT CheckAccountID FROM tblCheckAccount WHERE AccountName = 'Agency Disbursement') WHERE GLCode = '001-3510-100'
GO
-- A non-case fee (court type NONCASE), which the cashier's Add Non-Case Fee lists.
INSERT INTO tblFee (FeeType, Active, FeeBaseAmount, FeeCode, FeeDescription, FeeShortDescription, CourtTypeID, DisplayOrder)
    SELECT 0, 1, 5, 'COPIES', 'Copies', 'Copies', CourtTypeID, 1 FROM tblCourtType WHERE CourtTypeCode = 'NONCASE'
GO
-- The county's weapons carry licence service that the case header's Get License #, Print License
-- and Reprint License call (010, through 015): the web-service stand-in on this machine, its
-- login, the county's number, training mode (no card printed), and the licence's term in months.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES
    ('', 'WeaponsLicense', 'WLServiceEndpoint', 'http://127.0.0.1:8730/weaponslicense'),
    ('', 'WeaponsLicense', 'WLServiceUsername', 'court'),
    ('', 'WeaponsLicense', 'WLServicePassword', 'court'),
    ('', 'WeaponsLicense', 'WLCountyCode', '060'),
    ('', 'WeaponsLicense', 'WLServiceUseTrainingMode', 'True'),
    ('', 'WeaponsLicense', 'WLAllowEditingApplicationDataBeforeSubmission', 'False'),
    ('', 'WeaponsLicense', 'WLTermDuration', '60')
GO
-- A lookup whose definition lists no columns shows its display and description fields (the lookup
-- screen adds its value, display and description fields hidden, so they alone would show nothing).
UPDATE tblFieldDefault SET LookupColumns = '<ArrayOfAnyType xmlns:i="http://www.w3.org/2001/XMLSchema-instance"><anyType i:type="FENRIZAColumnInfo"><DataField>' + LookupDisplayField + '</DataField><Caption>Code</Caption></anyType>'
    + CASE WHEN ISNULL(LookupDescriptionField, '') = '' THEN '' ELSE '<anyType i:type="FENRIZAColumnInfo"><DataField>' + LookupDescriptionField + '</DataField><Caption>Description</Caption></anyType>' END + '</ArrayOfAnyType>'
WHERE LookupColumns = '<ArrayOfAnyType />' AND ISNULL(LookupDisplayField, '') <> ''
GO
