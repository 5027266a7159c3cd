-- Seed rows for the case screen's tabs (parties, charges, dockets, events).
-- A docket code of court type 1 that the Dockets tab's entry line knows.
INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, DocketCodeGroup, CourtTypeID) VALUES
    ('MF', 'Motion filed', 'MOTION FILED', 1, '', 1)
GO
-- The charge details' columns.
ALTER TABLE tblCaseCharge ADD CourtChargeAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseCharge ADD CourtChargeRange NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD CourtChargeUnit NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentDays INT NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentNoticeDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentPlateNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentVIN NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentVehicleColor NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentVehicleMake NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentVehicleModel NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ImpoundmentVehicleYear NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD AppealDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD AppearanceTypeCode NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ComplaintNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD CourtEssentialFactID NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD CourtEssentialFacts NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD CourtGeneralOffenseCharacter NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD CourtStatuteDescription NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD InitialChargeAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseCharge ADD InitialChargeRange NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD InitialChargeUnit NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD InitialEssentialFactID NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD InitialEssentialFacts NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD InitialGeneralOffenseCharacter NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorChargeAmount DECIMAL(18,2) NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorChargeRange NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorChargeUnit NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorDefermentDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorDefermentEndDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorDefermentStatus NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorEssentialFactID NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD ProsecutorEssentialFacts NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD SAOCaseNumber NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD TrialType NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseCharge ADD VerdictDate DATETIME NULL
GO
ALTER TABLE tblCaseCharge ADD VerdictTypeCode NVARCHAR(255) NULL
GO
