-- Seed rows that the case screen's fee tab (010: ucCaseFeesGrid, frmAddFees, frmManageWaives)
-- offers for the seed court type CT: two fees and a waive reason. Loaded after Court.sql.
INSERT INTO tblFee (CourtTypeID, FeeCode, FeeShortDescription, FeeDescription, FeeBaseAmount, Active, FeePaymentPriority) VALUES
    (1, 'FINE', 'Fine', 'Fine', 100, 1, 1),
    (1, 'COST', 'Court Cost', 'Court Cost', 50, 1, 2)
GO
INSERT INTO tblWaiveReason (Code, Description, Active, WaiveFee) VALUES ('IND', 'Indigent', 1, 1)
GO
