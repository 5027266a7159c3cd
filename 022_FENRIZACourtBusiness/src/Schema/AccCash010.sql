-- Seed of the Accounting menu's sweep (010): the fines of the two seeded plan cases get their
-- disbursements, without which the cashier refuses to take a payment on them.
INSERT INTO tblCaseFeeDisbursement (CaseFeeID, FeeDisbursementID, DisburseAmount, AmountPaid, WaivedAmount, AmountOutstanding, DisbursementPriority)
    SELECT cf.CaseFeeID, fd.FeeDisbursementID, cf.TotalFee, 0, 0, cf.AmountOutstanding, 1
    FROM tblCaseFee cf JOIN tblCase c ON c.CaseID = cf.CaseID JOIN tblFeeDisbursement fd ON fd.FeeID = cf.FeeID WHERE c.CaseNumber LIKE '2026-CT-90000%'
GO
-- The bond screen's bond type box looks its types up through this field default.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblCaseBond', 'BondTypeID', 'tblBondType', 'BondTypeID', 'BondTypeCode', 'Description', 1, 0, 1, 0)
GO
