-- The citation scan transmitter's tables and stored procedures (016's data classes call them by
-- name), run after the court's schema 022_FENRIZACourtBusiness/src/Schema/Court.sql.

-- ECitationBatch is a flag that the data classes read and write as a bit.
ALTER TABLE tblBatch DROP COLUMN ECitationBatch
GO
ALTER TABLE tblBatch ADD ECitationBatch BIT NULL
GO

-- A batch's columns as dBatch reads them; a batch is sworn once its signature is stored.
CREATE PROCEDURE dbo.GetBatchByID @batchId INT
AS
BEGIN
    SELECT BatchID, Agency, CreateBy AS CreatedBy, CreateDate, Sequence, ScanCompleteDate, CountyBranchID, OfficerID, ECitationBatch, IgnoreCheckDigit,
        CAST(CASE WHEN OfficerSignature IS NULL THEN 0 ELSE 1 END AS BIT) AS OfficerSworn,
        CAST(CASE WHEN MagistrateSignature IS NULL THEN 0 ELSE 1 END AS BIT) AS MagistrateSworn
    FROM tblBatch WHERE BatchID = @batchId
END
GO

-- A new batch numbered on from the agency's other batches of the day. An e-citation batch takes
-- the officer's citations that came in electronically (those in no batch yet); with none, there
-- is no batch.
CREATE PROCEDURE dbo.CreateBatchEx3 @agency NVARCHAR(255), @createby NVARCHAR(255), @CountyBranchID INT, @OfficerID INT, @ECitationBatch BIT, @IgnoreCheckDigit BIT
AS
BEGIN
    IF @ECitationBatch = 1 AND NOT EXISTS (SELECT 1 FROM tblCitation WHERE OfficerID = @OfficerID AND BatchID IS NULL)
        RETURN
    DECLARE @sequence INT
    SELECT @sequence = COUNT(*) + 1 FROM tblBatch WHERE Agency = @agency AND CAST(CreateDate AS DATE) = CAST(GETDATE() AS DATE)
    INSERT INTO tblBatch (Agency, CreateBy, CreateDate, Sequence, CountyBranchID, OfficerID, ECitationBatch, IgnoreCheckDigit)
    VALUES (@agency, @createby, GETDATE(), @sequence, @CountyBranchID, @OfficerID, @ECitationBatch, @IgnoreCheckDigit)
    DECLARE @batchId INT
    SET @batchId = SCOPE_IDENTITY()
    IF @ECitationBatch = 1
        UPDATE tblCitation SET BatchID = @batchId WHERE OfficerID = @OfficerID AND BatchID IS NULL
    EXEC dbo.GetBatchByID @batchId
END
GO

-- Batches of an agency (all when blank) created between the two dates, of one officer when one is
-- given; @sworn 1: neither has sworn, 2: the magistrate has not, 3: both have.
CREATE PROCEDURE dbo.GetBatchesByAgencyEx2 @agency NVARCHAR(255), @fromDate DATETIME, @toDate DATETIME, @officerid INT, @sworn INT
AS
BEGIN
    SELECT BatchID, Agency, CreateBy AS CreatedBy, CreateDate, Sequence, ScanCompleteDate, CountyBranchID, OfficerID, ECitationBatch, IgnoreCheckDigit,
        CAST(CASE WHEN OfficerSignature IS NULL THEN 0 ELSE 1 END AS BIT) AS OfficerSworn,
        CAST(CASE WHEN MagistrateSignature IS NULL THEN 0 ELSE 1 END AS BIT) AS MagistrateSworn
    FROM tblBatch
    WHERE (@agency = '' OR Agency = @agency)
        AND CreateDate >= CAST(@fromDate AS DATE) AND CreateDate < DATEADD(day, 1, CAST(@toDate AS DATE))
        AND (@officerid = 0 OR OfficerID = @officerid)
        AND (@sworn = 0
            OR (@sworn = 1 AND OfficerSignature IS NULL AND MagistrateSignature IS NULL)
            OR (@sworn = 2 AND OfficerSignature IS NOT NULL AND MagistrateSignature IS NULL)
            OR (@sworn = 3 AND OfficerSignature IS NOT NULL AND MagistrateSignature IS NOT NULL))
    ORDER BY CreateDate
END
GO

CREATE PROCEDURE dbo.CreateCitationFromBatchEx @citationNumber NVARCHAR(255), @checkDigit NVARCHAR(10), @agency NVARCHAR(255), @batchId INT, @officerID INT,
    @templateID INT, @templateHighlightID INT, @citationID INT OUTPUT, @casedocketID INT OUTPUT, @startpagesequence INT OUTPUT
AS
BEGIN
    DECLARE @agencyID INT
    SELECT @agencyID = PartyID FROM tblParty WHERE PartyCode = @agency AND PrimaryPartyType = 'AGCY'
    INSERT INTO tblCitation (CitationNumber, CheckDigit, BatchID, OfficerID, TemplateID, TemplateHighlightID, ECitationSkip, AgencyID)
    VALUES (@citationNumber, @checkDigit, @batchId, @officerID, @templateID, @templateHighlightID, 0, @agencyID)
    SET @citationID = SCOPE_IDENTITY()
    SET @casedocketID = 0
    SET @startpagesequence = 1
END
GO

CREATE PROCEDURE dbo.CheckCitation @citationNumber NVARCHAR(255), @checkDigit NVARCHAR(10)
AS
BEGIN
    SELECT CitationID, CAST(CASE WHEN DocumentID IS NULL THEN 0 ELSE 1 END AS BIT) AS documentExists
    FROM tblCitation WHERE CitationNumber = @citationNumber AND ISNULL(CheckDigit, '') = @checkDigit
END
GO

CREATE PROCEDURE dbo.CitationsByBatchID @batchId INT
AS
BEGIN
    SELECT c.CitationID, c.CitationNumber, c.CheckDigit, cs.CaseNumber, CAST(NULL AS NVARCHAR(255)) AS Defendant, st.StatuteShortDescription AS Charge,
        c.ViolationDate, st.StatuteNumber AS Statute, 0 AS MinAgeRequired, CAST(NULL AS DATETIME) AS DOB,
        j.JurisdictionDescription AS Jurisdiction, c.ViolationLocation,
        (SELECT TOP 1 n.LastOrBusinessName FROM tblPartyName n WHERE n.PartyID = c.OfficerID ORDER BY n.PartyNameID DESC) AS Officer,
        c.ECitationSkip, c.SkipReason, ISNULL(c.TemplateID, 0) AS TemplateID, ISNULL(c.TemplateHighlightID, 0) AS TemplateHighlightID,
        ISNULL(c.CompanionCitation, 0) AS CompanionCitation, ISNULL(c.Crash, 0) AS Crash
    FROM tblCitation c LEFT JOIN tblCase cs ON cs.CaseID = c.CaseID LEFT JOIN tblStatute st ON st.StatuteID = c.StatuteID
        LEFT JOIN tblJurisdiction j ON j.JurisdictionID = c.JurisdictionID
    WHERE c.BatchID = @batchId ORDER BY c.CitationID
END
GO

CREATE PROCEDURE dbo.GetCountyBranches
AS
BEGIN
    SELECT CountyBranchID, CountyBranchCode, CountyBranchDescription FROM tblCountyBranch ORDER BY CountyBranchCode
END
GO

CREATE PROCEDURE dbo.GetPartiesByPartyType @partyType NVARCHAR(255)
AS
BEGIN
    SELECT p.PartyID, p.PartyCode,
        ISNULL((SELECT TOP 1 n.LastOrBusinessName FROM tblPartyName n WHERE n.PartyID = p.PartyID ORDER BY n.PartyNameID DESC), p.PartyCode) AS DisplayName,
        p.UserLogin, p.BadgeNumber
    FROM tblParty p
    WHERE p.PrimaryPartyType = @partyType AND ISNULL(p.Active, 1) = 1 ORDER BY p.PartyCode
END
GO

CREATE PROCEDURE dbo.CreateDocument
AS
BEGIN
    INSERT INTO tblDocument (CreateDate) VALUES (GETDATE())
    SELECT CAST(SCOPE_IDENTITY() AS INT) AS DocumentID
END
GO

CREATE PROCEDURE dbo.GetCitationImage @citationId INT
AS
BEGIN
    SELECT DocumentID, SourceTableID, SourceTableName, DocumentShare, DocumentPath, DocumentExtension, DocumentImage, DocumentSequence, PageSequence, ModifyByUserID, ModifyDate
    FROM tblDocument WHERE SourceTableName = 'tblCitation' AND SourceTableID = @citationId ORDER BY PageSequence
END
GO

-- Where the image web service answers (the stand-in of stubs/CourtWebServices on this machine),
-- for all settings groups.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'CST', 'ImageWebServiceEndPoint', 'http://127.0.0.1:8730/wsImage.asmx')
-- The check digit is checked unless a batch is created to ignore it.
INSERT INTO tblSetting (SettingGroup, SettingCategory, SettingKey, SettingValue) VALUES ('', 'CST', 'CSTIgnoreCheckDigitValue', 'False')
GO

-- A branch, an agency and an officer that a batch can be created for.
INSERT INTO tblCountyBranch (CountyBranchCode, CountyBranchDescription) VALUES ('MAIN', 'Main Courthouse')
INSERT INTO tblParty (PartyCode, PrimaryPartyType, Active, CreateDate) VALUES ('SO', 'AGCY', 1, GETDATE())
INSERT INTO tblPartyName (PartyID, LastOrBusinessName, CreateDate) VALUES (SCOPE_IDENTITY(), 'Sheriff''s Office', GETDATE())
INSERT INTO tblParty (PartyCode, PrimaryPartyType, BadgeNumber, Active, CreateDate) VALUES ('OFF1', 'OFF', '1001', 1, GETDATE())
INSERT INTO tblPartyName (PartyID, LastOrBusinessName, CreateDate) VALUES (SCOPE_IDENTITY(), 'Deputy Smith', GETDATE())
GO
