-- Session 8 sweep (reports, print and tools menus): seed rows that Court.sql lacks.
-- The Case Events layout's header formula CaseNumber is filled from the query field of that name, taken from the case.
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName)
    SELECT QueryID, 'CaseNumber', 'String', '16', 'Case Number', 0, 'cCase', 'CaseNumber' FROM tblQuery WHERE QueryKey = 'CaseEvents'
GO
-- Case file locations for the case file tracker (setting CaseTrackerEnabled 1) and the tracking screens.
INSERT INTO tblCaseFileLocation (LocationDescription) VALUES ('FILE ROOM'), ('CLERK OFFICE')
GO
-- The storage detail panel's location contact, phone and web flag, and an item's volume.
ALTER TABLE tblStorageLocation ADD Contact NVARCHAR(255) NULL
GO
ALTER TABLE tblStorageLocation ADD Phone NVARCHAR(255) NULL
GO
ALTER TABLE tblStorageLocation ADD AvailableOnWeb BIT NULL
GO
ALTER TABLE tblStorageItem ADD VolumeNumber NVARCHAR(255) NULL
GO
-- The tracked item types of Tracking > Management's Item Management and My Checkouts (which opens on CASEFILE).
INSERT INTO tblStorageItemType (Description, ApplicationKey, ItemAccessRightName, ItemMaintenanceRightName, CheckinRightName, CheckoutRightName, TransferRightName, SetHomeLocRightName, AllowTransfer, RequirePartyToCheckOut, RequireToLocationToCheckOut, CheckCourtTypeAccess, SwipeFormat) VALUES
    ('Case File', 'CASEFILE', 'CaseFileAccess', 'CaseFileAccess', 'CaseFileAccess', 'CaseFileAccess', 'CaseFileAccess', 'CaseFileAccess', 1, 0, 1, 0, 'CaseNumber'),
    ('Evidence', 'EVIDENCE', 'EvidenceAccess', 'EvidenceAccess', 'EvidenceAccess', 'EvidenceAccess', 'EvidenceAccess', 'EvidenceAccess', 1, 0, 1, 0, '')
GO
