-- Columns and tables of the calendar, docket, event and document members (022_FENRIZACourtBusiness/src/Calendar),
-- to be merged into Court.sql.
ALTER TABLE tblCaseDocket ADD DocketIcon INT NULL;
ALTER TABLE tblCaseDocket ADD ActionTaken INT NULL;
ALTER TABLE tblCaseDocket ADD ActionFinalized BIT NULL;
ALTER TABLE tblCaseDocket ADD ActionFinalizedByUserID INT NULL;
ALTER TABLE tblCaseDocket ADD ActionFinalizedDate DATETIME NULL;
ALTER TABLE tblCaseDocket ADD DocumentActionDate DATETIME NULL;
