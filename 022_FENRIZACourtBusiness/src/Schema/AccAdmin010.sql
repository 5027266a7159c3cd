-- Seed rows for the Admin and Tools menus of the main program (010), loaded after Court.sql.
-- Fees' Set Court Types (frmAdminChildLinks) heads its list with the field question of the join
-- table's court type field.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, FieldType, FieldQuestion, FieldVisible, IsRequired) VALUES
    ('tblCourtTypeFee', 'CourtTypeID', 'int', 'Court Type', 1, 0)
GO
