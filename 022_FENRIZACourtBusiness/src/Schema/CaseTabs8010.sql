-- The case screen's tabs (session 8): a docket's view-on-request status is a number (eVORStatus:
-- 0 none, 1 submitted, 2 served), as the Dockets tab compares and selects it.
ALTER TABLE tblCaseDocket DROP COLUMN VORStatus
GO
ALTER TABLE tblCaseDocket ADD VORStatus INT NULL
GO
