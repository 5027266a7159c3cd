-- Seed of the case screen's Appeal tab: the lists of its grid's Type and Higher Tribunal columns and of its Disposition box.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active, DisplayOrder) VALUES
    ('AppealType', 'CIV', 'Civil', 1, 1), ('AppealType', 'CRIM', 'Criminal', 1, 2),
    ('AppealTribunals', 'CIRCUIT', 'Circuit Court', 1, 1), ('AppealTribunals', 'DCA', 'District Court of Appeal', 1, 2),
    ('AppealDisposition', 'AFF', 'Affirmed', 1, 1), ('AppealDisposition', 'REV', 'Reversed', 1, 2)
GO
