-- Seed rows for the case screen's tabs (parties, charges, dockets, events).
-- A docket code of court type 1 that the Dockets tab's entry line knows.
INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, DocketCodeGroup, CourtTypeID) VALUES
    ('MF', 'Motion filed', 'MOTION FILED', 1, '', 1)
GO
