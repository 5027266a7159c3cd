-- The columns that the main program's (010) case, cashier, warrant and admin screens read. One statement a batch.
ALTER TABLE tblAutoDisposition ADD FieldTableName NVARCHAR(255) NULL
GO
ALTER TABLE tblPersistText ADD ParentContainerName NVARCHAR(255) NULL
GO
ALTER TABLE tblProcessActionType ADD RequireCaseCharge BIT NULL
GO
ALTER TABLE tblCourtTypePresentation ADD ActiveProcessFormat NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeProcessActionTypeStatus ADD CloseCase BIT NULL
GO
ALTER TABLE tblCourtTypeProcessActionTypeStatus ADD RequireOfficer BIT NULL
GO
ALTER TABLE tblCourtTypeProcessActionTypeStatus ADD AddEvent BIT NULL
GO
ALTER TABLE tblCourtTypeProcessActionType ADD ReportsToPrint NVARCHAR(255) NULL
GO
ALTER TABLE tblFieldDefault ADD MultiCaseIgnoreUpdate BIT NULL
GO
