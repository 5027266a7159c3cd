-- Seed for 010's court docket and audio recorder (Case > By Court Docket, frmAudioRecorder).
-- The court docket hides and reads the EventID of each row, so its query returns it.
UPDATE tblQuery SET QueryText = REPLACE(QueryText, 'SELECT ce.CaseEventID, c.CaseID,', 'SELECT ce.CaseEventID, ce.EventID, c.CaseID,') WHERE QueryKey = 'CourtDocket_System' AND QueryText NOT LIKE '%ce.EventID,%'
GO
-- The recorder button of the court docket and of the case events grid.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) SELECT '', 'System', 'CaseEventRecorderEnabled', 'True'
    WHERE NOT EXISTS (SELECT 1 FROM tblSetting WHERE SettingKey = 'CaseEventRecorderEnabled')
GO
-- A case list of the cases the user adds to it (Case > By List; its Add Case opens the case search),
-- the list that Tools > Consolidate Open Cases consolidates.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) SELECT 1, 'Custom Case List', 'CustomCaseList', 'CaseList',
    'SELECT CaseID, CaseNumber, CaseStyle, CaseStatus FROM tblCase WHERE CaseID IN (@CaseIDs) ORDER BY CaseNumber'
    WHERE NOT EXISTS (SELECT 1 FROM tblQuery WHERE QueryKey = 'CustomCaseList')
GO
INSERT INTO tblRight (RightName, RightDescription)
    SELECT CONCAT(v.p, 'CaseList_CustomCaseList_', q.QueryID), CONCAT(v.p, 'CaseList_CustomCaseList_', q.QueryID)
    FROM tblQuery q CROSS JOIN (SELECT 'Menu_' AS p UNION ALL SELECT 'MenuCategory_') v WHERE q.QueryKey = 'CustomCaseList'
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight r WHERE RightName LIKE 'Menu%CustomCaseList%'
    AND NOT EXISTS (SELECT 1 FROM tblRoleRight rr WHERE rr.RoleID = 1 AND rr.RightID = r.RightID)
GO
