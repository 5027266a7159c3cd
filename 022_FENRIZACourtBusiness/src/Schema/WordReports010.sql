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
