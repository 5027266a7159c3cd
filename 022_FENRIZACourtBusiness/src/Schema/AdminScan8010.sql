-- Session 8's admin and scanning sweep: roles 1 and 2 are the built-in roles that the role editor keeps (it removes only RoleID > 2);
-- the batch monitor's Delete Batch asks for the right DeleteBatch, which the Administrator has.
INSERT INTO tblRole (RoleName, RoleDescription, Active) VALUES ('User', 'User', 1)
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES ('DeleteBatch', 'Delete scan batches')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightName = 'DeleteBatch'
GO
-- Citation Batch Search (013's frmBatch2): its fields are written as b. (the batch), c. (its
-- citations), p. (who checked it out) and cb. (county branch); @SearchBatchComplete filters on the
-- count of the batch's citations not complete.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Search citation batches', 'SearchBatches', 'CitationEntry',
'SELECT * FROM (SELECT b.*, (SELECT COUNT(*) FROM tblCitation x WHERE x.BatchID = b.BatchID AND x.CompleteDate IS NULL) AS CitationsCountNotComplete FROM tblBatch b
 WHERE b.BatchID IN (SELECT b.BatchID FROM tblBatch b LEFT JOIN tblCitation c ON c.BatchID = b.BatchID LEFT JOIN tblParty p ON p.PartyID = b.CheckOutByUserID
 LEFT JOIN tblCountyBranch cb ON cb.CountyBranchID = b.CountyBranchID @Predicate)) s WHERE @SearchBatchComplete ORDER BY BatchID')
GO
