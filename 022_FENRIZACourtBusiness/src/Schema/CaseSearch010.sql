-- Case search and the case screen (010): the seed court type's uniform case number, which the
-- case search matches as county code, year, court type and six-digit sequence.
UPDATE tblCourtType SET UniformCaseNumberFormat = '{YYYY}{CT}{SEQ6}{ID}' WHERE CourtTypeCode = 'CT' AND UniformCaseNumberFormat IS NULL
GO
-- The case screen opens a case of the seed court type with the right AccessCourtType_ and its code.
INSERT INTO tblRight (RightName, RightDescription) SELECT 'AccessCourtType_CT', 'Open cases of court type CT' WHERE NOT EXISTS (SELECT 1 FROM tblRight WHERE RightName = 'AccessCourtType_CT')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight r WHERE RightName = 'AccessCourtType_CT' AND NOT EXISTS (SELECT 1 FROM tblRoleRight rr WHERE rr.RoleID = 1 AND rr.RightID = r.RightID)
GO
-- The seed court type's presentation: which tabs of the case screen and sections of its General
-- tab show (the screen hides every tab of a court type without one).
INSERT INTO tblCourtTypePresentation (General, Parties, Charges, Dockets, Fees, Bonds, CaseNotes, General_Parties, General_Charges, General_Dockets, General_Events, GeneralPresentationKey)
SELECT 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 'CT' WHERE EXISTS (SELECT 1 FROM tblCourtType WHERE CourtTypeCode = 'CT' AND CourtTypePresentationID IS NULL)
GO
UPDATE tblCourtType SET CourtTypePresentationID = (SELECT MAX(CourtTypePresentationID) FROM tblCourtTypePresentation WHERE GeneralPresentationKey = 'CT') WHERE CourtTypeCode = 'CT' AND CourtTypePresentationID IS NULL
GO
-- A court type's court results (cCourtType.CourtTypeCourtResults, the case screen's result lists).
ALTER TABLE tblCourtTypeCourtResult ADD CourtTypeID INT NULL
GO
-- Where the defendant of a case is held (the case header's custody field).
ALTER TABLE tblCase ADD CustodyLocationCode NVARCHAR(255) NULL
GO
