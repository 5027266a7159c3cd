-- Columns of the template members that the court controls' template editor
-- (017_FENRIZACourtCourtControls) binds to, not yet in Court.sql, to be merged into it.
-- One statement a batch.
ALTER TABLE tblTemplate ADD TemplateGroup NVARCHAR(255) NULL
GO
ALTER TABLE tblTemplate ADD CreateByUserID INT NULL
GO
ALTER TABLE tblTemplate ADD ModifyByUserID INT NULL
GO
ALTER TABLE tblTemplate ADD CreateDate DATETIME NULL
GO
ALTER TABLE tblTemplate ADD ModifyDate DATETIME NULL
GO
