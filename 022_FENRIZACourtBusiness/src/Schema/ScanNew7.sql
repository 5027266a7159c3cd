-- Seed for the new case screens: the case status that New Pending Case gives a case (PEND), so
-- that the case screen's status box lists it and keeps it when the case is opened.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('CaseStatus', 'PEND', 'Pending', 1)
GO
