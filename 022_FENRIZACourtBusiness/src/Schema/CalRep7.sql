-- Seed rows that the court calendar needs to schedule a hearing from a case: a judge and two court
-- rooms (lookup group CourtRoom).
INSERT INTO tblParty (PartyCode, PrimaryPartyType, Active, CreateDate) VALUES ('JUDGE1', 'JDG', 1, GETDATE())
GO
INSERT INTO tblPartyName (PartyID, PartyNameType, LastOrBusinessName, FirstName, CreateDate)
    SELECT PartyID, '0', 'Baker', 'Ann', GETDATE() FROM tblParty WHERE PartyCode = 'JUDGE1'
GO
INSERT INTO tblLookup (Code, Description, LookupGroup, Active, DisplayOrder) VALUES ('CR1', 'Courtroom 1', 'CourtRoom', 1, 1), ('CR2', 'Courtroom 2', 'CourtRoom', 1, 2)
GO
