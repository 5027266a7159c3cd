' Handles the image viewer's toolbar commands and its single yellow field highlight. Every toolbar
' click enters utmMain_ToolClick, which first ends any open redaction session and otherwise
' dispatches on the lower-cased tool key to view changes, despeckle and deskew, redaction,
' printing, highlight editing, original/redacted switching and page deletion. Image edits are
' written back through CurrentDocument.SaveImage; PDF edits work on one chosen page and then call
' SetPDF to reload the view. HighlightField and ShowRegioninViewport both convert the scroll
' position into image pixels by dividing by the zoom factor, adjust that rectangle, and multiply
' back to scroll.
Imports WebSupergoo.ABCpdf11
Imports Infragistics.Win.UltraWinToolbars
Imports Drarivan.ImagXpressSdk
Imports Drarivan.NotateXpressSdk
Imports FENRIZA.Shared.ImageManipulation
Imports System.IO
Imports System.Drawing.Printing
Imports FENRIZA.Court.Business

Partial Public Class ImageViewer
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Works in image pixels: the highlight comes from the four edges, and the visible area is the
    ''' scroll position and control size divided by the zoom factor. It either scrolls so the region
    ''' shows, with a margin or centred, or lowers the zoom when the region is larger than the view.
    ''' </summary>
    Private Function ShowRegioninViewport(ByVal pXLeft As Integer, ByVal pYTop As Integer, ByVal pXRight As Integer, ByVal pYBottom As Integer) As Long

        ' VerticalScroll is set by horizontal overflow and rightedge by vertical overflow;
        ' ScrollWasRequired becomes 1 for either, and VScrollDirection records which vertical edge
        ' was crossed.
        Dim rightedge As Boolean = False
        Dim VerticalScroll As Boolean = False
        Dim ImageSmallerThanScreen As Boolean = False
        Dim VScrollDirection As Boolean
        Dim DoFullNewZoom As Boolean
        Dim ScrollWasRequired As Long

        Dim Visible As Boolean = IXView.Visible
        Dim rnewHighlightRect As Rectangle
        Dim rTempLayer As Rectangle
        Dim rNewViewportRect As Rectangle

        ' A right edge left of the left edge (or bottom above top) gives a negative width or
        ' height here.
        rnewHighlightRect.X = pXLeft
        rnewHighlightRect.Y = pYTop
        rnewHighlightRect.Size = New Size(pXRight - pXLeft, pYBottom - pYTop)

        ' Example: ScrollPosition (400,200), zoom 2, control 800x600 gives a visible rectangle at
        ' (200,100) of size 400x300 in image pixels.
        rTempLayer.X = FENRIZALib.Conversion.CIntFromObj(ScrollPosition.X / IXView.ZoomFactor)
        rTempLayer.Y = FENRIZALib.Conversion.CIntFromObj(ScrollPosition.Y / IXView.ZoomFactor)
        rTempLayer.Size = New Size(
            FENRIZALib.Conversion.CIntFromObj(IXView.Width / IXView.ZoomFactor),
            FENRIZALib.Conversion.CIntFromObj(IXView.Height / IXView.ZoomFactor))

        ' Or evaluates both comparisons; either edge outside the visible columns asks for a
        ' horizontal move.
        If rnewHighlightRect.Left < rTempLayer.Left Or rnewHighlightRect.Right > rTempLayer.Right Then
            VerticalScroll = True
            ScrollWasRequired = 1
        End If
        If rnewHighlightRect.Top < rTempLayer.Top Then

            rightedge = True
            ScrollWasRequired = 1
            VScrollDirection = False
        End If
        ' When the region crosses both the top and the bottom, this later check wins and
        ' VScrollDirection ends True.
        If rnewHighlightRect.Bottom > rTempLayer.Bottom Then

            rightedge = True
            ScrollWasRequired = 1
            VScrollDirection = True
        End If
        ' Start from the current view so an axis that needs no move keeps its position.
        rNewViewportRect.X = rTempLayer.X
        rNewViewportRect.Y = rTempLayer.Y
        rNewViewportRect.Size = rTempLayer.Size

        If VerticalScroll Then
            rNewViewportRect.X = rnewHighlightRect.X
            ' The width expression reduces to rTempLayer.Width, so the view keeps its size while X
            ' moves.
            rNewViewportRect.Width = rTempLayer.X + rTempLayer.Width - (rTempLayer.X - rNewViewportRect.X) - rNewViewportRect.X
            'move to center as much as possible
            rNewViewportRect.X = CInt(rNewViewportRect.X - rNewViewportRect.Width / 2 + rnewHighlightRect.Width / 2)
            rNewViewportRect.Width = (rNewViewportRect.Left) + rTempLayer.Width - rNewViewportRect.X

            ' The rightedge block below sets Y and Height again after this.
            If rightedge Then
                'center vertically as well
                rNewViewportRect.Y = FENRIZALib.Conversion.CIntFromObj((rnewHighlightRect.Height + 2 * rnewHighlightRect.Y) / 2 - (rTempLayer.Height / 2))
                rNewViewportRect.Height = rNewViewportRect.Y + rTempLayer.Width - rNewViewportRect.Y
            End If

            ' A highlight wider than the view cannot be shown whole by scrolling, so a zoom change
            ' is requested.
            If rnewHighlightRect.Right > rNewViewportRect.Right Then
                DoFullNewZoom = True
            End If
        End If

        If rightedge Then
            rNewViewportRect.Y = rnewHighlightRect.Y
            ' This reduces to rTempLayer.Height; Y starts at the highlight's top.
            rNewViewportRect.Height = rTempLayer.Y + rTempLayer.Height - (rTempLayer.Y - rNewViewportRect.Y) - rNewViewportRect.Y

            If ImageSmallerThanScreen Then
                rNewViewportRect.Y = CType(((rnewHighlightRect.Bottom + rnewHighlightRect.Top) / 2 - ((rTempLayer.Bottom - rTempLayer.Top) / 2)), Integer)
                rNewViewportRect.Height = rTempLayer.Height

            Else
                ' Crossing the bottom puts the highlight top 30 (scaled by the zoom factor) below
                ' the view top; crossing the top puts the highlight bottom that far above the view
                ' bottom. Example at zoom 1: bottom 300, view height 300 gives Y = 330 - 300 = 30.
                If VScrollDirection Then
                    rNewViewportRect.Y = rNewViewportRect.Y - CInt(30 * IXView.ZoomFactor)
                    rNewViewportRect.Width = rTempLayer.Height
                Else
                    rNewViewportRect.Y = (rnewHighlightRect.Bottom + CInt(30 * IXView.ZoomFactor)) - rTempLayer.Height
                End If
            End If

            ' With only a vertical move, X is centred on the highlight too, e.g. highlight 100 to
            ' 300 and view width 400 gives X = 200 - 200 = 0.
            If Not VerticalScroll Then
                rNewViewportRect.X = CType(((rnewHighlightRect.Right + rnewHighlightRect.Left) / 2 - ((rTempLayer.Right - rTempLayer.Left) / 2)), Integer)
                rNewViewportRect.Width = rTempLayer.Width
            End If

            ' A highlight taller than the view also requests a zoom change.
            If rnewHighlightRect.Bottom > rNewViewportRect.Bottom Then
                DoFullNewZoom = True
            End If
        End If

        Dim dblNewZoomFactor As Double
        If DoFullNewZoom Then
            Dim dblHZoomFactor As Double
            Dim dblVZoomFactor As Double

            ' Each candidate is 1 minus the share of the image the highlight covers; the smaller
            ' share wins. Example: 400 of 2000 wide gives 0.8, 300 of 3000 high gives 0.9, so 0.8
            ' is chosen.
            dblHZoomFactor = 1 - (CType(rnewHighlightRect.Right - rnewHighlightRect.Left, Double) / IXView.Image.ImageXData.Width)
            dblVZoomFactor = 1 - (CType(rnewHighlightRect.Bottom - rnewHighlightRect.Top, Double) / IXView.Image.ImageXData.Height)

            If dblHZoomFactor < dblVZoomFactor Then
                dblNewZoomFactor = dblHZoomFactor
            Else
                dblNewZoomFactor = dblVZoomFactor
            End If

            ' The zoom is only ever lowered here, and then the method returns without scrolling;
            ' otherwise it falls through and scrolls at the current zoom.
            If dblNewZoomFactor < IXView.ZoomFactor Then
                'new is smaller, keep it, else zoom factor will stay as it is.
                IXView.ZoomFactor = dblNewZoomFactor
                Exit Function
            End If
        Else
            dblNewZoomFactor = IXView.ZoomFactor
        End If

        ' Scrolling happens only when an edge was crossed; negative positions are clamped to 0 but
        ' no upper bound is applied before converting back by multiplying by the zoom factor.
        If Not ScrollWasRequired = 0 Then
            If rNewViewportRect.Left < 0 Then
                rNewViewportRect.X = 0
            End If
            If rNewViewportRect.Top < 0 Then
                rNewViewportRect.Y = 0
            End If

            Dim newScrollPosition As Point = ScrollPosition
            newScrollPosition.X = CInt(rNewViewportRect.Left * (IXView.ZoomFactor))
            newScrollPosition.Y = CInt(rNewViewportRect.Top * (IXView.ZoomFactor))
            ScrollPosition = newScrollPosition
        End If

    End Function

    ''' <summary>
    ''' Position, height and width are in image pixels. Any earlier highlight is removed first, so
    ''' at most one highlighted rectangle exists after a call; all exceptions from the drawing and
    ''' scrolling are discarded.
    ''' </summary>
    Public Sub HighlightField(ByVal pt As Point, ByVal h As Integer, ByVal w As Integer)
        If IXView Is Nothing OrElse IXView.Image Is Nothing OrElse IXView.Disposing OrElse IXView.IsDisposed Then Exit Sub

        Try
            Try
                ' An InvalidLayerException from clearing is ignored so the new highlight is still
                ' drawn.
                IXNotate.Layers.Clear()
            Catch ex As InvalidLayerException

            End Try

            ' An all-zero request only clears. Because the four values are summed, other inputs
            ' whose sum is zero, such as point (5,-5) with zero size, also just clear.
            If pt.X + pt.Y + h + w = 0 Then Exit Sub

            Dim r As Rectangle = New Rectangle(pt.X, pt.Y, w, h)

            ' The rectangle lives on its own new active layer, which the next call or "delete
            ' highlight" removes.
            Dim l As Layer = New Layer
            l.Active = True
            IXNotate.Layers.Add(l)

            ' No outline (transparent pen, width 0) and a yellow fill with a transparent back
            ' style.
            Dim hr As Drarivan.NotateXpressSdk.RectangleTool = New Drarivan.NotateXpressSdk.RectangleTool
            hr.BoundingRectangle = r
            hr.PenColor = Color.Transparent
            hr.PenWidth = 0
            hr.FillColor = Color.Yellow
            hr.BackStyle = Drarivan.NotateXpressSdk.BackStyle.Transparent

            l.Elements.Add(hr)

            IXNotate.ForceAllUpdate()

            Dim rTempLayer As Rectangle
            rTempLayer.X = FENRIZALib.Conversion.CIntFromObj(ScrollPosition.X / IXView.ZoomFactor)
            rTempLayer.Y = FENRIZALib.Conversion.CIntFromObj(ScrollPosition.Y / IXView.ZoomFactor)
            rTempLayer.Size = New Size(
                FENRIZALib.Conversion.CIntFromObj(IXView.Width / IXView.ZoomFactor),
                FENRIZALib.Conversion.CIntFromObj(IXView.Height / IXView.ZoomFactor))

            Dim rNewViewportRect As Rectangle
            rNewViewportRect.X = rTempLayer.X
            rNewViewportRect.Y = rTempLayer.Y
            rNewViewportRect.Size = rTempLayer.Size

            ' Only vertical visibility is checked here; the horizontal position always stays as it
            ' is, and the view scrolls when the top is above the view or below its bottom edge.
            If r.Top < rTempLayer.Top OrElse r.Top > rTempLayer.Top + rTempLayer.Height Then
                'center vertically as well
                rNewViewportRect.Y = r.Y
                ' This replaces the line above and centres the field. Example: top 1000, bottom
                ' 1040, view height 300 gives Y = 1020 - 150 = 870. No clamp at 0 is applied here.
                rNewViewportRect.Y = CInt(((r.Bottom + r.Top) / 2 - ((rTempLayer.Bottom - rTempLayer.Top) / 2)))
            End If

            ' The scroll position is reassigned on every call, even when no move was needed.
            Dim newScrollPosition As Point = ScrollPosition
            newScrollPosition.X = CInt(rNewViewportRect.Left * (IXView.ZoomFactor))
            newScrollPosition.Y = CInt(rNewViewportRect.Top * (IXView.ZoomFactor))
            ScrollPosition = newScrollPosition

            IXView.Refresh()

            IXView.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A null template object clears the highlight by passing all zeros; otherwise its stored X, Y,
    ''' height and width are drawn.
    ''' </summary>
    Public Sub HighlightFieldQA(ByVal thto As cTemplateHighlightTemplateObject)
        If IXView Is Nothing OrElse IXView.Image Is Nothing OrElse IXView.Disposing OrElse IXView.IsDisposed Then Exit Sub

        If thto Is Nothing Then
            HighlightField(New Point(0, 0), 0, 0)
        Else
            HighlightField(New Point(thto.FieldLocationX, thto.FieldLocationY), thto.FieldLocationH, thto.FieldLocationW)
        End If

    End Sub

    ''' <summary>
    ''' Three cases: no document hides the restore, redact, original and delete tools; normal mode
    ''' shows tools from the document and rights; pop-out mode hides editing tools and removes the
    ''' redact button from the toolbar.
    ''' </summary>
    Private Sub SetButtonsVisiblitiy(pdoc As cDocument)
        If pdoc Is Nothing Then
            utmMain.Tools("RestoreOriginal").SharedProps.Visible = False
            utmMain.Tools("btnredact").SharedProps.Visible = False
            utmMain.Tools("vieworiginal").SharedProps.Visible = False
            utmMain.Tools("DeletePage").SharedProps.Visible = False
            utmMain.Tools("DeleteAllPages").SharedProps.Visible = False
            utmMain.Tools("mnuDelete").SharedProps.Visible = False
            Exit Sub
        End If

        If Not Me.InPopOutMode Then
            utmMain.Tools("RestoreOriginal").SharedProps.Visible = pdoc.HasOriginalImage
            ' Viewing originals needs both an original image on the document and the
            ' "ViewOriginalImages" right.
            utmMain.Tools("vieworiginal").SharedProps.Visible = Not pdoc Is Nothing AndAlso pdoc.HasOriginalImage AndAlso CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("ViewOriginalImages")
            If _redacting Then
                ' While redacting, the button is hidden only when the parent control's name
                ' matches "frmModalImageViewer", compared case-insensitively; Me.Parent is read,
                ' so it must exist here.
                utmMain.Tools("btnredact").SharedProps.Visible = Not (String.Compare(Me.Parent.Name, "frmModalImageViewer", True) = 0)
            Else
                ' Inside this branch InPopOutMode is False, so this always shows the button.
                utmMain.Tools("btnredact").SharedProps.Visible = Not Me.InPopOutMode
            End If

            utmMain.Tools("DeletePage").SharedProps.Visible = True
            utmMain.Tools("DeleteAllPages").SharedProps.Visible = Not Me.Documents Is Nothing

            Exit Sub
        End If

        utmMain.Tools("RestoreOriginal").SharedProps.Visible = False
        utmMain.Tools("btnredact").SharedProps.Visible = False
        utmMain.Tools("despeckle").SharedProps.Visible = False
        utmMain.Tools("deskew").SharedProps.Visible = False
        utmMain.Tools("rotate+90").SharedProps.Visible = False
        utmMain.Tools("rotate-90").SharedProps.Visible = False
        ' Every delete tool in pop-out mode depends on the "CaseDocketDeleteImage" right, and
        ' delete-all also needs a Documents collection.
        utmMain.Tools("DeletePage").SharedProps.Visible = CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("CaseDocketDeleteImage")
        utmMain.Tools("DeleteAllPages").SharedProps.Visible = Not Me.Documents Is Nothing AndAlso CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("CaseDocketDeleteImage")
        utmMain.Tools("mnuDelete").SharedProps.Visible = CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("CaseDocketDeleteImage")
        utmMain.Tools("btnredact").SharedProps.RootTool.BringIntoView()
        ' The redact button is taken off the "utmMain" toolbar, not merely hidden.
        utmMain.Toolbars("utmMain").Tools.Remove(utmMain.Tools("btnredact"))

    End Sub

    ''' <summary>
    ''' The setter also relabels the toggle button so its caption names the view a click would
    ''' switch to.
    ''' </summary>
    Private Property viewOriginal() As Boolean
        Get
            Return _viewOriginal
        End Get
        Set(ByVal value As Boolean)
            _viewOriginal = value
            If _viewOriginal Then
                utmMain.Tools("vieworiginal").SharedProps.Caption = "View Redacted"
            Else
                utmMain.Tools("vieworiginal").SharedProps.Caption = "View Original"
            End If
        End Set
    End Property
    Private Sub utmMain_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        ' do something in responce to any click on the toolbar
        Dim b As Infragistics.Win.UltraWinToolbars.ButtonTool

        ' Any click other than the redact button ends an open redaction: the user may save it, the
        ' button and rubber band are reset, and the clicked tool itself does not run.
        If Redacting AndAlso String.Compare(e.Tool.Key, "btnredact", True) <> 0 Then
            b = CType(utmMain.Tools("btnRedact"), Infragistics.Win.UltraWinToolbars.ButtonTool)

            If MessageBox.Show("Do you wish to save your redaction?", "Save Redaction?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Call CreateOriginalAndSaveRedaction()
            End If

            b.SharedProps.Caption = "Redact Image"
            b.SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Black
            RubberBandEnabled = _holdRubberbandEnabled
            Redacting = False
            Exit Sub

        End If

        ' Keys are compared in lower case; "add", "delete", "scan" and "duplex" fall through with
        ' no action.
        Select Case e.Tool.Key.ToLower(System.Globalization.CultureInfo.CurrentCulture)
            Case "add"
            Case "delete"
            Case "scan"
            Case "duplex"
            Case "rotate+90", "rotate-90", "fitheight", "fitbest", "fitwidth"
                ' The lower-cased key is passed on, so PerformView receives the same text as these
                ' case labels.
                PerformView(e.Tool.Key.ToLower(System.Globalization.CultureInfo.CurrentCulture))
            Case "despeckle"
                If Me.ReadOnly Then Exit Sub
                ' Documents stored as PDF use the page-by-page path; otherwise the image in the
                ' view is processed; with neither, the user is told.
                If Not Me.CurrentDocument Is Nothing AndAlso FENRIZA.Court.Business.PDFHelper.StoreAsPDF(Me.CurrentDocument) Then
                    DespecklePDF()
                ElseIf Not Me.IXView.Image Is Nothing Then
                    Despeckle()
                Else
                    MessageBox.Show("Cannot Despeckle, No Valid Image Selected")
                End If
            Case "deskew"
                If Me.ReadOnly Then Exit Sub
                If Not Me.CurrentDocument Is Nothing AndAlso FENRIZA.Court.Business.PDFHelper.StoreAsPDF(Me.CurrentDocument) Then
                    DeskewPDF()
                ElseIf Not Me.IXView.Image Is Nothing Then
                    Deskew()
                Else
                    MessageBox.Show("Cannot Deskew, No Valid Image Selected")
                End If
            Case "btnredact"
                ' Redaction stops when read-only or when an override prompt delegate is set and
                ' returns False; with no delegate it proceeds. CurrentDocument is used without a
                ' null check below.
                If Me.ReadOnly OrElse (Not _delGetOverridePrompt Is Nothing AndAlso Not _delGetOverridePrompt(Me.CurrentDocument, "Alter Original Image")) Then Exit Sub
                ' The extension picks TIFF or PDF redaction; an extension containing neither does
                ' nothing.
                If Me.CurrentDocument.DocumentExtension.ToLower.Contains("tif") Then
                    Call RedactMode(False)
                ElseIf Me.CurrentDocument.DocumentExtension.ToLower.Contains("pdf") Then
                    RedactModePDF()
                End If
            Case "printpage"
                PrintCurrentImage()
            Case "printdocument"
                ' Prints the whole Documents collection starting at page 1.
                PrintDocument(Me.Documents, 1, True)
            Case "select highlight"
                If Me.ReadOnly Then Exit Sub
                Call SetEditTemplateMode()
            Case "save highlight"
                If Me.ReadOnly Then Exit Sub
                Highlighting = False
            Case "delete highlight"
                If Me.ReadOnly Then Exit Sub
                Try
                    ' Clearing the layers and zeroing the stored bounds with the changed flag lets
                    ' the removal be detected as an edit.
                    IXNotate.Layers.Clear()
                    _HighlightH = 0
                    _HighlightW = 0
                    _HighlightX = 0
                    _HighlightY = 0
                    _HighlightChanged = True
                Catch ex As Drarivan.NotateXpressSdk.InvalidLayerException

                End Try
            Case "restoreoriginal"
                If Me.ReadOnly Then Exit Sub
                If Not CurrentDocument Is Nothing Then
                    ' Only a successful restore reloads the page, and PDFs also switch back to the
                    ' redacted access type and reload; the button is hidden either way.
                    If CurrentDocument.RestoreOriginalImage Then
                        RefreshPageNumber(PageNumber)
                        If IsPDF Then
                            CurrentDocument.ImageAccessType = eImageAccessType.RedactedImage
                            SetPDF()
                        End If
                    End If
                    utmMain.Tools("restoreoriginal").SharedProps.Visible = False
                Else
                    MessageBox.Show("Cannot View Original Image, No Image Selected")
                End If
            Case "stampimage"
                If Me.ReadOnly OrElse IsPDF Then Exit Sub
                StampCurrentDocuemnt()
            Case "removestamp"
                If Me.ReadOnly OrElse IsPDF Then Exit Sub
                If Me.CurrentDocument.HasRemovableNormalEndorsements Then
                    RemoveStampCurrentDocument()
                Else
                    MessageBox.Show("This document does not have any stamps that can be removed.", "Unable to Remove Stamps!")
                End If
            Case "vieworiginal"
                ' The page number is parked at -1 while the PDF access type changes, then set back
                ' to the saved value.
                viewOriginal = Not viewOriginal
                Dim p As Integer = PageNumber
                PageNumber = -1

                If IsPDF Then
                    If viewOriginal Then
                        CurrentDocument.ImageAccessType = eImageAccessType.OriginalImage
                    Else
                        CurrentDocument.ImageAccessType = eImageAccessType.RedactedImage
                    End If
                    SetPDF()
                End If
                PageNumber = p
            Case "deletepage"
                DeletePage()
            Case "deleteallpages"
                DeleteAllPages()

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' A negative page number from the picker cancels. Each image found on the chosen page is run
    ''' through the despeckle processor and returned as a bitmap, and the rebuilt PDF replaces the
    ''' stored document.
    ''' </summary>
    Private Sub DespecklePDF()
        Dim pageNumToProcess As Integer = _pdfBrowser.GetPageToProcess("Despeckle page:", "Deskew")
        If pageNumToProcess >= 0 Then
            Dim deskewedPDFBytes() As Byte = FENRIZA.Shared.ImageManipulation.PDFHelper.ActionOnImagesInPDF(CurrentDocument.DocumentBytes, pageNumToProcess, Function(img)
                                                                                                                                                          Dim imageAsBitmap As Bitmap
                                                                                                                                                          Using proc As New Processor()
                                                                                                                                                              proc.Workspace = IXXP
                                                                                                                                                              proc.Image = ImageX.FromBitmap(IXXP, img)

                                                                                                                                                              proc.Despeckle()
                                                                                                                                                              ' The bitmap is taken before the Using block
                                                                                                                                                              ' disposes the processor.
                                                                                                                                                              imageAsBitmap = proc.Image.ToBitmap(False)
                                                                                                                                                          End Using
                                                                                                                                                          Return imageAsBitmap
                                                                                                                                                      End Function)

            Using pdfStream As New MemoryStream(deskewedPDFBytes)
                CurrentDocument.SaveImage(pdfStream, False, 0, True, "", True, True)
            End Using

            ' Reload so the view shows the rewritten PDF.
            SetPDF()
        End If
    End Sub

    ''' <summary>
    ''' The chosen page is rendered to TIFF, deskewed, compressed and put back into the current PDF
    ''' in place of that page, then the whole PDF is saved.
    ''' </summary>
    Private Sub DeskewPDF()
        Dim pageNumToProcess As Integer = _pdfBrowser.GetPageToProcess("Deskew page:", "Deskew")
        If pageNumToProcess >= 0 Then

            Using proc As New Processor()
                proc.Workspace = IXXP


                Dim pageOfPdfAsTiff As MemoryStream = FENRIZA.Shared.ImageManipulation.PDFHelper.ConvertPDFPageToTif(FENRIZA.Shared.ImageManipulation.PDFHelper.GetPageFromPDF(CurrentDocument.DocumentBytes, pageNumToProcess), 1)
                proc.Image = ImageX.FromStream(IXXP, pageOfPdfAsTiff)

                Dim isBitmap1Bit As Boolean = proc.Image.ImageXData.BitsPerPixel = 1

                ' Colour or grey pages become 1 bit per pixel unless the settings keep the
                ' received format; 1-bit pages use the document deskew, others the general one.
                If proc.Image.ImageXData.BitsPerPixel > 1 AndAlso Not CourtGlobals.Globals.Settings.RetainReceivedImageFormat Then
                    MessageBox.Show("Image is " & proc.Image.ImageXData.BitsPerPixel.ToString & " BPP.  Converting image to 1 BPP.")
                    proc.ColorDepth(1, PaletteType.FixedOptimized, DitherType.LineError)
                    isBitmap1Bit = True
                End If

                If isBitmap1Bit Then
                    proc.DocumentDeskew(0.2, 50, Color.White, True, 80)
                Else
                    proc.Deskew()
                End If

                Using deskewedTifStream As New MemoryStream
                    proc.Image.SaveStream(deskewedTifStream, 2)
                    ' Compression also follows RetainReceivedImageFormat.
                    Using compressedTiff As MemoryStream = ImageHelper.CompressTiffToStream(deskewedTifStream, CourtGlobals.Globals.Settings.RetainReceivedImageFormat)
                        Using theDoc As New Doc
                            ' The existing PDF is read so only the processed page changes.
                            theDoc.Read(CurrentDocument.ImageStream)
                            Dim compPip() As Byte
                            compPip = compressedTiff.ToArray
                            FENRIZA.Shared.ImageManipulation.PDFHelper.ReplacePageInPdfDoc(theDoc, compPip, pageNumToProcess, 1)
                            Using compressed As New MemoryStream(theDoc.GetData)
                                CurrentDocument.SaveImage(compressed, False, 0, True, "", True, True)
                            End Using
                        End Using
                    End Using
                End Using
            End Using
            SetPDF()
        End If
    End Sub

    ''' <summary>
    ''' Stamping is left to handlers of ImageDespeckled_Deskewed, which receive the document and the
    ''' current view image.
    ''' </summary>
    Private Sub StampCurrentDocuemnt()
        RaiseEvent ImageDespeckled_Deskewed(Me.CurrentDocument, IXView.Image, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Stamp removal is left to handlers of BeforeImageDespeckled_Deskewed.
    ''' </summary>
    Private Sub RemoveStampCurrentDocument()
        RaiseEvent BeforeImageDespeckled_Deskewed(Me.CurrentDocument, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' The before event is raised ahead of any change and the after event once the saved image is
    ''' in the view; only ImagXpressException is caught, shown both in the label and a message box.
    ''' </summary>
    Public Sub Deskew()
        Try

            If CurrentDocument Is Nothing Then
                MessageBox.Show("Please select a document!", "No Document Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                RaiseEvent BeforeImageDespeckled_Deskewed(CurrentDocument, EventArgs.Empty)
                Using proc As New Processor()
                    proc.Workspace = IXXP
                    ' The processor works on a copy, so the view image is untouched until the
                    ' result is assigned.
                    proc.Image = IXView.Image.Copy()

                    ' Starts True: a 1-bit image, or one converted to 1 bit, takes the document
                    ' deskew; only an image kept above 1 bit uses the general deskew.
                    Dim isBitmap1Bit As Boolean = True
                    If proc.Image.ImageXData.BitsPerPixel > 1 Then
                        If Not CourtGlobals.Globals.Settings.RetainReceivedImageFormat Then
                            MessageBox.Show("Image is " & proc.Image.ImageXData.BitsPerPixel.ToString & " BPP.  Converting image to 1 BPP.")
                            proc.ColorDepth(1, PaletteType.FixedOptimized, DitherType.LineError)
                        Else
                            isBitmap1Bit = False
                        End If
                    End If

                    If isBitmap1Bit Then
                        proc.DocumentDeskew(0.2, 50, Color.White, True, 80)
                    Else
                        proc.Deskew()
                    End If

                    ' The result is saved to the document before it is shown.
                    SaveImageProc(proc)

                    IXView.Image = proc.Image
                    lblError.Text = ""
                End Using
                RaiseEvent ImageDespeckled_Deskewed(CurrentDocument, IXView.Image, EventArgs.Empty)


            End If

        Catch ex As ImagXpressException
            lblError.Text = ex.Message
            MessageBox.Show(ex.Message, "Image Processing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the processor's image to a TIFF stream, compresses it following
    ''' RetainReceivedImageFormat, and saves it as the current document's image.
    ''' </summary>
    Private Sub SaveImageProc(proc As Processor)
        Using deskewedTifStream As New MemoryStream
            proc.Image.SaveStream(deskewedTifStream, 2)
            Using compressedTiff As MemoryStream = ImageHelper.CompressTiffToStream(deskewedTifStream, CourtGlobals.Globals.Settings.RetainReceivedImageFormat)
                CurrentDocument.SaveImage(compressedTiff, False, 0, True, "", True, True)
            End Using
        End Using
    End Sub

End Class
