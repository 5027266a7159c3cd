-- Seed rows for 010's new-case, party and copy/transfer screens: their menu rights (granted to the
-- Administrator), the party types a new case takes and charges to file.
INSERT INTO tblRight (RightName, RightDescription)
SELECT n, n FROM (SELECT 'Menu_btnNewCase' AS n UNION ALL SELECT 'MenuCategory_btnNewCase' UNION ALL SELECT 'Menu_btnNewPendingCase'
    UNION ALL SELECT 'MenuCategory_btnNewPendingCase' UNION ALL SELECT 'Menu_btnCopyCase' UNION ALL SELECT 'MenuCategory_btnCopyCase'
    UNION ALL SELECT 'Menu_btnTransferCase' UNION ALL SELECT 'MenuCategory_btnTransferCase' UNION ALL SELECT 'AccessPartyType_'
    UNION ALL SELECT 'AccessPartyType_DEF') v WHERE NOT EXISTS (SELECT 1 FROM tblRight r WHERE r.RightName = v.n)
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission)
SELECT 1, RightID, 5 FROM tblRight r WHERE (RightName LIKE 'Menu%btn%Case' OR RightName LIKE 'AccessPartyType%')
    AND NOT EXISTS (SELECT 1 FROM tblRoleRight rr WHERE rr.RoleID = 1 AND rr.RightID = r.RightID)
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
-- The court type's presentation (made here unless another seed made it) shows the criminal new case layout.
INSERT INTO tblCourtTypePresentation (General, Parties, Charges, Dockets, Fees, CaseNotes, General_Parties, General_Charges, General_Events, General_Dockets)
SELECT 1, 1, 1, 1, 1, 1, 1, 1, 1, 1 WHERE NOT EXISTS (SELECT 1 FROM tblCourtType WHERE CourtTypeCode = 'CT' AND CourtTypePresentationID IS NOT NULL)
GO
UPDATE tblCourtType SET AutoAssignCaseNumber = 1, CourtTypePresentationID = COALESCE(CourtTypePresentationID, (SELECT MAX(CourtTypePresentationID) FROM tblCourtTypePresentation)) WHERE CourtTypeCode = 'CT'
GO
UPDATE tblCourtTypePresentation SET NewCase_CaseTypeDetailFormat = 'CRIMINAL', NewCase_ShowCaseCharges = 1, NewCase_ShowEvents = 1, NewCase_ShowCaseFees = 1,
    NewCase_ShowAttorneys = 1, NewCase_ShowOBTS = 1, NewCase_ShowStatusDate = 1, General_Events_AppearanceReason = 'True'
WHERE CourtTypePresentationID IN (SELECT CourtTypePresentationID FROM tblCourtType WHERE CourtTypeCode = 'CT')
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
