-- What the Admin menu's settings and queries of the main program (010) need: the menu lists the
-- tblQuery rows of type Admin, each behind its right, and frmAdmin (with frmAdminDetail) shows
-- their fields by tblFieldDefault; a setting's value is edited in the style of its data type
-- (tblSetting.SettingDataType), a query's fields are its child rows (tblQueryField).
ALTER TABLE tblSetting ADD SettingDataType NVARCHAR(50) NULL
GO
UPDATE tblSetting SET SettingDataType = CASE WHEN SettingValue IN ('True', 'False') THEN 'Boolean' ELSE 'String' END
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, AccessRightName, QueryText) VALUES
    (1, 'Settings', 'tblSetting', 'Admin', 'Admin_tblSetting', 'SELECT * FROM tblSetting  ORDER BY SettingKey'),
    (1, 'Queries', 'tblQuery', 'Admin', 'Admin_tblQuery', 'SELECT * FROM tblQuery  ORDER BY QueryType, Description')
GO
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, DisplayOrder, FieldVisible, IsRequired) VALUES
    ('tblSetting', 'SettingID', 'int', 1, 1, 0),
    ('tblSetting', 'SettingKey', 'string', 2, 1, 1),
    ('tblSetting', 'SettingValue', 'string', 3, 1, 0),
    ('tblSetting', 'SettingDataType', 'string', 4, 1, 0),
    ('tblQuery', 'QueryID', 'int', 1, 1, 0),
    ('tblQuery', 'QueryKey', 'string', 2, 1, 1),
    ('tblQuery', 'QueryType', 'string', 3, 1, 1),
    ('tblQuery', 'Description', 'string', 4, 1, 0),
    ('tblQuery', 'Active', 'boolean', 5, 1, 0),
    ('tblQuery', 'QueryText', 'string', 6, 1, 0),
    ('tblQueryField', 'QueryFieldID', 'int', 1, 1, 0),
    ('tblQueryField', 'QueryID', 'int', 2, 1, 0),
    ('tblQueryField', 'FieldName', 'string', 3, 1, 1),
    ('tblQueryField', 'FieldQuestion', 'string', 4, 1, 0),
    ('tblQueryField', 'FieldType', 'string', 5, 1, 0),
    ('tblQueryField', 'Required', 'boolean', 6, 1, 0)
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES ('Admin_tblSetting', 'Admin_tblSetting'), ('Admin_tblQuery', 'Admin_tblQuery')
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName IN ('Admin_tblSetting', 'Admin_tblQuery')
GO
