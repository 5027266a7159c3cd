-- What the party screens of the main program (010) need: the Admin menu's Parties item (frmMain opens
-- the party search for maintenance and merging on a tblQuery row of type Admin keyed Parties), and the
-- party search's query (frmSearchParty adds its WHERE part from the fields filled, on the aliases p and pn).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, AccessRightName, QueryText) VALUES (1, 'Parties', 'Parties', 'Admin', '', ''),
    (1, '', 'GeneralPartySearch', 'PartySearch', '', 'SELECT TOP (500) pn.LastOrBusinessName AS [Last/Business], pn.FirstName AS [First], pn.MiddleName AS [Middle], p.DOB, p.Gender, p.DriversLicenseNumber AS [DL#], p.DriversLicenseState AS [DL State], p.SSN, p.PartyCode AS [Party Code], p.UserLogin AS [Login], p.PartyID FROM tblParty p INNER JOIN tblPartyName pn ON p.PartyID = pn.PartyID')
GO
-- The question grids' templates: the party editor's Party Information (ucPartyInfoGrid: key the party's type,
-- here DEF, or PartyDefault for a party with none) and the simple new case screen's case questions (ucNewCaseQAGrid, key
-- CourtType<court type code>, else CourtTypeDefault).
INSERT INTO tblTemplate (TemplateKey, TemplateDescription, TemplateGroup, DefaultTemplate) VALUES ('PartyDefault', 'Party', 'Party', 0), ('DEF', 'Defendant', 'Party', 0), ('CourtTypeDefault', 'New case', 'CourtType', 0)
GO
INSERT INTO tblTemplateObject (TemplateID, FieldTableName, FieldName, FieldQuestion, ObjectType, FieldVisible, FieldReadOnly, IsRequired, RowSequence)
    SELECT t.TemplateID, o.FieldTableName, o.FieldName, o.FieldQuestion, 'Field', 1, 0, 0, o.RowSequence FROM tblTemplate t,
    (VALUES ('PartyDefault', 'tblPartyName', 'LastOrBusinessName', 'Last/Business Name', 1), ('PartyDefault', 'tblPartyName', 'FirstName', 'First Name', 2),
        ('PartyDefault', 'tblPartyName', 'MiddleName', 'Middle Name', 3), ('PartyDefault', 'tblParty', 'DOB', 'Date of Birth', 4), ('PartyDefault', 'tblParty', 'Gender', 'Gender', 5),
        ('PartyDefault', 'tblParty', 'SSN', 'SSN', 6), ('PartyDefault', 'tblParty', 'DriversLicenseNumber', 'DL#', 7), ('CourtTypeDefault', 'tblCase', 'CaseOpenDate', 'File Date', 1), ('CourtTypeDefault', 'tblCase', 'CaseStyle', 'Case Style', 2)
    ) o (TemplateKey, FieldTableName, FieldName, FieldQuestion, RowSequence) WHERE t.TemplateKey = o.TemplateKey OR t.TemplateKey = 'DEF' AND o.TemplateKey = 'PartyDefault'
GO
