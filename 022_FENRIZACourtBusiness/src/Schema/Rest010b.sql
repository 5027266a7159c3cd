-- Columns that the members of Rest010b/ read and write (for 010's screens).
ALTER TABLE tblLookup ADD Item2Code NVARCHAR(255) NULL
GO
ALTER TABLE tblLookup ADD Item3Code NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseTask ADD Waived BIT NULL
GO
CREATE TABLE tblDocumentTemplateField (
    DocumentTemplateFieldID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FieldName NVARCHAR(255) NULL,
    FieldType NVARCHAR(255) NULL,
    FieldDefaultName NVARCHAR(255) NULL,
    Prompt BIT NULL
)
GO
CREATE TABLE tblDocumentTemplateAccess (
    DocumentTemplateAccessID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UserID INT NULL,
    PartyId INT NULL
)
GO
CREATE TABLE tblDocumentTemplateShare (
    DocumentTemplateShareID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UserID INT NULL,
    PartyId INT NULL
)
GO
ALTER TABLE tblBreach ADD PartyID INT NULL
GO
ALTER TABLE tblPersonalEventPartyLink ADD CreateByUserID INT NULL
GO
ALTER TABLE tblPersonalEventPartyLink ADD ModifyByUserID INT NULL
GO
