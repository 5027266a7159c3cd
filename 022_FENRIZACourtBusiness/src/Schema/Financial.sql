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
ALTER TABLE tblCloseout ADD SystemCash DECIMAL(18,2) NULL
GO
ALTER TABLE tblCloseout ADD SystemChecks DECIMAL(18,2) NULL
GO
ALTER TABLE tblCloseout ADD CashOverShort DECIMAL(18,2) NULL
GO
ALTER TABLE tblCloseout ADD ChecksOverShort DECIMAL(18,2) NULL
GO
ALTER TABLE tblCloseout ADD PaymentLocation NVARCHAR(255) NULL
GO
ALTER TABLE tblCloseout ADD CloseoutSequence INT NULL
GO
ALTER TABLE tblFee ADD AllowFeeBaseOverride BIT NULL
GO
ALTER TABLE tblFee ADD AllowPaymentPriorToDisposition BIT NULL
GO
ALTER TABLE tblPaymentType ADD CashierAlone BIT NULL
GO
ALTER TABLE tblPaymentType ADD UseCashDrawer BIT NULL
GO
ALTER TABLE tblPaymentType ADD ForApplicationUseOnly BIT NULL
GO
ALTER TABLE tblPaymentPlan ADD SentToCollections BIT NULL
GO
ALTER TABLE tblPaymentPlan ADD SentToCollectionsDate DATETIME NULL
GO
ALTER TABLE tblPaymentPlan ADD SentToCollectionsAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblPaymentPlan ADD ServiceFeeAmount DECIMAL(18,2) NULL
GO
