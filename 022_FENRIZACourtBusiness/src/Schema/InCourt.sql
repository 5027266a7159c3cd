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
ALTER TABLE tblBondAction ADD UndoBondAction NVARCHAR(255) NULL
GO

-- The in-court window's sentencing codes and dates on a charge.
ALTER TABLE tblCaseCharge ADD ProbationLengthCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ProbationTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD MaxConfinementCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD MinConfinementCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ConfinementTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD CreditTimeServedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD DLActionCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD LicenseSuspendedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD RequiredBy DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorFileDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD CreateDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD ModifyDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD IDISchool BIT NULL
GO
ALTER TABLE tblCaseCharge ADD ChildRestraintSchool BIT NULL
GO
ALTER TABLE tblCaseCharge ADD DLReExam BIT NULL
GO
ALTER TABLE tblCaseCharge ADD CourtStatuteModifiedReason NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorGeneralOffenseCharacter NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ProbationStartDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD ProbationEndDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD DLSuspensionStartDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD DLSuspensionEndDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD CourtFinalPleaEnteredDate DATETIME NULL
GO

-- A sentence template holds the sentence it gives a charge, in the charge's columns.
ALTER TABLE tblSentenceTemplate ADD CourtActionTaken NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD FineAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblSentenceTemplate ADD CostOfSupervisionRate DECIMAL(18,2) NULL
GO
ALTER TABLE tblSentenceTemplate ADD CommunityServiceHours INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD CountyOfSupervision NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SentenceNotes NVARCHAR(MAX) NULL
GO
ALTER TABLE tblSentenceTemplate ADD RequiredBy DATETIME NULL
GO
ALTER TABLE tblSentenceTemplate ADD ProbationLengthYears INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD ProbationLengthMonths INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD ProbationLengthDays INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD ProbationLengthCode NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD ProbationTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD MaxConfinementYears INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD MaxConfinementMonths INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD MaxConfinementDays INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD MaxConfinementCode NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD ConfinementTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD MinConfinementYears INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD MinConfinementMonths INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD MinConfinementDays INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD MinConfinementCode NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SuspendConfinementYears INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD SuspendConfinementMonths INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD SuspendConfinementDays INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD CreditTimeServedYears INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD CreditTimeServedMonths INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD CreditTimeServedDays INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD CreditTimeServedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD DrugTraffickingTermYears INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD DrugTraffickingTermMonths INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD DrugTraffickingTermDays INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD CommunityControlYears INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD CommunityControlMonths INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD CommunityControlDays INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD LicenseSuspendedYears INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD LicenseSuspendedMonths INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD LicenseSuspendedDays INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD LicenseSuspendedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD DLActionCode NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD LicenseRestrictedYears INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD LicenseRestrictedMonths INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD LicenseRestrictedDays INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD LicenseRestrictedCode NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SentencingSchoolHours INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD BDISchoolSelected BIT NULL
GO
ALTER TABLE tblSentenceTemplate ADD BDISchoolHours INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD ADISchoolSelected BIT NULL
GO
ALTER TABLE tblSentenceTemplate ADD ADISchoolHours INT NULL
GO
ALTER TABLE tblSentenceTemplate ADD VictimImpactPanelSelected BIT NULL
GO
ALTER TABLE tblSentenceTemplate ADD IDISchool BIT NULL
GO
ALTER TABLE tblSentenceTemplate ADD ChildRestraintSchool BIT NULL
GO
ALTER TABLE tblSentenceTemplate ADD DLReExam BIT NULL
GO
ALTER TABLE tblSentenceTemplate ADD SentenceProvision1 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SentenceProvision2 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SentenceProvision3 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SentenceProvision4 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SentenceProvision5 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SpecialSentenceProvision1 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SpecialSentenceProvision2 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SpecialSentenceProvision3 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SpecialSentenceProvision4 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SpecialSentenceProvision5 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SpecialSentenceProvision6 NVARCHAR(255) NULL
GO
ALTER TABLE tblSentenceTemplate ADD SpecialSentenceProvision7 NVARCHAR(255) NULL
GO

-- The prosecutor's recommendations in force; edit stamps of motions and waives; the compliance's
-- type (a ComplianceType lookup code); a depositor typed in without a party; the default bond
-- types; results that dispose of a case; the queries offered in court; restitution totals.
ALTER TABLE tblCaseChargeRecommendation ADD Active BIT NULL
GO
ALTER TABLE tblCaseMotion ADD CreateDate DATETIME NULL
GO
ALTER TABLE tblCaseMotion ADD ModifyDate DATETIME NULL
GO
ALTER TABLE tblCaseFeeWaive ADD CreateDate DATETIME NULL
GO
ALTER TABLE tblCaseCompliance ADD ComplianceType NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBond ADD DepositorName NVARCHAR(255) NULL
GO
ALTER TABLE tblBondType ADD DefaultInCase BIT NULL
GO
ALTER TABLE tblBondType ADD DefaultOutOfCase BIT NULL
GO
ALTER TABLE tblCourtTypeCourtResult ADD AtDisposition BIT NULL
GO
ALTER TABLE tblCourtTypeCourtResult ADD DisplayOrder INT NULL
GO
ALTER TABLE tblQuery ADD ICPReport BIT NULL
GO
ALTER TABLE tblRestitution ADD TotalRestitutionAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblRestitution ADD TotalAmountOutstanding DECIMAL(18,2) NULL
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
    'SELECT ce.CaseEventID, c.CaseID, c.CaseNumber, c.CaseStyle, ce.CaseStartDateTime, ce.EventTypeDescription, ce.CourtResult, ce.Remark FROM tblCaseEvent ce JOIN tblCase c ON c.CaseID = ce.CaseID WHERE ce.EventID IN (@EventIDs) AND c.CourtTypeID IN (@CourtTypeIDs) ORDER BY c.CaseNumber')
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
