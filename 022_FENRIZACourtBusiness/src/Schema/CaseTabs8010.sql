-- A charge's court phase (Charges tab, Court), which opens its Sentencing tab once filled: the
-- court statute and judge boxes, the charge status, plea and court action lists.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblCaseCharge', 'CourtStatuteID', 'tblStatute', '', '', 'StatuteID', 'UserDefinedCode', 'StatuteShortDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCaseCharge', 'DispositionJudgeID', 'tblParty', 'JDG', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0)
GO
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('CourtChargeStatus', 'DISP', 'Disposed', 1),
    ('CourtFinalPlea', 'G', 'Guilty', 1), ('CourtFinalPlea', 'NG', 'Not guilty', 1), ('CourtActionTaken', 'ADJ', 'Adjudicated guilty', 1)
GO
