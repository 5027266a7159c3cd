-- Columns of the calendar, docket, event and document members (022_FENRIZACourtBusiness/src/Calendar) not yet
-- in Court.sql, to be merged into it. One statement a batch.
ALTER TABLE tblCaseProcessAction ADD ArrestOBTSNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseProcessAction ADD OriginatingCaseNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseProcessAction ADD IssuanceNotes NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCaseProcessAction ADD ArrestPartyAgencyID INT NULL
GO
ALTER TABLE tblCaseProcessAction ADD ModifyByUserID INT NULL
GO
ALTER TABLE tblCaseProcessAction ADD ModifyDate DATETIME NULL
GO
ALTER TABLE tblCourtTypeProcessActionType ADD WarrantSequenceNumberID INT NULL
GO
ALTER TABLE tblQueueJudgeWarrant ADD CaseDocketID INT NULL
GO
ALTER TABLE tblQueueJudgeWarrant ADD CaseProcessActionID INT NULL
GO
ALTER TABLE tblQueueJudgeWarrant ADD QueryID INT NULL
GO
ALTER TABLE tblDocketCode ADD RightName NVARCHAR(255) NULL
GO
ALTER TABLE tblDocketCode ADD DocketCodeGroup NVARCHAR(255) NULL
GO
ALTER TABLE tblDocketCode ADD RecordingDocTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblDocketCode ADD TemplateKey NVARCHAR(255) NULL
GO
ALTER TABLE tblDocketCode ADD ShortDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblDocketCode ADD DontSendToRedaction BIT NULL
GO
ALTER TABLE tblDocketCode ADD AssignReferenceNumbers BIT NULL
GO
ALTER TABLE tblCaseCompliance ADD RequiredUnits NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseComplianceRequiredAmount ADD CaseComplianceID INT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD ScanImages BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD AddImages BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD RemoveImages BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD RescanImages BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD RedactImages BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD EditDockets BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD CreateDockets BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD EditDocketInfo BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD AssignReferenceNumbers BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD AllowPrintDocketLabel BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD AutoPrintDocketLabel BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD AutoDisplayCaseSearch BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD ShowReferenceNumberField BIT NULL
GO
ALTER TABLE tblScanBatchQueueType ADD ViewStyle INT NULL
GO
ALTER TABLE tblScanBatch ADD DefaultDocumentCount INT NULL
GO
ALTER TABLE tblScanBatch ADD ExpectedPageCount INT NULL
GO
ALTER TABLE tblScanBatch ADD StampOnlyQueueTypeID INT NULL
GO
ALTER TABLE tblScanBatch ADD DefaultDocketCodeID INT NULL
GO
ALTER TABLE tblScanBatch ADD Comments NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeProcessActionType ADD ChargeExtraditionRadius NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeProcessActionType ADD ChargeReleaseOptions NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeProcessActionType ADD Method NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeProcessActionType ADD ReleaseOptions NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeProcessActionType ADD ScanDocketCodes NVARCHAR(255) NULL
GO
ALTER TABLE tblCourtTypeProcessActionType ADD CourtTypeDefault BIT NULL
GO
ALTER TABLE tblCaseEmail ADD ToAddresses NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCaseEmail ADD CreateDate DATETIME NULL
GO
ALTER TABLE tblCaseDocumentService ADD CaseDocketID INT NULL
GO
ALTER TABLE tblCaseDocumentService ADD EmailAddress NVARCHAR(255) NULL
GO
ALTER TABLE tblAppeal ADD AppealDisposition NVARCHAR(255) NULL
GO
ALTER TABLE tblAppeal ADD HigherTribunal NVARCHAR(255) NULL
GO
ALTER TABLE tblTemplate ADD DefaultTemplate BIT NULL
GO
ALTER TABLE tblDocumentTemplate ADD DocketCodeId INT NULL
GO
ALTER TABLE tblDocumentTemplatePrompt ADD SelectionType INT NULL
GO
