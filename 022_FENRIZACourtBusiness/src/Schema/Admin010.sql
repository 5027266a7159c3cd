-- What the administration screens of the main program (010) need, loaded after Court.sql: the
-- Admin menu's queries (frmMain lists each tblQuery row of type Admin as Admin_<QueryKey>_<QueryID>),
-- the field defaults that frmAdmin and frmAdminDetail show and require, the rights they ask for,
-- the Tools menu's item rights, and the commands that frmKeyboardCustomize binds to keys.
-- (frmAdmin drops the character before ORDER BY as it joins its WHERE part: two spaces stand there.)
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, AccessRightName, QueryText) VALUES
    (1, 'Roles and Rights', 'Rights', 'Admin', 'RightsAdmin', ''),
    (1, 'Keyboard Shortcuts', 'tblCommandMap', 'Admin', '', ''),
    (1, 'Fees', 'tblFee', 'Admin', 'Admin_tblFee', 'SELECT * FROM tblFee  ORDER BY FeeCode'),
    (1, 'Lookups', 'tblLookup', 'Admin', 'Admin_tblLookup', 'SELECT * FROM tblLookup  ORDER BY LookupGroup, Code'),
    (1, 'Notification Types', 'tblNotificationType', 'Admin', 'Admin_tblNotificationType', 'SELECT * FROM tblNotificationType  ORDER BY NotificationType')
GO

INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, DisplayOrder, FieldVisible, IsRequired) VALUES
    ('tblFee', 'FeeID', 'int', 1, 1, 0),
    ('tblFee', 'FeeCode', 'string', 2, 1, 1),
    ('tblFee', 'FeeDescription', 'string', 3, 1, 1),
    ('tblFee', 'FeeBaseAmount', 'decimal', 4, 1, 0),
    ('tblFee', 'Active', 'boolean', 5, 1, 0),
    ('tblFeeDisbursement', 'FeeDisbursementID', 'int', 1, 1, 0),
    ('tblFeeDisbursement', 'FeeID', 'int', 2, 1, 0),
    ('tblFeeDisbursement', 'DisbursementCode', 'string', 3, 1, 1),
    ('tblFeeDisbursement', 'FeePercentage', 'decimal', 4, 1, 0),
    ('tblLookup', 'LookupID', 'int', 1, 1, 0),
    ('tblLookup', 'LookupGroup', 'string', 2, 1, 1),
    ('tblLookup', 'Code', 'string', 3, 1, 1),
    ('tblLookup', 'Description', 'string', 4, 1, 0),
    ('tblLookup', 'Active', 'boolean', 5, 1, 0),
    ('tblNotificationType', 'NotificationTypeID', 'int', 1, 1, 0),
    ('tblNotificationType', 'NotificationType', 'string', 2, 1, 1),
    ('tblNotificationType', 'Description', 'string', 3, 1, 0),
    ('tblNotificationType', 'Subject', 'string', 4, 1, 0)
GO

INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('RightsAdmin', 'RightsAdmin'), ('Admin_tblFee', 'Admin_tblFee'), ('Admin_tblLookup', 'Admin_tblLookup'),
    ('Admin_tblNotificationType', 'Admin_tblNotificationType')
GO
-- The administrator's role holds every right.
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission)
SELECT 1, RightID, 5 FROM tblRight WHERE RightID NOT IN (SELECT RightID FROM tblRoleRight WHERE RoleID = 1)
GO

-- The commands that the screens read through CourtKeys; ShortCut and DefaultShortCut hold the
-- key code as a number (System.Windows.Forms.Keys), 0 for none.
INSERT INTO tblCommandMap (CommandCategory, CommandName, CommandDescription, DefaultShortCut, ShortCut) VALUES
    ('General', 'CancelOperation', 'Cancel the dialog', '27', '27'),
    ('General', 'RefreshScreen', 'Refresh the screen', '116', '116'),
    ('General', 'Print', 'Print', '0', '0'),
    ('General', 'FocusOnSearch', 'Move to the search or the other grid', '0', '0'),
    ('Grid', 'AddRow', 'Add a row', '0', '0'),
    ('Grid', 'DeleteRow', 'Delete a row (Ctrl) or clear the cell', '0', '0'),
    ('Grid', 'DeleteRowForce', 'Delete a row without asking', '0', '0'),
    ('Grid', 'DuplicateRow', 'Duplicate the row', '0', '0'),
    ('Grid', 'ShowDetail', 'Show the row in detail', '0', '0'),
    ('Grid', 'StartEdit', 'Edit the cell', '0', '0'),
    ('Grid', 'ViewAudit', 'Audit history of the cell', '0', '0'),
    ('Grid', 'ViewAuditTree', 'Audit history of the record', '0', '0'),
    ('Grid', 'FieldInfo', 'Field information', '0', '0'),
    ('Grid', 'DoLookup', 'Look up a value', '0', '0'),
    ('Grid', 'SetCurrentDate', 'Enter the current date', '0', '0'),
    ('Case', 'NewCase', 'New case', '0', '0'),
    ('Case', 'OpenCase', 'Open a case', '0', '0'),
    ('Case', 'CloseCaseForm', 'Close the case', '0', '0'),
    ('Case', 'EditParty', 'Edit the party', '0', '0'),
    ('Case', 'EditChargeCountSequence', 'Change the charges'' count order', '0', '0'),
    ('Case', 'ToggleDetails', 'Show or hide details', '0', '0'),
    ('Case', 'SetTabColor', 'Colour the case tab', '0', '0'),
    ('Docket', 'DocketFind', 'Find in the dockets', '131142', '131142'),
    ('Docket', 'DocketFindNext', 'Find the next', '114', '114'),
    ('Docket', 'DocketHighlight', 'Highlight the docket', '0', '0'),
    ('Images', 'Scan', 'Scan', '0', '0'),
    ('Images', 'CopyImages', 'Copy pages', '0', '0'),
    ('Images', 'PasteImages', 'Paste pages', '0', '0'),
    ('Wizard', 'WizardNext', 'Next step', '0', '0'),
    ('Wizard', 'WizardPrevious', 'Previous step', '0', '0'),
    ('Wizard', 'WizardFinish', 'Finish', '0', '0')
GO

-- What frmResetPassword asks of a new password when the court sets no stricter rules.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES
    ('', 'System', 'PasswordRegEx', '^.{5,}$'),
    ('', 'System', 'PasswordSecurityRequirement', 'A password has at least 5 characters.')
GO
