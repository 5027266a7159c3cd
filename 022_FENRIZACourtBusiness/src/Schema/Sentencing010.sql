-- Columns and tables that 010's sentencing, charge and storage members (022 Sentencing010/) read and write. One statement a batch.
ALTER TABLE tblCaseChargeSentence ADD CommunityControlDays INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD CommunityControlMonths INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD CommunityControlYears INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD MaxConfinementCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeSentence ADD MaxConfinementDays INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD MaxConfinementMonths INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD MaxConfinementYears INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD MinConfinementCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeSentence ADD MinConfinementDays INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD MinConfinementMonths INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD MinConfinementYears INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD CreditTimeServedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeSentence ADD CreditTimeServedDays INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD CreditTimeServedMonths INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD CreditTimeServedYears INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD LicenseRestrictedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeSentence ADD LicenseRestrictedDays INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD LicenseRestrictedMonths INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD LicenseRestrictedYears INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD LicenseSuspendedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeSentence ADD LicenseSuspendedDays INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD LicenseSuspendedMonths INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD LicenseSuspendedYears INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD DrugTraffickingTermDays INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD DrugTraffickingTermMonths INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD DrugTraffickingTermYears INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD ProbationLengthCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeSentence ADD ProbationLengthDays INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD ProbationLengthMonths INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD ProbationLengthYears INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD SuspendConfinementDays INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD SuspendConfinementMonths INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD SuspendConfinementYears INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD CommunityServiceHours INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD CostOfSupervisionRate DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseChargeSentence ADD CountyOfSupervision INT NULL
GO
ALTER TABLE tblCaseChargeSentence ADD ProbationTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeSentence ADD SentenceAction NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeSentenceSentenceProvision ADD CaseChargeSentenceID INT NULL
GO
ALTER TABLE tblCaseChargeSentenceSpecialSentenceProvision ADD CaseChargeSentenceID INT NULL
GO
ALTER TABLE tblCaseChargeSentenceProbationCondition ADD CaseChargeSentenceID INT NULL
GO
ALTER TABLE tblCaseParcel ADD PropertyAddress1 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD PropertyAddress2 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD PropertyCity NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD PropertyState NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD PropertyZip NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseRedemption ADD RedemptionAmountPaid DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseRedemption ADD RefundAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseRedemption ADD ActualRedemptionAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseRedemption ADD EstimatedRedemptionAmountDue DECIMAL(18,2) NULL
GO
CREATE TABLE tblExportTypeCourtType (
    ExportTypeCourtTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ExportTypeID INT NULL,
    CourtTypeID INT NULL
)
GO
ALTER TABLE tblStatute ADD AllowSchool BIT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CourtActionTaken NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD FineAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CostOfSupervisionRate DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CommunityServiceHours INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CountyOfSupervision NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SentenceNotes NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD RequiredBy DATETIME NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD ProbationLengthYears INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD ProbationLengthMonths INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD ProbationLengthDays INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD ProbationLengthCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD ProbationTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD MaxConfinementYears INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD MaxConfinementMonths INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD MaxConfinementDays INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD MaxConfinementCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD ConfinementTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD MinConfinementYears INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD MinConfinementMonths INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD MinConfinementDays INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD MinConfinementCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SuspendConfinementYears INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SuspendConfinementMonths INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SuspendConfinementDays INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CreditTimeServedYears INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CreditTimeServedMonths INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CreditTimeServedDays INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CreditTimeServedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD DrugTraffickingTermYears INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD DrugTraffickingTermMonths INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD DrugTraffickingTermDays INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CommunityControlYears INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CommunityControlMonths INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD CommunityControlDays INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD LicenseSuspendedYears INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD LicenseSuspendedMonths INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD LicenseSuspendedDays INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD LicenseSuspendedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD DLActionCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD LicenseRestrictedYears INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD LicenseRestrictedMonths INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD LicenseRestrictedDays INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD LicenseRestrictedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SentencingSchoolHours INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD BDISchoolSelected BIT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD BDISchoolHours INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD ADISchoolSelected BIT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD ADISchoolHours INT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD VictimImpactPanelSelected BIT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD IDISchool BIT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD ChildRestraintSchool BIT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD DLReExam BIT NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SentenceProvision1 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SentenceProvision2 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SentenceProvision3 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SentenceProvision4 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SentenceProvision5 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SpecialSentenceProvision1 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SpecialSentenceProvision2 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SpecialSentenceProvision3 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SpecialSentenceProvision4 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SpecialSentenceProvision5 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SpecialSentenceProvision6 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseChargeRecommendation ADD SpecialSentenceProvision7 NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeCourtResult ADD SelectNextEvent BIT NULL
GO
ALTER TABLE tblCaseChargeProbationDosage ADD CaseChargeID INT NULL
GO
ALTER TABLE tblCaseChargeProbationSanction ADD CaseChargeID INT NULL
GO
ALTER TABLE tblSentencingPresentation ADD Provisions NVARCHAR(255) NULL
GO
ALTER TABLE tblSentencingPresentation ADD SpecialProvisions NVARCHAR(255) NULL
GO
