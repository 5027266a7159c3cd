' Shows a selected docket's images and data fields in the docket grid control, and turns a
' docket's pages into an email attachment. SelectImage is the main entry point. It clears the
' viewer, shows the sealed view, or runs LoadImages, then updates the pane caption through
' SetDockedCaption and sets the finalize button. RaiseSendEmail calls AddToEmail, which works on
' DocketSelection: it reloads original or redacted image streams, resolves pages through
' GetPagesFromSelection, cleans the name with GetAttachmentName, builds one PDF and raises
' AddAttachment before SendEmail. LoadDataFields and DisplayRADDocket put a PTGQAGrid into pnlData
' and keep it in mcQAGrid, which SaveQCGrid saves later.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl
Imports System.IO
Imports FENRIZA.Shared.ImageManipulation
Imports FENRIZA.Shared.File


Partial Public Class ucCaseDocketGridControl
    Inherits FENRIZABaseCollectionUC

    ''' <summary>
    ''' Sets the caption that appears at the top of the window
    ''' </summary>
    ''' <param name="pcaseDocket"></param>
    ''' <param name="newDocket"></param>
    ''' <remarks></remarks>
    Public Sub SetDockedCaption(ByVal pcaseDocket As cCaseDocket, ByVal newDocket As Boolean)
        ' Every caption starts with the parent case number, so without a parent case the pane text
        ' is left alone.
        If Not ParentCase Is Nothing Then

            Dim dcp As DockablePaneBase = Nothing

            ' A floating pane, when there is one, gets the caption instead of the docked
            ' ImageViewer pane.
            If Not CurrentFloatingPane Is Nothing Then
                dcp = CurrentFloatingPane
            Else
                ' The key lookup, the ControlPanes check and the "ImageViewer" membership test all
                ' have to pass before the indexed lookup on the next line is attempted.
                If udmDockets.PaneFromKey("ImageControl") IsNot Nothing AndAlso udmDockets.ControlPanes.Contains("ImageControl") AndAlso
                        CType(udmDockets.PaneFromKey("ImageControl").DockAreaPane, DockableGroupPane).Panes.Contains("ImageViewer") Then
                    dcp = CType(udmDockets.PaneFromKey("ImageControl").DockAreaPane, DockableGroupPane).Panes("ImageViewer")
                End If
            End If

            If Not dcp Is Nothing Then

                If newDocket Then
                    dcp.Text = String.Format("{0}    NEW DOCKET", ParentCase.CaseNumber)
                Else
                    ' The code in parentheses is looked up in Globals.DocketCodes by ID, and only
                    ' for a real code other than FREETYPE, giving "Case# <number> <short date>
                    ' (<code>) <text>". Otherwise the parentheses are left out.
                    If pcaseDocket.DocketCodeID > 0 AndAlso Not pcaseDocket.DocketCodeObject Is Nothing AndAlso pcaseDocket.DocketCodeObject.DocketCode <> "FREETYPE" Then
                        dcp.Text = String.Format("Case# {0} {1} ({2}) {3}", ParentCase.CaseNumber, pcaseDocket.DocketDate.ToShortDateString, Globals.DocketCodes(pcaseDocket.DocketCodeID).DocketCode, pcaseDocket.DocketText)
                    Else
                        dcp.Text = String.Format("Case# {0} {1} {2}", ParentCase.CaseNumber, pcaseDocket.DocketDate.ToShortDateString, pcaseDocket.DocketText)
                    End If
                End If

                ' Show comes before Activate so that a hidden pane is made visible before it takes
                ' focus.
                dcp.Show()
                dcp.Activate()
                dcp = Nothing
            End If


        End If

    End Sub


    ''' <summary>
    ''' Checks run in this order: no docket clears the viewer, a sealed docket without the
    ''' ViewSealedCaseDocket right shows the sealed view, and anything else loads normally. The
    ''' sealed branch leaves the caption and finalize button as they were.
    ''' </summary>
    Public Sub SelectImage(ByRef pcCasedocket As cCaseDocket)
        Try
            If pcCasedocket Is Nothing Then
                ImageControl.Visible = False
                ImageControl.LoadNothing()
                If ugbImageControl.Text.Length > 0 Then ugbImageControl.Text = " "
                Return
            ElseIf pcCasedocket.IsSealed AndAlso Not Rights.OnlyCanAccess("ViewSealedCaseDocket") Then
                ImageControl.Visible = True
                ImageControl.LoadSealed()

            Else
                ' While _Loading is set nothing is loaded, but the Finally block still unfreezes
                ' and refreshes the panels.
                If _Loading Then Return

                ' Painting stays frozen while the panel is rebuilt. Finally unfreezes it again, so
                ' an exception cannot leave the panel frozen.
                FreezePainting(pnlData, True)

                ' Removes any data grid left from the previous docket before the images are
                ' loaded.
                pnlData.Controls.Clear()

                LoadImages(pcCasedocket)
                utcRightSide.Tabs("Image").Selected = True

                If Not utcRightSide Is Nothing Then
                    utcRightSide.Visible = True
                    utcRightSide.BringToFront()
                End If


                SetDockedCaption(pcCasedocket, False)

                ' The finalize button shows only when action was taken and has not yet been
                ' finalized.
                If pcCasedocket.ActionTaken = enumActionTakenType.Yes AndAlso Not pcCasedocket.ActionFinalized Then
                    btnFinalizeDoccument.Visible = True
                Else
                    btnFinalizeDoccument.Visible = False
                End If

                FreezePainting(pnlData, False)

            End If
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            FreezePainting(pnlData, False)
            pnlData.Refresh()
            pnlImageControl.Refresh()

        End Try

    End Sub

    Private Sub PinFloatingPanes()

    End Sub


    Private Sub LoadImages(ByRef pcCaseDocket As cCaseDocket)
        Try


            If pcCaseDocket Is Nothing Then
                ImageControl.Visible = False
                ImageControl.LoadNothing()
                If ugbImageControl.Text.ToString.Length > 0 Then ugbImageControl.Text = " "
                Return
            End If

            ' Documents are reloaded before the viewer is pointed at them, so pages added or
            ' removed elsewhere are seen.
            pcCaseDocket.ReloadDocuments()


            If Not pcCaseDocket Is Nothing Then
                ' The viewer's collection is keyed "<table name>|<CaseDocketID>", for example
                ' "<table>|42". An existing entry is replaced so the viewer holds the freshly
                ' reloaded docket object.
                If Not ImageControl.TheImageCollection.Contains(pcCaseDocket.GetTableName & "|" & pcCaseDocket.CaseDocketID.ToString) Then
                    ImageControl.TheImageCollection.Add(pcCaseDocket.GetTableName & "|" & pcCaseDocket.CaseDocketID.ToString, pcCaseDocket)
                Else
                    ImageControl.TheImageCollection.Item(pcCaseDocket.GetTableName & "|" & pcCaseDocket.CaseDocketID.ToString) = pcCaseDocket
                End If

                ' Only saved dockets (ID above zero) get pages; an unsaved docket shows an empty
                ' viewer.
                If pcCaseDocket.ID > 0 Then
                    ImageControl.Visible = True
                    Dim document As cDocument = Nothing
                    ' The first page of the first document sequence decides the viewer mode: a Pdf
                    ' or Unsupported extension opens in Pdf mode, anything else in image mode.
                    If pcCaseDocket.Documents(0) IsNot Nothing Then
                        document = pcCaseDocket.Documents(0).GetByDocumentSequencePageSequence(1, 1)
                    End If
                    If document IsNot Nothing AndAlso (document.eDocumentExtension = eImageType.Pdf Or document.eDocumentExtension = eImageType.Unsupported) Then
                        ImageControl.SelectImage(pcCaseDocket.GetTableName, pcCaseDocket.ID.ToString, 1, 1, , eDocType.Pdf)
                    Else
                        ImageControl.SelectImage(pcCaseDocket.GetTableName, pcCaseDocket.ID.ToString, 1, 1)
                    End If

                    ImageControl.ShowReorderPages(False)
                Else
                    ImageControl.Visible = False
                    ImageControl.LoadNothing()
                End If
            Else
                ImageControl.Visible = False
                ImageControl.LoadNothing()
            End If

            ImageControl.BringToFront()

        Catch ex As Exception
            ShowError(ex)
        Finally
            ImageControl.Refresh()
        End Try


    End Sub

    ''' <summary>
    ''' Returns the 1-based position of the first matching name, or 0 when it is absent. For
    ''' {"a","b"}, "b" gives 2. If an error is shown, the function falls through and returns 0.
    ''' </summary>
    Private Shared Function NameExists(ByVal psControlName As String, ByRef pArray() As String) As Integer
        Try
            Dim i As Integer = 1
            For Each s As String In pArray
                If psControlName = s Then Return i
                i += 1
            Next
            Return 0
        Catch ex As Exception

            ShowError(ex, "")

        End Try
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the name, appending it when new. For {"a","b"} and "c", the
    ''' upper bound 1 grows to 2 and Length 3 is returned, which is the new item's position. A
    ''' Nothing array becomes a one-element array, and because pArray is ByRef the caller sees the
    ''' resized array.
    ''' </summary>
    Private Function AddName(ByVal psControlName As String, ByRef pArray() As String) As Integer
        Try
            If Not pArray Is Nothing Then

                Dim i As Integer = NameExists(psControlName, pArray)
                If i = 0 Then
                    Dim iCurrentMax As Integer = pArray.GetUpperBound(0)
                    ReDim Preserve pArray(iCurrentMax + 1)
                    pArray(iCurrentMax + 1) = psControlName
                    Return pArray.Length
                Else
                    Return i
                End If
            Else
                ReDim pArray(0)
                pArray(0) = psControlName
                Return 1
            End If
        Catch ex As Exception

            ShowError(ex, "")

        End Try
    End Function

    ''' <summary>
    ''' Builds a QA grid for the record that the docket points at through SourceTableName and
    ''' SourceTableID. The class built from the table name is used only for its type; the object
    ''' itself comes from mcCase.GetChild. Returns False when no class matches, when the record is
    ''' the case itself, when the child is not found, or when an error occurs.
    ''' </summary>
    Private Function LoadDataFields(ByRef pcCasedocket As cCaseDocket) As Boolean
        Try
            FreezePainting(ImageControl, True)
            LoadDataFields = True
            pnlData.Visible = True
            pnlData.BringToFront()

            Dim lbaseitem As FENRIZABaseClassItem


            lbaseitem = CType(DataLayer.CreateClassByTableName(pcCasedocket.SourceTableName, False), FENRIZABaseClassItem)

            If lbaseitem Is Nothing Then
                Return False
            End If

            Dim tp As Type = lbaseitem.GetType()

            If tp.Equals(GetType(cCase)) Then
                Return False
            Else
                lbaseitem = mcCase.GetChild(tp, pcCasedocket.SourceTableID, True)
            End If

            If lbaseitem Is Nothing Then Return False

            ' mcQAGrid keeps the grid so SaveQCGrid can save its source object later.
            mcQAGrid = New PTGQAGrid
            mcQAGrid.TemplateKey = Globals.DocketCodes(pcCasedocket.DocketCodeID).TemplateKey


            mcQAGrid.SourceObjects.Add(lbaseitem)
            mcQAGrid.ReadOnly = Me.ReadOnly
            pnlData.Controls.Add(mcQAGrid)


            mcQAGrid.TabStop = False


            mcQAGrid.Dock = DockStyle.Fill
            mcQAGrid.BringToFront()
        Catch ex As Exception

            LoadDataFields = False
            ShowError(ex, "")

        Finally
            FreezePainting(ImageControl, False)

        End Try
    End Function

    ''' <summary>
    ''' Saves the first source object of the grid last built by LoadDataFields or DisplayRADDocket.
    ''' Its sender/EventArgs signature lets it act as an event handler.
    ''' </summary>
    Private Sub SaveQCGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            CType(mcQAGrid.SourceObjects(0), FENRIZABaseClassItem).Save()
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub


    ''' <summary>
    ''' Unlike LoadDataFields, this clears pnlData itself, calls RebuildQA before adding the grid,
    ''' and switches to the Data tab. The template comes from the given docket code.
    ''' </summary>
    Public Sub DisplayRADDocket(ByRef pcBaseItem As FENRIZABaseClassItem, ByRef pcDocketCode As cDocketCode)
        Try
            pnlData.Controls.Clear()
            mcQAGrid = New PTGQAGrid

            mcQAGrid.ReadOnly = Me.ReadOnly

            mcQAGrid.SourceObjects.Add(pcBaseItem)
            mcQAGrid.TemplateKey = pcDocketCode.TemplateKey

            mcQAGrid.RebuildQA(False)

            pnlData.Controls.Add(mcQAGrid)

            mcQAGrid.Dock = DockStyle.Fill

            mcQAGrid.BringToFront()
            utcRightSide.Tabs("Data").Selected = True
        Catch ex As Exception

            ShowError(ex, "")

        End Try
    End Sub

    Private Sub DisplayTotalPageCount()
        If Not mcCase Is Nothing AndAlso Not mcCase.CaseDockets Is Nothing Then
            ' The dockets are refreshed first so the total counts pages added since they were
            ' loaded.
            mcCase.CaseDockets.Refresh()
            MessageBox.Show("Total Page Count = " & (mcCase.CaseDockets.GetTotalImageCount()).ToString, "Page Count", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    ''' <summary>
    ''' Turns text such as "3-5,1,3" into a sorted list with no repeats. Ranges {"3-5"} add 3, 4 and
    ''' 5 to the single pages {"1","3"}, giving {1,3,4,5}. Blank input gives an empty list, while
    ''' any invalid entry shows a message and returns Nothing.
    ''' </summary>
    Private Function GetPagesFromSelection(ByVal pageSelection As String, Optional getPDFPages As Boolean = False) As List(Of Integer)
        Dim duplicates As New List(Of Integer)
        Dim ErrorMessage As String = Nothing
        If Not String.IsNullOrWhiteSpace(pageSelection) Then

            'parse selection
            Dim PageList As String() = pageSelection.Split({","c}, StringSplitOptions.RemoveEmptyEntries)


            Dim sRanges As List(Of String) = PageList.Where(Function(x) x.Contains("-")).ToList
            Dim sPages As List(Of String) = PageList.Except(sRanges).ToList

            ' A range is used only when it has exactly two numeric ends. "a-3" or "-3" is skipped
            ' silently, and "5-3" adds nothing because the loop never runs.
            For Each sRng As String In sRanges
                Dim rng() As String = sRng.Split({"-"c}, StringSplitOptions.RemoveEmptyEntries)
                'first check only two numbers given
                If rng.Count = 2 Then
                    Dim start As String = rng(0)
                    Dim stop1 As String = rng(1)
                    Dim iStart As Integer = Nothing
                    Dim iStop As Integer = Nothing
                    If Integer.TryParse(start.Trim, iStart) AndAlso Integer.TryParse(stop1.Trim, iStop) Then
                        For i = iStart To iStop
                            sPages.Add(i.ToString)
                        Next
                    End If
                End If
            Next
            ' In PDF mode with no usable page, page 1 is assumed.
            If getPDFPages AndAlso sPages.Count = 0 Then
                sPages.Add("1")
            End If
            For Each sP As String In sPages
                Dim page As Integer = Nothing
                Integer.TryParse(sP.Trim, page)
                Dim docPageCount As Integer = DocketSelection.Documents(0).FirstOrDefault.PageCount


                If getPDFPages AndAlso docPageCount = 0 Then
                    docPageCount = 1
                End If

                ' Image pages must match a PageSequence in the first document set. PDF pages must
                ' be no higher than that set's PageCount, and a count of 0 is treated as 1. A
                ' non-numeric entry parses to 0 and is invalid.
                If page > 0 AndAlso ((getPDFPages AndAlso docPageCount >= page) OrElse
                                            (Not getPDFPages AndAlso DocketSelection.Documents(0).FirstOrDefault(Function(q) q.PageSequence = page) IsNot Nothing)) Then
                    If Not duplicates.Contains(page) Then
                        duplicates.Add(page)
                    End If
                Else
                    ErrorMessage = "Please correct your selection and try again."
                End If
            Next
        End If

        If Not String.IsNullOrWhiteSpace(ErrorMessage) Then
            MessageBox.Show(ErrorMessage, "Invalid Page Selection", MessageBoxButtons.OK)
            Return Nothing
        End If

        duplicates.Sort()
        Return duplicates
    End Function

    Private Sub AddToEmail()
        If DocketSelection IsNot Nothing Then
            Dim hasOriginals As Boolean = False
            ' The original-or-redacted choice is offered only when some page has an original, the
            ' user has ViewOriginalImages, and EmailOnlyRedactedCopy is off. No is the default
            ' button.
            If DocketSelection.Documents(0).Any(Function(x) x.HasOriginalImage) Then
                'ask if they want the original docs
                If CourtGlobal.CurrentUser.Rights.CanAccess("ViewOriginalImages") AndAlso Not Globals.Settings.EmailOnlyRedactedCopy Then
                    Dim result = MessageBox.Show("Send Original Images?", "Original or Redacted", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    If result = DialogResult.Yes Then
                        hasOriginals = True
                    End If
                End If
            End If

            If Not hasOriginals Then
                ' Each stream is dropped and fetched again with the chosen access type. Reading
                ' Length forces the download now.
                For Each doc In DocketSelection.Documents
                    doc.DisposeOfImageStream()
                    doc.ImageAccessType = eImageAccessType.ForceDownloadNoSaving
                    Dim len = doc.ImageStream.Length
                Next
            Else
                For Each doc In DocketSelection.Documents
                    doc.DisposeOfImageStream()
                    doc.ImageAccessType = eImageAccessType.ForceOriginalNoSaving 'get them and dont save them to temp
                    Dim len = doc.ImageStream.Length
                Next
            End If

            ' addOriginals is the inverse of hasOriginals, and it is the value passed to
            ' AddAttachment.
            Dim addOriginals As Boolean = True
            If hasOriginals Then
                addOriginals = False
            End If
            Dim sName As String = If(Globals.Settings.UseDocketTextAsAttachmentName, DocketSelection.DocketText, DocketSelection.Documents(0).ReportDescription(Me.ImageControl.CurrentDocSequence)).ToString
            Dim pageList As List(Of Integer) = DocketSelection.Documents(0).Select(Function(x) x.PageSequence).ToList()
            ' The default selection covers every page, for example "1-4" for four pages. A lone
            ' PDF document uses PDFPageCount instead.
            Dim defaultPages As String = $"1-{DocketSelection.Documents(0).Count()}"
            Dim isPDF As Boolean = False
            If DocketSelection.Documents.Count() = 1 AndAlso DocketSelection.Documents.FirstOrDefault IsNot Nothing AndAlso DocketSelection.Documents.FirstOrDefault.eDocumentExtension = eImageType.Pdf Then
                isPDF = True
                defaultPages = $"1-{DocketSelection.Documents.FirstOrDefault.PDFPageCount}"
            End If
            If Globals.Settings.DocketEmailPromptForPages Then
                ' The prompt appears only when more than one page is possible. Otherwise pageList
                ' keeps every PageSequence of the first document set. A cancelled prompt returns
                ' empty text, which gives an empty list, so no attachment is raised.
                If (isPDF AndAlso DocketSelection.Documents.FirstOrDefault.PageCount > 1) OrElse DocketSelection.Documents.Count() > 1 Then
                    Dim pageText As String = InputBox("Please specify the pages or page ranges to email.", "Specify Pages to Email", defaultPages).Trim

                    pageList = GetPagesFromSelection(pageText, isPDF)
                End If
            Else
                pageList = GetPagesFromSelection(defaultPages, isPDF)
            End If

            ' Cleaning happens before the empty check, so a name made only of symbols becomes "_"
            ' rather than empty. Only an empty source falls back to the CaseDocketID.
            sName = GetAttachmentName(sName)

            'add a name as well
            If sName.Length = 0 Then
                sName = DocketSelection.CaseDocketID.ToString
            Else
                If Globals.Settings.UseDocketTextAsAttachmentName Then
                    If sName.Length >= 25 Then
                        sName = sName.Substring(0, 25)
                    End If

                    ' The position n counts dockets by DocketDate. When originals were not chosen,
                    ' only dockets with original images, and the selected docket, are counted. The
                    ' suffix is added only when more than one docket is counted.
                    Dim caseDocs As IEnumerable(Of cCaseDocket) = DocketSelection.ParentCaseDockets.Where(Function(x) CBool(If(hasOriginals, True, x.HasOriginalImage)) OrElse x Is DocketSelection)
                    ' OrderBy is stable, so dockets with the same date keep their
                    ' ParentCaseDockets order. With three counted dockets and the selection second
                    ' by date, the name becomes "Name(2)", which can take it past 25 characters.
                    Dim OrderdCaseDocs As List(Of cCaseDocket) = caseDocs.OrderBy(Function(y) y.DocketDate).ToList
                    If OrderdCaseDocs.Count > 1 Then
                        'add docket item number
                        sName = $"{sName}({OrderdCaseDocs.IndexOf(DocketSelection) + 1})"
                    End If
                End If

            End If


            ' Starts empty, so a PDF selection with no page inside the split range still raises an
            ' attachment, with an empty stream.
            Dim pdfData As Byte() = Array.Empty(Of Byte)


            If pageList IsNot Nothing AndAlso pageList.Count > 0 Then

                If isPDF Then
                    'split pages
                    Dim useDocumentImageService As Boolean = Globals.Settings.DesktopUseImageWebService
                    Dim cnMainStringFull As String = CourtGlobal.Database.GetConnectionStringFull()
                    Dim ImageWebServiceEndPoint As String = Globals.Settings.ImageWebServiceEndPoint
                    Dim StoreImagesInDB As String = Globals.Settings.StoreImagesInDB
                    Dim docPages As New List(Of Byte())
                    ' The source PDF is split into one byte array per page. Selected pages are
                    ' 1-based, hence page - 1, and pages outside 1..count are skipped.
                    docPages = PDFHelper.SplitPDFPages(DocketSelection.Documents.FirstOrDefault.GetDocumentPDFBytes)

                    Using newdoc As New WebSupergoo.ABCpdf11.Doc
                        For Each page As Integer In pageList
                            If page >= 1 AndAlso page <= docPages.Count Then
                                Using pagedoc As New WebSupergoo.ABCpdf11.Doc
                                    pagedoc.Read(docPages(page - 1))
                                    newdoc.Append(pagedoc)
                                End Using
                            End If
                        Next

                        If newdoc.PageCount > 0 Then
                            pdfData = PDFHelper.GetPDFBytes(newdoc, True)
                        End If
                    End Using

                Else
                    ' For images, the docket's documents whose PageSequence was selected are
                    ' collected in their existing order and rendered into a single PDF.
                    Dim docs As New cDocuments(Nothing, Nothing)
                    For Each doc In DocketSelection.Documents.Where(Function(x) pageList.Contains(x.PageSequence))
                        docs.Add(doc)
                    Next
                    pdfData = docs.GetPDF()
                End If


                ' RaiseEvent runs the handlers before returning. They receive the PDF bytes in a
                ' new MemoryStream together with the name, the addOriginals flag, the description
                ' and the CaseDocketID.
                RaiseEvent AddAttachment(New MemoryStream(pdfData), sName, addOriginals, DocketSelection.DocketDescription, DocketSelection.CaseDocketID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces each character outside ASCII a-z, A-Z and 0-9 with "_", collapses runs of
    ''' underscores, and caps the result at 25 characters when docket text names are used. "Order
    ''' &amp; Notice" becomes "Order___Notice" and then "Order_Notice".
    ''' </summary>
    Private Function GetAttachmentName(sName As String) As String
        'check for invalid chars
        For i = 0 To sName.Length - 1
            If Asc(sName(i)) < 97 OrElse Asc(sName(i)) > 122 Then
                If Asc(sName(i)) < 65 OrElse Asc(sName(i)) > 90 Then
                    If Asc(sName(i)) < 48 OrElse Asc(sName(i)) > 57 Then
                        ' Replace changes every occurrence of that character at once. The length
                        ' never changes, so the loop indexes stay valid.
                        sName = sName.Replace(sName(i), "_")
                    End If
                End If
            End If
        Next
        'remove any double underscores
        Do Until Not sName.Contains("__")
            sName = sName.Replace("__", "_")
        Loop

        If Globals.Settings.UseDocketTextAsAttachmentName Then
            If sName.Length > 25 Then
                sName = sName.Substring(0, 25)
            End If
        End If
        Return sName


    End Function

    Private Sub RaiseClearAttachments()
        RaiseEvent ClearAttachments()
    End Sub
    Private Sub RaiseSendEmail()
        ' The current docket is added only when attachments are not cleared, a docket is selected
        ' and the viewer has a document. SendEmail is raised in every case, after AddAttachment,
        ' so its handlers see the new attachment.
        If Not Me.AllowClearAttachments AndAlso Not Me.DocketSelection Is Nothing AndAlso Not Me.ImageControl.CurrentDocument Is Nothing Then
            AddToEmail()
        End If

        RaiseEvent SendEmail()
    End Sub

    ''' <summary>
    ''' Reloads the case's docket collection and rebuilds the control from the case before the base
    ''' class repaints.
    ''' </summary>
    Public Overrides Sub Refresh()
        If Not mcCase Is Nothing Then
            If Not mcCase.CaseDockets Is Nothing Then
                mcCase.CaseDockets.Refresh()
            End If
            RefreshControl(mcCase)
        End If
        MyBase.Refresh()
    End Sub

End Class
