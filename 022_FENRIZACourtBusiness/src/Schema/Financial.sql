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
ALTER TABLE tblBondType ADD Description NVARCHAR(255) NULL
GO
ALTER TABLE tblBondType ADD SequenceNumberID INT NULL
GO
ALTER TABLE tblBondType ADD HoldFeeID INT NULL
GO
ALTER TABLE tblBondType ADD PaymentTypeID INT NULL
GO
ALTER TABLE tblBondType ADD PostDocketCodeID INT NULL
GO
ALTER TABLE tblBondType ADD RequireCourtEvent BIT NULL
GO
ALTER TABLE tblBondType ADD RequireDefendantInfoToPost BIT NULL
GO
ALTER TABLE tblBondType ADD RequireDepositorParty BIT NULL
GO
ALTER TABLE tblBondType ADD RequireIssuedDate BIT NULL
GO
ALTER TABLE tblBondType ADD RequirePayFeesOnRelease BIT NULL
GO
ALTER TABLE tblBondType ADD RequireChargesDisposedToRelease BIT NULL
GO
ALTER TABLE tblBondType ADD PropmptForReceiptOnRelease BIT NULL
GO
ALTER TABLE tblBondType ADD ShowInsuranceInfo BIT NULL
GO
ALTER TABLE tblBondType ADD UseForFeesFines BIT NULL
GO
ALTER TABLE tblBondType ADD WarnIfBookingNumberNotFound BIT NULL
GO
ALTER TABLE tblBondType ADD ShowOriginalCase BIT NULL
GO
ALTER TABLE tblBondType ADD SavePayEstreatureTransaction BIT NULL
GO
ALTER TABLE tblCaseBond ADD PaymentTypeID INT NULL
GO
ALTER TABLE tblCaseBond ADD RevokeDate DATETIME NULL
GO
ALTER TABLE tblCaseBond ADD SurrenderDate DATETIME NULL
GO
ALTER TABLE tblCaseBond ADD JudgmentDate DATETIME NULL
GO
ALTER TABLE tblCaseBond ADD ForfeitBondFeeID INT NULL
GO
ALTER TABLE tblCaseBond ADD ForfeitTransactionID INT NULL
GO
ALTER TABLE tblCaseFeeDisbursement ADD FeeDisbursementType INT NULL
GO
ALTER TABLE tblCheck ADD VoidByUserID INT NULL
GO
ALTER TABLE tblCaseHoldingAccount ADD TotalAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseHoldingAccount ADD AmountInPendingChecks DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseBond ADD DefendantAddress1 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBond ADD DefendantAddress2 NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBond ADD DefendantCity NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBond ADD DefendantState NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBond ADD DefendantZip NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBond ADD DefendantCountry NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseBond ADD BondAmountReleased DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseBond ADD MotionToSetAsideAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseBond ADD MotionToSetAsideDate DATETIME NULL
GO
ALTER TABLE tblCaseFeeInterest ADD InterestTypeID INT NULL
GO
ALTER TABLE tblCaseFeeInterest ADD PercentageRate DECIMAL(18,6) NULL
GO
ALTER TABLE tblCaseFeeInterest ADD InterestStartDate DATETIME NULL
GO
ALTER TABLE tblCaseFeeInterest ADD Suspend BIT NULL
GO
