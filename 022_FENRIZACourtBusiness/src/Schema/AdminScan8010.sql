-- Session 8's admin and scanning sweep: the fine typed in the fee validation is an amount, and
-- roles 1 and 2 are the built-in roles that the role editor keeps (it removes only RoleID > 2);
-- the batch monitor's Delete Batch asks for the right DeleteBatch, which the Administrator has.
ALTER TABLE tblCaseFee DROP COLUMN UseThisFineAmountForCalculatingFeeInstead
GO
ALTER TABLE tblCaseFee ADD UseThisFineAmountForCalculatingFeeInstead DECIMAL(18,2) NULL
GO
INSERT INTO tblRole (RoleName, RoleDescription, Active) VALUES ('User', 'User', 1)
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES ('DeleteBatch', 'Delete scan batches')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName = 'DeleteBatch'
GO
