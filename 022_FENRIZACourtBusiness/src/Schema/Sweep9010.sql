-- Columns that the Foreclosure Parcel tab binds on a case's foreclosure and parcel.
ALTER TABLE tblCaseForeclosure ADD IntentToCureDate DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD SaleAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseForeclosure ADD OriginalSaleDate DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD CurrentSaleDate DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD MaxSaleDate DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD ProofOfPublication BIT NULL
GO
ALTER TABLE tblCaseForeclosure ADD IntentToRedeemDeadline DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD DateOfDeedOfTrust DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD InterestRate DECIMAL(18,4) NULL
GO
ALTER TABLE tblCaseForeclosure ADD OriginalLoanAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseForeclosure ADD UnpaidPrincipalBalance DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseParcel ADD PropertyType NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD StateParcelNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD CountyParcelNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD Portion BIT NULL
GO
ALTER TABLE tblCaseParcel ADD Subdivision NVARCHAR(255) NULL
GO
-- A fee disbursement's GL account; the seeded fines and costs go to one (Admin > Fees > Validate Fee lists it).
ALTER TABLE tblFeeDisbursement ADD MasterGLID INT NULL
GO
INSERT INTO tblMasterAccount (Description, AccountNumber) VALUES ('Fines and costs', '001-3510')
GO
INSERT INTO tblMasterGL (GLCode, GLDescription, MasterGLDescription, MasterAccountID, Active)
    SELECT '001-3510-100', 'Court fines and costs', 'Court fines and costs', MasterAccountID, 1 FROM tblMasterAccount WHERE AccountNumber = '001-3510'
GO
UPDATE tblFeeDisbursement SET MasterGLID = (SELECT MAX(MasterGLID) FROM tblMasterGL WHERE GLCode = '001-3510-100')
    WHERE FeeID IN (SELECT FeeID FROM tblFee WHERE FeeCode IN ('FINE', 'COST'))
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
