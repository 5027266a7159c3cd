-- The money side's additions to Court.sql (the cashier's transactions).
ALTER TABLE tblTransaction ADD OBOCasePartyID INT NULL
GO
ALTER TABLE tblTransaction ADD EscrowAccountID INT NULL
GO
ALTER TABLE tblTransaction ADD RefundAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblTransaction ADD LockByUserID INT NULL
GO
ALTER TABLE tblTransactionPayment ADD VoidByUserID INT NULL
GO
ALTER TABLE tblCaseFee ADD InterestAccrued DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseFee ADD InterestPaid DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseFee ADD InterestAccruedDate DATETIME NULL
GO
