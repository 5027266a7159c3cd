-- Case search and the case screen (010): the seed court type's uniform case number, which the
-- case search matches as county code, year, court type and six-digit sequence.
UPDATE tblCourtType SET UniformCaseNumberFormat = '{YYYY}{CT}{SEQ6}{ID}' WHERE CourtTypeCode = 'CT' AND UniformCaseNumberFormat IS NULL
GO
