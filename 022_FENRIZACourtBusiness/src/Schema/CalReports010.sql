-- What 010's calendars, reports and dashboard need: the reports that the
-- Reports menu lists (tblQuery rows of type Report, with their fields; the layouts are
-- 010_FENRIZACourtWindows/src/Reports/<QueryKey>.rpt), the dashboard's query, its right and grouping.

INSERT INTO tblRight (RightName, RightDescription) VALUES ('DashboardOpenCases', 'Dashboard: open cases')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName = 'DashboardOpenCases'
GO

-- Report layouts are read from this folder (relative to the program's working folder).
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'System', 'DefaultReportPath', 'Reports/')
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'System', 'DashboardGroupFields', 'CaseStatus')
GO

INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) VALUES (1, 'Court Events', 'CourtEventsByDate', 'Report', '',
    'SELECT e.StartDateTime, e.EventTypeDescription, e.JudgeName, e.CourtRoomCode, c.CaseNumber FROM tblEvent e LEFT JOIN tblCaseEvent ce ON ce.EventID = e.EventID LEFT JOIN tblCase c ON c.CaseID = ce.CaseID WHERE e.StartDateTime >= CAST(@BeginDate AS DATETIME) AND e.StartDateTime < DATEADD(day, 1, CAST(@EndDate AS DATETIME)) ORDER BY e.StartDateTime, c.CaseNumber')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'BeginDate', 'DateTime', '6', 'Begin Date', 1 FROM tblQuery WHERE QueryKey = 'CourtEventsByDate'
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'EndDate', 'DateTime', '6', 'End Date', 1 FROM tblQuery WHERE QueryKey = 'CourtEventsByDate'
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, QueryText) VALUES (1, 'Cases by Status', 'CasesByStatus', 'Report', '',
    'SELECT CaseNumber, CaseStyle, CaseStatus, CreateDate FROM tblCase WHERE CaseStatus = @CaseStatus ORDER BY CaseNumber')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'CaseStatus', 'String', '16', 'Case Status', 1 FROM tblQuery WHERE QueryKey = 'CasesByStatus'
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, DashboardRightName, HideOnMainMenu, QueryText) VALUES (1, 'Open Cases', 'DashboardOpenCases', 'CaseList', 'DashboardOpenCases', 1,
    'SELECT CaseID, CaseNumber, CaseStatus, CreateDate FROM tblCase WHERE CaseStatus <> ''CLOS'' ORDER BY CaseNumber')
GO
-- The Print menu lists the reports of ProgramControl Case while a case is open; this one is shown on screen.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, QueryText) VALUES (1, 'Case Events', 'CaseEvents', 'Report', 'Case', 'Screen',
    'SELECT c.CaseNumber, ce.CaseStartDateTime, e.EventTypeDescription, e.CourtRoomCode FROM tblCase c JOIN tblCaseEvent ce ON ce.CaseID = c.CaseID JOIN tblEvent e ON e.EventID = ce.EventID WHERE c.CaseID = @CaseID ORDER BY ce.CaseStartDateTime')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseID', 'Int32', '11', 'Case', 1, 'cCase', 'CaseID' FROM tblQuery WHERE QueryKey = 'CaseEvents'
GO
