-- Columns of the calendar, docket, event and document members (022_FENRIZACourtBusiness/src/Calendar) not yet
-- in Court.sql, to be merged into it. One statement a batch.
ALTER TABLE tblProcessActionType ADD EnableMultiCase BIT NULL
GO
ALTER TABLE tblProcessActionType ADD RequireCaseEvent BIT NULL
GO
ALTER TABLE tblProcessActionType ADD ActiveProcess BIT NULL
GO
ALTER TABLE tblScanBatchType ADD DocketCodeGroup NVARCHAR(255) NULL
GO
ALTER TABLE tblScanBatchType ADD EnableTimeStamp BIT NULL
GO
ALTER TABLE tblJudgeDocketHighlight ADD JudgeID INT NULL
GO
