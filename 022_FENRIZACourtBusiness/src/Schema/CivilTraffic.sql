-- What the civil and traffic citation entry (013) reads and Court.sql does not hold yet, to be merged
-- into it: the jurisdictions that each agency serves (cPartyAgency.Jurisdictions).
CREATE TABLE tblPartyAgencyJurisdiction (
    PartyAgencyJurisdictionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    JurisdictionID INT NULL
)
GO

-- The party grid of the citation entry (ucPartyGrid) shows one row per field default of the
-- party's fields, all shown and none required until a court changes them.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, DisplayOrder, FieldVisible, IsRequired) VALUES
    ('tblParty', 'SSN', 1, 1, 0), ('tblParty', 'DriversLicenseState', 2, 1, 0), ('tblParty', 'DriversLicenseNumber', 3, 1, 0),
    ('tblParty', 'DriversLicenseClass', 4, 1, 0), ('tblParty', 'DriversLicenseExpirationYear', 5, 1, 0),
    ('tblPartyName', 'LastOrBusinessName', 6, 1, 0), ('tblPartyName', 'FirstName', 7, 1, 0), ('tblPartyName', 'MiddleName', 8, 1, 0),
    ('tblPartyName', 'SuffixName', 9, 1, 0), ('tblParty', 'DOB', 10, 1, 0), ('tblParty', 'Gender', 11, 1, 0), ('tblParty', 'Race', 12, 1, 0),
    ('tblParty', 'Height', 13, 1, 0), ('tblParty', 'Weight', 14, 1, 0), ('tblParty', 'EyeColor', 15, 1, 0), ('tblParty', 'HairColor', 16, 1, 0),
    ('tblPartyAddress', 'Address1', 17, 1, 0), ('tblPartyAddress', 'Address2', 18, 1, 0), ('tblPartyAddress', 'City', 19, 1, 0),
    ('tblPartyAddress', 'State', 20, 1, 0), ('tblPartyAddress', 'Zip', 21, 1, 0), ('tblPartyPhone', 'PhoneNumber', 22, 1, 0)
GO

-- An electronic citation's data is found by its number and check digit (bFHP.eCitaionDataExists).
ALTER TABLE tblFHP ADD CheckDigit NVARCHAR(255) NULL
GO

-- The citation grid's lookup boxes (agency, officers, jurisdiction, the vehicle's state, colour,
-- make and style) take what they list and show from these field defaults.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblCitation', 'AgencyID', 'tblParty', 'agency', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCitation', 'OfficerID', 'tblParty', 'officer', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCitation', 'Officer2ID', 'tblParty', 'officer', '', 'PartyID', 'PartyCode', 'DisplayName', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCitation', 'JurisdictionID', 'tblJurisdiction', '', '', 'JurisdictionID', 'JurisdictionCode', 'JurisdictionDescription', '<ArrayOfAnyType />', 1, 1, 1, 0),
    ('tblCitation', 'VehicleState', 'tblLookup', 'State', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCitation', 'VehicleColor', 'tblLookup', 'VehicleColor', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCitation', 'VehicleMake', 'tblLookup', 'VehicleMake', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblCitation', 'VehicleStyle', 'tblLookup', 'VehicleStyle', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0)
GO
