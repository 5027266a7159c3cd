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
-- The receipt that the cashier prints and files with the cases (the query keyed Receipt, its layout
-- 010_FENRIZACourtWindows/src/Reports/Receipt.rpt): what the transaction paid on each case's fees.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES (1, 'Receipt', 'Receipt', 'Report', 1,
    'SELECT t.ReceiptNumber, t.CashierDate, t.TransactionName, c.CaseNumber, f.FeeCode, d.AmountPaid FROM tblTransaction t JOIN tblTransactionDetail d ON d.TransactionID = t.TransactionID LEFT JOIN tblCase c ON c.CaseID = d.CaseID LEFT JOIN tblFee f ON f.FeeID = d.FeeID WHERE t.TransactionID = @TransactionID ORDER BY c.CaseNumber, f.FeeCode')
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'TransactionID', 'Integer', '11', 'Transaction', 1 FROM tblQuery WHERE QueryKey = 'Receipt'
GO
-- The docket that files a posted receipt on each of its cases.
INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, AutoDocket, DocketCodeGroup)
    SELECT 'RECEIPT', 'Receipt', 'Receipt', 1, 1, '' WHERE NOT EXISTS (SELECT 1 FROM tblDocketCode WHERE DocketCode = 'RECEIPT')
GO
-- Open Existing (frmOpenReceipt): the receipts that its search fields find (@Predicate).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES (1, 'Search receipts', 'SearchTransaction', 'Financial', 1,
    'SELECT DISTINCT t.TransactionID, t.ReceiptNumber, chk.CheckNumber, t.CashierDate, t.TransactionName, tp.ReferenceNumber, t.Status FROM tblTransaction t LEFT JOIN tblTransactionPayment tp ON tp.TransactionID = t.TransactionID LEFT JOIN tblTransactionDetail d ON d.TransactionID = t.TransactionID LEFT JOIN tblCase c ON c.CaseID = d.CaseID LEFT JOIN tblCheckDetail cd ON cd.TransactionID = t.TransactionID LEFT JOIN tblCheck chk ON chk.CheckID = cd.CheckID @Predicate ORDER BY t.TransactionID DESC')
GO
