-- The cashier's seed (010's Accounting menu): the payment types it takes and the fees of the seed
-- court type CT that cases owe (each added only when no other script seeded its code).
INSERT INTO tblPaymentType (PaymentType, PaymentTypeDescription, PaymentCategory, EnableNSF)
    SELECT 'CASH', 'Cash', 'CASH', 0 WHERE NOT EXISTS (SELECT 1 FROM tblPaymentType WHERE PaymentType = 'CASH')
GO
INSERT INTO tblPaymentType (PaymentType, PaymentTypeDescription, PaymentCategory, EnableNSF)
    SELECT 'CHECK', 'Check', 'CHECK', 0 WHERE NOT EXISTS (SELECT 1 FROM tblPaymentType WHERE PaymentType = 'CHECK')
GO
INSERT INTO tblFee (CourtTypeID, FeeCode, FeeShortDescription, FeeDescription, FeeBaseAmount, Active)
    SELECT 1, 'FINE', 'Fine', 'Fine', 100, 1 WHERE NOT EXISTS (SELECT 1 FROM tblFee WHERE FeeCode = 'FINE')
GO
INSERT INTO tblFee (CourtTypeID, FeeCode, FeeShortDescription, FeeDescription, FeeBaseAmount, Active)
    SELECT 1, 'COST', 'Court Cost', 'Court Cost', 50, 1 WHERE NOT EXISTS (SELECT 1 FROM tblFee WHERE FeeCode = 'COST')
GO
-- Each fee's money goes to one disbursement (a case fee is paid through its disbursements).
INSERT INTO tblFeeDisbursement (FeeID, DisbursementCode)
    SELECT FeeID, FeeCode FROM tblFee WHERE FeeCode IN ('FINE', 'COST') AND FeeID NOT IN (SELECT FeeID FROM tblFeeDisbursement WHERE FeeID IS NOT NULL)
GO
