-- The in-court window's schema additions (session 9), loaded after Court.sql.
-- The fine and the court cost are offered by the in-court window's Add Fee (ICP enabled).
UPDATE tblFee SET ICPEnabled = 1 WHERE FeeCode IN ('FINE', 'COST')
GO
-- What the in-court Motions tab offers for a motion's type, who moved it and its result.
INSERT INTO tblMotionType (Description) VALUES ('Continuance'), ('Dismiss')
GO
INSERT INTO tblMotionBy (Description) VALUES ('Defense'), ('State')
GO
INSERT INTO tblMotionResult (Description) VALUES ('Granted'), ('Denied')
GO
-- What the in-court Compliances tab offers for a compliance's type and action.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES ('ComplianceType', 'CS', 'Community service', 1, 1), ('ComplianceType', 'DS', 'Driving school', 1, 2), ('ComplianceAction', 'CONT', 'Continue', 1, 1), ('ComplianceAction', 'CLOSE', 'Close', 1, 2)
GO
