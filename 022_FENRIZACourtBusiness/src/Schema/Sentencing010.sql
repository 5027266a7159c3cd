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
