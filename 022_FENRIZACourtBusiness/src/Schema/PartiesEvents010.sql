-- The case screen's parties tab: editing and removing a case party needs the right
-- EditCaseParty_<its primary party type> (ucCasePartiesGroup.SetContextMenu); granted to the administrator.
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('EditCaseParty_DEF', 'EditCaseParty_DEF'),
    ('EditCaseParty_PLT', 'EditCaseParty_PLT'),
    ('EditCaseParty_AGENCY', 'EditCaseParty_AGENCY'),
    ('EditCaseParty_AGCY', 'EditCaseParty_AGCY'),
    ('EditCaseParty_BONDSMAN', 'EditCaseParty_BONDSMAN'),
    ('EditCaseParty_OFF', 'EditCaseParty_OFF')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName IN ('EditCaseParty_DEF', 'EditCaseParty_PLT', 'EditCaseParty_AGENCY', 'EditCaseParty_AGCY', 'EditCaseParty_BONDSMAN', 'EditCaseParty_OFF')
    AND RightID NOT IN (SELECT RightID FROM tblRoleRight WHERE RoleID = 1)
GO
-- An event type for the calendar's events that cases are scheduled on (the Events of the case
-- screen, Case > By Court Docket).
INSERT INTO tblEventType (EventTypeCode, EventTypeDescription, Active) VALUES ('HRG', 'Hearing', 1)
GO
