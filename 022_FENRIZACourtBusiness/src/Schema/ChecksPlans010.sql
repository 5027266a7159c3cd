-- Rights and seed rows of the checks, agency checks, payment plan, payoff and bond screens of the
-- main program (010), reached from frmMain's Accounting menu (their menu rights are in Court.sql). Loaded after Court.sql.
-- A defendant with two open cases whose fines are outstanding (payment plans, bonds), an agency
-- owed its share of last month's payments (agency checks), and a bondsman's pending purchase of
-- bonds (issued bonds). The fine is Cashier010.sql's FINE.
INSERT INTO tblFee (FeeType, Active, FeeBaseAmount, FeeCode, FeeDescription, FeeShortDescription, CourtTypeID, DisplayOrder) VALUES
    (0, 1, 0, 'AGYDISB', 'Agency Disbursement', 'Agency Disb', 1, 2), (0, 1, 0, 'BONDISSUE', 'Issued Bonds', 'Issued Bonds', 0, 3)
GO
INSERT INTO tblParty (PartyCode, PrimaryPartyType, Active, CreateDate) VALUES ('PLANDEF1', 'DEF', 1, GETDATE()), ('AGENCY1', 'AGENCY', 1, GETDATE()), ('AGENCY2', 'AGENCY', 1, GETDATE()), ('BONDSMAN1', 'BONDSMAN', 1, GETDATE())
GO
INSERT INTO tblPartyName (PartyID, PartyNameType, LastOrBusinessName, FirstName, CreateDate)
    SELECT PartyID, '0', CASE PartyCode WHEN 'PLANDEF1' THEN 'Doe' WHEN 'AGENCY1' THEN 'County Sheriff' WHEN 'AGENCY2' THEN 'City Police' ELSE 'Quick Bail' END, CASE PartyCode WHEN 'PLANDEF1' THEN 'John' ELSE '' END, GETDATE()
    FROM tblParty WHERE PartyCode IN ('PLANDEF1', 'AGENCY1', 'AGENCY2', 'BONDSMAN1')
GO
INSERT INTO tblPartyAddress (PartyID, Address1, City, State, Zip, AddressType, Active, CreateDate)
    SELECT PartyID, '1 Main St', 'Springfield', 'FL', '32000', 'HOME', 1, GETDATE() FROM tblParty WHERE PartyCode IN ('PLANDEF1', 'AGENCY1', 'AGENCY2', 'BONDSMAN1')
GO
INSERT INTO tblCase (CourtTypeID, CaseNumber, CaseStatus, CaseOpenDate, CaseOpenYear, FirstDefendantID, CreateDate)
    SELECT 1, '2026-CT-900001', 'OPEN', GETDATE(), 2026, PartyID, GETDATE() FROM tblParty WHERE PartyCode = 'PLANDEF1'
GO
INSERT INTO tblCase (CourtTypeID, CaseNumber, CaseStatus, CaseOpenDate, CaseOpenYear, FirstDefendantID, CreateDate)
    SELECT 1, '2026-CT-900002', 'OPEN', GETDATE(), 2026, PartyID, GETDATE() FROM tblParty WHERE PartyCode = 'PLANDEF1'
GO
INSERT INTO tblCaseParty (CaseID, PartyID, PartySequence, CasePartyType, CreateDate)
    SELECT CaseID, FirstDefendantID, 1, 'DEF', GETDATE() FROM tblCase WHERE CaseNumber LIKE '2026-CT-90000%'
GO
INSERT INTO tblCaseFee (CaseID, FeeID, Assessed, TotalFee, AmountOutstanding, AmountPaid, WaivedAmount, CreateDate)
    SELECT c.CaseID, f.FeeID, 1, CASE c.CaseNumber WHEN '2026-CT-900001' THEN 600 ELSE 300 END, CASE c.CaseNumber WHEN '2026-CT-900001' THEN 600 ELSE 300 END, 0, 0, GETDATE()
    FROM tblCase c, tblFee f WHERE c.CaseNumber LIKE '2026-CT-90000%' AND f.FeeCode = 'FINE'
GO
INSERT INTO tblCaseBond (CaseID, BondNumber, BondAmount, BondAmountPaid, DefendantPartyID, PostDate, ForfeitDate, NonCase)
    SELECT CaseID, 'B-' + RIGHT(CaseNumber, 1), 250, 250, FirstDefendantID, GETDATE(), CASE CaseNumber WHEN '2026-CT-900002' THEN DATEADD(day, -10, GETDATE()) ELSE NULL END, 0
    FROM tblCase WHERE CaseNumber LIKE '2026-CT-90000%'
GO
INSERT INTO tblSequenceNumber (SequenceNumber, Description) VALUES (1000, 'Agency Disbursement checks')
GO
INSERT INTO tblCheckAccount (Active, RightName, AccountName, FeeID, RequirePrintApproval, SequenceID)
    SELECT 1, '', 'Agency Disbursement', FeeID, 0, (SELECT MAX(SequenceNumberID) FROM tblSequenceNumber) FROM tblFee WHERE FeeCode = 'AGYDISB'
GO
INSERT INTO tblMasterGL (AgencyID, CheckAccountID, GLCode, MasterGLDescription, Active)
    SELECT p.PartyID, a.CheckAccountID, CASE p.PartyCode WHEN 'AGENCY1' THEN '001-3510' ELSE '001-3520' END, 'Agency share of fines', 1
    FROM tblParty p, tblCheckAccount a WHERE p.PartyCode IN ('AGENCY1', 'AGENCY2') AND a.AccountName = 'Agency Disbursement'
GO
INSERT INTO tblTransaction (CreateDate, CashierDate, Status, TransactionName, TotalAmount, CreateByUserID) VALUES (DATEADD(day, -(DAY(GETDATE()) + 5), GETDATE()), DATEADD(day, -(DAY(GETDATE()) + 5), GETDATE()), 'POSTED', 'John Doe', 150, 1)
GO
INSERT INTO tblTransactionDetail (TransactionID, CaseID, FeeID, AmountPaid, EntryType, Quantity, MasterGLID)
    SELECT (SELECT MAX(TransactionID) FROM tblTransaction), c.CaseID, f.FeeID, CASE c.CaseNumber WHEN '2026-CT-900001' THEN 100 ELSE 50 END, 0, 1, g.MasterGLID
    FROM tblCase c, tblFee f, tblMasterGL g WHERE f.FeeCode = 'FINE' AND ((c.CaseNumber = '2026-CT-900001' AND g.GLCode = '001-3510') OR (c.CaseNumber = '2026-CT-900002' AND g.GLCode = '001-3520'))
GO
ALTER TABLE tblGLDetail ADD CheckDetailID INT NULL
GO
INSERT INTO tblGLDetail (TransactionDetailID, CreateDate, CreateByUserID)
    SELECT d.TransactionDetailID, t.CreateDate, 1 FROM tblTransactionDetail d JOIN tblTransaction t ON t.TransactionID = d.TransactionID WHERE d.MasterGLID IS NOT NULL
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES
    (1, 'Agency checks: amounts owed to agencies', 'AgencyChecks_BMClient', 'System',
     'SELECT g.AgencyID, g.CheckAccountID, d.GLDetailID, g.GLCode, '''' AS FundNumber, '''' AS AccountNumber, g.MasterGLDescription AS AccountDescription, td.AmountPaid AS Amount, 0 AS AgencyYearlyPayAmount, 0 AS PayAmountExceededAgencyID, 0 AS AmountPaidToAgencyThisYear, g.MasterGLID, a.AccountName FROM tblGLDetail d JOIN tblTransactionDetail td ON td.TransactionDetailID = d.TransactionDetailID JOIN tblMasterGL g ON g.MasterGLID = td.MasterGLID JOIN tblCheckAccount a ON a.CheckAccountID = g.CheckAccountID WHERE d.CheckDetailID IS NULL AND d.CreateDate >= @StartDate AND d.CreateDate < @EndDate ORDER BY g.AgencyID, d.GLDetailID'),
    (1, 'Agency checks: GL details paid by a check', 'AgencyChecks_Update', 'System', 'UPDATE tblGLDetail SET CheckDetailID = @CheckDetailID WHERE GLDetailID IN (@GLDetailIDs)'),
    (1, 'Check search', 'CheckSearch', 'Checks', 'SELECT DISTINCT chk.* FROM tblCheck chk LEFT JOIN tblCheckDetail cd ON cd.CheckID = chk.CheckID @Predicate'),
    (1, 'Receipts of issued bonds', 'ReceiptNumberForBondsISSUED', 'System',
     'SELECT * FROM tblTransaction WHERE Status = ''@TransStatus'' AND TransactionID IN (SELECT TransactionID FROM tblTransactionDetail WHERE FeeID = @IssueBondsFeeID)')
GO
INSERT INTO tblCourtType (CourtTypeCode, CourtTypeDescription, Active, IssueBondsFeeID) SELECT 'NONCASE', 'Non-case receipts', 0, FeeID FROM tblFee WHERE FeeCode = 'BONDISSUE'
GO
INSERT INTO tblTransaction (CreateDate, Status, TransactionName, TotalAmount, CreateByUserID) VALUES (GETDATE(), 'PENDINGTRANS', 'Quick Bail', 500, 1)
GO
INSERT INTO tblTransactionDetail (TransactionID, FeeID, AmountPaid, EntryType, Quantity)
    SELECT (SELECT MAX(TransactionID) FROM tblTransaction), FeeID, 500, 0, 1 FROM tblFee WHERE FeeCode = 'BONDISSUE'
GO
