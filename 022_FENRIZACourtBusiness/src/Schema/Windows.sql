-- The columns that the main program's (010) business members read and write. One statement a batch.
ALTER TABLE tblCaseType ADD CaseType NVARCHAR(255) NULL
GO
ALTER TABLE tblFieldDefault ADD FieldQuestion NVARCHAR(255) NULL
GO
ALTER TABLE tblFieldDefault ADD FieldReadOnly BIT NULL
GO
ALTER TABLE tblQueryField ADD FieldDefault NVARCHAR(255) NULL
GO
