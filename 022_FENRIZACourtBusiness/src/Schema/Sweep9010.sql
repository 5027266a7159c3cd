-- Columns that the Foreclosure Parcel tab binds on a case's foreclosure and parcel.
ALTER TABLE tblCaseForeclosure ADD IntentToCureDate DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD SaleAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseForeclosure ADD OriginalSaleDate DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD CurrentSaleDate DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD MaxSaleDate DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD ProofOfPublication BIT NULL
GO
ALTER TABLE tblCaseForeclosure ADD IntentToRedeemDeadline DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD DateOfDeedOfTrust DATETIME NULL
GO
ALTER TABLE tblCaseForeclosure ADD InterestRate DECIMAL(18,4) NULL
GO
ALTER TABLE tblCaseForeclosure ADD OriginalLoanAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseForeclosure ADD UnpaidPrincipalBalance DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseParcel ADD PropertyType NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD StateParcelNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD CountyParcelNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParcel ADD Portion BIT NULL
GO
ALTER TABLE tblCaseParcel ADD Subdivision NVARCHAR(255) NULL
GO
