' Holds the docket grid control's properties, its reactions to item changes and key presses, and
' the printing of docket images. The inner grid and the image viewer are both created on first
' access, through CaseDocketGrid and ImageControl. ImageControl returns Nothing until ParentCase
' is set. Setting DocketSelection uses user rights and redaction settings to decide whether the
' docket's images are shown, then updates buttons and puts focus back on the grid. Printing stores
' the document, start page and page total in shared fields before calling Print on the shared
' _DocPrinter. Its PrintPage handler then renders one bitmap per page and advances the page
' counter until it passes ToPage.
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Security.AccessControl
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Drarivan.NotateXpress10.Net
Imports C1.Win.C1FlexGrid
Imports Court.InCourt
Imports CourtConstants
Imports CourtControls
Imports CourtDataLayer
Imports CrystalDecisions.Shared
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Microsoft.VisualBasic.CompilerServices
Imports FENRIZA.Controls
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.InCourt
Imports FENRIZA.Court.Windows.ucCasePartiesGridControl
Imports FENRIZA.SharedRemoting
Imports DradaNo
Imports FENRIZALib

Partial Public Class ucCaseDocketGridControl
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region "Control Events"
#End Region

#Region "Class Data"

    ''' <summary>
    ''' Acts only on a change to a document's eRecordID. The docket that owns the document, reached
    ''' through ImageParent, has column 1 of its grid row invalidated and repainted at once. When
    ''' ImageParent is not a docket, TryCast yields Nothing and nothing is redrawn. Errors are shown
    ''' to the user, not thrown.
    ''' </summary>
    Public Sub HandleBaseItemChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs)
        Try
            If TypeOf e.Item Is cDocument Then
                Select Case e.PropertyName
                    Case "eRecordID"
                        Dim cCaseDocket As cCaseDocket = TryCast(DirectCast(e.Item, cDocument).ImageParent, cCaseDocket)
                        If TypeOf cCaseDocket Is cCaseDocket Then
                            CaseDocketGrid.fgDockets.Invalidate(GetRow(cCaseDocket), 1)
                            CaseDocketGrid.fgDockets.Update()
                        End If

                End Select

            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Finds the row by the item's ID alone; the ByRef argument is not reassigned.
    ''' </summary>
    Public Function GetRow(ByRef pBaseItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem) As Integer
        Return CaseDocketGrid.GetRowForCaseDocket(pBaseItem.ID)
    End Function



    ''' <summary>
    ''' The setter also pushes the value into the inner grid, and reading CaseDocketGrid creates
    ''' that grid if it does not exist yet.
    ''' </summary>
    Public Property ShowDisburseFundsOnly As Boolean
        Get
            Return _showDisburseFundsOnly
        End Get
        Set(value As Boolean)
            _showDisburseFundsOnly = value
            Me.CaseDocketGrid.ShowDisburseFundsOnly = value
        End Set
    End Property


    ''' <summary>
    ''' Works like ShowDisburseFundsOnly: the value is stored and also copied into the inner grid,
    ''' which is created if needed.
    ''' </summary>
    Public Property ShowDisburseGarnishmentFundsOnly As Boolean
        Get
            Return _showDisburseGarnishmentFundsOnly
        End Get
        Set(value As Boolean)
            _showDisburseGarnishmentFundsOnly = value
            Me.CaseDocketGrid.ShowDisburseGarnishmentFundsOnly = value
        End Set
    End Property


    ''' <summary>
    ''' Only stored; setting it has no other effect within this class part.
    ''' </summary>
    Public Property PreventChanges As Boolean
        Get
            Return _preventChanges
        End Get
        Set(value As Boolean)
            _preventChanges = value
        End Set
    End Property

    ''' <summary>
    ''' The setter shows or hides the clear-attachments button to match the value.
    ''' </summary>
    Public Property AllowClearAttachments As Boolean
        Get
            Return _AllowClearAttachments
        End Get
        Set(ByVal value As Boolean)
            _AllowClearAttachments = value
            Me.btnClearAttachments.Visible = _AllowClearAttachments
        End Set
    End Property

    ''' <summary>
    ''' Built on first read over the current CaseDockets collection, with this control as owner. It
    ''' is docked to fill its panel and takes this control's ReadOnly value. _Loading is True only
    ''' for the span of construction. The collection is passed only at build time, so assigning
    ''' CaseDockets later does not reach an existing grid through this getter.
    ''' </summary>
    Public ReadOnly Property CaseDocketGrid As ucCaseDocketGrid2
        Get
            If _CaseDocketGrid Is Nothing Then
                _Loading = True
                _CaseDocketGrid = New ucCaseDocketGrid2(CaseDockets, Me)
                _CaseDocketGrid.Name = "ucCaseDocketGrid"
                pnlGridControl_Fill_Panel.Controls.Add(_CaseDocketGrid)
                _CaseDocketGrid.Dock = DockStyle.Fill
                _CaseDocketGrid.BringToFront()
                _CaseDocketGrid.ReadOnly = [ReadOnly]
                _Loading = False
            End If
            Return _CaseDocketGrid

        End Get
    End Property

    ''' <summary>
    ''' ImageControl returns Nothing while this is Nothing, and the printing code reads it for job
    ''' names.
    ''' </summary>
    Property ParentCase() As cCase
        Get
            Return mcCase
        End Get
        Set(ByVal Value As cCase)
            mcCase = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter writes through the backing field _CaseDocketGrid, not the CaseDocketGrid
    ''' property. The grid must therefore already exist before this is set.
    ''' </summary>
    Property CasePetitionID() As Integer
        Get
            Return _casePetitionID
        End Get
        Set(ByVal Value As Integer)
            _casePetitionID = Value
            Me._CaseDocketGrid.CasePetitionID = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads return the base ClassObject. On set, the ItemAdded handler is removed from the old
    ''' collection before the new one is stored and subscribed. A replaced collection then stops
    ''' triggering refreshes, and assigning the same collection again leaves a single subscription.
    ''' </summary>
    Public Property CaseDockets() As cCaseDockets
        Get
            Return ClassObject
        End Get
        Set(ByVal value As cCaseDockets)
            'set the collection and listen for notifications
            If _ClassObject IsNot Nothing Then RemoveHandler _ClassObject.ItemAdded, AddressOf UpdateCaseDocketsControl
            ClassObject = value
            AddHandler _ClassObject.ItemAdded, AddressOf UpdateCaseDocketsControl
        End Set
    End Property
    ''' <summary>
    ''' Returns True at the first docket that has one or more documents. It returns False when the
    ''' collection is missing, or when every docket's Documents is Nothing or empty.
    ''' </summary>
    Private ReadOnly Property IsThereAtLeastOneCaseDocketDocument() As Boolean
        Get
            If CaseDockets Is Nothing Then Return False
            For Each docket As cCaseDocket In CaseDockets
                If docket.Documents IsNot Nothing AndAlso docket.Documents.Count > 0 Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Runs once per ItemAdded event and redraws the whole control for the parent case, so adding
    ''' three dockets causes three refreshes.
    ''' </summary>
    Private Sub UpdateCaseDocketsControl(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
        RefreshControl(mcCase)
    End Sub

    ''' <summary>
    ''' Unlike UpdateCaseDocketsControl, this first refreshes ParentCase.CaseDockets so the redraw
    ''' reads reloaded data. It needs ParentCase to be set.
    ''' </summary>
    Private Sub UpdateCaseDocketsControl2(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
        Me.ParentCase.CaseDockets.Refresh()
        RefreshControl(mcCase)
    End Sub

    ''' <summary>
    ''' Built once, on the first read after ParentCase is set. The viewer receives a ListDictionary
    ''' of the case's dockets, and the viewer's events are wired back to this control's handlers
    ''' before it is docked into its panel. Values assigned to this property are discarded.
    ''' </summary>
    Public Property ImageControl() As ucImage
        Get
            Dim ldict As ListDictionary
            If ParentCase Is Nothing Then Return Nothing
            If _ImageControl Is Nothing Then
                Dim ldcount As Integer
                ldict = New ListDictionary
                ldcount = 0
                For Each lcd As cCaseDocket In ParentCase.CaseDockets
                    ' Each key is the docket's table name, a pipe and its ID; a docket with ID 42
                    ' gets "<table name>|42". ListDictionary.Add throws on a repeated key, so two
                    ' dockets with the same key would stop the viewer being built.
                    ldict.Add(lcd.GetTableName & "|" & lcd.CaseDocketID.ToString, lcd)
                    ldcount += 1
                Next
                _ImageControl = New ucImage(ldict)
                _ImageControl.ReadOnly = [ReadOnly]
                RemoveHandler _ImageControl.LastImageOperation, AddressOf HandleLastImageOperation
                AddHandler _ImageControl.LastImageOperation, AddressOf HandleLastImageOperation
                RemoveHandler _ImageControl.ImageOperationsCompleted, AddressOf HandleImageOperationsCompleted
                AddHandler _ImageControl.ImageOperationsCompleted, AddressOf HandleImageOperationsCompleted
                RemoveHandler _ImageControl.DeletingImage, AddressOf HandleImageDelete
                AddHandler _ImageControl.DeletingImage, AddressOf HandleImageDelete
                RemoveHandler _ImageControl.SetSignatureLocation, AddressOf SetSignatureLocation
                AddHandler _ImageControl.SetSignatureLocation, AddressOf SetSignatureLocation
                RemoveHandler _ImageControl.CancelSignatureLocation, AddressOf CancelSignatureLocation
                AddHandler _ImageControl.CancelSignatureLocation, AddressOf CancelSignatureLocation
                RemoveHandler _ImageControl.DocumentFinalized, AddressOf FinalizeDocument
                AddHandler _ImageControl.DocumentFinalized, AddressOf FinalizeDocument
                RemoveHandler _ImageControl.ScanComplete, AddressOf HandleScanComplete
                AddHandler _ImageControl.ScanComplete, AddressOf HandleScanComplete
                RemoveHandler _ImageControl.ImageAccessTypeChanged, AddressOf HandleImageControlImageAccessTypeChanged
                AddHandler _ImageControl.ImageAccessTypeChanged, AddressOf HandleImageControlImageAccessTypeChanged
                ' Every other handler is removed before it is added. ImageChanged is added without
                ' a removal, and this block runs only while _ImageControl is Nothing, so it is
                ' attached once per new viewer.
                AddHandler _ImageControl.ImageChanged, AddressOf ImageChanged
                pnlImageControl.Controls.Add(_ImageControl)
                _ImageControl.TabStop = False
                _ImageControl.Dock = DockStyle.Fill
                _ImageControl.BringToFront()
                _ImageControl.Name = "ImageControl"
            End If
            Return _ImageControl

        End Get
        Set(ByVal Value As ucImage)
        End Set
    End Property

    ''' <summary>
    ''' Reading returns the grid's active docket. Assigning shows that docket's images, sets the
    ''' toolbar buttons and puts focus back on the docket table.
    ''' </summary>
    Public Property DocketSelection() As cCaseDocket
        Get
            Return CaseDocketGrid.GetActiveCaseDocket
        End Get
        Set(ByVal Value As cCaseDocket)
            ' Two rights drive the image decision below: ViewOriginalImages, held in
            ' lIsPublicTerminalUser, and PublicTerminalUser, held in blnPublicTerminalUser.
            Dim lIsPublicTerminalUser As Boolean = CourtGlobal.CurrentUser.Rights.CanAccess("ViewOriginalImages")
            Dim blnPublicTerminalUser As Boolean = CourtGlobal.CurrentUser.Rights.CanAccess("PublicTerminalUser")
            Dim CourtTypeCourtCodeRedact As cCourtTypeDocketCodeRedact
            ' The court-type redaction override is looked up only when the docket has a docket
            ' code and the collection's parent case has a court type. Otherwise it stays Nothing,
            ' and only the docket code's own DontSendToRedaction counts.
            If Value IsNot Nothing AndAlso Value.DocketCodeID > 0 AndAlso Me.CaseDockets IsNot Nothing AndAlso Me.CaseDockets.ParentCase IsNot Nothing AndAlso Me.CaseDockets.ParentCase.CourtTypeID > 0 Then
                CourtTypeCourtCodeRedact = CourtGlobal.Globals.CourtTypeDocketCodeRedacts.GetByCourtTypeIDAndDocketCodeID(Me.CaseDockets.ParentCase.CourtTypeID, Value.DocketCodeID)
            Else
                CourtTypeCourtCodeRedact = Nothing
            End If
            ' The docket code object is always constructed but only loaded for a real docket.
            ' Reading ImageControl on the next line may create the viewer.
            Dim DocketCode As New cDocketCode(CourtGlobal.Globals.Database, CourtGlobal.Globals)

            If Value IsNot Nothing Then DocketCode.Load(Value.DocketCodeID)
            ImageControl.ValidateImageModification(False)
            ' Images are withheld (SelectImage(Nothing)) only when every condition holds. The user
            ' has PublicTerminalUser but not ViewOriginalImages. The docket is saved (CaseID > 0)
            ' and not Redacted. Neither the override nor the docket code sets DontSendToRedaction.
            ' At least one document is not Redacted. Example: a public-terminal user opens such a
            ' docket with one redacted and one unredacted document, and the viewer is cleared.
            ' Every other path shows the docket.
            If Value IsNot Nothing AndAlso lIsPublicTerminalUser = False AndAlso blnPublicTerminalUser = True AndAlso Value.CaseID > 0 AndAlso Value.RedactStatus <> eRedactState.Redacted Then
                If CourtTypeCourtCodeRedact Is Nothing OrElse CourtTypeCourtCodeRedact.DontSendToRedaction = False Then
                    If DocketCode.DontSendToRedaction = False Then
                        ' All is True for an empty Documents list, so a docket with no documents
                        ' still goes to SelectImage(Value).
                        If Value.Documents.All(Function(x) x.RedactStatus = eRedactState.Redacted) = False Then
                            SelectImage(Nothing)
                        Else
                            SelectImage(Value)
                        End If
                    Else
                        SelectImage(Value)
                    End If
                Else
                    SelectImage(Value)
                End If
            Else
                SelectImage(Value)
            End If

            SetAssignButtons(Value)
            SetOtherButtons(Value)
            Try
                ' The copy button appears only when the grid is alive and the docket has
                ' documents. If an exception occurs, for example when Documents is Nothing, the
                ' button keeps its previous visibility.
                If Me.CaseDocketGrid.Disposing = False AndAlso Me.CaseDocketGrid.IsDisposed = False AndAlso Value IsNot Nothing AndAlso Value.Documents.Count > 0 Then
                    btnCopyImages.Visible = True
                Else
                    btnCopyImages.Visible = False
                End If

            Catch ex As Exception
                'Do Nothing
            End Try
            ' If anything here throws, the recorded-document button keeps its previous visibility.
            Try
                'transfer of documents is disabled by default.  if the docket has been recorded then enable it
                If Value IsNot Nothing AndAlso Value.Recorded Then
                    btnGetRecordedDocument.Visible = True
                Else
                    btnGetRecordedDocument.Visible = False
                End If
            Catch
                'just in case we have something on this form an user cant configure themselves out of
            End Try
            'returns the focus to the grid from any toolbar selections
            ActiveControl = CaseDocketGrid
            CaseDocketGrid.Focus()
            CaseDocketGrid.ActiveControl = CaseDocketGrid.fgDockets
            CaseDocketGrid.fgDockets.Focus()
            ' DoEvents processes pending window messages, such as the focus changes and repaints
            ' above, before the setter returns. Other queued events can also run at this point.
            Application.DoEvents()

        End Set
    End Property

    ''' <summary>
    ''' Another name for CaseDocketGrid, so reading it also creates the grid when needed.
    ''' </summary>
    Public ReadOnly Property CaseDocketGridControl() As ucCaseDocketGrid2
        Get
            Return CaseDocketGrid
        End Get
    End Property

    ''' <summary>
    ''' Returns mcQAGrid as it is, without the on-demand creation used for the grid and the viewer.
    ''' </summary>
    Public ReadOnly Property QAGrid() As PTGQAGrid
        Get
            Return mcQAGrid
        End Get
    End Property
#End Region

#Region "Class Events"
#End Region

#Region "Class Private Helper Functions"

#End Region

#Region "Class Subs"
#End Region

#Region "Class functions"

    ''' <summary>
    ''' Runs once per printed page. It fetches the bitmap for m_PrintPageNumber of m_PrintDocument,
    ''' draws it into the page less the hard margins, advances the counter and decides whether
    ''' another page follows.
    ''' </summary>
    Private Sub _DocPrinter_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _DocPrinter.PrintPage
        Try
            '/*
            '        * PageBounds = "bounds of the entire paper, including unprintable area"
            '        * ... on my laserjet: width 10.5 inches, height 14 inches (8.5x11, 1/2
            '        *     inch margins).
            '        *
            '        * We want to display the page at zoom% of its actual size on the screen
            '        * (and in the printed output.)  Factoring in the resolution of the screen
            '        * (which is normally 72 or 96 dpi) and the printer, we can calculate the
            '        * correct width and height that will yield that size.
            '        *
            '        * However, many (most?) graphics adapters ignore the dpi that the monitor
            '        * claims to have, and make assumptions based on the size of the monitor
            '        * that are for some reason often off by quite a bit (e.g., a monitor reporting
            '        * 96 dpi may result in images displayingly at 115% or 136% instead of the
            '        * intended 100%.)
            '        *
            '        * This means that the end result has very little to do with the resolution of
            '        * your monitor.  It also means that you cannot simply dpi-correct the
            '        * image - if you do, the image may be displayed at a *very* large size (thus,
            '        * the "userZoom factor" below - this helps the user scale their screen
            '        * correctly to match the real paper, but it means that the code won't necessarily
            '        * get it right for every user/monitor/display adapter combination.  However,
            '        * allowing the user to change the zoom accounts for this and allows you to
            '        * work around mistakes like these.)
            '        */

            Dim marginX As Integer = CInt(_DocPrinter.DefaultPageSettings.HardMarginX)
            Dim marginY As Integer = CInt(_DocPrinter.DefaultPageSettings.HardMarginY)
            ' Page bounds are in hundredths of an inch. Removing the hard margin from both sides
            ' of a page of 850 by 1100, with margins of 25, leaves 800 by 1050.
            Dim width As Integer = e.PageBounds.Width - 2 * marginX
            Dim height As Integer = e.PageBounds.Height - 2 * marginY

            ' The bitmap is rendered at the full page-bound size and then scaled down into the
            ' width and height computed above. It is disposed right after drawing, so only one
            ' page bitmap is held at a time.
            m_PrintBitmap = m_PrintDocument.GetBitMap(m_PrintPageNumber, e.PageBounds.Width, e.PageBounds.Height, False)
            If Not m_PrintBitmap Is Nothing Then
                Dim HAlignment As Integer = e.PageBounds.X + ((e.PageBounds.Width - 2 * marginX - m_PrintBitmap.Width) \ 2)
                Dim VAlignment As Integer = e.PageBounds.Y + ((e.PageBounds.Height - 2 * marginY - m_PrintBitmap.Height) \ 2)
                ' Draw the bitmap
                e.Graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                ' With OriginAtMargins at its default of False, point 0,0 of the print Graphics is
                ' the top-left of the printable area, so the image starts inside the hard margin.
                e.Graphics.DrawImage(m_PrintBitmap, 0, 0, width, height)
                m_PrintBitmap.Dispose()
                m_PrintBitmap = Nothing
            End If
            ' Set print page number
            m_PrintPageNumber += 1
            ' Set more flag
            e.HasMorePages = True
            ' Printing continues while the counter has not passed ToPage. Starting at page 3 with
            ' ToPage 5 prints pages 3, 4 and 5, and after page 5 the counter is 6 and the job
            ' ends. The flag is set only after drawing, so at least one page is always printed.
            If m_PrintPageNumber > e.PageSettings.PrinterSettings.ToPage Then e.HasMorePages = False
        Catch ex As Exception
            Dim excPrint As New ApplicationException("Error During Printing Document " & m_PrintDocument.ToString & " Page# " & m_PrintPageNumber.ToString & ": " & ex.Message, ex)
            ' An exception raised before HasMorePages is set leaves it False, which ends the job
            ' after this page.
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Prints pTotalPages pages starting at the document's PageSequence. Text-format documents,
    ''' matched by lower-cased extension against the viewer's list, go to the viewer's text control
    ''' with the document ID as the job name. In that case no page fields are touched. A total of
    ''' zero or less prints nothing.
    ''' </summary>
    Private Sub PrintPage(ByVal pcDocument As cDocument, ByVal pTotalPages As Integer, ByVal DisposePrinter As Boolean)
        Try
            If ImageControl._textControlFormats.Contains(pcDocument.DocumentExtension.ToLower) Then
                ImageControl._wordControl.TextControl1.Print(pcDocument.DocumentID.ToString)
                Return
            End If
            If pTotalPages <= 0 Then Exit Sub
            m_PrintDocumentTotalPagecount = pTotalPages
            m_PrintDocument = pcDocument
            ' Printing starts at the document's own PageSequence, not at page 1. ToPage is set
            ' from that start and the page total, so the run covers pTotalPages pages.
            m_PrintPageNumber = pcDocument.PageSequence
            If _DocPrinter Is Nothing Then _DocPrinter = New System.Drawing.Printing.PrintDocument
            ' PageSequence 4 with a total of 3 gives ToPage 6, so the handler renders pages 4, 5
            ' and 6.
            _DocPrinter.PrinterSettings.ToPage = m_PrintPageNumber + pTotalPages - 1
            ' With no printer name set, one is taken from Printing.GetPrinterName for
            ' Printers.Form. If that is blank as well, the method returns without printing and
            ' leaves the printer undisposed.
            If _DocPrinter.PrinterSettings.PrinterName.Length = 0 Then _DocPrinter.PrinterSettings.PrinterName = Printing.GetPrinterName(Printing.Printers.Form, 1)
            If _DocPrinter.PrinterSettings.PrinterName = "" Then Return
            ' The first resolution the printer reports is used. Margins are zeroed because the
            ' page handler places the image from PageBounds and the hard margins.
            _DocPrinter.DefaultPageSettings.PrinterResolution = _DocPrinter.PrinterSettings.PrinterResolutions(0)
            ' The job name reads ParentCase and the grid's active docket, so both must exist for
            ' printing to start.
            _DocPrinter.DocumentName = "DocketImage " & ParentCase.ToString & "/" & CaseDocketGrid.GetActiveCaseDocket.ToString
            _DocPrinter.DefaultPageSettings.Margins.Left = 0
            _DocPrinter.DefaultPageSettings.Margins.Right = 0
            _DocPrinter.DefaultPageSettings.Margins.Top = 0
            _DocPrinter.DefaultPageSettings.Margins.Bottom = 0
            _DocPrinter.PrinterSettings.Copies = 1
            ' Print runs the page handler for every page before it returns. The printer is
            ' disposed only when DisposePrinter is True; PrintDocument passes False so one printer
            ' serves each page run of a docket.
            _DocPrinter.Print()
            If DisposePrinter AndAlso Not _DocPrinter Is Nothing Then
                _DocPrinter.Dispose()
                _DocPrinter = Nothing
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Prints from an explicit page number instead of the document's PageSequence. A positive
    ''' pTotalPages becomes both ToPage and MaximumPage. With zero or less, PageNumber itself is the
    ''' last page: PageNumber 3 with total 0 sets ToPage 3 and prints only page 3. Unlike the other
    ''' overload, text formats are not checked and ToPage is not offset by the start page.
    ''' </summary>
    Private Sub PrintPage(ByVal pcDocument As cDocument, ByVal PageNumber As Integer, ByVal pTotalPages As Integer, ByVal DisposePrinter As Boolean)
        Try
            Dim lPageCount As Integer = PageNumber
            If pTotalPages > 0 Then
                m_PrintDocumentTotalPagecount = pTotalPages
                lPageCount = pTotalPages
            End If
            m_PrintDocument = pcDocument
            m_PrintPageNumber = PageNumber
            If _DocPrinter Is Nothing Then _DocPrinter = New System.Drawing.Printing.PrintDocument
            If _DocPrinter.PrinterSettings.PrinterName.Length = 0 Then _DocPrinter.PrinterSettings.PrinterName = Printing.GetPrinterName(Printing.Printers.Form, 1)
            If _DocPrinter.PrinterSettings.PrinterName = "" Then Return
            _DocPrinter.DefaultPageSettings.Margins.Left = 0
            _DocPrinter.DefaultPageSettings.Margins.Right = 0
            _DocPrinter.DefaultPageSettings.Margins.Top = 0
            _DocPrinter.DefaultPageSettings.Margins.Bottom = 0
            _DocPrinter.DefaultPageSettings.PrinterResolution = _DocPrinter.PrinterSettings.PrinterResolutions(0)
            _DocPrinter.DocumentName = "DocketImage Page# " & PageNumber.ToString & ":" & ParentCase.ToString & "/" & CaseDocketGrid.GetActiveCaseDocket.ToString
            ' FromPage and MinimumPage are fixed at 1. The page handler ignores FromPage, starts
            ' at m_PrintPageNumber and stops once the counter passes ToPage.
            _DocPrinter.PrinterSettings.FromPage = 1
            _DocPrinter.PrinterSettings.ToPage = lPageCount
            _DocPrinter.PrinterSettings.MinimumPage = 1
            _DocPrinter.PrinterSettings.MaximumPage = lPageCount
            _DocPrinter.Print()
            If DisposePrinter AndAlso Not _DocPrinter Is Nothing Then
                _DocPrinter.Dispose()
                _DocPrinter = Nothing
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Prints each document of the image class that has a current image and the given
    ''' DocumentSequence. Each one is printed under the control's _ImageAccessType, which falls back
    ''' to Current when Original is requested but no original image exists. The document's own
    ''' access type is restored afterwards.
    ''' </summary>
    Private Sub PrintDocument(ByVal pcImageclass As IImageClass, ByVal pDocSequence As Integer, ByVal DisposePrinter As Boolean)
        Try
            If _DocPrinter Is Nothing Then _DocPrinter = New System.Drawing.Printing.PrintDocument
            ' ToList iterates a copy of the collection, so changes to Documents during printing do
            ' not disturb the loop.
            For Each cdoc As cDocument In pcImageclass.Documents.ToList
                If cdoc.HasCurrentImage AndAlso cdoc.DocumentSequence = pDocSequence Then
                    Dim type As eImageAccessType = cdoc.ImageAccessType
                    cdoc.ImageAccessType = _ImageAccessType
                    If _ImageAccessType = eImageAccessType.Original AndAlso cdoc.HasOriginalImage = False Then
                        cdoc.ImageAccessType = eImageAccessType.Current
                    End If
                    ' Plain images print one page starting at their own PageSequence. PDFs fetch
                    ' page 1 of the sequence and print its PageCount pages, starting from page 1.
                    ' Other types loop from 1 to that first page's PageSequence: the first pass
                    ' uses that value as the total, and later passes print a single page each.
                    If cdoc.eDocumentExtension = eImageType.Image Then
                        'get the image data
                        PrintPage(cdoc, 1, False)
                    ElseIf cdoc.eDocumentExtension = eImageType.PDFDocument Then
                        Dim ldoc As cDocument = pcImageclass.Documents.GetByDocumentSequencePageSequence(pDocSequence, 1)
                        PrintPage(ldoc, 1, ldoc.PageCount, False)
                    Else
                        Dim ldoc As cDocument = pcImageclass.Documents.GetByDocumentSequencePageSequence(pDocSequence, 1)
                        For lint As Integer = 1 To ldoc.PageSequence
                            If lint = 1 Then
                                PrintPage(ldoc, lint, ldoc.PageSequence, False)
                            Else
                                PrintPage(ldoc, lint, 0, False)
                            End If
                        Next
                    End If
                    If cdoc.ImageAccessType <> type Then cdoc.ImageAccessType = type
                End If
            Next
            If DisposePrinter AndAlso Not _DocPrinter Is Nothing Then
                _DocPrinter.Dispose()
                _DocPrinter = Nothing
            End If
        Catch ex As Exception
            ' Failures are rethrown to the caller. The document being printed then keeps the
            ' access type that was set for printing.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Prints every image of the case after one confirmation and one printer dialog. The count
    ''' shown comes from the parent case's total image count. Printing walks this control's
    ''' CaseDockets by docket date and sequence number, and each docket's documents by document and
    ''' page sequence. Every distinct document sequence goes through PrintDocument on the shared
    ''' printer.
    ''' </summary>
    Private Sub PrintAllDocuments()
        Dim lMsg As String = "Print {0} Pages?"
        Dim lCount As Integer
        Dim lIntDocSeq As Integer
        Dim lImageClass As IImageClass
        lCount = ParentCase.CaseDockets.GetTotalImageCount
        lMsg = String.Format(lMsg, lCount.ToString)
        ' Any answer other than Yes returns before the printer is touched.
        If MessageBox.Show(lMsg, "Printing", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Return
        CaseDockets.Sort("DocketDate ASC, DocketSequenceNumber ASC")
        ' A fresh printer object replaces any earlier one, so the dialog starts from default
        ' settings.
        _DocPrinter = New System.Drawing.Printing.PrintDocument()
        'loop through dockets
        'sort dictionary data by Docket date
        Using pd As New PrintDialog
            pd.Document = _DocPrinter
            pd.UseEXDialog = True
            ' Cancelling the dialog returns and leaves the new, unused printer in _DocPrinter.
            If pd.ShowDialog <> DialogResult.OK Then Return
            _DocPrinter.PrinterSettings.PrinterName = pd.PrinterSettings.PrinterName
        End Using
        lIntDocSeq = 0
        lImageClass = Nothing
        For Each docket As cCaseDocket In CaseDockets
            If docket.Documents.Count > 0 Then
                'loop through documents
                docket.Documents.Sort("DocumentSequence, PageSequence")
                lImageClass = docket
                ' DistinctDocumentSequences yields strings, which are converted with CIntFromObj
                ' before printing.
                For Each lint As String In lImageClass.Documents.DistinctDocumentSequences
                    lIntDocSeq = CIntFromObj(lint)
                    PrintDocument(lImageClass, lIntDocSeq, False)
                Next
            End If
        Next
        ' The shared printer is replaced after the run, so later single-document prints do not
        ' carry over the printer chosen in the dialog.
        _DocPrinter = New System.Drawing.Printing.PrintDocument()
    End Sub

    ''' <summary>
    ''' The clerk seal button shows only when the stamp-certification party from the settings is
    ''' among the party counties and the user has the ApplySealWithName right.
    ''' </summary>
    Private Sub SetAvailabilityOfClerkSig()
        Dim lCourtClerk As cParty = Nothing
        If CourtGlobal.Globals.PartyCounties.Contains(CourtGlobal.Globals.Settings.StampCertificationPartyID) Then lCourtClerk = CourtGlobal.Globals.PartyCounties.GetByID(CourtGlobal.Globals.Settings.StampCertificationPartyID)
        btnaddSig10.Visible = (lCourtClerk IsNot Nothing) AndAlso (CurrentUser.Rights.CanAccess("ApplySealWithName"))
        lCourtClerk = Nothing

    End Sub

    ''' <summary>
    ''' Removes the customize and toolbar entries from the list menu. Each time the menu opens, the
    ''' send-documents button is synced with the ShowSendToOnCaseDockets setting.
    ''' </summary>
    Private Sub utmDockets_BeforeToolbarListDropdown(sender As Object, e As BeforeToolbarListDropdownEventArgs)
        e.ShowCustomizeMenuItem = False
        e.ShowToolbarMenuItems = False
        If btnSendDocuments IsNot Nothing Then
            btnSendDocuments.Visible = CourtGlobal.Settings.ShowSendToOnCaseDockets

        End If

    End Sub


    ''' <summary>
    ''' Toolbar menus are rebuilt only for changes to the docket that is active in the grid, and
    ''' only while the grid exists and is not being disposed. _CaseDocketGrid is checked directly so
    ''' this handler does not create the grid.
    ''' </summary>
    Private Sub ucCaseDocketGridControl_BaseItemChanged(sender As Object, e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles Me.BaseItemChanged
        If e.PropertyName = "HideFromWeb" OrElse e.PropertyName = "DocumentCount" OrElse e.PropertyName = "IsSealed" OrElse e.PropertyName = "DocketIcon" Then
            If _CaseDocketGrid IsNot Nothing AndAlso _CaseDocketGrid.IsDisposed = False AndAlso _CaseDocketGrid.Disposing = False Then
                If e.Item Is CaseDocketGrid.GetActiveCaseDocket() Then
                    SetDocketToolMenus(DirectCast(e.Item, cCaseDocket))
                End If
            End If
        End If

        ' An IsSealed change is treated as coming from a docket, active or not. When the docket is
        ' sealed and OnlyCanAccess("ViewSealedCaseDocket") is False, the viewer shows its sealed
        ' display. Otherwise the docket's images are selected again.
        If e.PropertyName = "IsSealed" Then
            If DirectCast(e.Item, cCaseDocket).IsSealed AndAlso CourtGlobal.Rights.OnlyCanAccess("ViewSealedCaseDocket") = False Then
                ImageControl.LoadSealed()

            Else
                SelectImage(DirectCast(e.Item, cCaseDocket))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles the copy and paste keys, then passes every key on to the viewer.
    ''' </summary>
    Private Sub ucCaseDocketGridControl_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim LNCommand As Keys = e.KeyData
        ' Copying needs a selected docket plus a current image class and document in the viewer.
        ' Without them, the user is asked to select a docket with images.
        If LNCommand = CourtKeys.CopyImages Then
            If DocketSelection IsNot Nothing AndAlso ImageControl.CurrentImageClass IsNot Nothing AndAlso ImageControl.CurrentDocument IsNot Nothing Then
                CopyImagesToFrmMain()
            Else
                MessageBox.Show("Please select a docket with images", "No Images Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            e.Handled = True
        ElseIf LNCommand = CourtKeys.PasteImages Then
            ' For a case whose court type code is X, pasting needs update rights on
            ' AccessCourtType_X. Without them, the key is swallowed with no message.
            Dim lAccessForCurrentCase As Boolean = True
            If ParentCase IsNot Nothing AndAlso ParentCase.CourtType IsNot Nothing AndAlso Not CourtGlobal.Rights.CanUpdate(String.Format("AccessCourtType_{0}", ParentCase.CourtTypeCode)) Then lAccessForCurrentCase = False
            If lAccessForCurrentCase Then
                ' Only a saved docket (ID above zero) accepts pasted images, and only after the
                ' user confirms.
                If DocketSelection IsNot Nothing AndAlso DocketSelection.CaseDocketID > 0 Then
                    If MessageBox.Show("Are you sure you wish to paste the images here?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        PasteImagesFromfrmMain()
                    End If
                Else
                    MessageBox.Show("Please select a docket", "No Docket Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            e.Handled = True
        End If
        ' ImageControl is Nothing while no parent case is set, hence the check. Otherwise reading
        ' it may create the viewer. Keys already marked handled are passed on as well.
        If ImageControl IsNot Nothing Then
            ImageControl.PassAlongKeyDown(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Tool permissions are recomputed on every ReadOnly change.
    ''' </summary>
    Private Sub ucCaseDocketGridControl_ReadOnlyChanged(sender As Object, e As System.EventArgs) Handles Me.ReadOnlyChanged
        SetToolPermissions()
    End Sub

    ''' <summary>
    ''' Commits any cell edit in the docket table when a viewer toolbar action occurs. Errors are
    ''' ignored, and the grid is never created here.
    ''' </summary>
    Private Sub HandleImageViewerToolBarAction(sender As Object, e As EventArgs)
        Try
            If _CaseDocketGrid IsNot Nothing Then _CaseDocketGrid.fgDockets.FinishEditing()
        Catch
        End Try
    End Sub

    Private Sub utmDockets_EnabledChanged(sender As Object, e As EventArgs) Handles utmDockets.EnabledChanged

    End Sub

#End Region

End Class
