-- Seed rows for 010's new-case, party and copy/transfer screens: their menu rights (granted to the
-- Administrator), the party types a new case takes and charges to file.
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('Menu_btnNewCase', 'Menu_btnNewCase'), ('MenuCategory_btnNewCase', 'MenuCategory_btnNewCase'),
    ('Menu_btnNewPendingCase', 'Menu_btnNewPendingCase'), ('MenuCategory_btnNewPendingCase', 'MenuCategory_btnNewPendingCase'),
    ('Menu_btnCopyCase', 'Menu_btnCopyCase'), ('MenuCategory_btnCopyCase', 'MenuCategory_btnCopyCase'),
    ('Menu_btnTransferCase', 'Menu_btnTransferCase'), ('MenuCategory_btnTransferCase', 'MenuCategory_btnTransferCase'),
    ('AccessPartyType_', 'AccessPartyType_'), ('AccessPartyType_DEF', 'AccessPartyType_DEF')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission)
SELECT 1, RightID, 5 FROM tblRight WHERE RightName LIKE 'Menu%btn%Case' OR RightName LIKE 'AccessPartyType%'
GO
INSERT INTO tblLookup (LookupGroup, Code, Description, LookupKey, Active, DisplayOrder) VALUES ('PrimaryPartyType', 'DEF', 'Defendant', 'AccessPartyType_DEF', 1, 1)
GO
INSERT INTO tblCasePartyType (CasePartyType, Description, SpecialUseCode, CourtTypeID, SearchByPartyType, AllowAttorney, PresentationOrder, Active) VALUES
    ('DEF', 'Defendant', '1', 1, 0, 1, 1, 1),
    ('PLT', 'Plaintiff', '2', 1, 0, 1, 2, 1)
GO
INSERT INTO tblStatute (UserDefinedCode, StatuteShortDescription, StatuteDescription, StatuteNumber, DefaultCourtTypeID, Active, CaseEventRequired) VALUES
    ('THEFT', 'Petit theft', 'Petit theft', '812.014', 1, 1, 0),
    ('DUI', 'Driving under the influence', 'Driving under the influence', '316.193', 1, 1, 0)
GO
INSERT INTO tblCourtTypePresentation (NewCase_CaseTypeDetailFormat, NewCase_ShowCaseCharges, NewCase_ShowEvents, NewCase_ShowCaseFees, NewCase_ShowAttorneys, NewCase_ShowOBTS, NewCase_ShowStatusDate,
    General, Parties, Charges, Dockets, Fees, CaseNotes, General_Parties, General_Charges, General_Events, General_Dockets, General_Events_AppearanceReason) VALUES
    ('CRIMINAL', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 'True')
GO
UPDATE tblCourtType SET AutoAssignCaseNumber = 1, CourtTypePresentationID = (SELECT MAX(CourtTypePresentationID) FROM tblCourtTypePresentation) WHERE CourtTypeID = 1
GO
-- What the new case screen's lookup boxes list and show.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblCase', 'CourtTypeID', 'tblCourtType', '', '', 'CourtTypeID', 'CourtTypeCode', 'CourtTypeDescription', '<ArrayOfAnyType />', 1, 1, 1, 1),
    ('tblCase', 'CaseTypeID', 'tblCaseType', '', '', 'CaseTypeID', 'CaseType', 'CaseTypeDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'AgencyID', 'tblParty', 'agency', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'JudgeID', 'tblParty', 'judge', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'JurisdictionID', 'tblJurisdiction', '', '', 'JurisdictionID', 'JurisdictionCode', 'JurisdictionDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'CountyBranchID', 'tblCountyBranch', '', '', 'CountyBranchID', 'CountyBranchCode', 'CountyBranchDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCase', 'CustodyLocationCode', 'tblLookup', 'CustodyLocation', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCaseParty', 'CasePartyType', 'tblCasePartyType', '', '', 'CasePartyType', 'CasePartyType', 'Description', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCaseCharge', 'InitialStatuteID', 'tblStatute', '', '', 'StatuteID', 'UserDefinedCode', 'StatuteShortDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCaseCharge', 'ArrestingAgencyID', 'tblParty', 'agency', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCaseCharge', 'InitialChargeStatus', 'tblLookup', 'InitialChargeStatus', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCaseCharge', 'ProsecutorChargeStatus', 'tblLookup', 'ProsecutorChargeStatus', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblEvent', 'EventTypeID', 'tblEventType', '', '', 'EventTypeID', 'EventTypeCode', 'EventTypeDescription', '<ArrayOfAnyType />', 1, 1, 1, 0)
GO
