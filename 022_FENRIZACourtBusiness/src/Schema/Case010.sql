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
