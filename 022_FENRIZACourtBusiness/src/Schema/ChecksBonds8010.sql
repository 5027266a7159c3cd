-- Seed rows of the bond and issued-bond screens (session 8): the bond statuses that the bond
-- screens and cCaseBond look up by code (EnumBondStatus is cCaseBond.eBondStatus: a bond is
-- editable below FilingPending, posted from Posted on), the payment type that Issued Bonds posts
-- each bond with, and the bondsman's payment on the seeded pending receipt of issued bonds.
INSERT INTO tblBondStatus (EnumBondStatus, BondStatus, BondStatusDescription) VALUES
    (0, 'NOTREADYTOPOST', 'Not Ready To Post'), (0, 'READYTOPOST', 'Ready To Post'), (2, 'ISSUED', 'Issued'),
    (4, 'POSTED', 'Posted'), (5, 'FORFEITED', 'Forfeited'), (5, 'ESTREATUREUNPAID', 'Estreature Unpaid'),
    (5, 'ESTREATUREPAID', 'Estreature Paid'), (7, 'RELEASED', 'Released')
GO
INSERT INTO tblPaymentType (PaymentType, PaymentTypeDescription, PaymentCategory, EnableNSF) VALUES ('CASH BOND DEPOSIT', 'Cash Bond Deposit', 'CASH', 0)
GO
INSERT INTO tblTransactionPayment (TransactionID, PaymentTypeID, PaymentAmount, ReferenceNumber)
    SELECT t.TransactionID, p.PaymentTypeID, 500, '' FROM tblTransaction t, tblPaymentType p WHERE t.Status = 'PENDINGTRANS' AND t.TransactionName = 'Quick Bail' AND p.PaymentType = 'CASH'
GO
