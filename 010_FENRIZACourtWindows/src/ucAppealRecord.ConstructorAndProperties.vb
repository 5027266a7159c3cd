' Builds the appeal record control and keeps it in step with its appeal, its record and the
' scanner. The constructor creates two image views and a CefBrowser and registers the named grid
' cell styles that the handlers apply later. Only then does it assign the appeal, because
' TheRecord is read lazily from Appeal and the PDF check boxes read TheRecord. Record events
' repaint single rows of fgEntry, where record index i is grid row i + 1. Appeal events add or
' drop whole cases and their documents. Scanned pages arrive through PageScanned and are appended,
' inserted or used to replace the current page of the selected entry, depending on ScanType.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo

Partial Public Class ucAppealRecord
    Inherits FENRIZAUserControl

    Public Sub New(pAppeal As cAppeal)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        IX.Licensing.UnlockRuntime(1908224971, 373671632, 1341321345, 16819)
        IX.Licensing.LicenseEditionChoice = CType(1, Drarivan.ImagXpressSdk.LicenseEditionType)
        ' Both views fill their host panels. IXMain goes into the case view panel and IXDoc into
        ' the entry image panel, which also receives the PDF browser below.
        IXMain = New Drarivan.ImagXpressSdk.ImageXView(IX)
        IXMain.Dock = DockStyle.Fill
        IXMain.BackColor = System.Drawing.Color.AliceBlue
        IXMain.BorderStyle = Drarivan.ImagXpressSdk.ImageXViewBorderStyle.None
        IXDoc = New Drarivan.ImagXpressSdk.ImageXView(IX)
        IXDoc.Dock = DockStyle.Fill
        IXDoc.BackColor = System.Drawing.Color.AliceBlue
        IXDoc.BorderStyle = Drarivan.ImagXpressSdk.ImageXViewBorderStyle.None
        IXDoc.AutoScroll = True
        pnlCaseView.Controls.Add(IXMain)
        ImageContainerPanel.Controls.Add(IXDoc)

        ' Named styles are applied later by name through SetCellStyle, for example "Hidden" and
        ' "Used" in HandleDocumentHiddenChanged. Each one derives from "Normal" and overrides only
        ' the attributes set here.
        Dim tstyle As CellStyle
        tstyle = fgEntry.Styles.Add("NormalMerge", "Normal")
        tstyle.DataType = GetType(String)
        tstyle.TextAlign = TextAlignEnum.LeftCenter
        tstyle.Display = DisplayEnum.Overlay
        tstyle.BackColor = Color.Transparent

        tstyle = fgEntry.Styles.Add("Used", "Normal")
        tstyle.BackColor = Color.LightGreen
        tstyle.TextAlign = TextAlignEnum.LeftCenter

        tstyle = fgEntry.Styles.Add("Hidden", "Normal")
        tstyle.BackColor = Color.LightPink
        tstyle.TextAlign = TextAlignEnum.LeftCenter
        tstyle.Display = DisplayEnum.TextOnly

        tstyle = fgEntry.Styles.Add("Manual", "Normal")
        tstyle.Border.Style = BorderStyleEnum.Double
        tstyle.Border.Width = 2
        tstyle.Border.Color = Color.Green
        tstyle.TextAlign = TextAlignEnum.RightCenter

        tstyle = fgEntry.Styles.Add("Renumber", "Normal")
        tstyle.TextAlign = TextAlignEnum.RightCenter

        tstyle = fgEntry.Styles.Add("NewItem", "Normal")
        tstyle.BackColor = Color.Bisque

        tstyle = fgEntry.Styles.Add("ManualWithStartPage", "Normal")
        tstyle.Border.Style = BorderStyleEnum.Double
        tstyle.Border.Width = 2
        tstyle.Border.Color = Color.Green
        tstyle.TextAlign = TextAlignEnum.RightCenter


        Dim oColumn As C1.Win.C1FlexGrid.Column
        ' Columns whose index falls below Cols.Fixed get the grid's Fixed style, so header columns
        ' look alike whatever style the designer gave them.
        For Each oColumn In fgEntry.Cols
            If oColumn.Index < fgEntry.Cols.Fixed Then
                oColumn.Style = fgEntry.Styles.Fixed
            End If
        Next

        ' With manual drag and drop and AllowDragging set to None, users cannot reorder rows or
        ' columns by dragging. Any drag has to be started by code.
        fgEntry.DragMode = C1.Win.C1FlexGrid.DragModeEnum.Manual
        fgEntry.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        fgEntry.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None

        spRightHorizontal.Panel1Collapsed = True


        ' ViewMode starts as None, so setting Entry here always runs its setter and shows the
        ' entry panel. No entry is selected yet, so no page image is loaded at this point.
        ViewMode = enumViewMode.Entry
        Appeal = pAppeal
        ' This must come after Appeal is assigned, because TheRecord is taken from Appeal on first
        ' read.
        pdf.Checked = TheRecord.GeneratePDF
        chkOCRPDF.Checked = TheRecord.OCRPDF
        ' The browser reports page moves through PageChange. The handler writes the backing field
        ' rather than CurrentSelectedEntryPageNumber, so the page the browser has just shown is
        ' not loaded a second time. The Position caption reads like "3 of 10".
        _pdfBrowser = New CourtControls.CefBrowser() With {
            .PageChange = New Action(Of Integer, Integer)(Sub(page As Integer, pageCount As Integer)
                                                              _CurrentSelectedEntryPageNumber = page
                                                              utmView.Tools("Position").SharedProps.Caption = String.Format("{0} of {1}", page, pageCount)
                                                          End Sub),
            .Dock = DockStyle.Fill}
        ImageContainerPanel.Controls.Add(_pdfBrowser)
    End Sub


#Region " Control Variables     "
    Private WithEvents _pdfBrowser As CourtControls.CefBrowser
#End Region

#Region " Master Record Object  "
    ''' <summary>
    ''' WithEvents lets the DocumentHiddenChanged, StartEndPageChanged and DeleteAppealRecordEntry
    ''' handlers below attach as soon as the field is assigned by TheRecord.
    ''' </summary>
    Private WithEvents _TheRecord As cRecord = Nothing

#End Region

    Private Sub HandleDocumentHiddenChanged(ByVal counthidden As Integer, ByVal index As Integer) Handles _TheRecord.DocumentHiddenChanged
        ' Record index i maps to grid row i + 1, and row 0 is excluded. With 5 grid rows, index 3
        ' maps to row 4 and is handled, while index 4 maps to row 5, which is past the last row,
        ' so it is ignored. Events that arrive while the grid is being disposed are also dropped.
        If fgEntry.IsDisposed OrElse fgEntry.Disposing OrElse Not index + 1 >= 1 OrElse index + 1 > fgEntry.Rows.Count - 1 Then Exit Sub
        ' The hidden-image column turns pink while any document of the entry is hidden and green
        ' once none are.
        If counthidden > 0 Then
            fgEntry.SetCellStyle(index + 1, enumfgCol.HiddenImage, "Hidden")
        Else
            fgEntry.SetCellStyle(index + 1, enumfgCol.HiddenImage, "Used")
        End If
        ' Invalidate followed by Update repaints the single cell at once instead of waiting for
        ' the next paint cycle.
        fgEntry.Invalidate(index + 1, enumfgCol.HiddenImage)
        fgEntry.Update()
    End Sub
    Private Sub HandleChildAdded(ByVal sender As Object, ByVal e As SharedRemoting.ItemAddedEventArgs) Handles _Appeal.NewChildSaved
        Dim CreateStartPos As Integer = -1
        If TypeOf e.ItemAdded Is cAppealCase Then
            Dim lCase As cAppealCase = DirectCast(e.ItemAdded, cAppealCase)
            Dim pcase As cCase = CourtGlobal.Globals.OpenGlobalCase(lCase.CaseID)
            ' OpenGlobalCase opens the case. If the case is already listed, it is closed again, so
            ' only newly added cases stay open.
            If Not pcase Is Nothing Then
                If Not listCases.Contains(pcase) Then

                    ' This is taken before AddCase grows MainDocuments. With zero or one existing
                    ' document the rebuild starts at the first document.
                    CreateStartPos = Math.Max(MainDocuments.Count - 1, 0)
                    AddCase(pcase, lCase.PrimaryCase)


                Else
                    CourtGlobal.Globals.CloseGlobalCase(pcase, False)
                End If
            End If
            pcase = Nothing
            lCase = Nothing
        End If

        ' CreateStartPos stays -1 unless a new case was actually added, so a duplicate case or a
        ' non-case child leaves the entries untouched.
        If CreateStartPos >= 0 Then
            CreateBaseEntries(CreateStartPos, False, True)
        End If
    End Sub
    Private Sub HandleChildRemoved(ByVal sender As Object, ByVal e As SharedRemoting.ItemRemovedEventArgs) Handles _Appeal.ChildRemoved
        If TypeOf e.ItemRemoved Is cAppealCase Then
            Dim lCase As cAppealCase = DirectCast(e.ItemRemoved, cAppealCase)
            Dim pcase As cCase = GetListCase(lCase.CaseID)
            If Not pcase Is Nothing Then
                ' The loop walks backwards so that RemoveAt does not shift documents that have not
                ' been checked yet. Every document whose case number matches is removed.
                For y As Integer = MainDocuments.Count - 1 To 0 Step -1
                    If MainDocuments.Item(y).CaseNumber = pcase.CaseNumber Then
                        MainDocuments.RemoveAt(y)
                    End If
                Next
                ' The case is removed from this control's list and from the record, then closed.
                ' LoadCboCases runs for every removed child, whether or not it was a case.
                listCases.Remove(pcase)
                TheRecord.RemoveCase(pcase)
                CourtGlobal.Globals.CloseGlobalCase(pcase, False)
            End If
            pcase = Nothing
            lCase = Nothing
        End If
        LoadCboCases()
    End Sub

    Private Sub _TheRecord_DeleteAppealIndexEntry(pappealIndexRecordID As Integer) Handles _TheRecord.DeleteAppealRecordEntry
        ' Deletion happens only while the appeal still holds an entry with that ID, so a repeated
        ' event for an ID that is already gone does nothing.
        If Me.Appeal.AppealRecordEntries.Contains(pappealIndexRecordID) Then
            Me.Appeal.AppealRecordEntries.GetByAppealRecordEntryID(pappealIndexRecordID).Delete(True)
        End If
    End Sub


    Private Sub HandleStartEndPageChanged(ByVal pIndex As Integer) Handles _TheRecord.StartEndPageChanged
        If fgEntry.IsDisposed OrElse fgEntry.Disposing OrElse Not pIndex + 1 >= 1 OrElse pIndex + 1 > fgEntry.Rows.Count - 1 Then Exit Sub
        ' Rows whose UserData is not an index entry have no page text to refresh.
        If TryCast(fgEntry.Rows(pIndex + 1).UserData, cIndexEntry) Is Nothing Then Exit Sub

        UpdatePageText(pIndex + 1)
    End Sub
    Private Sub UpdatePageText(ByVal pRowIndex As Integer)
        ' SetPageText is called with zeros and an empty string. The value written to the cell is
        ' whatever PageText holds afterwards.
        DirectCast(fgEntry.Rows(pRowIndex).UserData, cIndexEntry).SetPageText(0, 0, 0, "")
        ' The pages column shows the entry's PageText, read back after SetPageText.
        fgEntry.Rows(pRowIndex).Item(enumfgCol.Pages) = DirectCast(fgEntry.Rows(pRowIndex).UserData, cIndexEntry).PageText
        fgEntry.Invalidate(pRowIndex, enumfgCol.Pages)
        fgEntry.Update()
    End Sub


#Region " Object Collections    "
    Private listCases As New List(Of cCase)
    ''' <summary>
    ''' A case number counts as present when any listed case has the same number, or when it
    ''' contains "allcases" in any letter case. For example, "AllCases" returns True even when the
    ''' list is empty.
    ''' </summary>
    Private Function ListCasesContains(ByVal pCaseNumber As String) As Boolean
        For Each listCase As cCase In listCases
            If listCase.CaseNumber = pCaseNumber Then Return True
        Next
        If pCaseNumber.ToLower.Contains("allcases") Then Return True
        Return False

    End Function
#End Region

#Region " Control Variables     "
    Private bFormLoaded As Boolean = False
    Private bLoadCombos As Boolean = False
    Private loadingcombo As Boolean = False


#End Region

#Region " Record Documents      "
    ''' <summary>
    ''' MainDocuments holds the documents of every loaded case in one list. _CurrentDocumentIndex is
    ''' -1 while no document is shown.
    ''' </summary>
    Private MainDocuments As New cRecordDocuments
    Private _CurrentDocumentIndex As Integer = -1
    Private listCaseDocuments As New List(Of cRecordDocuments)
    Private listMergingIndex As New List(Of Integer)
#End Region

#Region "Object Property Variables"
    Private WithEvents _CurrentSelectedEntry As cIndexEntry = Nothing
    Private _CurrentSelectedEntryPageNumber As Integer = 1
    Private _ViewMode As enumViewMode = enumViewMode.None
    Private WithEvents _Appeal As cAppeal = Nothing
    Private loading As Boolean = False


#End Region

#Region " PDF Browser           "

    Private Sub _pdfBrowser_PageChanged(index As Integer) Handles _pdfBrowser.PageChanged
        ' The hide button colour follows the Hide flag of the document at the page the browser now
        ' shows.
        If CurrentSelectedEntry IsNot Nothing Then SetHideButtonColor(CurrentSelectedEntry.Documents.GetByPageNumber(index).Hide)
    End Sub
#End Region

#Region " DTWAIN Scanning       "
    Private WithEvents _scanObject As New Scan
    Private _showUI As Boolean = False
    Private _scanType As enumScanType = enumScanType.ScanDocument
    Private _scanCurrentInsertBeforePage As Integer = -1
    Private _CreatingIndex As Boolean = False
    Private mZoomFactor As Double = 1.0

    Private Sub _scanObject_PageScanned(sender As Drawing.Image, e As EventArgs) Handles _scanObject.PageScanned
        Try
            Select Case ScanType
                ' Insert mode advances the insertion point after each page, so a batch keeps its
                ' scan order. The first page goes before page 3, the next before page 4, and so
                ' on.
                Case enumScanType.ScanDocument, enumScanType.Append
                    AppendOrInsertScanPage(sender)
                Case enumScanType.Insert
                    AppendOrInsertScanPage(sender, ScanCurrentInsertBeforePage)
                    ScanCurrentInsertBeforePage += 1
                Case enumScanType.RescanPage
                    RescanPage(sender)
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            ' The scanned image is disposed here in every case, including when saving it failed,
            ' so the save routines must not keep a reference to it.
            sender.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' pdocument stays Nothing when no entry is selected or the appeal has no record entry with
    ''' that ID. AppendOrInsertScanPage treats Nothing as a failure.
    ''' </summary>
    Private Sub CreateNewDocument(ByRef pdocument As cDocument)
        If CurrentSelectedEntry IsNot Nothing Then
            If Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID) Is Nothing Then Exit Sub

            pdocument = Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).CreateNew
            With pdocument
                .DocumentSequence = 1
                .PageSequence = Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).Count(1)
            End With

        End If
    End Sub
    Private Sub AppendOrInsertScanPage(ByVal img As System.Drawing.Image, Optional insertBeforePageNumber As Integer = -1)
        Dim pdocument As cDocument = Nothing
        CreateNewDocument(pdocument)
        If pdocument Is Nothing Then
            MessageBox.Show("An error has occurred and this page cannot be saved", "Image Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The new document is linked to the selected entry through the table name and the entry
        ' ID, and it is saved before its image is stored.
        With pdocument
            .SourceTableName = "tblAppealRecordEntry"
            .SourceTableID = CurrentSelectedEntry.AppealRecordEntryID
            .Save()
        End With
        Dim rDoc As cRecordDocument
        ' The page is encoded as TIFF into memory and handed to SaveImage with the "tif"
        ' extension.
        Using ms As New IO.MemoryStream
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Tiff)
            pdocument.SaveImage(ms, False, 0, True, "tif", True, True)
        End Using
        rDoc = New cRecordDocument(pdocument, CurrentSelectedEntry.ItemDate, CurrentSelectedEntry.ItemCaseNumber, CurrentSelectedEntry.CaseDocketSequence, False, 0)
        ' The default of -1, or any value of zero or below, appends the page. A positive page
        ' number inserts the page before that page.
        If insertBeforePageNumber > 0 Then
            CurrentSelectedEntry.Documents.InsertBeforePage(insertBeforePageNumber, rDoc)
        Else
            CurrentSelectedEntry.Documents.AddAnItem(rDoc, True)
        End If

    End Sub
    Public Sub RescanPage(ByVal img As System.Drawing.Image)
        Dim errmsg As Boolean = False

        ' Before anything is overwritten, both the entry and the document behind the current page
        ' must exist in the appeal. Otherwise the user gets the same message as for a failed
        ' append.
        If Appeal Is Nothing OrElse Appeal.AppealRecordEntries.GetByAppealRecordEntryID(CurrentSelectedEntry.AppealRecordEntryID) Is Nothing Then errmsg = True

        If Not errmsg AndAlso Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).GetByDocumentID(CurrentSelectedEntry.Documents.GetByPageNumber(CurrentSelectedEntryPageNumber).DocumentID) Is Nothing Then errmsg = True

        If errmsg Then
            MessageBox.Show("An error has occurred and this page cannot be saved", "Image Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The scan replaces the image of the document shown at CurrentSelectedEntryPageNumber. No
        ' new document is created.
        Dim pdoc As cDocument = Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).GetByDocumentID(CurrentSelectedEntry.Documents.GetByPageNumber(CurrentSelectedEntryPageNumber).DocumentID)
        Using ms As New IO.MemoryStream
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Tiff)
            pdoc.SaveImage(ms, True, 0, True, "", True, True)
        End Using
    End Sub



#End Region

#Region "Hiding docs and Evidence"

    Public Sub SendKeyDown(sender As Object, e As KeyEventArgs)
        ucAppealRecord_KeyDown(sender, e)
    End Sub


    ''' <summary>
    ''' Without a record, the getter returns False and the setter does nothing. Setting the value
    ''' also re-applies hiding to every evidence row.
    ''' </summary>
    Private Property IncludeEvidence As Boolean
        Get
            If TheRecord IsNot Nothing Then Return TheRecord.IncludeEvidence
            Return False
        End Get
        Set(value As Boolean)
            If Not TheRecord Is Nothing Then
                TheRecord.IncludeEvidence = value
                HideUnhideEvidence()
            End If
        End Set
    End Property
    Private Property UseRedactedImages As Boolean
        Get
            If TheRecord IsNot Nothing Then Return TheRecord.UseRedactedImages
            Return False
        End Get
        Set(value As Boolean)
            If Not TheRecord Is Nothing Then TheRecord.UseRedactedImages = value

        End Set
    End Property
#End Region

#Region " Properties            "
    Public Property ScanCurrentInsertBeforePage As Integer
        Get
            Return _scanCurrentInsertBeforePage
        End Get
        Set(value As Integer)
            _scanCurrentInsertBeforePage = value
        End Set
    End Property

    Public Property ScanType As enumScanType
        Get
            Return _scanType
        End Get
        Set(value As enumScanType)
            _scanType = value
        End Set
    End Property

    Public ReadOnly Property ScanObject As Scan
        Get
            Return _scanObject
        End Get
    End Property

    Public ReadOnly Property TheRecord As cRecord
        Get
            ' The record is fetched from the appeal once and then cached in _TheRecord. Assigning
            ' the WithEvents field also attaches the record's event handlers.
            If _TheRecord Is Nothing AndAlso Appeal IsNot Nothing Then
                _TheRecord = Appeal.TheRecord
            End If
            Return _TheRecord
        End Get
    End Property

    Public Property Appeal As cAppeal
        Get
            Return _Appeal
        End Get
        Set(value As cAppeal)
            ' The display is rebuilt when a different appeal is assigned, or when the grid holds
            ' no more than its header row. Re-assigning the same appeal to an empty grid therefore
            ' still fills it.
            If _Appeal IsNot value OrElse fgEntry.Rows.Count <= 1 Then
                ClearControl()
                _Appeal = value
                SetupDisplay()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the Appeal setter, this always clears and rebuilds the display, even for the same
    ''' appeal.
    ''' </summary>
    Private Sub ReloadAppeal(ByVal appeal As cAppeal)
        ClearControl()
        _Appeal = appeal
        SetupDisplay()
    End Sub

    Private Property CurrentDocumentIndex As Integer
        Get
            Return _CurrentDocumentIndex
        End Get
        Set(value As Integer)
            ' Values outside 0 to Count - 1, and the index already current, are ignored. For
            ' example, with 4 documents, setting 4 or -1 changes nothing.
            If value >= 0 AndAlso value <= MainDocuments.Count - 1 AndAlso _CurrentDocumentIndex <> value Then
                _CurrentDocumentIndex = value
                If MainDocuments.Count > 0 Then
                    Dim recordDocument As cRecordDocument = MainDocuments(value)
                    ' Evidence documents load with no case docket. Other documents load together
                    ' with the docket matching their CaseDocketID in their own case.
                    If recordDocument.IsEvidence Then
                        GetListCase(recordDocument.CaseNumber).CaseEvidences.GetByEvidenceID(recordDocument.CaseDocketID)
                        LoadDocument(recordDocument, Nothing)
                    Else
                        Dim caseDocket As cCaseDocket = GetListCase(recordDocument.CaseNumber).CaseDockets.GetByCaseDocketID(recordDocument.CaseDocketID)
                        LoadDocument(recordDocument, caseDocket)
                        caseDocket = Nothing
                    End If
                    recordDocument = Nothing
                Else
                    _CurrentDocumentIndex = -1
                    LoadDocument(Nothing, Nothing)
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property NewEntry As cIndexEntry
        Get
            If _NewEntry Is Nothing Then
                _NewEntry = New cIndexEntry(cIndexEntry.enumRecordEntryType.None, TheRecord.UseArabicNumbersForVolumes)
            End If
            Return _NewEntry
        End Get
    End Property

    Private Property CurrentSelectedEntry As cIndexEntry
        Get
            Return _CurrentSelectedEntry
        End Get
        Set(value As cIndexEntry)
            _CurrentSelectedEntry = value
        End Set
    End Property

    Private Property CurrentSelectedEntryPageNumber As Integer
        Get
            Return _CurrentSelectedEntryPageNumber
        End Get
        Set(value As Integer)
            ' Setting the page number reloads the page image only in Entry view. In case view, the
            ' number is just stored.
            _CurrentSelectedEntryPageNumber = value
            If ViewMode = enumViewMode.Entry Then
                LoadDocImage(_CurrentSelectedEntryPageNumber)
            End If
        End Set
    End Property

    Private Property ViewMode As enumViewMode
        Get
            Return _ViewMode
        End Get
        Set(value As enumViewMode)
            If _ViewMode <> value Then
                _ViewMode = value
                ' None shows the case panel, and any other mode shows the entry panel. Switching
                ' to the entry panel re-assigns the stored page number so the selected entry's
                ' current page is loaded.
                If _ViewMode = enumViewMode.None Then
                    pnlCaseView.Visible = True
                    pnlEntryView.Visible = False
                Else
                    pnlCaseView.Visible = False
                    pnlEntryView.Visible = True
                    If CurrentSelectedEntry IsNot Nothing Then
                        CurrentSelectedEntryPageNumber = _CurrentSelectedEntryPageNumber
                    End If
                End If
                SetVisibilityOfToolsutmView()
            End If
        End Set
    End Property
#End Region

#Region "Hiding docs and Evidence"
    Private Sub HideUnhideEvidence()
        If fgEntry.IsDisposed() OrElse fgEntry.Disposing Then Exit Sub
        Dim entryIndex As cIndexEntry = Nothing
        ' The loop starts below the fixed header rows and skips rows that carry no index entry.
        ' Evidence entries are hidden exactly when the record excludes evidence.
        For x As Integer = fgEntry.Rows.Fixed To fgEntry.Rows.Count - 1
            entryIndex = TryCast(fgEntry.Rows(x).UserData, cIndexEntry)
            If entryIndex Is Nothing Then Continue For
            If entryIndex.IsEvidenceEntry Then
                entryIndex.Hide = Not TheRecord.IncludeEvidence
                RefreshRow(fgEntry.Rows(x), entryIndex)
            End If
        Next
    End Sub
#End Region

#Region "Hide Buttons"

    Private _hidingEntries As Boolean = False
    Private docs As New Dictionary(Of String, cRecordDocument)
    Private evidences As New Dictionary(Of String, cRecordDocument)
    ''' <summary>
    ''' The colour starts as the empty Color value.
    ''' </summary>
    Private DefaultHideButtonColor As Color = New Color


#End Region
End Class
