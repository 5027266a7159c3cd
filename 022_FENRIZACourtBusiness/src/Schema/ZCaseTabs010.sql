-- Seed rows that the case screen's fee tab (010: ucCaseFeesGrid, frmAddFees, frmManageWaives)
-- offers for the seed court type CT: a waive reason beside the fees FINE and COST of Cashier010.sql.
-- Named to load last, after the scripts that add the columns it fills.
INSERT INTO tblWaiveReason (Code, Description, Active, WaiveFee) VALUES ('IND', 'Indigent', 1, 1)
GO
-- The bonds tab (ucBondManagement, ucCaseBond): a cash bond type, the case's default, and the
-- Administrator's right to add it (cBondType.BondTypeCode & "Bonds").
INSERT INTO tblBondType (BondTypeCode, Description, DefaultInCase, DefaultOutOfCase) VALUES ('CASH', 'Cash Bond', 1, 1)
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES ('CASHBonds', 'Cash bonds')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName = 'CASHBonds'
GO
-- The arrest on a process action (022 CaseTabs010/ProcessActionArrest.vb).
ALTER TABLE tblCaseProcessAction ADD ArrestCaseNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseProcessAction ADD ArrestReason NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseProcessAction ADD BookingNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseProcessAction ADD ArrestDate DATETIME NULL
GO
ALTER TABLE tblCaseProcessAction ADD EndEffectiveDate DATETIME NULL
GO
-- The process actions of a case (ucProcessActionGrid, frmAddEditWarrant): a warrant type offered
-- for court type CT, and the grid's columns (its field defaults).
INSERT INTO tblProcessActionType (ProcessActionTypeCode, ProcessActionTypeDescription, ActiveProcess) VALUES ('WAR', 'Warrant', 1)
GO
INSERT INTO tblCourtTypeProcessActionType (CourtTypeID, ProcessActionTypeID) SELECT 1, ProcessActionTypeID FROM tblProcessActionType WHERE ProcessActionTypeCode = 'WAR'
GO
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldQuestion, DisplayOrder, FieldVisible) VALUES
    ('tblCaseProcessAction', 'ProcessActionTypeID', 'Type', 1, 1),
    ('tblCaseProcessAction', 'OrderDate', 'Ordered', 2, 1),
    ('tblCaseProcessAction', 'WarrantNumber', 'Warrant #', 3, 1)
GO
-- The seed court type's presentation (CaseSearch010.sql): the further case screen tabs it shows; the
-- process action screen (frmAddEditWarrant) reads its ActiveProcessFormat (none: the standard one).
UPDATE tblCourtTypePresentation SET PartiesHistory = 1, Bonds = 1, Motions = 1, Tasks = 1, Evidence = 1
WHERE CourtTypePresentationID IN (SELECT CourtTypePresentationID FROM tblCourtType WHERE CourtTypeID = 1)
GO
-- The sentence fields of a charge (022 CaseTabs010/ChargeSentence.vb).
ALTER TABLE tblCaseCharge ADD CourtCostAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseCharge ADD RestitutionAmountSentencing DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseCharge ADD TotalCourtCostsAndFine DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseCharge ADD FailureTermDays INT NULL
GO
ALTER TABLE tblCaseCharge ADD FailureTermCreditTimeServed INT NULL
GO
ALTER TABLE tblCaseCharge ADD GuidelinesWaived BIT NULL
GO
ALTER TABLE tblCaseCharge ADD LicenseReceivedByCourt BIT NULL
GO
ALTER TABLE tblCaseCharge ADD SentenceStatusCaseNumber NVARCHAR(255) NULL
GO
