-- Seed of the case screen's Appeal tab: the lists of its grid's Type and Higher Tribunal columns and of its Disposition box.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES
    ('AppealType', 'CIV', 'Civil', 1, 1), ('AppealType', 'CRIM', 'Criminal', 1, 2),
    ('AppealTribunals', 'CIRCUIT', 'Circuit Court', 1, 1), ('AppealTribunals', 'DCA', 'District Court of Appeal', 1, 2),
    ('AppealDisposition', 'AFF', 'Affirmed', 1, 1), ('AppealDisposition', 'REV', 'Reversed', 1, 2)
GO
-- A charge's sentence terms as reported to OBTS (whole years, months and days), which the Sentencing panel writes as each term is entered.
ALTER TABLE tblCaseCharge ADD OBTSProbationLengthYears INT NULL; ALTER TABLE tblCaseCharge ADD OBTSProbationLengthMonths INT NULL; ALTER TABLE tblCaseCharge ADD OBTSProbationLengthDays INT NULL;
ALTER TABLE tblCaseCharge ADD OBTSMaxConfinementYears INT NULL; ALTER TABLE tblCaseCharge ADD OBTSMaxConfinementMonths INT NULL; ALTER TABLE tblCaseCharge ADD OBTSMaxConfinementDays INT NULL;
ALTER TABLE tblCaseCharge ADD OBTSMinConfinementYears INT NULL; ALTER TABLE tblCaseCharge ADD OBTSMinConfinementMonths INT NULL; ALTER TABLE tblCaseCharge ADD OBTSMinConfinementDays INT NULL;
ALTER TABLE tblCaseCharge ADD OBTSSuspendConfinementYears INT NULL; ALTER TABLE tblCaseCharge ADD OBTSSuspendConfinementMonths INT NULL; ALTER TABLE tblCaseCharge ADD OBTSSuspendConfinementDays INT NULL;
ALTER TABLE tblCaseCharge ADD OBTSCommunityControlYears INT NULL; ALTER TABLE tblCaseCharge ADD OBTSCommunityControlMonths INT NULL; ALTER TABLE tblCaseCharge ADD OBTSCommunityControlDays INT NULL;
ALTER TABLE tblCaseCharge ADD OBTSLicenseSuspendedYears INT NULL; ALTER TABLE tblCaseCharge ADD OBTSLicenseSuspendedMonths INT NULL; ALTER TABLE tblCaseCharge ADD OBTSLicenseSuspendedDays INT NULL;
ALTER TABLE tblCaseCharge ADD OBTSLicenseRestrictedYears INT NULL; ALTER TABLE tblCaseCharge ADD OBTSLicenseRestrictedMonths INT NULL; ALTER TABLE tblCaseCharge ADD OBTSLicenseRestrictedDays INT NULL;
ALTER TABLE tblCaseCharge ADD OBTSDrugTraffickingTermYears INT NULL; ALTER TABLE tblCaseCharge ADD OBTSDrugTraffickingTermMonths INT NULL; ALTER TABLE tblCaseCharge ADD OBTSDrugTraffickingTermDays INT NULL;
GO
