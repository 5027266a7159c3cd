-- Columns and tables of the calendar, docket, event and document members (022_FENRIZACourtBusiness/src/Calendar),
-- to be merged into Court.sql.
ALTER TABLE tblCaseDocket ADD DocketIcon INT NULL;
ALTER TABLE tblCaseDocket ADD ActionTaken INT NULL;
ALTER TABLE tblCaseDocket ADD ActionFinalized BIT NULL;
ALTER TABLE tblCaseDocket ADD ActionFinalizedByUserID INT NULL;
ALTER TABLE tblCaseDocket ADD ActionFinalizedDate DATETIME NULL;
ALTER TABLE tblCaseDocket ADD DocumentActionDate DATETIME NULL;
ALTER TABLE tblEvent ADD JudgeID INT NULL;
ALTER TABLE tblEvent ADD PrimaryClerkID INT NULL;
ALTER TABLE tblEvent ADD SecondaryClerkID INT NULL;
ALTER TABLE tblEvent ADD Closed BIT NULL;
ALTER TABLE tblEventType ADD CourtDocketListKey NVARCHAR(255) NULL;
ALTER TABLE tblEventType ADD EventDateRangeRequirement INT NULL;
ALTER TABLE tblEventType ADD ScheduleBeforeRequirement BIT NULL;
ALTER TABLE tblCaseEvent ADD NoticeMailedTo NVARCHAR(MAX) NULL;
ALTER TABLE tblRecurrence ADD RecurrenceType INT NULL;
ALTER TABLE tblRecurrence ADD RecurrenceEndType INT NULL;
ALTER TABLE tblRecurrence ADD RecurrenceMonthType INT NULL;
ALTER TABLE tblRecurrence ADD RecurrenceMonthDay INT NULL;
ALTER TABLE tblRecurrence ADD RecurrenceMonthDayType INT NULL;
