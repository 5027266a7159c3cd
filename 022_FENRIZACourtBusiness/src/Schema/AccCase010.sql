-- The seeded cases as the case search finds them: a case type (0, none, as new cases get) their sequence and uniform numbers.
UPDATE tblCase SET CaseTypeID = 0, CaseSequenceNumber = CAST(RIGHT(CaseNumber, 6) AS INT), UniformCaseNumber = CaseNumber WHERE CaseNumber IN ('2026-CT-900001', '2026-CT-900002')
GO
