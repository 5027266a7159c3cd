-- The scanning screens of the main program (010): a batch type with its queues (scan, then index
-- and finalize), the central scanning monitor's two queries, docket codes for scanned documents,
-- and the rights that the menus and queues ask for, given to the Administrator.
INSERT INTO tblScanBatchType (RightName, ScanBatchTypeCode, ScanBatchTypeDescription, DocketsOnly, ScanImagesToDocketsOnlyBatch, DocketCodeGroup, EnableTimeStamp)
VALUES ('ScanBatchTypeGEN', 'GEN', 'General Filings', 0, 0, '', 0)
GO
INSERT INTO tblScanBatchQueueType (ScanBatchTypeID, Sequence, ScanBatchQueueTypeKey, ScanBatchQueueTypeDescription, RightName, ShowImageControl, VerifyImageCount, AllowMultiUser,
    ShowCaseFileLocation, RequireViewEveryImage, FinalizeBatch, CaseNumberFormat, ScanImages, AddImages, RemoveImages, RescanImages, RedactImages, EditDockets, CreateDockets,
    EditDocketInfo, AssignReferenceNumbers, AllowPrintDocketLabel, AutoPrintDocketLabel, AutoDisplayCaseSearch, ShowReferenceNumberField, ViewStyle)
VALUES (1, 1, 'SCAN', 'Scanning', 'ScanQueueSCAN', 1, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1, 0, 1, 1, 1, 0, 0, 0, 0, 0, '0'),
       (1, 2, 'INDEX', 'Indexing', 'ScanQueueINDEX', 1, 0, 0, 0, 0, 1, 0, 0, 1, 1, 0, 0, 1, 1, 1, 0, 0, 0, 0, 0, '0')
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Scan batches of the monitor', 'ScanBatchLoad', 'System',
    'SELECT sb.* FROM tblScanBatch sb WHERE sb.ScanBatchID IN (SELECT sbq.ScanBatchID FROM tblScanBatchQueue sbq INNER JOIN tblScanBatch b ON b.ScanBatchID = sbq.ScanBatchID INNER JOIN tblScanBatchType sbt ON sbt.ScanBatchTypeID = b.ScanBatchTypeID @Predicate)')
GO
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Scan batch queues of the monitor', 'ScanBatchLoadDT', 'System',
    'SELECT sbq.ScanBatchID, sbq.ScanBatchQueueTypeID, sbq.CompleteDate, (SELECT COUNT(*) FROM tblCaseDocket d WHERE d.ScanBatchID = sbq.ScanBatchID AND ISNULL(d.CaseID, 0) = 0) AS RemainingDockets FROM tblScanBatchQueue sbq INNER JOIN tblScanBatch b ON b.ScanBatchID = sbq.ScanBatchID INNER JOIN tblScanBatchType sbt ON sbt.ScanBatchTypeID = b.ScanBatchTypeID @Predicate ORDER BY sbq.ScanBatchID')
GO
INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, DocketCodeGroup) VALUES
    ('SCANDOC', 'Scanned document', 'Scanned document filed', 1, ''),
    ('FREETYPE', 'Free text', '', 1, '')
GO
INSERT INTO tblRight (RightName, RightDescription) VALUES
    ('Menu_imagedocketentry', 'Menu_imagedocketentry'),
    ('MenuCategory_imagedocketentry', 'MenuCategory_imagedocketentry'),
    ('ScanBatchTypeGEN', 'Scan batches of type GEN'),
    ('ScanQueueSCAN', 'The scanning queue'),
    ('ScanQueueINDEX', 'The indexing queue'),
    ('MoveBatch', 'Move scan batches between queues'),
    ('MoveToNextqueue', 'Move a scan batch to its next queue')
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight
    WHERE RightName IN ('Menu_imagedocketentry', 'MenuCategory_imagedocketentry',
        'ScanBatchTypeGEN', 'ScanQueueSCAN', 'ScanQueueINDEX', 'MoveBatch', 'MoveToNextqueue')
GO
-- The new batch dialog's batch type and default docket code boxes look up from these.
INSERT INTO tblFieldDefault (FieldTableName, FieldName, LookupTable, LookupGroup, LookupGroupField, LookupValueField, LookupDisplayField, LookupDescriptionField, LookupColumns, LookupRequired, LookupAllowNull, FieldVisible, IsRequired) VALUES
    ('tblScanBatch', 'ScanBatchTypeID', 'tblScanBatchType', '', '', 'ScanBatchTypeID', 'ScanBatchTypeCode', 'ScanBatchTypeDescription', '<ArrayOfAnyType />', 1, 0, 1, 1),
    ('tblCaseDocket', 'DocketCodeID', 'tblDocketCode', '', '', 'DocketCodeID', 'DocketCode', 'Description', '<ArrayOfAnyType />', 1, 1, 1, 0)
GO
-- The reason that the document queue shows for a warrant waiting for the judge's signature.
INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES ('ProcessActionReason', 'FTA', 'Failure to appear', 1)
GO
