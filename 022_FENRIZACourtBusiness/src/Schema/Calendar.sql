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
