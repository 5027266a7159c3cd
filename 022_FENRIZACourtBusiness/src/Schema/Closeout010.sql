-- Accounting > Issued Bonds Manager, Add Bond: the bonds issued to a bondsman that no case and no
-- receipt holds yet (System_SearchIssuedBonds), and two such bonds of Quick Bail (BONDSMAN1).
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Issued bonds to add to a receipt', 'System_SearchIssuedBonds', 'System',
    'SELECT * FROM tblCaseBond WHERE (CaseID IS NULL OR CaseID = 0) AND (IssuedBondTransactionID IS NULL OR IssuedBondTransactionID = 0) AND PostDate IS NULL ORDER BY BondNumber')
GO
INSERT INTO tblCaseBond (BondNumber, BondAmount, BondAmountPaid, BondTypeID, DepositorPartyID, DateIssued, NonCase)
    SELECT 'IB-' + x.n, 250, 0, t.BondTypeID, p.PartyID, GETDATE(), 1
    FROM (SELECT '1' AS n UNION SELECT '2') x, tblBondType t, tblParty p WHERE t.BondTypeCode = 'CASH' AND p.PartyCode = 'BONDSMAN1'
GO
-- The bondsman's pending purchase of bonds (Court.sql) is a receipt of 500: the screen's receipt
-- total is its detail's TotalFee.
UPDATE tblTransactionDetail SET TotalFee = AmountPaid WHERE TotalFee IS NULL AND FeeID IN (SELECT FeeID FROM tblFee WHERE FeeCode = 'BONDISSUE')
GO
