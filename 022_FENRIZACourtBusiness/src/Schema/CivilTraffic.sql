-- The columns that the civil and traffic citation entry (013) keys and reads, added to the tables of Court.sql.
ALTER TABLE tblCitation ADD
    AggressiveDriver BIT NULL,
    CommercialVehicle BIT NULL,
    ConstructionZone BIT NULL,
    CriminalCourtAppearanceRequired BIT NULL,
    DLSeized BIT NULL,
    DUILicenseSurrendered BIT NULL,
    DUIRefused BIT NULL,
    DUITemporaryPermitEligible BIT NULL,
    DirectionE BIT NULL,
    DirectionN BIT NULL,
    DirectionS BIT NULL,
    DirectionW BIT NULL,
    FatalInjury BIT NULL,
    HazardousMaterials BIT NULL,
    InfractionCourtAppearanceRequired BIT NULL,
    Injury BIT NULL,
    Motorcycle BIT NULL,
    OfficerDeliveryVerification BIT NULL,
    OfficerReExam BIT NULL,
    PropertyDamage BIT NULL,
    SchoolZone BIT NULL,
    SeriousInjury BIT NULL,
    SixteenPassengerVehicle BIT NULL,
    ViolationDUI BIT NULL,
    AdditionalAlcoholLevel DECIMAL(18,4) NULL,
    AlcoholLevel DECIMAL(18,4) NULL,
    PropertyDamageAmount DECIMAL(18,4) NULL,
    DistanceFeet INT NULL,
    DistanceMiles INT NULL,
    OfNode INT NULL,
    Officer2ID INT NULL,
    FHPID INT NULL,
    MethodOfArrest INT NULL,
    VehicleTagExpirationYear INT NULL,
    VehicleYear INT NULL,
    DUILicenseNotSurrenderedReason NVARCHAR(255) NULL,
    DUITemporaryPermitNotEligibleReason NVARCHAR(255) NULL,
    Officer2Information NVARCHAR(255) NULL,
    OfficerInformation NVARCHAR(255) NULL,
    OtherComments NVARCHAR(255) NULL,
    RoadType NVARCHAR(255) NULL,
    SpeedMeasuringDevice NVARCHAR(255) NULL,
    VehicleColor NVARCHAR(255) NULL,
    VehicleMake NVARCHAR(255) NULL,
    VehicleState NVARCHAR(255) NULL,
    VehicleStyle NVARCHAR(255) NULL,
    VehicleTagNumber NVARCHAR(255) NULL,
    VehicleTrailerTagNumber NVARCHAR(255) NULL,
    Status NVARCHAR(255) NULL,
    ViolationTime DATETIME NULL

ALTER TABLE tblFHP ADD
    DriverFirstName NVARCHAR(255) NULL,
    DriverMiddleName NVARCHAR(255) NULL,
    DriverLastName NVARCHAR(255) NULL,
    DriverSuffix NVARCHAR(255) NULL,
    StreetAddress NVARCHAR(255) NULL,
    City NVARCHAR(255) NULL,
    StateofDriversAddress NVARCHAR(255) NULL,
    ZipCode NVARCHAR(255) NULL,
    BirthDate NVARCHAR(255) NULL,
    Sex NVARCHAR(255) NULL,
    Height NVARCHAR(255) NULL,
    DriverLicenseState NVARCHAR(255) NULL,
    DriverLicenseNumber NVARCHAR(255) NULL,
    DriverLicenseClass NVARCHAR(255) NULL,
    DriverLicenseExpireYear NVARCHAR(255) NULL,
    Telephone NVARCHAR(255) NULL

ALTER TABLE tblFieldDefault ADD
    FieldVisible BIT NULL,
    IsRequired BIT NULL

ALTER TABLE tblStatute ADD
    TemplateID INT NULL

ALTER TABLE tblCourtType ADD
    CCISExportType NVARCHAR(255) NULL,
    UCNCourtType NVARCHAR(255) NULL
ALTER TABLE tblBatch ADD CreateByUserID INT NULL

CREATE TABLE tblJurisdiction (
    JurisdictionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    JurisdictionCode NVARCHAR(255) NULL,
    JurisdictionDescription NVARCHAR(255) NULL
)

CREATE TABLE tblPartyAgencyJurisdiction (
    PartyAgencyJurisdictionID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PartyID INT NULL,
    JurisdictionID INT NULL
)

CREATE TABLE tblServiceSetting (
    ServiceSettingID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SettingName NVARCHAR(255) NULL,
    SettingValue NVARCHAR(MAX) NULL
)
