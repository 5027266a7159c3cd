-- The party address grid's type, state and country boxes take their lists from these field
-- defaults (lookup groups AddressType, State, Country; a value not in the list is kept as typed).
UPDATE tblFieldDefault SET LookupTable = 'tblLookup', LookupGroup = 'State', LookupGroupField = 'LookupGroup', LookupValueField = 'Code', LookupDisplayField = 'Code', LookupDescriptionField = 'Description', LookupColumns = '<ArrayOfAnyType />', LookupRequired = 0, LookupAllowNull = 1
    WHERE FieldTableName = 'tblPartyAddress' AND FieldName = 'State'
GO
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblPartyAddress', 'AddressType', 'tblLookup', 'AddressType', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0),
    ('tblPartyAddress', 'Country', 'tblLookup', 'Country', 'LookupGroup', 'Code', 'Code', 'Description', '<ArrayOfAnyType />', 0, 1, 1, 0)
GO
-- An assessed fee needs its effective date (the Fees tab refuses one without it), so the seeded
-- cases' fees take their creation date.
UPDATE tblCaseFee SET EffectiveDate = CreateDate WHERE Assessed = 1 AND EffectiveDate IS NULL
GO
