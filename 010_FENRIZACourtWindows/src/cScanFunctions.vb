' Places scanned or imported page images into a cDocuments collection as TIFF pages, positioned by
' document sequence and page sequence according to a scan mode. A caller sets Documents,
' DocumentSequence and ScanMode (plus SetPageNumber for page-targeted modes), passes each page to
' HandlePageScanned, and finishes with HandleLastPageScanned, which trims leftover pages after a
' full rescan and saves the collection. The chosen mode is copied into a private current mode, and
' the rescan-page and insert handlers switch it to InsertPageAfter, so later sheets of the same
' batch land after the page just placed. ImportFile sends files picked in a dialog down the same
' per-page path, turning PDFs into TIFF pages or merging them into one PDF, and storing other file
' types as media entries.
Imports FENRIZA.Shared
Imports FENRIZA.Court.Business
Imports System.Drawing.Imaging

Public Class cScanFunctions
  Implements IDisposable

  ''' <summary>
  ''' Mode the caller chose; HandleLastPageScanned reads this one, while page placement reads
  ''' _currentScanMode.
  ''' </summary>
  Private _scanMode As enumScanMode = enumScanMode.Scan
  ''' <summary>
  ''' Working mode for the current batch; starts equal to _scanMode and may be switched to
  ''' InsertPageAfter after the first sheet.
  ''' </summary>
  Private _currentScanMode As enumScanMode = enumScanMode.Scan
  Private _scanWithUI As Boolean = False
  Private _documents As cDocuments = Nothing
  ''' <summary>
  ''' Page cursor that moves as pages arrive, unlike _setPageNumber, which keeps the starting page
  ''' the caller set.
  ''' </summary>
  Private _currentpageNumber As Integer = 0
  Private _setPageNumber As Integer = 0
  Private _documentSequence As Integer = 1

  Public Enum enumScanMode
    Scan = 0
    Append = 1
    RescanAll = 2
    RescanPage = 3
    InsertPageAfter = 4
    InsertPageBefore = 5
  End Enum

  Public Property ScanMode() As enumScanMode
    Get
      Return Me._scanMode
    End Get
    Set(ByVal value As enumScanMode)
      ' Assigning ScanMode always resets the working mode, so each new batch starts in the chosen
      ' mode.
      Me._scanMode = value
      Me._currentScanMode = value
      Select Case Me._scanMode
        ' RescanAll forces the start page to 1, so a SetPageNumber assigned before this mode is
        ' overwritten; for the other modes the earlier value stays.
        Case enumScanMode.RescanAll
          Me.SetPageNumber = 1
      End Select
    End Set
  End Property

  Private Property CurrentScanMode() As enumScanMode
    Get
      Return Me._currentScanMode
    End Get
    Set(ByVal value As enumScanMode)
      Me._currentScanMode = value
    End Set
  End Property

  Public Property ScanWithUI() As Boolean
    Get
      Return Me._scanWithUI
    End Get
    Set(ByVal value As Boolean)
      Me._scanWithUI = value
    End Set
  End Property

  Public Property Documents() As cDocuments
    Get
      Return Me._documents
    End Get
    Set(ByVal value As cDocuments)
      Me._documents = value
    End Set
  End Property

  Public Property SetPageNumber() As Integer
    Get
      Return Me._setPageNumber
    End Get
    Set(ByVal value As Integer)
      Me._setPageNumber = value
      ' Setting the start page also moves the cursor, so assigning it mid-batch restarts placement
      ' at that page.
      Me.CurrentPageNumber = Me._setPageNumber
    End Set
  End Property

  Public Property DocumentSequence() As Integer
    Get
      Return Me._documentSequence
    End Get
    Set(ByVal value As Integer)
      Me._documentSequence = value
    End Set
  End Property

  Private Property CurrentPageNumber() As Integer
    Get
      Return Me._currentpageNumber
    End Get
    Set(ByVal value As Integer)
      Me._currentpageNumber = value
    End Set
  End Property

  ''' <summary>
  ''' After RescanAll the cursor sits one past the last page written, so older pages of the same
  ''' document at or beyond it were not overwritten and are deleted. Example: a 5-page document
  ''' rescanned with 3 sheets leaves the cursor at 4, and pages 4 and 5 go. The collection is saved
  ''' in every mode.
  ''' </summary>
  Public Sub HandleLastPageScanned()
    If Me.Documents IsNot Nothing Then
      If Me.ScanMode = enumScanMode.RescanAll Then
        For Each d As cDocument In Me.Documents
          If d.DocumentSequence = Me.DocumentSequence Then
            If d.PageSequence >= Me.CurrentPageNumber Then
              d.Delete(False)
            End If
          End If
        Next
      End If
      Me.Documents.Save()
    End If
  End Sub

  ''' <summary>
  ''' Scan and Append both append through AddScanPage and ignore the page cursor. The image is
  ''' disposed at the end even when Documents is Nothing, so callers must not use it after this
  ''' call.
  ''' </summary>
  Public Sub HandlePageScanned(ByVal img As System.Drawing.Image)
    If Me.Documents IsNot Nothing Then
      If img IsNot Nothing Then
        Select Case Me.CurrentScanMode
          Case enumScanMode.Scan
            Me.AddScanPage(img)
          Case enumScanMode.Append
            Me.AddScanPage(img)
          Case enumScanMode.RescanAll
            Me.RescanAll(img)
          Case enumScanMode.RescanPage
            Me.RescanPage(img)
          Case enumScanMode.InsertPageAfter
            Me.InsertPageAfter(img)
          Case enumScanMode.InsertPageBefore
            Me.InsertPageBefore(img)
        End Select
      End If
    End If
    If img IsNot Nothing Then
      img.Dispose()
    End If
  End Sub

  Private Sub AddScanPage(ByVal img As System.Drawing.Image)
    ' Page numbering for appended pages is left to AddTiffDocument; only the document sequence is
    ' passed.
    Me.Documents.AddTiffDocument(Me.GetStream(img), Me.DocumentSequence)
  End Sub

  ''' <summary>
  ''' Overwrites the page at the cursor if it exists, otherwise creates it, then advances the
  ''' cursor, so successive sheets fill pages 1, 2, 3 and so on.
  ''' </summary>
  Private Sub RescanAll(ByVal img As System.Drawing.Image)
    If Me.Documents.GetByDocumentSequencePageSequence(Me.DocumentSequence, Me.CurrentPageNumber) IsNot Nothing Then
      Me.Documents.GetByDocumentSequencePageSequence(Me.DocumentSequence, Me.CurrentPageNumber).SaveImage(GetStream(img), False, 0, True, "", True, True)
    Else
      Dim doc As cDocument = Me.Documents.CreateNew
      With doc
        .DocumentSequence = Me.DocumentSequence
        .PageSequence = Me.CurrentPageNumber
        .SourceTableName = Me.Documents.ParentItem.GetTableName
        .SourceTableID = Me.Documents.ParentItem.ID
        .DocumentExtension = "tif"
        .Save()
        .SaveImage(GetStream(img), False, 0, True, "", True, True)
        .Save()
      End With
    End If
    Me.CurrentPageNumber += 1
  End Sub

  ''' <summary>
  ''' Replaces or creates only the page at the cursor, then switches to InsertPageAfter without
  ''' moving the cursor. Example: rescanning page 2 of 4 with two sheets replaces page 2, and the
  ''' second sheet becomes a new page 3 while the old pages 3 and 4 become 4 and 5.
  ''' </summary>
  Private Sub RescanPage(ByVal img As System.Drawing.Image)
    If Me.Documents.GetByDocumentSequencePageSequence(Me.DocumentSequence, Me.CurrentPageNumber) IsNot Nothing Then
      Me.Documents.GetByDocumentSequencePageSequence(Me.DocumentSequence, Me.CurrentPageNumber).SaveImage(GetStream(img), False, 0, True, "", True, True)
    Else
      Dim doc As cDocument = Me.Documents.CreateNew
      With doc
        .DocumentSequence = Me.DocumentSequence
        .PageSequence = Me.CurrentPageNumber
        .SourceTableName = Me.Documents.ParentItem.GetTableName
        .SourceTableID = Me.Documents.ParentItem.ID
        .DocumentExtension = "tif"
        .Save()
        .SaveImage(GetStream(img), False, 0, True, "", True, True)
        .Save()
      End With
    End If
    Me.CurrentScanMode = enumScanMode.InsertPageAfter
  End Sub

  ''' <summary>
  ''' When the cursor page exists, pages strictly after it move up one, the new page takes cursor +
  ''' 1 and the cursor follows it. When it does not exist, the page is created at the cursor and the
  ''' cursor stays, so the next sheet is inserted after it.
  ''' </summary>
  Private Sub InsertPageAfter(ByVal img As System.Drawing.Image)
    If Me.Documents.GetByDocumentSequencePageSequence(Me.DocumentSequence, Me.CurrentPageNumber) IsNot Nothing Then
      For Each d As cDocument In Me.Documents
        If d.DocumentSequence = Me.DocumentSequence Then
          If d.PageSequence > Me.CurrentPageNumber Then
            ' Shifted pages are not saved individually here; the collection Save in
            ' HandleLastPageScanned is the only save in this class that covers them.
            d.PageSequence += 1
          End If
        End If
      Next
      Dim doc As cDocument = Me.Documents.CreateNew
      With doc
        .DocumentSequence = Me.DocumentSequence
        .PageSequence = Me.CurrentPageNumber + 1
        .SourceTableName = Me.Documents.ParentItem.GetTableName
        .SourceTableID = Me.Documents.ParentItem.ID
        .DocumentExtension = "tif"
        .Save()
        .SaveImage(GetStream(img), False, 0, True, "", True, True)
        .Save()
      End With
      Me.CurrentPageNumber += 1
    Else
      Dim doc As cDocument = Me.Documents.CreateNew
      With doc
        .DocumentSequence = Me.DocumentSequence
        .PageSequence = Me.CurrentPageNumber
        .SourceTableName = Me.Documents.ParentItem.GetTableName
        .SourceTableID = Me.Documents.ParentItem.ID
        .DocumentExtension = "tif"
        .Save()
        .SaveImage(GetStream(img), False, 0, True, "", True, True)
        .Save()
      End With
    End If
  End Sub

  ''' <summary>
  ''' Pages at and after the cursor move up one and the new page takes the cursor number. The mode
  ''' then becomes InsertPageAfter, so the next sheet follows it. Example: inserting before page 2
  ''' of 3 renumbers pages 2 and 3 to 3 and 4, puts the new page at 2, and a second sheet becomes
  ''' page 3.
  ''' </summary>
  Private Sub InsertPageBefore(ByVal img As System.Drawing.Image)
    If Me.Documents.GetByDocumentSequencePageSequence(Me.DocumentSequence, Me.CurrentPageNumber) IsNot Nothing Then
      For Each d As cDocument In Me.Documents
        If d.DocumentSequence = Me.DocumentSequence Then
          If d.PageSequence >= Me.CurrentPageNumber Then
            d.PageSequence += 1
          End If
        End If
      Next
      Dim doc As cDocument = Me.Documents.CreateNew
      With doc
        .DocumentSequence = Me.DocumentSequence
        .PageSequence = Me.CurrentPageNumber
        .SourceTableName = Me.Documents.ParentItem.GetTableName
        .SourceTableID = Me.Documents.ParentItem.ID
        .DocumentExtension = "tif"
        .Save()
        .SaveImage(GetStream(img), False, 0, True, "", True, True)
        .Save()
      End With
    Else
      Dim doc As cDocument = Me.Documents.CreateNew
      With doc
        .DocumentSequence = Me.DocumentSequence
        .PageSequence = Me.CurrentPageNumber
        .SourceTableName = Me.Documents.ParentItem.GetTableName
        .SourceTableID = Me.Documents.ParentItem.ID
        .DocumentExtension = "tif"
        .Save()
        .SaveImage(GetStream(img), False, 0, True, "", True, True)
        .Save()
      End With
    End If
    Me.CurrentScanMode = enumScanMode.InsertPageAfter
  End Sub

  Private Function GetStream(ByVal img As System.Drawing.Image) As System.IO.Stream
    Dim s As System.IO.MemoryStream = New System.IO.MemoryStream
    ' Encodes as TIFF in memory and rewinds so the receiver reads from the start; the stream is
    ' not disposed here.
    img.Save(s, ImageFormat.Tiff)
    s.Position = 0
    Return s
  End Function

  ''' <summary>
  ''' Returns False when the dialog is cancelled, when nothing was added, or after an error has been
  ''' shown through ShowError. pageNumber only tracks whether anything was added.
  ''' </summary>
  Public Function ImportFile() As Boolean
    Try
      Dim retval As Boolean = True

      Dim Files As String() = Nothing
      Using dlg As New OpenFileDialog()
        dlg.Title = "Please navigate to the source file."
        dlg.Multiselect = True
        If dlg.ShowDialog() = DialogResult.OK Then
          Files = dlg.FileNames
        End If
      End Using

      Dim lstProcess As List(Of String) = New List(Of String)

      If Files IsNot Nothing Then
        Dim pageNumber As Integer = 1
        '--Loop through all the files
        For Each myfile As String In Files

          ' Text after the last dot, lower-cased; a name without a dot yields the whole path,
          ' which then matches neither "pdf" nor "tif".
          Dim fileType As String = myfile.Substring(myfile.LastIndexOf(".") + 1).ToLower
          Dim filesList As List(Of String) = Nothing
          ' PDFs are rasterised into TIFF page files only when documents are not stored as PDF/A;
          ' otherwise filesList stays Nothing and the PDF is queued for merging below.
          If CourtGlobal.Globals.Settings.StoreDocumentsAsPdfA = False Then
            If String.Compare(fileType, "pdf", True) = 0 Then
              Dim FileData() As Byte = Nothing
              Dim tw As IO.StreamWriter = Nothing
              Dim strPdfError As String = String.Empty
              Try
                FileData = IO.File.ReadAllBytes(myfile)
                Using oMemory As New System.IO.MemoryStream(FileData)
                  filesList = CourtGlobal.Globals.ConvertPDFToTiff(oMemory, strPdfError, tw, False)
                End Using
              Finally
                If FileData IsNot Nothing Then
                  Array.Resize(FileData, 0)
                  FileData = Nothing
                End If
                If tw IsNot Nothing Then
                  tw.Flush()
                  tw.Close()
                  tw.Dispose()
                  tw = Nothing
                End If
              End Try
            End If
          End If
          ' Only the exact extension "tif" takes this branch; a ".tiff" file reaches the media
          ' branch instead.
          If String.Compare(fileType, "tif", True) = 0 Then
            Dim img As System.Drawing.Image = Nothing

            'See if single pages are available
            If FENRIZA.Shared.ImageConversion.Tiff.PageCount(myfile) > 1 Then
              'Get as List of Bitmaps
              Dim bm As List(Of System.Drawing.Image) = FENRIZA.Shared.ImageConversion.Tiff.GetSinglePages(myfile)
              ' Each page goes through HandlePageScanned, so the current scan mode places it and
              ' that method disposes the bitmap.
              For Each i As System.Drawing.Bitmap In bm
                Me.HandlePageScanned(i)
                pageNumber += 1
              Next
              'Clear bmList
              bm.Clear()
              bm = Nothing
            Else
              img = System.Drawing.Image.FromFile(myfile)
              Me.HandlePageScanned(img)
              pageNumber += 1
            End If


          Else
            ' Page files produced from a PDF are loaded one by one and placed like scanned sheets.
            If filesList IsNot Nothing AndAlso filesList.Count > 0 Then
              For Each fl As String In filesList
                Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(fl)
                Me.HandlePageScanned(img)
                pageNumber += 1
              Next
            Else
              ' PDFs that were not rasterised, because PDF/A storage is on or conversion produced
              ' no pages, are collected and merged after the loop.
              If String.Compare(fileType, "pdf", True) = 0 Then
                lstProcess.Add(myfile)
              Else
                ' Home page Media 
                If Me.Documents IsNot Nothing AndAlso Me.Documents.ParentItem IsNot Nothing Then
                  ' Media entries always go to document sequence 1 and use the current count for
                  ' that sequence as their page number. The record is saved before and after the
                  ' image path is set, and again after the file is stored.
                  Dim docTemp As cDocument = Me.Documents.CreateNew
                  docTemp.DocumentExtension = String.Format("{0}.{1}", "MEDIA", fileType)
                  docTemp.DocumentSequence = 1
                  docTemp.PageSequence = Me.Documents.Count(docTemp.DocumentSequence)
                  docTemp.SourceTableName = Me.Documents.ParentItem.GetTableName
                  docTemp.SourceTableID = Me.Documents.ParentItem.ID
                  docTemp.Save()
                  docTemp.SetImagePath()
                  docTemp.Save()
                  docTemp.SaveImage(myfile, True, False)
                  docTemp.Save()
                  docTemp = Nothing
                  pageNumber += 1
                End If
                ' With PDF/A storage on, the conversion check runs after each media file, not just
                ' once at the end.
                If CourtGlobal.Globals.Settings.StoreDocumentsAsPdfA Then
                  ' Now convert all to PDF/A if not already done
                  Me.Documents.CheckConvertForPDFA(False)
                End If
              End If

            End If


          End If

        Next

        ' All queued PDFs become one merged document. Any existing documents are converted to
        ' PDF/A first, then the merged file is added as a new PDF entry in sequence 1.
        If lstProcess.Count > 0 Then
          ' should create a single PDF from the list of pages.
          Using oStream As System.IO.Stream = Me.CreateOnePdfFromMany(lstProcess)
            If Me.Documents.Count > 0 Then
              ' now convert the documents to PDFA if exists
              Me.Documents.ConvertToPDFA()
            End If
            ' now add the document to the list
            Dim docTemp As cDocument = Me.Documents.CreateNew
            docTemp.DocumentExtension = "pdf"
            docTemp.DocumentSequence = 1
            docTemp.PageSequence = Me.Documents.Count(docTemp.DocumentSequence)
            docTemp.SourceTableName = Me.Documents.ParentItem.GetTableName
            docTemp.SourceTableID = Me.Documents.ParentItem.ID
            docTemp.Save()
            docTemp.SetImagePath()
            docTemp.Save()
            docTemp.SaveImage(oStream, True, 0, True, "", True, True)
            docTemp.Save()
            docTemp = Nothing
            pageNumber += 1
          End Using
        End If

        ' pageNumber counts pages and media files added in the loop. The merged PDF also
        ' raises it.
        If pageNumber = 1 Then
          retval = False
        End If

        ' always call Convert for PDFA
        Me.Documents.CheckConvertForPDFA(False)

      Else
        ' No files were chosen in the dialog.
        retval = False
      End If
      Return retval
    Catch ex As System.Exception
      CourtGlobal.ShowError(ex, "")
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Appends every page of each file, in list order, into one ABCpdf document, then runs the bytes
  ''' through the Ghostscript PDF/A helper. Returns a MemoryStream over the result that the caller
  ''' must dispose, as ImportFile does with Using.
  ''' </summary>
  Public Function CreateOnePdfFromMany(listFilenames As List(Of String)) As System.IO.Stream
    Dim oStream As System.IO.Stream = Nothing
    Using theDoc As New WebSupergoo.ABCpdf11.Doc
      For Each sfile As String In listFilenames
        Using susedoc As New WebSupergoo.ABCpdf11.Doc
          susedoc.Read(sfile)
          theDoc.Append(susedoc)
        End Using
      Next
      'now change it to PDF/A if specified
      Dim documentData() As Byte
      documentData = theDoc.GetData
      documentData = FENRIZA.Shared.ImageManipulation.PDFHelper.UseGhostscriptToPDFA(documentData, True, Nothing, False, False)
      oStream = New System.IO.MemoryStream(documentData)
      ' Array.Resize gives the local variable a new empty array, so the stream keeps the original
      ' buffer intact.
      Array.Resize(documentData, 0)
      documentData = Nothing

    End Using
    Return oStream
  End Function

#Region " IDisposable Support "
  Private disposedValue As Boolean = False        ' To detect redundant calls
  ''' <summary>
  ''' Disposal only drops the reference to Documents; the collection itself is not disposed here.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  ' IDisposable
  Protected Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
        Me._documents = Nothing
      End If
    End If
    Me.disposedValue = True
  End Sub
#End Region

End Class
