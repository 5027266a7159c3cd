-- The case screen's tabs (session 8): a docket's view-on-request status is a number (eVORStatus:
-- 0 none, 1 submitted, 2 served), as the Dockets tab compares and selects it.
ALTER TABLE tblCaseDocket DROP COLUMN VORStatus
GO
ALTER TABLE tblCaseDocket ADD VORStatus INT NULL
GO
-- A charge's court phase (Charges tab, Court), which opens its Sentencing tab once filled: the
-- court statute and judge boxes, the charge status, plea and court action lists.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblCaseCharge', 'CourtStatuteID', 'tblStatute', '', '', 'StatuteID', 'UserDefinedCode', 'StatuteShortDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCaseCharge', 'DispositionJudgeID', 'tblParty', 'JDG', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0)
GO
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('CourtChargeStatus', 'DISP', 'Disposed', 1),
    ('CourtFinalPlea', 'G', 'Guilty', 1), ('CourtFinalPlea', 'NG', 'Not guilty', 1), ('CourtActionTaken', 'ADJ', 'Adjudicated guilty', 1)
GO
