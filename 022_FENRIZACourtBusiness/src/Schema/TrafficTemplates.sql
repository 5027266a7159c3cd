-- The citation entry (013) keys each citation on a citation template (cTemplates.DefaultUTCTemplateID):
-- the court's uniform traffic citation. Loads after CourtControls.sql, which adds TemplateGroup.
INSERT INTO tblTemplate (TemplateKey, TemplateDescription, TemplateGroup, DefaultTemplate) VALUES ('UTC', 'Uniform Traffic Citation', 'Citation', 1)
GO
