-- What the civil and traffic citation entry (013) reads and Court.sql does not hold yet, to be merged
-- into it: the jurisdictions that each agency serves (cPartyAgency.Jurisdictions).
CREATE TABLE tblPartyAgencyJurisdiction (
    PartyAgencyJurisdictionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    JurisdictionID INT NULL
)
GO
