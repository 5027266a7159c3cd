-- Session 8 sweep (reports, print and tools menus): seed rows that Court.sql lacks.
-- The Case Events layout's header formula CaseNumber is filled from the query field of that name, taken from the case.
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseNumber', 'String', '16', 'Case Number', 0, 'cCase', 'CaseNumber' FROM tblQuery WHERE QueryKey = 'CaseEvents'
GO
-- Case file locations for the case file tracker (setting CaseTrackerEnabled 1) and the tracking screens.
INSERT INTO tblCaseFileLocation (LocationDescription) VALUES ('FILE ROOM'), ('CLERK OFFICE')
GO
