-- Columns of the calendar, docket, event and document members (022_FENRIZACourtBusiness/src/Calendar) not yet
-- in Court.sql, to be merged into it. One statement a batch.
ALTER TABLE tblRecurrence ADD RecurrenceType INT NULL
GO
ALTER TABLE tblRecurrence ADD RecurrenceEndType INT NULL
GO
ALTER TABLE tblRecurrence ADD RecurrenceMonthType INT NULL
GO
ALTER TABLE tblRecurrence ADD RecurrenceMonthDay INT NULL
GO
ALTER TABLE tblRecurrence ADD RecurrenceMonthDayType INT NULL
GO
ALTER TABLE tblCaseDocket ADD QueryID INT NULL
GO
ALTER TABLE tblStorageItemType ADD CheckinRightName NVARCHAR(255) NULL
GO
ALTER TABLE tblStorageItemType ADD CheckoutRightName NVARCHAR(255) NULL
GO
ALTER TABLE tblStorageItemType ADD TransferRightName NVARCHAR(255) NULL
GO
ALTER TABLE tblStorageItemType ADD SetHomeLocRightName NVARCHAR(255) NULL
GO
ALTER TABLE tblStorageItemType ADD CheckCourtTypeAccess BIT NULL
GO
ALTER TABLE tblDocument ADD eRecordID INT NULL
GO
ALTER TABLE tblDocument ADD RedactStatus INT NULL
GO
ALTER TABLE tblDocument ADD AppealID INT NULL
GO
ALTER TABLE tblDocument ADD ImportFilePartyID INT NULL
GO
ALTER TABLE tblDocument ADD ImageType NVARCHAR(255) NULL
GO
ALTER TABLE tblDocument ADD DocumentDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblDocument ADD ImportFileDelimeter NVARCHAR(255) NULL
GO
ALTER TABLE tblStorageLocation ADD Active BIT NULL
GO
