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
