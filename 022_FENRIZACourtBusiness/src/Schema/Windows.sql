-- The columns that the main program's (010) business members read and write. One statement a batch.
ALTER TABLE tblCaseType ADD CaseType NVARCHAR(255) NULL
GO
ALTER TABLE tblFieldDefault ADD FieldQuestion NVARCHAR(255) NULL
GO
ALTER TABLE tblFieldDefault ADD FieldReadOnly BIT NULL
GO
ALTER TABLE tblQueryField ADD FieldDefault NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD SchoolElection NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD ReOpenDate DATETIME NULL
GO
ALTER TABLE tblCase ADD ReOpenReason NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD ReOpenCloseDate DATETIME NULL
GO
ALTER TABLE tblCase ADD JudgeAssignReason NVARCHAR(255) NULL
GO
ALTER TABLE tblCase ADD BookingNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseFileTrail ADD Volume NVARCHAR(255) NULL
GO
ALTER TABLE tblQuerySaveHeader ADD DocumentID INT NULL
GO
ALTER TABLE tblCaseType ADD CaseTypeDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeQuery ADD SpecialUseCode INT NULL
GO
ALTER TABLE tblTransactionPayment ADD Signature VARBINARY(MAX) NULL
GO
