-- Columns and tables of the cashier, fee, bond, check and storage rules that the main program's
-- (010) screens use (022 Finance010/). Loaded after Court.sql.
ALTER TABLE tblFee ADD FeePaymentPriority INT NULL
GO
ALTER TABLE tblFee ADD AddBasedOnEffectiveDates BIT NULL
GO
ALTER TABLE tblFee ADD EffectiveDateCompareField NVARCHAR(255) NULL
GO
ALTER TABLE tblFeeDisbursement ADD AgencyID INT NULL
GO
ALTER TABLE tblFeeDisbursement ADD JurisdictionID INT NULL
GO
ALTER TABLE tblFeeDisbursement ADD FeeBasedOn NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeFee ADD InterestType INT NULL
GO
CREATE TABLE tblInterestRate (
    InterestRateID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BeginDate DATETIME NULL,
    EndDate DATETIME NULL,
    InterestRate DECIMAL(18,6) NULL
)
GO
ALTER TABLE tblCheckApproval ADD CreateDate DATETIME NULL
GO
ALTER TABLE tblCheckApproval ADD CreateByUserID INT NULL
GO
ALTER TABLE tblTransactionDetail ADD WaivedRelatedFees NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCaseBond ADD OriginalCaseNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBond ADD OriginalCharge NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBond ADD PostCaseDocketID INT NULL
GO
ALTER TABLE tblCaseBondActionTaken ADD CaseBondID INT NULL
GO
ALTER TABLE tblCaseBondActionTaken ADD BondActionID INT NULL
GO
ALTER TABLE tblCaseBondActionTaken ADD ActionDate DATETIME NULL
GO
ALTER TABLE tblCaseBondActionTaken ADD ClerkLogin NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBondActionTaken ADD UndoClerkLogin NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBondActionTakenTransaction ADD TransactionID INT NULL
GO
ALTER TABLE tblStorageItemGroup ADD MemberDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblStorageItemType ADD SwipeFormat NVARCHAR(255) NULL
GO
ALTER TABLE tblStorageItemType ADD SwipeQueryKey NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeProcessActionTypeStatus ADD CourtTypeProcessActionTypeID INT NULL
GO
ALTER TABLE tblCourtTypeProcessActionTypeStatus ADD StatusCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeDocketCodeRedact ADD CourtTypeID INT NULL
GO
ALTER TABLE tblCourtTypeDocketCodeRedact ADD DocketCodeID INT NULL
GO
ALTER TABLE tblPaymentPlanStatus ADD Status NVARCHAR(255) NULL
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
ALTER TABLE tblMasterGL ADD MasterFundID INT NULL
GO
ALTER TABLE tblMasterGL ADD MasterAccountID INT NULL
GO
ALTER TABLE tblWaiveReason ADD WaiveFee BIT NULL
GO
ALTER TABLE tblCaseFeeInterest ADD CaseLienID INT NULL
GO
ALTER TABLE tblPaymentPlan ADD CreateDate DATETIME NULL
GO
ALTER TABLE tblPaymentPlanType ADD CourtTypeID INT NULL
GO
ALTER TABLE tblPaymentPlanType ADD FeeID INT NULL
GO
ALTER TABLE tblPaymentPlanAction ADD RightName NVARCHAR(255) NULL
GO
ALTER TABLE tblSentencingPresentation ADD ShowDLSuspensionDateFields BIT NULL
GO
ALTER TABLE tblPaymentPlanAction ADD ExtendPlan BIT NULL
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
ALTER TABLE tblGLDetail ADD CashierDate DATETIME NULL
GO
ALTER TABLE tblPaymentPlanStatus ADD AllowPayment BIT NULL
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
ALTER TABLE tblCourtType ADD EscrowDepositFeeID INT NULL
GO
ALTER TABLE tblCloseout ADD DepartmentID INT NULL
GO
ALTER TABLE tblCase ADD NeedToDisburseFunds BIT NULL
GO
ALTER TABLE tblCase ADD NeedToDisburseGarnishmentFunds BIT NULL
GO
CREATE TABLE tblPaymentProviderSetting (
    PaymentProviderSettingID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PaymentProviderID INT NULL,
    SettingName NVARCHAR(255) NULL,
    SettingValue NVARCHAR(255) NULL
)
GO
