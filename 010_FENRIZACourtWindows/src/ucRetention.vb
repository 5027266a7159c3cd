' Runs the retention and purge screen. A purge grid lists purge records, and the selected purge
' fills a case-file grid and an evidence grid. The item selected in those grids drives an image
' viewer and a scanner for its purge documentation pages. A selection flows downward through the
' CurrentPurge, CurrentCase and CurrentEvidence setters, and each setter saves the object it held
' before reloading the next level. Grid rows keep their data objects in UserData, and the
' RefreshRow methods copy those objects into cells, including when the current purge raises change
' events. Scanning shares _scanMode and _scanSequence across PerformScan, the per-page callback
' and the post-scan cleanup, so the mode must be set before DoScan runs.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZALib.Conversion

Public Class ucRetention
    ''' <summary>
    ''' Column indices for the case-file grid. The values 0 to 2 are passed straight to the grid's
    ''' Item and SetCellImage calls as column numbers.
    ''' </summary>
    Private Enum eColCF
        Ready
        CaseNumber
        RetentionDate
    End Enum
    ''' <summary>
    ''' Column indices for the evidence grid, laid out like eColCF but with Description in the
    ''' second column.
    ''' </summary>
    Private Enum eColEV
        Ready
        Description
        RetentionDate
    End Enum
    ''' <summary>
    ''' Column indices for the purge grid. RefreshRowPurge fills every column, but
    ''' fgPurge_BeforeEdit lets only CubicFeet and Comment be edited.
    ''' </summary>
    Private Enum eColP
        CreateDate
        PurgeDispositionNumber
        CubicFeet
        SizeAtDisk
        Comment
        PurgeDate
        PurgeByPartyID
    End Enum

    ''' <summary>
    ''' Scan behaviours. The names other than None match the item toolbar keys, because PerformScan
    ''' turns the clicked key into a value with Enum.Parse, so renaming a member breaks its button.
    ''' </summary>
    Private Enum enumScanMode
        None = 0
        RescanPage = 1
        RescanDoc = 2
        InsertBefore = 3
        Append = 4
        Scan = 5
    End Enum

    Private WithEvents _viewer As ImageViewer = Nothing
    Private WithEvents _scanClass As Scan = Nothing
    ''' <summary>
    ''' The control owns these two objects: the CurrentCase and CurrentEvidence setters save and
    ''' dispose the old object before taking the new one.
    ''' </summary>
    Private WithEvents _currentCF As cCase = Nothing
    Private WithEvents _currentEV As cEvidence = Nothing
    ''' <summary>
    ''' Changes raised by the current purge repaint case rows and purge rows through the two
    ''' handlers below.
    ''' </summary>
    Private WithEvents _currentPurge As cPurge = Nothing
    Private WithEvents _purges As cPurges = Nothing
    Private _scanMode As enumScanMode = enumScanMode.None
    ''' <summary>
    ''' Counts the pages received since the latest DoScan, and serves as the offset for inserting or
    ''' overwriting pages within one scan batch.
    ''' </summary>
    Private _scanSequence As Integer = 0
    ''' <summary>
    ''' Toggled by SetScanWithUI and passed on to ScanClass.ShowUI.
    ''' </summary>
    Private _scanWithUI As Boolean = False
    ''' <summary>
    ''' True while LoadPurges fills fgPurge, so the row-change handlers neither switch CurrentPurge
    ''' nor block hidden rows partway through the load.
    ''' </summary>
    Private _loadingpurges As Boolean = False
    ''' <summary>
    ''' A single date picker, used as the cell editor for the retention date column of both item
    ''' grids.
    ''' </summary>
    Private _dateEditor As New DateTimePicker
    ''' <summary>
    ''' Maps a party ID to its user login, so RefreshRowPurge loads each purging party at most once
    ''' during the control's lifetime.
    ''' </summary>
    Private partyIDLoginCol As New SortedList(Of Integer, String)

    ''' <summary>
    ''' Empties both item grids and then loads the purges. LoadPurges ends by selecting the first
    ''' purge row, which cascades into loading that purge's items.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ClearfgCF()
        ClearfgEV()
        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Raised when a child item of the current purge changes. Only a case's
    ''' PurgeDocumentationComplete change is acted on, and it repaints that case's ready flag in
    ''' fgCF.
    ''' </summary>
    Private Sub _currentPurge_ChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _currentPurge.ChildChanged
        If TypeOf e.Item Is cCase Then
            Dim cf As cCase = TryCast(e.Item, cCase)
            If cf IsNot Nothing Then
                Select Case e.PropertyName
                    Case "PurgeDocumentationComplete"
                        RefreshRowCF(cf)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the purge date, purging party or comment changes, repaints the row whose UserData is
    ''' the sender. RefreshRowPurge returns -1 when no row holds the sender, and only a row that was
    ''' found is invalidated and redrawn straight away.
    ''' </summary>
    Private Sub HandleCurrentPurgePropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _currentPurge.PropertyChanged
        Dim ix As Integer = -1
        Select Case e.PropertyName
            Case "PurgeDate", "PurgeByPartyID", "Comment"
                ix = RefreshRowPurge(sender)
        End Select
        If ix > -1 Then
            fgPurge.Invalidate(ix, 0, ix, fgPurge.Cols.Count - 1)
            fgPurge.Update()
        End If
    End Sub

    ''' <summary>
    ''' Picks the item for the viewer from the selected item tab key: EVIDENCE gives the current
    ''' evidence and CASEFILE gives the current case. Any other key, or no selected tab, gives
    ''' Nothing. Scanning and page deletion act on this value.
    ''' </summary>
    Private ReadOnly Property CurrentPurgeItem As IPurgeItem
        Get
            If utcItems.SelectedTab IsNot Nothing Then
                Select Case utcItems.SelectedTab.Key
                    Case "EVIDENCE"
                        Return CurrentEvidence
                    Case "CASEFILE"
                        Return CurrentCase
                End Select
            End If
            Return Nothing
        End Get
    End Property

    Private Property ScanMode As enumScanMode
        Get
            Return _scanMode
        End Get
        Set(value As enumScanMode)
            _scanMode = value
        End Set
    End Property

    ''' <summary>
    ''' Built on first use only. SetupDisplay replaces _purges directly whenever it reloads.
    ''' </summary>
    Private ReadOnly Property Purges As cPurges
        Get
            If _purges Is Nothing Then
                _purges = New cPurges(Database, Globals)
            End If
            Return _purges
        End Get
    End Property

    ''' <summary>
    ''' The setter saves the outgoing purge, then always reloads the grid of the selected item tab.
    ''' Assigning the same purge again therefore still refreshes the item list.
    ''' </summary>
    Private Property CurrentPurge As cPurge
        Get
            Return _currentPurge
        End Get
        Set(value As cPurge)

            If _currentPurge IsNot Nothing Then
                _currentPurge.Save()
            End If
            If _currentPurge IsNot value Then
                _currentPurge = value
            End If
            LoadPurge()
        End Set
    End Property

    ''' <summary>
    ''' The setter saves the outgoing evidence and its documentation pages and then disposes it, so
    ''' an object assigned here belongs to this control. Assigning Nothing empties the viewer and
    ''' hides every doc-type tab.
    ''' </summary>
    Private Property CurrentEvidence As cEvidence
        Get
            Return _currentEV
        End Get
        Set(value As cEvidence)
            If _currentEV IsNot Nothing Then
                _currentEV.Save()
                _currentEV.PurgeDocumentations.Save()
                _currentEV.Dispose()
                _currentEV = Nothing
            End If
            _currentEV = value

            LoadImageViewer(_currentEV)
        End Set
    End Property

    ''' <summary>
    ''' Works like CurrentEvidence: the previous case and its documentation are saved and disposed
    ''' before the new case is loaded into the viewer.
    ''' </summary>
    Private Property CurrentCase As cCase
        Get
            Return _currentCF
        End Get
        Set(value As cCase)
            If _currentCF IsNot Nothing Then
                _currentCF.Save()
                _currentCF.PurgeDocumentations.Save()
                _currentCF.Dispose()
                _currentCF = Nothing
            End If
            _currentCF = value

            LoadImageViewer(_currentCF)
        End Set
    End Property

    ''' <summary>
    ''' Built on first access and docked to fill pnlViewer. GetOverridePrompt is handed to the
    ''' viewer's constructor, and documents are treated as single-page TIFFs.
    ''' </summary>
    Private ReadOnly Property Viewer As ImageViewer
        Get
            If _viewer Is Nothing Then
                _viewer = New ImageViewer(AddressOf GetOverridePrompt)
                _viewer.Dock = DockStyle.Fill
                _viewer.DocumentSequence = enumDocumentSequence.SinglePageTiff
                pnlViewer.Controls.Add(_viewer)
                _viewer.BringToFront()
            End If
            Return _viewer
        End Get
    End Property

    ''' <summary>
    ''' Built on first access and wired so that NewPageScanned handles each page the scanner
    ''' delivers.
    ''' </summary>
    Private ReadOnly Property ScanClass As Scan
        Get
            If _scanClass Is Nothing Then
                _scanClass = New Scan
                _scanClass.SetNewPageDelegate(New PageScanned(AddressOf NewPageScanned))
            End If
            Return _scanClass
        End Get
    End Property
#Region "Document and Evidence Load"
    ''' <summary>
    ''' Loads the grid of the selected item tab, defaulting to CASEFILE when no tab is selected. Row
    ''' is set to -1 before the first data row is selected, so a row change fires even when that
    ''' index was already current. That clears the old item and loads the first one, or leaves the
    ''' item empty when the grid has no rows.
    ''' </summary>
    Private Sub LoadPurge()
        If utcItems.SelectedTab Is Nothing Then
            utcItems.SelectedTab = utcItems.Tabs("CASEFILE")
        End If
        Select Case utcItems.SelectedTab.Key
            Case "EVIDENCE"
                LoadEvidence()
                fgEV.Row = -1
                If fgEV.Rows.Count > fgEV.Rows.Fixed Then
                    fgEV.Row = fgEV.Rows.Fixed
                End If
            Case "CASEFILE"
                LoadCaseFiles()
                fgCF.Row = -1
                If fgCF.Rows.Count > fgCF.Rows.Fixed Then
                    fgCF.Row = fgCF.Rows.Fixed
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the doc-type tabs for the item, then points the viewer at the item's documentation
    ''' starting on page 1. For Nothing it empties the viewer.
    ''' </summary>
    Private Sub LoadImageViewer(ByVal purgeitem As IPurgeItem)
        SetDocTypeTabs(purgeitem)
        If purgeitem Is Nothing Then
            Viewer.Documents = Nothing
        Else
            Viewer.Documents = purgeitem.PurgeDocumentations
            Viewer.PageNumber = 1
        End If
    End Sub

    ''' <summary>
    ''' Resets the page counter before scanning. PostScanActions relies on _scanSequence holding the
    ''' number of pages delivered through NewPageScanned during ScanDocument.
    ''' </summary>
    Private Sub DoScan()
        _scanSequence = 0
        ScanClass.ScanDocument(True, False, False)
        PostScanActions()
    End Sub

    ''' <summary>
    ''' After a whole-document rescan, deletes the old pages beyond the ones just scanned. It walks
    ''' from the last page downward so the lower indexes stay valid. Example: with 5 existing pages
    ''' and 3 scanned, x runs 5 then 4, removing Items(4) and Items(3), which are pages 5 and 4.
    ''' </summary>
    Private Sub PostScanActions()
        Select Case ScanMode
            Case enumScanMode.RescanDoc
                If Viewer.Documents.Count() > _scanSequence Then
                    Dim doc As cDocument = Nothing
                    For x As Integer = Viewer.Documents.Count To _scanSequence + 1 Step -1
                        doc = Viewer.Documents.Items(x - 1)
                        CurrentPurgeItem.PurgeDocManager.DeletePage(doc, False)
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shows the doc-type tabs that apply to the item. The codes string holds records separated by
    ''' "~~", and each record is a "key|caption" pair. Records without exactly two parts are
    ''' skipped, and a tab is added only once per key, so tabs build up across items and are hidden
    ''' rather than removed. A tab is visible only when a documentation record exists for its key
    ''' and this item.
    ''' </summary>
    Private Sub SetDocTypeTabs(ByVal purgeitem As IPurgeItem)
        If purgeitem IsNot Nothing Then
            purgeitem.StorageItemType.StorageItemTypePurgeDocumentations.Sort("Description")
            Dim reccol() As String = Split(purgeitem.StorageItemType.GetPurgeDocumentationCodes(purgeitem), "~~")
            Dim aRecord() As String = Nothing
            For Each rec As String In reccol
                aRecord = Split(rec, "|")
                If aRecord.Length = 2 Then
                    If Not utcDocTypes.Tabs.IndexOf(aRecord(0)) >= 0 Then
                        utcDocTypes.Tabs.Add(aRecord(0), aRecord(1))
                    End If
                End If
            Next
            For Each doctypetab As UltraTab In utcDocTypes.Tabs
                doctypetab.Visible = purgeitem.StorageItemType.GetPurgeDocumentationRecordForCodeAndPurgeItem(doctypetab.Key, purgeitem) IsNot Nothing
            Next
            ' Cleared first so that selecting the first visible tab counts as a change even if it
            ' was already selected. The change loads that tab's pages through
            ' utcDocTypes_SelectedTabChanged.
            utcDocTypes.SelectedTab = Nothing
            For Each doctypetab As UltraTab In utcDocTypes.Tabs
                If doctypetab.Visible Then
                    doctypetab.Selected = True
                    Exit For
                End If
            Next
        Else
            ' With no item, every tab is hidden and none is selected, which empties the viewer
            ' through the tab change handler.
            For Each doctypetab As UltraTab In utcDocTypes.Tabs
                doctypetab.Visible = False
            Next
            utcDocTypes.SelectedTab = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Handles one scanned page. The counter is bumped first, so the first page of a batch sees 1.
    ''' The selected doc type and viewed page are captured before the page is filed according to
    ''' ScanMode. Reloading the item afterwards rebuilds the tabs and resets the viewer to page 1,
    ''' so the captured tab and page number are restored at the end.
    ''' </summary>
    Private Sub NewPageScanned(ByVal pimage As Image)
        _scanSequence += 1
        Dim doctypekey As String = utcDocTypes.SelectedTab.Key
        Dim pagenumber As Integer = Viewer.PageNumber
        Select Case ScanMode
            Case enumScanMode.None
                MessageBox.Show("No Scan Mode Identified", "Cannot Scan", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            Case enumScanMode.RescanPage
                RescanPage(Viewer.CurrentDocument, pimage)
            Case enumScanMode.RescanDoc
                RescanDoc(pimage)
            Case enumScanMode.InsertBefore
                InsertPageBefore(pimage)
            Case enumScanMode.Append, enumScanMode.Scan
                AppendImage(pimage)
        End Select
        ' Reloads the current item so the viewer includes the new page. Any item that is not a
        ' case is handled as the current evidence.
        If TypeOf CurrentPurgeItem Is cCase Then
            CurrentCase.RefreshPurgeDocumentations()
            LoadImageViewer(CurrentCase)
        Else
            CurrentEvidence.RefreshPurgeDocumentations()
            LoadImageViewer(CurrentEvidence)
        End If
        utcDocTypes.Tabs(doctypekey).Selected = True
        Viewer.PageNumber = pagenumber
    End Sub

    Private Sub AppendImage(ByVal pimage As Image)
        ' Position Count + 1 is one past the last page, so inserting before it appends. Example:
        ' with 4 pages, the image goes in at position 5.
        CurrentPurgeItem.PurgeDocManager.InsertPageBefore(utcDocTypes.SelectedTab.Key, Viewer.Documents.Count() + 1, pimage)
    End Sub

    Private Sub InsertPageBefore(ByVal pimage As Image)
        ' Each page of a batch lands after the previous one. Example: with the viewer on page 3,
        ' the first scanned page goes before position 3, the second before position 4, and so on.
        CurrentPurgeItem.PurgeDocManager.InsertPageBefore(utcDocTypes.SelectedTab.Key, Viewer.PageNumber + _scanSequence - 1, pimage)
    End Sub

    ''' <summary>
    ''' Encodes the image as TIFF into a memory stream, writes it over the given document's image,
    ''' then saves the document.
    ''' </summary>
    Private Sub RescanPage(ByVal doc As cDocument, ByVal pimage As Image)
        Dim msg As New System.IO.MemoryStream
        pimage.Save(msg, System.Drawing.Imaging.ImageFormat.Tiff)
        doc.SaveImage(msg, False, 0, True, "", True, True)
        doc.Save()
    End Sub

    ''' <summary>
    ''' Scanned page N overwrites document page N. When the document holds fewer pages than have
    ''' been scanned so far, a page is inserted first, and then the viewer moves to page
    ''' _scanSequence and that page is overwritten. PostScanActions removes any old pages left over.
    ''' </summary>
    Private Sub RescanDoc(ByVal pimage As Image)
        If Viewer.Documents.Count() < _scanSequence Then
            CurrentPurgeItem.PurgeDocManager.InsertPageBefore(utcDocTypes.SelectedTab.Key, _scanSequence + 1, pimage)
        End If
        Viewer.PageNumber = _scanSequence
        RescanPage(Viewer.CurrentDocument, pimage)
    End Sub

#End Region

    ''' <summary>
    ''' True once fgCF is disposed or being disposed. The fgCF handlers and loaders test this first,
    ''' so late events during teardown do nothing.
    ''' </summary>
    Public Function BugOffCF() As Boolean
        Return fgCF.IsDisposed OrElse fgCF.Disposing
    End Function

    ''' <summary>
    ''' Same teardown test as BugOffCF, for fgEV.
    ''' </summary>
    Public Function BugOffEV() As Boolean
        Return fgEV.IsDisposed OrElse fgEV.Disposing
    End Function

    ''' <summary>
    ''' Same teardown test as BugOffCF, for fgPurge.
    ''' </summary>
    Public Function BugOffPurge() As Boolean
        Return fgPurge.IsDisposed OrElse fgPurge.Disposing
    End Function

    ''' <summary>
    ''' True for header rows and for indexes past the last row, including the -1 that means no
    ''' selection.
    ''' </summary>
    Private Function RowOuttaRangeCF(ByVal index As Integer) As Boolean
        Return index < fgCF.Rows.Fixed OrElse index >= fgCF.Rows.Count
    End Function

    Private Function RowOuttaRangeEV(ByVal index As Integer) As Boolean
        Return index < fgEV.Rows.Fixed OrElse index >= fgEV.Rows.Count
    End Function

    Private Function RowOuttaRangePurge(ByVal index As Integer) As Boolean
        Return index < fgPurge.Rows.Fixed OrElse index >= fgPurge.Rows.Count
    End Function

    ''' <summary>
    ''' Refills fgEV for the current purge. The purge's Evidences list is sorted by CreateDate, and
    ''' then one row is added per record from GetAllPOCOEvidences, with the record kept in UserData.
    ''' </summary>
    Private Sub LoadEvidence()
        If Not BugOffEV() Then
            ClearfgEV()
            If CurrentPurge IsNot Nothing Then
                CurrentPurge.Evidences.Sort("CreateDate")
                Dim xEvidences As IEnumerable(Of PurgeEvidence) = CurrentPurge.GetAllPOCOEvidences()
                Dim crw As Row = Nothing
                For Each xev As PurgeEvidence In xEvidences
                    crw = fgEV.Rows.Add
                    crw.UserData = xev
                    RefreshRowEV(crw.Index)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops the row references and truncates the grid to its fixed rows. It is also run from the
    ''' constructor, before any purge exists.
    ''' </summary>
    Private Sub ClearfgEV()
        If Not BugOffEV() Then
            For Each rw As Row In fgEV.Rows
                rw.UserData = Nothing
            Next
            fgEV.Rows.Count = fgEV.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Refills fgCF with one row per PurgeCase record of the current purge. A full cCase is loaded
    ''' only when a row is selected.
    ''' </summary>
    Private Sub LoadCaseFiles()
        If Not BugOffCF() Then
            ClearfgCF()
            If CurrentPurge IsNot Nothing Then
                Dim xcases As IEnumerable(Of PurgeCase) = CurrentPurge.GetAllPOCOCases()
                Dim crw As Row = Nothing
                For Each xcase As PurgeCase In xcases
                    crw = fgCF.Rows.Add
                    crw.UserData = xcase
                    RefreshRowCF(crw.Index)
                Next
            End If
        End If
    End Sub

    Private Sub ClearfgCF()
        If Not BugOffCF() Then
            For Each rw As Row In fgCF.Rows
                rw.UserData = Nothing
            Next
            fgCF.Rows.Count = fgCF.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Empties fgPurge down to its fixed rows, releasing the cPurge references held in UserData.
    ''' </summary>
    Private Sub ClearfgPurge()
        If Not BugOffPurge() Then
            For Each rw As Row In fgPurge.Rows
                rw.UserData = Nothing
            Next
            fgPurge.Rows.Count = fgPurge.Rows.Fixed
        End If
    End Sub
#Region "Setup Purges"
    ''' <summary>
    ''' Reloads purges from the database, disposing any previous collection. With chkGetAll checked
    ''' it loads all purges, otherwise only those without a PurgeDate, ordered by CREATEDATE. It
    ''' runs at construction and on every toggle of chkGetAll.
    ''' </summary>
    Private Sub SetupDisplay()
        SetupPrintMenu()
        If _purges IsNot Nothing Then
            _purges.Dispose()
        End If
        _purges = New cPurges(Database, Globals)
        If chkGetAll.Checked = True Then
            _purges.Load()
        Else
            _purges.Load("SELECT * FROM tblPurge WITH (NOLOCK) WHERE PurgeDate IS NULL ORDER BY CREATEDATE")
        End If
        LoadPurges()
    End Sub

    ''' <summary>
    ''' Fills the Print popup of the purge toolbar. utmPurge_ToolClick treats tools in the report
    ''' category as print requests.
    ''' </summary>
    Private Sub SetupPrintMenu()
        Dim ScanOptions As Infragistics.Win.UltraWinToolbars.PopupMenuTool = CType(utmPurge.Tools("Print"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
        PopulateFormsOnToolbar(utmPurge, "Purge", ScanOptions, 0)
    End Sub

    ''' <summary>
    ''' Adds one row per purge, keeping the cPurge in UserData, and hides rows that have a purge
    ''' date unless chkGetAll is checked. _loadingpurges is cleared before the first data row is
    ''' selected, so that selection loads the purge through fgPurge_AfterRowColChange. The Finally
    ''' clears the flag again if loading throws.
    ''' </summary>
    Private Sub LoadPurges()
        If Not BugOffPurge() Then
            Try
                _loadingpurges = True
                ClearfgPurge()
                Dim rw As Row = Nothing
                For Each cp As cPurge In Purges
                    rw = fgPurge.Rows.Add
                    rw.UserData = cp
                    RefreshRowPurge(rw.Index)
                    If StringFromObject(rw.Item(eColP.PurgeDate)).Length > 0 Then
                        rw.Visible = chkGetAll.Checked
                    Else
                        rw.Visible = True
                    End If
                Next
                _loadingpurges = False
                fgPurge.Row = -1
                If fgPurge.Rows.Count > fgPurge.Rows.Fixed Then
                    fgPurge.Row = fgPurge.Rows.Fixed
                End If
            Catch ex As Exception
                ShowError(ex, "")
            Finally
                _loadingpurges = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Applies the LoadPurges visibility rule to the existing rows without reloading them. Fixed
    ''' rows and rows without a purge date always stay visible.
    ''' </summary>
    Private Sub SetRowsPerchkchkGetall()
        For Each rw As C1.Win.C1FlexGrid.Row In fgPurge.Rows
            If rw.Index >= fgPurge.Rows.Fixed AndAlso StringFromObject(rw.Item(eColP.PurgeDate)).Length > 0 Then
                rw.Visible = chkGetAll.Checked
            Else
                rw.Visible = True
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Reloads from the database rather than only changing visibility, because the unchecked query
    ''' leaves purged records out entirely.
    ''' </summary>
    Private Sub chkGetAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkGetAll.CheckedChanged
        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Enables Finalize only when there is a current purge, the user has the FinalizePurge right,
    ''' and the purge is not yet finalized. A purge counts as finalized only when it has both a
    ''' purging party and a purge date.
    ''' </summary>
    Private Sub EnableDisableFinalizePurgeToolItem()
        If CurrentPurge IsNot Nothing AndAlso CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("FinalizePurge") Then
            If CurrentPurge.PurgeByPartyID > 0 AndAlso CurrentPurge.PurgeDate > Date.MinValue Then
                utmPurge.Tools("FinalizePurge").SharedProps.Enabled = False
            Else
                utmPurge.Tools("FinalizePurge").SharedProps.Enabled = True
            End If
        Else
            utmPurge.Tools("FinalizePurge").SharedProps.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Swaps in the shared date picker as the editor when the retention date column is edited.
    ''' </summary>
    Private Sub fgCF_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCF.StartEdit
        If BugOffCF() Then
            Exit Sub
        ElseIf RowOuttaRangeCF(e.Row) Then
            Exit Sub
        ElseIf e.Col = eColCF.RetentionDate Then
            fgCF.Editor = _dateEditor
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited date back to CurrentCase, which is the case loaded for the selected row.
    ''' Column 2 is eColCF.RetentionDate.
    ''' </summary>
    Private Sub fgCF_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCF.AfterEdit
        If BugOffCF() Then
            Exit Sub
        ElseIf RowOuttaRangeCF(e.Row) Then
            Exit Sub
        Else
            Select Case e.Col
                Case eColCF.RetentionDate
                    CurrentCase.RetentionDate = CDateFromObj(fgCF.Rows(e.Row).Item(2))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Only the retention date column can be edited, and only when CheckRights approves
    ''' EditCaseRetentionDate for the current case. Every other column is cancelled.
    ''' </summary>
    Private Sub fgCF_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCF.BeforeEdit
        If BugOffCF() Then
            e.Cancel = True
        ElseIf RowOuttaRangeCF(e.Row) Then
            e.Cancel = True
        Else
            Select Case e.Col
                Case eColCF.RetentionDate
                    If Not CourtGlobal.CheckRights(CurrentCase.ToBaseItem, "Change Retention Date", "EditCaseRetentionDate") Then
                        e.Cancel = True
                    End If
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Loads a full cCase for the selected row's case ID and makes it CurrentCase, which saves and
    ''' disposes the previous case and fills the viewer. Moving onto a header row, off the grid, or
    ''' to a row without a PurgeCase clears it.
    ''' </summary>
    Private Sub fgCF_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCF.AfterRowColChange
        If Not BugOffCF() Then
            If RowOuttaRangeCF(e.NewRange.r1) Then
                CurrentCase = Nothing
            Else
                Dim xCase As PurgeCase = TryCast(fgCF.Rows(fgCF.Row).UserData, PurgeCase)
                If xCase IsNot Nothing Then
                    Dim cf As New cCase(Globals.Database, Globals)
                    cf.Load(xCase.CaseID)
                    CurrentCase = cf
                Else
                    CurrentCase = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the row whose PurgeCase has the same case ID, copies the completion flag into that
    ''' record and repaints the row. Only the first match is updated.
    ''' </summary>
    Private Sub RefreshRowCF(ByVal pcase As cCase)
        If Not BugOffCF() Then
            For Each rw As Row In fgCF.Rows
                Dim xCase As PurgeCase = TryCast(rw.UserData, PurgeCase)
                If xCase IsNot Nothing AndAlso xCase.CaseID = pcase.CaseID Then
                    xCase.PurgeDocumentationComplete = pcase.PurgeDocumentationComplete
                    RefreshRowCF(rw.Index)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Renders a PurgeCase row: a green flag when its documentation is complete and a red one
    ''' otherwise, the case number, and the retention date as a short date. The date cell is blank
    ''' when the date is Date.MinValue.
    ''' </summary>
    Private Sub RefreshRowCF(ByVal index As Integer)
        If Not BugOffCF() Then
            If RowOuttaRangeCF(index) Then Return
            Dim xCase As PurgeCase = TryCast(fgCF.Rows(index).UserData, PurgeCase)
            Dim crw As Row = fgCF.Rows(index)
            If xCase IsNot Nothing Then
                With xCase
                    If .PurgeDocumentationComplete Then
                        fgCF.SetCellImage(crw.Index, eColCF.Ready, My.Resources.Status_Flag_Green)
                    Else
                        fgCF.SetCellImage(crw.Index, eColCF.Ready, My.Resources.Status_Flag_Red_16)
                    End If
                    crw.Item(eColCF.CaseNumber) = .CaseNumber
                    If .RetentionDate <> Date.MinValue Then
                        crw.Item(eColCF.RetentionDate) = .RetentionDate.ToShortDateString
                    Else
                        crw.Item(eColCF.RetentionDate) = String.Empty
                    End If

                End With
            End If
            xCase = Nothing
            crw = Nothing
        End If
    End Sub
#Region "Evidence Stuff"
    ''' <summary>
    ''' Uses the shared date picker as the editor for the evidence retention date column.
    ''' </summary>
    Private Sub fgEV_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEV.StartEdit
        If BugOffEV() Then
            Exit Sub
        ElseIf RowOuttaRangeEV(e.Row) Then
            Exit Sub
        ElseIf e.Col = eColEV.RetentionDate Then
            fgEV.Editor = _dateEditor
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited date back to CurrentEvidence. Column 2 is eColEV.RetentionDate.
    ''' </summary>
    Private Sub fgEV_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEV.AfterEdit
        If BugOffEV() Then
            Exit Sub
        ElseIf RowOuttaRangeEV(e.Row) Then
            Exit Sub
        Else
            Select Case e.Col
                Case eColEV.RetentionDate
                    CurrentEvidence.RetentionDate = CDateFromObj(fgEV.Rows(e.Row).Item(2))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Only the retention date column can be edited, and only when CheckRights approves
    ''' EditEvidenceRetentionDate for the current evidence.
    ''' </summary>
    Private Sub fgEV_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEV.BeforeEdit
        If BugOffEV() Then
            e.Cancel = True
        ElseIf RowOuttaRangeEV(e.Row) Then
            e.Cancel = True
        Else
            Select Case e.Col
                Case eColEV.RetentionDate
                    If Not CourtGlobal.CheckRights(CurrentEvidence.ToBaseItem, "Change Retention Date", "EditEvidenceRetentionDate") Then
                        e.Cancel = True
                    End If
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Loads a full cEvidence for the record in the new row and makes it CurrentEvidence, which
    ''' saves and disposes the previous one. An out-of-range row or a missing record clears it.
    ''' </summary>
    Private Sub fgEV_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgEV.AfterRowColChange
        If BugOffEV() Then
            Exit Sub
        Else
            If RowOuttaRangeEV(e.NewRange.r1) Then
                CurrentEvidence = Nothing
            Else
                Dim xEvidence As PurgeEvidence = TryCast(fgEV.Rows(e.NewRange.r1).UserData, PurgeEvidence)
                If xEvidence IsNot Nothing Then
                    Dim cEV As New cEvidence(Globals.Database, Globals)
                    cEV.Load(xEvidence.EvidenceID)
                    CurrentEvidence = cEV
                Else
                    CurrentEvidence = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renders a PurgeEvidence row: a check icon when its documentation is complete and no icon
    ''' otherwise, the description, and the retention date, blank when it is Date.MinValue.
    ''' </summary>
    Private Sub RefreshRowEV(ByVal index As Integer)
        If Not BugOffEV() Then
            If RowOuttaRangeEV(index) Then Return
            Dim xEvidence As PurgeEvidence = TryCast(fgEV.Rows(index).UserData, PurgeEvidence)
            Dim crw As Row = fgEV.Rows(index)
            If xEvidence IsNot Nothing Then
                With xEvidence
                    If .PurgeDocumentationComplete Then
                        fgEV.SetCellImage(crw.Index, eColEV.Ready, My.Resources.Check_16)
                    Else
                        fgEV.SetCellImage(crw.Index, eColEV.Ready, Nothing)
                    End If
                    crw.Item(eColEV.Description) = .Description
                    If xEvidence.RetentionDate <> Date.MinValue Then
                        crw.Item(eColEV.RetentionDate) = xEvidence.RetentionDate.ToShortDateString
                    Else
                        crw.Item(eColEV.RetentionDate) = String.Empty
                    End If
                End With
            End If
            xEvidence = Nothing
            crw = Nothing
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Copies an edited CubicFeet or Comment cell into the current purge as text.
    ''' </summary>
    Private Sub fgPurge_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPurge.AfterEdit
        If BugOffPurge() Then
            e.Cancel = True
        ElseIf RowOuttaRangePurge(e.Row) Then
            e.Cancel = True
        Else
            Select Case e.Col
                Case eColP.CubicFeet
                    CurrentPurge.CubicFeet = StringFromObject(fgPurge.Rows(e.Row).Item(eColP.CubicFeet))
                Case eColP.Comment
                    CurrentPurge.Comment = StringFromObject(fgPurge.Rows(e.Row).Item(eColP.Comment))
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The empty case leaves the edit allowed, so only CubicFeet and Comment can be edited.
    ''' </summary>
    Private Sub fgPurge_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPurge.BeforeEdit
        If BugOffPurge() Then
            e.Cancel = True
        ElseIf RowOuttaRangePurge(e.Row) Then
            e.Cancel = True
        Else
            Select Case e.Col
                Case eColP.CubicFeet, eColP.Comment
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Moving to a purge row first clears both item selections, which saves and releases the
    ''' current case and evidence. It then sets CurrentPurge, which saves the old purge and reloads
    ''' the items, and finally refreshes the Finalize tool. All of this is skipped while LoadPurges
    ''' fills the grid.
    ''' </summary>
    Private Sub fgPurge_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgPurge.AfterRowColChange
        If Not BugOffPurge() Then
            If Not RowOuttaRangePurge(e.NewRange.r1) Then
                If _loadingpurges = False Then
                    fgCF.Row = -1
                    fgEV.Row = -1
                    CurrentPurge = TryCast(fgPurge.Rows(e.NewRange.r1).UserData, cPurge)
                    EnableDisableFinalizePurgeToolItem()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blocks moving onto rows that LoadPurges or SetRowsPerchkchkGetall has hidden, except while
    ''' the grid is being loaded.
    ''' </summary>
    Private Sub fgPurge_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgPurge.BeforeRowColChange
        If Not BugOffPurge() Then
            If Not RowOuttaRangePurge(e.NewRange.r1) Then
                If _loadingpurges = False Then
                    If fgPurge.Rows(e.NewRange.r1).Visible = False Then
                        e.Cancel = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes and saves the disk size of the purge in the given row, showing a wait cursor
    ''' while it runs. Header and out-of-range rows are ignored.
    ''' </summary>
    Private Sub CalculateSizeAtDisk(rowIndex As Integer)
        If Not RowOuttaRangePurge(rowIndex) Then
            Me.Cursor = Cursors.WaitCursor
            Dim p As cPurge = DirectCast(fgPurge.Rows(rowIndex).UserData, cPurge)
            If p IsNot Nothing Then
                p.SizeAtDisk = p.CalculateSizeAtDisk()
                p.Save()
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Finds the row holding the changed object by reference, refreshes it and returns its index.
    ''' It returns -1 when the grid is being torn down or no row holds the object.
    ''' </summary>
    Private Function RefreshRowPurge(ByVal sender As Object) As Integer
        If BugOffPurge() Then
            Return -1
        End If
        For Each rw As Row In fgPurge.Rows
            If rw.UserData Is sender Then
                RefreshRowPurge(rw.Index)
                Return rw.Index
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Renders a cPurge row: the create and purge dates as short dates, with the purge date blank
    ''' when unset, and SizeAtDisk as text from ConvertByteToString. A purging party ID above 0 is
    ''' shown as its user login; the party is loaded and cached in partyIDLoginCol the first time
    ''' that ID is seen.
    ''' </summary>
    Private Sub RefreshRowPurge(ByVal index As Integer)
        If Not BugOffPurge() Then
            If RowOuttaRangePurge(index) Then Return
            Dim xPurge As cPurge = TryCast(fgPurge.Rows(index).UserData, cPurge)
            Dim crw As Row = fgPurge.Rows(index)
            If xPurge IsNot Nothing Then
                With xPurge
                    crw.Item(eColP.CreateDate) = .CreateDate.ToShortDateString
                    crw.Item(eColP.PurgeDispositionNumber) = .PurgeDispositionNumber
                    crw.Item(eColP.CubicFeet) = .CubicFeet
                    crw.Item(eColP.SizeAtDisk) = ConvertByteToString(.SizeAtDisk)
                    crw.Item(eColP.Comment) = .Comment
                    If .PurgeDate > Date.MinValue Then
                        crw.Item(eColP.PurgeDate) = .PurgeDate.ToShortDateString
                    Else
                        crw.Item(eColP.PurgeDate) = String.Empty
                    End If
                    If .PurgeByPartyID > 0 Then
                        If Not partyIDLoginCol.ContainsKey(.PurgeByPartyID) Then
                            Dim p As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                            p.Load(.PurgeByPartyID)
                            partyIDLoginCol.Add(.PurgeByPartyID, p.UserLogin)
                            p.Dispose()
                            p = Nothing
                        End If
                        crw.Item(eColP.PurgeByPartyID) = partyIDLoginCol(.PurgeByPartyID)
                    Else
                        crw.Item(eColP.PurgeByPartyID) = String.Empty
                    End If
                End With
            End If
            xPurge = Nothing
            crw = Nothing
        End If
    End Sub
#Region "Toolbar Tools"
    ''' <summary>
    ''' Routes item-toolbar clicks. The five scan keys double as enumScanMode names for PerformScan.
    ''' </summary>
    Private Sub utmItems_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmItems.ToolClick
        Select Case e.Tool.Key
            Case "RescanPage", "RescanDoc", "InsertBefore", "Append", "Scan"
                PerformScan(e.Tool.Key)
            Case "DeleteDoc"
            Case "DeletePage"
                DeletePage()
            Case "ScanWithUI"
                SetScanWithUI()
            Case "RemoveThisItem"
                RemoveThisItem()
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the viewed page. While the remembered page number exceeds Viewer.Documents.Count, or
    ''' equals 0, it is stepped down. The pages of the selected doc type are then reloaded, and a
    ''' page number above zero is restored.
    ''' </summary>
    Private Sub DeletePage()
        If PurgeItemAndDocTypeSet() Then
            Dim pagenumber As Integer = Viewer.PageNumber
            CurrentPurgeItem.PurgeDocManager.DeletePage(Viewer.CurrentDocument, False)
            Do While Viewer.Documents.Count < pagenumber OrElse pagenumber = 0
                pagenumber -= 1
            Loop
            ' Cleared first so that the following assignment always counts as a change for the
            ' viewer.
            Viewer.Documents = Nothing
            Viewer.Documents = CurrentPurgeItem.PurgeDocManager.GetPurgeDoc(utcDocTypes.SelectedTab.Key)
            If pagenumber > 0 Then
                Viewer.PageNumber = pagenumber
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets ScanMode from the tool key and picks the page to show afterwards. That is the current
    ''' page for RescanPage and InsertBefore, page 1 for RescanDoc and Scan, and Count + 1 for
    ''' Append, which is the first appended page. For example, with 4 pages Append lands on page 5.
    ''' After the scan it reloads the selected tab's pages.
    ''' </summary>
    Private Sub PerformScan(ByVal scantoolkey As String)
        If PurgeItemAndDocTypeSet() Then
            ScanMode = CType([Enum].Parse(GetType(enumScanMode), scantoolkey), enumScanMode)
            Dim navtopage As Integer = 1
            Select Case ScanMode
                Case enumScanMode.RescanPage, enumScanMode.InsertBefore
                    navtopage = Viewer.PageNumber
                Case enumScanMode.RescanDoc, enumScanMode.Scan
                    navtopage = 1
                Case enumScanMode.Append
                    navtopage = Viewer.Documents.Count() + 1
            End Select
            DoScan()
            If CurrentPurgeItem IsNot Nothing Then
                Viewer.Documents = CurrentPurgeItem.PurgeDocManager.GetPurgeDoc(utcDocTypes.SelectedTab.Key)
                ' Zeroed first so that moving to navtopage counts as a page change even when the
                ' number is the same.
                Viewer.PageNumber = 0
                Viewer.PageNumber = navtopage
            End If
        End If
    End Sub

    ''' <summary>
    ''' Guards scanning and page deletion. It requires a current item and a selected doc type, and
    ''' otherwise tells the user which one is missing.
    ''' </summary>
    Private Function PurgeItemAndDocTypeSet() As Boolean
        If CurrentPurgeItem Is Nothing Then
            If utcItems.SelectedTab IsNot Nothing Then
                MessageBox.Show(String.Format("Please select a {0} item.", utcItems.SelectedTab.Key), "Cannot Scan", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Please select an item.", "Cannot Scan", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        ElseIf utcDocTypes.SelectedTab Is Nothing Then
            MessageBox.Show("Please select a Document type.", "Cannot Scan", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Flips the scanner's own interface on or off, and marks the tool with a check image while it
    ''' is on.
    ''' </summary>
    Private Sub SetScanWithUI()
        _scanWithUI = Not _scanWithUI
        ScanClass.ShowUI = _scanWithUI
        If _scanWithUI Then
            utmItems.Tools("ScanWithUI").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.Check_16
        Else
            utmItems.Tools("ScanWithUI").SharedProps.AppearancesSmall.Appearance.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected case from the current purge. Confirmation is asked only when the purge
    ''' has a purge date, and any answer other than No proceeds. The case is opened through Globals,
    ''' its PurgeID and completion flag are cleared and saved, and then the grid row and the purge's
    ''' case entry are removed before the global case is closed.
    ''' </summary>
    Private Sub RemoveThisItem()
        If Not RowOuttaRangeCF(fgCF.Row) Then
            If fgCF.Rows(fgCF.Row).UserData IsNot Nothing Then
                If CurrentPurge Is Nothing OrElse CurrentPurge.PurgeDate <= Date.MinValue OrElse MessageBox.Show("Purge is finalized.  Are you sure you want to remove case " & TryCast(fgCF.Rows(fgCF.Row).UserData, PurgeCase).CaseNumber & " from the purge?", "Purge Finalized", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
                    Dim cf As cCase = Globals.OpenGlobalCase(TryCast(fgCF.Rows(fgCF.Row).UserData, PurgeCase).CaseID)
                    If cf IsNot Nothing AndAlso cf.CaseID > 0 Then
                        cf.PurgeDocumentationComplete = False
                        cf.PurgeID = 0
                        cf.Save()
                        Try
                            Me.Cursor = Cursors.WaitCursor
                            fgCF.Rows.Remove(fgCF.Row)
                        Catch ex As Exception
                            ShowError(ex, "")
                        Finally
                            Me.Cursor = Cursors.Default
                        End Try
                        If CurrentPurge IsNot Nothing AndAlso CurrentPurge.Cases IsNot Nothing AndAlso CurrentPurge.Cases.Count > 0 AndAlso CurrentPurge.Cases.Contains(cf.CaseID) Then
                            CurrentPurge.Cases.Remove(cf.CaseID)
                        End If
                        Globals.CloseGlobalCase(cf.CaseID)
                    End If
                    If cf IsNot Nothing Then cf.Dispose()
                    cf = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the pages of the newly selected doc type for the current item. With no tab or no item
    ''' selected, the viewer is emptied.
    ''' </summary>
    Private Sub utcDocTypes_SelectedTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles utcDocTypes.SelectedTabChanged
        Viewer.PageNumber = 0
        If utcDocTypes.SelectedTab IsNot Nothing Then
            If CurrentPurgeItem IsNot Nothing Then
                Viewer.Documents = CurrentPurgeItem.PurgeDocManager.GetPurgeDoc(utcDocTypes.SelectedTab.Key)
            Else
                Viewer.Documents = Nothing
                Viewer.PageNumber = 0
            End If
        Else
            Viewer.Documents = Nothing
            Viewer.PageNumber = 0
        End If
    End Sub

    Private Sub utmPurge_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmPurge.ToolClick
        ' A report tool's key holds the query ID as its third "_"-separated part. For example, a
        ' key splitting into A, B and 12 prints query 12.
        If e.Tool.SharedProps.Category.ToLower = "report" Then
            Dim split() As String = e.Tool.Key.Split("_"c)
            Printing.ClearPrintVariables()
            PrintReport(CInt(split(2)))
        Else
            Select Case e.Tool.Key
                Case "Add"
                    CreateNewPurge()
                Case "Delete"
                    DeletePurge()
                Case "MoveItems"
                    MoveItemsToTempPurgeLocation()
                Case "FinalizePurge"
                    FinalizePurge()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Prints the given query for the current purge only. The query's fields are filled from the
    ''' purge by PurgeID, the purge is the single item passed to Printing.Print, and
    ''' PreserveUserEnteredValues is reset afterwards.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Integer)
        If CurrentPurge Is Nothing Then
            MessageBox.Show("Purge record is invalid.", "No Purge Row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim query As cQuery = Globals.Queries(piQueryID)
        Dim xCaseList As New List(Of FENRIZABaseClassItem)
        xCaseList.Add(CurrentPurge.ToBaseItem)
        query.LoadQueryFieldsFromItem(CurrentPurge.ToBaseItem, "PurgeID", True)
        Printing.Print(query, xCaseList.ToArray(), Nothing, Nothing, Nothing)
        xCaseList.Clear()
        xCaseList = Nothing
        Globals.PreserveUserEnteredValues = False
    End Sub

    ''' <summary>
    ''' Purges that already have a purge date are refused. After confirmation the row is removed and
    ''' the purge is deleted and disposed. The first remaining row is then selected, which loads
    ''' that purge, or CurrentPurge is cleared when no rows remain.
    ''' </summary>
    Private Sub DeletePurge()
        If CurrentPurge Is Nothing Then
            MessageBox.Show("Please select a purge record.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf CurrentPurge.PurgeDate <> Date.MinValue Then
            MessageBox.Show("The items for this record have already been purged.  This record cannot be deleted.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MessageBox.Show("Are you sure you wish to delete this purge record (this may take a few seconds)?", _
                                       "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim xpurge = CurrentPurge
                fgPurge.Rows.Remove(fgPurge.Row)
                fgPurge.Row = -1
                xpurge.Delete(True)
                xpurge.Dispose()
                If fgPurge.Rows.Count > fgPurge.Rows.Fixed Then
                    fgPurge.Row = fgPurge.Rows.Fixed
                Else
                    CurrentPurge = Nothing
                End If
            Catch ex As Exception
                ShowError(ex, "")
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' When any query of type PurgeCandidate exists, creation goes through
    ''' CreateNewPurge_Candidates. Otherwise the user picks a court type, which must exist and have
    ''' a purge sequence. The new purge is saved before FindPurgeCandidates, added to Purges,
    ''' inserted as the top data row and selected. The Finally restores the cursor even after an
    ''' early Exit Sub.
    ''' </summary>
    Private Sub CreateNewPurge()
        Try
            If (From x As cQuery In Globals.Queries Where String.Compare(x.QueryType, "PurgeCandidate", True) = 0).FirstOrDefault IsNot Nothing Then
                CreateNewPurge_Candidates()
            Else
                Me.Cursor = Cursors.WaitCursor
                Dim courttypeid As Integer = 0
                Using popup As New frmSelectCourtType
                    If popup.ShowDialog = DialogResult.Cancel Then
                        Exit Sub
                    Else
                        courttypeid = popup.SelectedCourtTypeID
                        If courttypeid <= 0 Then
                            MessageBox.Show("Cannot add a new purge record because the court type was not selected", "Missing Court Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            Dim ct As cCourtType = CourtGlobal.Globals.CourtTypes(courttypeid)
                            If ct IsNot Nothing Then
                                If ct.PurgeSequenceID <= 0 Then
                                    MessageBox.Show("Court type does not have a valid purge sequence.", "Court Type Missing Purge Sequence", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End If
                            Else
                                MessageBox.Show("Cannot add a new purge record because the court type was not selected", "Missing Court Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        End If
                    End If
                End Using
                Dim xPurge As New cPurge(Database, Globals)
                xPurge.CourtTypeID = courttypeid
                xPurge.Save()
                xPurge.FindPurgeCandidates()
                Purges.Add(xPurge)
                Dim rw As Row = fgPurge.Rows.Insert(fgPurge.Rows.Fixed)
                rw.UserData = xPurge
                RefreshRowPurge(rw.Index)
                fgPurge.Row = -1 'workaround to pick up userdata changes
                fgPurge.Row = rw.Index
                rw = Nothing
            End If
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Offers each PurgeCandidate query as a lookup entry whose code is the query ID, then opens
    ''' the chosen query's search form. Cancelling either dialog, or choosing nothing, exits. On
    ''' success, GoTo jumps past the Using blocks, which disposes each dialog before the next step
    ''' runs.
    ''' </summary>
    Private Sub CreateNewPurge_Candidates()
        Dim nQueryID As Integer = 0
        Dim xSrchs As List(Of cQuery) = (From x As cQuery In Globals.Queries Where String.Compare(x.QueryType, "PurgeCandidate", True) = 0).ToList
        Dim purgecode As cLookups = New cLookups(CourtGlobal.Globals.Database, CourtGlobal.Globals)
        Dim popuplookup As cLookup = Nothing
        For Each srch As cQuery In xSrchs
            popuplookup = New cLookup(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            popuplookup.BaseObjectReadOnly = True
            popuplookup.Active = True
            popuplookup.ICPEnabled = True
            popuplookup.Code = (srch.ID).ToString
            popuplookup.Description = srch.Description
            purgecode.Add(popuplookup)
        Next
        xSrchs.Clear()
        xSrchs = Nothing
        Using popuplook As New CourtControls.frmPopLookups("Purge Type", purgecode, False, False)
            If popuplook.ShowDialog = DialogResult.OK Then
                If popuplook.SelectedItems.Count > 0 Then
                    nQueryID = CIntFromObj(popuplook.SelectedItems.Item(0).Code)
                    purgecode.Dispose()
                    purgecode = Nothing
                    GoTo proceed
                End If
            End If
            purgecode.Dispose()
            purgecode = Nothing
            Exit Sub
        End Using
proceed:
        Dim qcommand As System.Data.Common.DbCommand = Nothing
        Using popup As New frmSearch(Globals.Queries(nQueryID), True)
            If popup.ShowDialog = DialogResult.OK Then
                qcommand = popup.QueryCommand
                GoTo domore
            End If
        End Using
        Exit Sub
domore:
        ' The search form's command selects the candidates. The purge is saved with its QueryID
        ' before they are collected, and is then shown and selected as the top row, as in
        ' CreateNewPurge.
        If qcommand IsNot Nothing Then
            Dim xPurge As New cPurge(Database, Globals)
            xPurge.QueryID = nQueryID
            xPurge.Save()
            Globals.Queries(nQueryID).RunQuery_ReturnCommand(Nothing, Nothing)
            xPurge.FindPurgeCandidates(qcommand)
            qcommand.Dispose()
            qcommand = Nothing
            Purges.Add(xPurge)
            Dim rw As Row = fgPurge.Rows.Insert(fgPurge.Rows.Fixed)
            rw.UserData = xPurge
            RefreshRowPurge(rw.Index)
            fgPurge.Row = -1 'workaround to pick up userdata changes
            fgPurge.Row = rw.Index
            rw = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Refused when there is no current purge or its items were already moved. Storage item types
    ''' without a purge temp location are listed as not moving, and the user may cancel before the
    ''' move runs.
    ''' </summary>
    Private Sub MoveItemsToTempPurgeLocation()
        If CurrentPurge Is Nothing Then
            MessageBox.Show("Please select a purge record.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If CurrentPurge.ItemsMovedToTempLocation Then
            MessageBox.Show("These items have already been moved", "Items Already Moved", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim sb As New System.Text.StringBuilder
        For Each st As cStorageItemType In CourtGlobal.Globals.StorageItemTypes
            If st.PurgeTempStorageLocationID <= 0 Then
                sb.AppendFormat("{0} items will not be moved.{1}", st.Description, ControlChars.Lf)
            End If
        Next
        If sb.Length > 0 Then
            sb.Insert(0, String.Format("The following storage item types do not have a purge temp location.{0}", ControlChars.Lf))
            sb.AppendLine("Do you wish to continue?")
            If MessageBox.Show(sb.ToString, "Confirm Move", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If
        CurrentPurge.MoveItemsToTempLocation()
    End Sub

    ''' <summary>
    ''' Finalizes after confirmation unless the purge already has both a purging party and a purge
    ''' date, the same test EnableDisableFinalizePurgeToolItem uses. The tool state is refreshed
    ''' afterwards.
    ''' </summary>
    Private Sub FinalizePurge()
        If CurrentPurge Is Nothing Then
            MessageBox.Show("Please select a purge record.", "Cannot Finalize", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If CurrentPurge IsNot Nothing AndAlso CurrentPurge.PurgeByPartyID > 0 AndAlso CurrentPurge.PurgeDate > Date.MinValue Then
            MessageBox.Show("This purge record is already finalized.", "Cannot Finalize", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Do you want to finalize the selected purge record?", "Finalize Purge?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            CurrentPurge.FinalizePurge()
            EnableDisableFinalizePurgeToolItem()
            MessageBox.Show("Purge finalization complete.", "Finalize Purge", MessageBoxButtons.OK)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Saves the current purge when the control is disposed.
    ''' </summary>
    Private Sub ucRetention_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        If CurrentPurge IsNot Nothing Then
            CurrentPurge.Save()
        End If
    End Sub

    ''' <summary>
    ''' Saves the current purge and clears all three grids. The purge collection, date editor and
    ''' scanner are disposed, while the current purge, case and evidence references are only
    ''' dropped.
    ''' </summary>
    Private Sub DisposeMyStuff()
        If CurrentPurge IsNot Nothing Then
            CurrentPurge.Save()
        End If
        ClearfgCF()
        ClearfgEV()
        ClearfgPurge()
        _currentPurge = Nothing
        _currentEV = Nothing
        _currentCF = Nothing
        If Purges IsNot Nothing Then
            Purges.Dispose()
        End If
        _purges = Nothing
        If _dateEditor IsNot Nothing Then
            _dateEditor.Dispose()
        End If
        _dateEditor = Nothing
        If _scanClass IsNot Nothing Then
            _scanClass.Dispose()
        End If
        _scanClass = Nothing
    End Sub

    ''' <summary>
    ''' Context menu command that recalculates the disk size of the selected purge row.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        CalculateSizeAtDisk(fgPurge.Row)
    End Sub

    ''' <summary>
    ''' Double-clicking a case row walks up the parent chain to the enclosing frmMain and opens the
    ''' case there with "General". Nothing happens when there is no frmMain ancestor or the case ID
    ''' is not positive.
    ''' </summary>
    Private Sub fgCF_DoubleClick(sender As Object, e As EventArgs) Handles fgCF.DoubleClick
        If Not BugOffCF() Then
            If Not RowOuttaRangeCF(fgCF.Row) Then
                Dim xPurge As PurgeCase = TryCast(fgCF.Rows(fgCF.Row).UserData, PurgeCase)
                If xPurge IsNot Nothing Then
                    If xPurge.CaseID > 0 Then
                        Try
                            Me.Cursor = Cursors.WaitCursor
                            Dim cntrl As Control = Me.Parent
                            While cntrl IsNot Nothing AndAlso TryCast(cntrl, frmMain) Is Nothing
                                cntrl = cntrl.Parent
                            End While
                            If cntrl IsNot Nothing Then
                                CType(cntrl, frmMain).OpenSingleCase(xPurge.CaseID, "General")
                            End If
                        Finally
                            Me.Cursor = Cursors.Default
                        End Try
                    End If
                End If
            End If
        End If
    End Sub
End Class
