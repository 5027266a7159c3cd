-- What the bond panel's booking number check needs: the court's county in tblCounty, found by
-- the setting CountyCode, which the seed leaves empty (a code would prefix the case search's
-- uniform case numbers), with no length rule (BookingNumberLengthMax 0).
INSERT INTO tblCounty (CountyName, OBTSCode, BookingNumberLengthMax, BookingNumberLengthMin, DisplayOrder) VALUES ('Home County', '', 0, 0, 1)
GO
-- The collection agency of a payment plan, which the case screen's plan details show.
ALTER TABLE tblPaymentPlan ADD SentToCollectionAgencyID INT NULL
GO
