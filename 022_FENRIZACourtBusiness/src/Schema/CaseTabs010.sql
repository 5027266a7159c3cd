-- Seed rows that the case screen's fee tab (010: ucCaseFeesGrid, frmAddFees, frmManageWaives)
-- offers for the seed court type CT: two fees and a waive reason. Loaded after Court.sql.
INSERT INTO tblFee (CourtTypeID, FeeCode, FeeShortDescription, FeeDescription, FeeBaseAmount, Active, FeePaymentPriority) VALUES
    (1, 'FINE', 'Fine', 'Fine', 100, 1, 1),
    (1, 'COST', 'Court Cost', 'Court Cost', 50, 1, 2)
GO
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
