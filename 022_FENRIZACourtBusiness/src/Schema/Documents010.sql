-- Columns and tables of the documents, e-filing, evidence and retention members that the main program (010) calls. One statement a batch.
ALTER TABLE tblJailBooking ADD Custody NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD MiddleName NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD HomePhone NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD WorkPhone NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD CellPhone NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD Height NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD Weight NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD Address1 NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD Address2 NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD City NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD State NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD ZipCode NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD HairColor NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD EyeColor NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD IdentifyingCharacteristics NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBooking ADD RawImportData NVARCHAR(MAX) NULL
GO
ALTER TABLE tblEFileParcel ADD Subdivision NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD PropertyType NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD PropertyAddress NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD PropertyAddress2 NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD City NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD State NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD Zip NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD CountyParcelNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD StateParcelNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD ReceptionNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblEFileParcel ADD LegalDescription NVARCHAR(MAX) NULL
GO
ALTER TABLE tblEFileParcel ADD BreachStatement NVARCHAR(MAX) NULL
GO
ALTER TABLE tblEFileParcel ADD InterestRate DECIMAL(18,4) NULL
GO
ALTER TABLE tblEFileParcel ADD OriginalNoteAmount DECIMAL(18,4) NULL
GO
ALTER TABLE tblEFileParcel ADD UnpaidPrincipalBalance DECIMAL(18,4) NULL
GO
ALTER TABLE tblEfile ADD CaseTypeId INT NULL
GO
ALTER TABLE tblEfile ADD PaymentType NVARCHAR(255) NULL
GO
ALTER TABLE tblEfile ADD PaymentWaiverRequested BIT NULL
GO
ALTER TABLE tblEfile ADD EfileType NVARCHAR(255) NULL
GO
ALTER TABLE tblEfile ADD RejectionReason NVARCHAR(255) NULL
GO
ALTER TABLE tblEfileParty ADD AliasName NVARCHAR(255) NULL
GO
ALTER TABLE tblEfileParty ADD ServiceRequested BIT NULL
GO
ALTER TABLE tblAttribute ADD FieldQuestion NVARCHAR(255) NULL
GO
CREATE TABLE tblEFileReRecording (
    EFileReRecordingID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EfileID INT NULL,
    ReRecordingNumber NVARCHAR(255) NULL,
    ReRecordingDate DATETIME NULL
)
GO
CREATE TABLE tblEFilePartyAddress (
    EFilePartyAddressID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EfilePartyID INT NULL,
    Address1 NVARCHAR(255) NULL,
    Address2 NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    State NVARCHAR(255) NULL,
    Zip NVARCHAR(255) NULL
)
GO
ALTER TABLE tblDocument ADD Hidden BIT NULL
GO
ALTER TABLE tblCaseDocket ADD DocumentAction INT NULL
GO
ALTER TABLE tblCaseDocket ADD VORRequestedEmail NVARCHAR(255) NULL
GO
ALTER TABLE tblDocketCode ADD PromptForExpectedPageCount BIT NULL
GO
ALTER TABLE tblDocketCode ADD AutoPrintDocketLabel BIT NULL
GO
CREATE TABLE tbleRecord (
    eRecordID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseDocketID INT NULL,
    DocumentType NVARCHAR(255) NULL,
    Names NVARCHAR(MAX) NULL,
    DateSubmitted DATETIME NULL,
    RecordDate DATETIME NULL,
    DocumentRequestDate DATETIME NULL
)
GO
ALTER TABLE tblEvidence ADD PurgeDocumentationComplete BIT NULL
GO
ALTER TABLE tblPurge ADD PurgeDispositionNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblPurge ADD SizeAtDisk DECIMAL(18,0) NULL
GO
ALTER TABLE tblPurge ADD CreateDate DATETIME NULL
GO
CREATE TABLE tblStorageItemTypePurgeDocumentation (
    StorageItemTypePurgeDocumentationID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StorageItemTypeID INT NULL,
    Code NVARCHAR(255) NULL,
    Description NVARCHAR(255) NULL
)
GO
ALTER TABLE tblEfileDocument ADD FileType NVARCHAR(255) NULL
GO
ALTER TABLE tblEvidenceType ADD Description NVARCHAR(255) NULL
GO
ALTER TABLE tblJailBookingCharge ADD Statute NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseNoteDocument ADD IsUserUploaded BIT NULL
GO
ALTER TABLE tblCaseNoteDocument ADD DocumentPath NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseNoteDocument ADD DocumentName NVARCHAR(255) NULL
GO
CREATE TABLE tblCaseNoteShare (
    CaseNoteShareID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseNoteID INT NULL,
    PartyID INT NULL
)
GO
CREATE TABLE tblDocketRefNumber (
    DocketRefNumberID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID INT NULL,
    CaseDocketID INT NULL,
    DocketDate DATETIME NULL,
    DocketSequenceNumber INT NULL
)
GO
