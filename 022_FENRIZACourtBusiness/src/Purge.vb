' Retention purges for the main program's (010) retention screen: the cases and evidence a purge
' takes (past their retention date, or found by a purge candidate query), moving their stored
' items to the purge's temporary location, finalizing it, and the documentation that an item
' needs before it is purged: pages of each documentation type that its storage item type asks for.
Imports System.Drawing

Namespace FENRIZA.Court.Business

    ''' <summary>A case of a purge as the retention screen lists it.</summary>
    Public Class PurgeCase
        Public Property CaseID As Integer
        Public Property CaseNumber As String
        Public Property RetentionDate As Date
        Public Property PurgeDocumentationComplete As Boolean
    End Class

    ''' <summary>An evidence item of a purge as the retention screen lists it.</summary>
    Public Class PurgeEvidence
        Public Property EvidenceID As Integer
        Public Property Description As String
        Public Property RetentionDate As Date
        Public Property PurgeDocumentationComplete As Boolean
    End Class

    Partial Public Interface IPurgeItem
        ''' <summary>The item's purge documentation pages, of every documentation type.</summary>
        ReadOnly Property PurgeDocumentations As cDocuments
        ReadOnly Property PurgeDocManager As PurgeDocManager
        ''' <summary>The type of the item's stored item, whose documentation types the purge asks for.</summary>
        ReadOnly Property StorageItemType As cStorageItemType
        Sub RefreshPurgeDocumentations()
    End Interface

    ''' <summary>
    ''' The purge documentation of an item: document pages filed under the item, their ImageType
    ''' "Purge|code" naming the documentation type, each type one document sequence.
    ''' </summary>
    Public Class PurgeDocManager
        Private Const TypePrefix As String = "Purge|"
        Private ReadOnly _Item As FENRIZABaseClassItem
        Private _Documents As cDocuments

        Public Sub New(ByVal pItem As FENRIZABaseClassItem)
            _Item = pItem
        End Sub

        Public ReadOnly Property Documents As cDocuments
            Get
                If _Documents Is Nothing Then
                    _Documents = New cDocuments(_Item)
                    _Documents.LoadBySQL("SELECT * FROM tblDocument WHERE SourceTableName = @Table AND SourceTableID = @ID AND ImageType LIKE @Prefix ORDER BY DocumentSequence, PageSequence",
                                         _Item._DB.Param("@Table", _Item.GetTableName), _Item._DB.Param("@ID", _Item.ID), _Item._DB.Param("@Prefix", TypePrefix & "%"))
                End If
                Return _Documents
            End Get
        End Property

        Public Sub Refresh()
            _Documents = Nothing
        End Sub

        ''' <summary>The pages of one documentation type, in order.</summary>
        Public Function GetPurgeDoc(ByVal pCode As String) As cDocuments
            Dim lPages As New cDocuments(_Item)
            For Each lPage As cDocument In Documents.Where(Function(d) Not d.IsDeleted AndAlso String.Equals(d.ImageType, TypePrefix & pCode, StringComparison.OrdinalIgnoreCase)).OrderBy(Function(d) d.PageSequence)
                lPages.Items.Add(lPage)
            Next
            Return lPages
        End Function

        ''' <summary>Files a scanned page of the documentation type before page pPosition (1-based; past the end appends).</summary>
        Public Sub InsertPageBefore(ByVal pCode As String, ByVal pPosition As Integer, ByVal pImage As Image)
            Dim lPages As List(Of cDocument) = GetPurgeDoc(pCode).Items.ToList
            Dim lSequence As Integer = If(lPages.Count > 0, lPages(0).DocumentSequence, Documents.GetNextDocSequence)
            Dim lAt As Integer = Math.Max(1, Math.Min(pPosition, lPages.Count + 1))
            For Each lLater As cDocument In lPages.Where(Function(d) d.PageSequence >= lAt)
                lLater.PageSequence += 1
                lLater.Save()
            Next
            Dim lPage As cDocument = Documents.CreateNew
            lPage.SourceTableName = _Item.GetTableName
            lPage.SourceTableID = _Item.ID
            lPage.ImageType = TypePrefix & pCode
            lPage.DocumentExtension = "tif"
            lPage.DocumentSequence = lSequence
            lPage.PageSequence = lAt
            lPage.Save()
            Using lTiff As New IO.MemoryStream
                pImage.Save(lTiff, Imaging.ImageFormat.Tiff)
                lPage.SaveImage(lTiff, True, 1, True, "", True, True)
            End Using
        End Sub

        ''' <summary>Deletes a documentation page and closes the gap in its type's pages; pSave False stores the row at once all the same.</summary>
        Public Sub DeletePage(ByVal pPage As cDocument, ByVal pSave As Boolean)
            If pPage Is Nothing Then Exit Sub
            Dim lCode As String = pPage.ImageType
            pPage.Delete(True)
            Documents.Remove(pPage)
            Dim lNumber As Integer = 0
            For Each lRest As cDocument In Documents.Where(Function(d) Not d.IsDeleted AndAlso d.ImageType = lCode).OrderBy(Function(d) d.PageSequence).ToList
                lNumber += 1
                If lRest.PageSequence <> lNumber Then
                    lRest.PageSequence = lNumber
                    lRest.Save()
                End If
            Next
        End Sub
    End Class

    ''' <summary>A documentation type that purging an item of a storage item type asks for.</summary>
    <FENRIZATableInfo("tblStorageItemTypePurgeDocumentation")>
    Public Class cStorageItemTypePurgeDocumentation
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase)
            MyBase.New(pDataBase)
        End Sub

        <DBColumn("int")>
        Public Property StorageItemTypeID As Integer
            Get
                Return CIntFromObj(GetValue("StorageItemTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StorageItemTypeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Code As String
            Get
                Return CStrFromObj(GetValue("Code"))
            End Get
            Set(ByVal value As String)
                SetValue("Code", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property
    End Class

    Public Class cStorageItemTypePurgeDocumentations
        Inherits FENRIZABaseClassCollection(Of cStorageItemTypePurgeDocumentation)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cStorageItemType
        Private _StorageItemTypePurgeDocumentations As cStorageItemTypePurgeDocumentations

        <ForeignKeyTable("tblStorageItemTypePurgeDocumentation")>
        Public ReadOnly Property StorageItemTypePurgeDocumentations As cStorageItemTypePurgeDocumentations
            Get
                Return ChildList(_StorageItemTypePurgeDocumentations, Me)
            End Get
        End Property

        ''' <summary>The documentation types the item needs, as "code|description" joined by "~~".</summary>
        Public Function GetPurgeDocumentationCodes(ByVal pItem As IPurgeItem) As String
            Return String.Join("~~", StorageItemTypePurgeDocumentations.Select(Function(d) d.Code & "|" & d.Description))
        End Function

        ''' <summary>The type's documentation record of that code; Nothing when the item's type does not ask for it.</summary>
        Public Function GetPurgeDocumentationRecordForCodeAndPurgeItem(ByVal pCode As String, ByVal pItem As IPurgeItem) As cStorageItemTypePurgeDocumentation
            Return StorageItemTypePurgeDocumentations.FirstOrDefault(Function(d) String.Equals(d.Code, pCode, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cEvidence
        Implements IPurgeItem

        <DBColumn("bit")>
        Public Property PurgeDocumentationComplete As Boolean
            Get
                Return CBoolFromObj(GetValue("PurgeDocumentationComplete"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PurgeDocumentationComplete", value)
            End Set
        End Property

        Private _PurgeDocManager As PurgeDocManager

        Public ReadOnly Property PurgeDocManager As PurgeDocManager Implements IPurgeItem.PurgeDocManager
            Get
                If _PurgeDocManager Is Nothing Then _PurgeDocManager = New PurgeDocManager(Me)
                Return _PurgeDocManager
            End Get
        End Property

        Public ReadOnly Property PurgeDocumentations As cDocuments Implements IPurgeItem.PurgeDocumentations
            Get
                Return PurgeDocManager.Documents
            End Get
        End Property

        Public Sub RefreshPurgeDocumentations() Implements IPurgeItem.RefreshPurgeDocumentations
            PurgeDocManager.Refresh()
        End Sub

        Public ReadOnly Property StorageItemType As cStorageItemType Implements IPurgeItem.StorageItemType
            Get
                Dim lItem As cStorageItem = StorageItems.FirstOrDefault
                Return If(lItem Is Nothing, Nothing, lItem.StorageItemType)
            End Get
        End Property
    End Class

    Partial Public Class cCase
        Implements IPurgeItem

        Private _PurgeDocManager As PurgeDocManager

        Public ReadOnly Property PurgeDocManager As PurgeDocManager Implements IPurgeItem.PurgeDocManager
            Get
                If _PurgeDocManager Is Nothing Then _PurgeDocManager = New PurgeDocManager(Me)
                Return _PurgeDocManager
            End Get
        End Property

        Public ReadOnly Property PurgeDocumentations As cDocuments Implements IPurgeItem.PurgeDocumentations
            Get
                Return PurgeDocManager.Documents
            End Get
        End Property

        Public Sub RefreshPurgeDocumentations() Implements IPurgeItem.RefreshPurgeDocumentations
            PurgeDocManager.Refresh()
        End Sub

        Public ReadOnly Property StorageItemType As cStorageItemType Implements IPurgeItem.StorageItemType
            Get
                Dim lItem As cStorageItem = StorageItems.FirstOrDefault(Function(s) s.EvidenceID <= 0)
                Return If(lItem Is Nothing, Nothing, lItem.StorageItemType)
            End Get
        End Property
    End Class

    Partial Public Class cPurge

        <DBColumn("nvarchar")>
        Public Property PurgeDispositionNumber As String
            Get
                Return CStrFromObj(GetValue("PurgeDispositionNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("PurgeDispositionNumber", value)
            End Set
        End Property

        ''' <summary>The bytes the purge's documents take, as CalculateSizeAtDisk last found.</summary>
        <DBColumn("decimal")>
        Public Property SizeAtDisk As Long
            Get
                Return CLng(CDecFromObj(GetValue("SizeAtDisk")))
            End Get
            Set(ByVal value As Long)
                SetValue("SizeAtDisk", CDec(value))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Takes into the purge the cases and evidence not yet in one: the rows (CaseID, EvidenceID
        ''' columns) of a purge candidate query's command, else those of the purge's court type past
        ''' their retention date. A court type's purge gets its disposition number from the court
        ''' type's purge sequence.
        ''' </summary>
        Public Sub FindPurgeCandidates(Optional ByVal pCommand As Common.DbCommand = Nothing)
            Dim lToday As Date = _DB.GetCurrentDateTime.Date
            If pCommand IsNot Nothing Then
                Dim lRows As DataTable = _DB.GetDataSet(pCommand, True).Tables(0)
                For Each lColumn As String In {"CaseID", "EvidenceID"}
                    If Not lRows.Columns.Contains(lColumn) Then Continue For
                    Dim lTable As String = If(lColumn = "CaseID", "tblCase", "tblEvidence")
                    For Each lID As Integer In lRows.Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(lColumn))).Where(Function(i) i > 0).Distinct
                        Scalar(_DB, "UPDATE " & lTable & " SET PurgeID = @PurgeID WHERE " & lColumn & " = @ID AND PurgeID IS NULL", "@PurgeID", PurgeID, "@ID", lID)
                    Next
                Next
            ElseIf CourtTypeID > 0 Then
                Scalar(_DB, "UPDATE tblCase SET PurgeID = @PurgeID WHERE CourtTypeID = @CourtTypeID AND PurgeID IS NULL AND RetentionDate IS NOT NULL AND RetentionDate <= @Today", "@PurgeID", PurgeID, "@CourtTypeID", CourtTypeID, "@Today", lToday)
                Scalar(_DB, "UPDATE tblEvidence SET PurgeID = @PurgeID WHERE PurgeID IS NULL AND RetentionDate IS NOT NULL AND RetentionDate <= @Today AND EvidenceID IN (SELECT ce.EvidenceID FROM tblCaseEvidence ce INNER JOIN tblCase c ON c.CaseID = ce.CaseID WHERE c.CourtTypeID = @CourtTypeID)",
                       "@PurgeID", PurgeID, "@CourtTypeID", CourtTypeID, "@Today", lToday)
                Dim lCourtType As cCourtType = New cCourtType(_DB)
                If String.IsNullOrEmpty(PurgeDispositionNumber) AndAlso lCourtType.Load(CourtTypeID) > 0 AndAlso lCourtType.PurgeSequenceID > 0 Then
                    Dim lSequence As New cSequenceNumber(_DB)
                    If lSequence.Load(lCourtType.PurgeSequenceID) > 0 Then PurgeDispositionNumber = lToday.Year & "-" & lSequence.GetNextSequenceNumber.ToString("D4")
                End If
            End If
            Save()
            Cases.Refresh()
            Evidences.Refresh()
        End Sub

        Public Function GetAllPOCOCases() As IEnumerable(Of PurgeCase)
            Return Cases.Select(Function(c) New PurgeCase With {.CaseID = c.CaseID, .CaseNumber = c.CaseNumber, .RetentionDate = c.RetentionDate, .PurgeDocumentationComplete = c.PurgeDocumentationComplete}).ToList
        End Function

        Public Function GetAllPOCOEvidences() As IEnumerable(Of PurgeEvidence)
            Return Evidences.Select(Function(e) New PurgeEvidence With {.EvidenceID = e.EvidenceID, .Description = e.Description, .RetentionDate = e.RetentionDate, .PurgeDocumentationComplete = e.PurgeDocumentationComplete}).ToList
        End Function

        ''' <summary>The bytes of the images of the purge's cases (their dockets' and their own) and evidence.</summary>
        Public Function CalculateSizeAtDisk() As Long
            Return CLng(CDecFromObj(Scalar(_DB, "SELECT SUM(CAST(ISNULL(DATALENGTH(d.DocumentImage), 0) + ISNULL(DATALENGTH(d.OriginalDocumentImage), 0) AS DECIMAL(18,0))) FROM tblDocument d WHERE " &
                                           "(d.SourceTableName = 'tblCaseDocket' AND d.SourceTableID IN (SELECT cd.CaseDocketID FROM tblCaseDocket cd INNER JOIN tblCase c ON c.CaseID = cd.CaseID WHERE c.PurgeID = @PurgeID)) OR " &
                                           "(d.SourceTableName = 'tblCase' AND d.SourceTableID IN (SELECT CaseID FROM tblCase WHERE PurgeID = @PurgeID)) OR " &
                                           "(d.SourceTableName = 'tblEvidence' AND d.SourceTableID IN (SELECT EvidenceID FROM tblEvidence WHERE PurgeID = @PurgeID))", "@PurgeID", PurgeID)))
        End Function

        ''' <summary>Moves the stored items of the purge's cases and evidence out of their containers to their type's purge temporary location (types without one stay).</summary>
        Public Sub MoveItemsToTempLocation()
            Scalar(_DB, "UPDATE tblStorageItem SET StorageContainerID = NULL, CurrentLocation = (SELECT sl.Description FROM tblStorageItemType sit INNER JOIN tblStorageLocation sl ON sl.StorageLocationID = sit.PurgeTempStorageLocationID WHERE sit.StorageItemTypeID = tblStorageItem.StorageItemTypeID) " &
                        "WHERE StorageItemTypeID IN (SELECT StorageItemTypeID FROM tblStorageItemType WHERE PurgeTempStorageLocationID > 0) AND (CaseID IN (SELECT CaseID FROM tblCase WHERE PurgeID = @PurgeID) OR EvidenceID IN (SELECT EvidenceID FROM tblEvidence WHERE PurgeID = @PurgeID))", "@PurgeID", PurgeID)
            ItemsMovedToTempLocation = True
            Save()
        End Sub

        ''' <summary>Finalizes the purge: who purged it and when.</summary>
        Public Sub FinalizePurge()
            PurgeByPartyID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            PurgeDate = _DB.GetCurrentDateTime
            Save()
        End Sub

    End Class

End Namespace
