-- Columns and tables the case, party and case-type members of Case010/ read and write (for 010's screens).
ALTER TABLE tblParty ADD InterpreterLanguage NVARCHAR(255) NULL
GO
ALTER TABLE tblCaseParty ADD ExaminingDoctorPartyID INT NULL
GO
ALTER TABLE tblCaseParty ADD ExaminingPsychiatristPartyID INT NULL
GO
ALTER TABLE tblCaseParty ADD ExaminingNeutralPartyPartyID INT NULL
GO
ALTER TABLE tblCasePartyAttribute ADD AttributeID INT NULL
GO
ALTER TABLE tblCasePartyAttribute ADD AttributeValue NVARCHAR(MAX) NULL
GO
ALTER TABLE tblCase ADD TotalCase BIT NULL
GO
ALTER TABLE tblCase ADD ParentProbationCaseID INT NULL
GO
ALTER TABLE tblCase ADD ParentProbationCaseChargeID INT NULL
GO
ALTER TABLE tblCourtType ADD JudgeAssignMethod INT NULL
GO
CREATE TABLE tblJudgeAssignmentCounter (
    JudgeAssignmentCounterID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CourtTypeID INT NULL,
    DivisionID INT NULL,
    JudgeID INT NULL,
    AssignmentCount INT NULL,
    ModifyDate DATETIME NULL
)
GO
ALTER TABLE tblCasePartyType ADD AllowRestitution BIT NULL
GO
ALTER TABLE tblPartyPhone ADD CreateByUserID INT NULL
GO
ALTER TABLE tblPartyTest ADD Summary NVARCHAR(MAX) NULL
GO
