-- The admin screen (frmAdmin) of Admin > Lookups shows its category tree of lookup groups; a
-- group chosen there lists only its lookups.
UPDATE tblQuery SET ProgramControl = 'Filter=LookupGroup' WHERE QueryType = 'Admin' AND QueryKey = 'tblLookup'
GO
