-- Case > My Documents Queue: its menu rights, and the query frmMain runs for the logged-in party
-- (MyPendingDocuments): the pending documents (query save headers) that the party prepared.
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('Menu_MyDocumentsQueue', 'Menu_MyDocumentsQueue'),
    ('MenuCategory_MyDocumentsQueue', 'MenuCategory_MyDocumentsQueue')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight
    WHERE RightName IN ('Menu_MyDocumentsQueue', 'MenuCategory_MyDocumentsQueue')
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'My pending documents', 'MyPendingDocuments', 'System',
    'SELECT qsh.* FROM tblQuerySaveHeader qsh INNER JOIN tblQuery q ON q.QueryID = qsh.QueryID WHERE qsh.FinalizeStatus = 2 AND qsh.ClerkPartyID = @PartyID ORDER BY qsh.CreateDate')
GO
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, ObjectFieldName) SELECT QueryID, '@PartyID', 'Integer', 'PartyID' FROM tblQuery WHERE QueryKey = 'MyPendingDocuments'
GO
