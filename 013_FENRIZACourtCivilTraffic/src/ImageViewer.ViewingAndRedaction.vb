' Handles the viewer's image work: despeckling, rotating and zooming TIFF and PDF documents, wheel
' and click zoom, middle-button panning and rubber-band redaction. A rubber-band drag runs through
' the mouse handlers: MouseDown records the start, MouseMove updates it, and MouseUp hands the
' finished rectangle to RedactRectangle or ShowTemplateHighlight. RedactMode toggles redaction on
' the btnRedact caption and, when leaving it, calls CreateOriginalAndSaveRedaction, which marks
' redact status and then calls SaveRedaction to brand the annotation layers into the image. The
' Redacting and Highlighting flags, _banding and _holdRubberbandEnabled are shared across these
' methods, so the order of the calls matters.
Imports System.IO
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Partial Public Class ImageViewer
    Inherits System.Windows.Forms.UserControl

#Region "Member Variables"

#End Region

#Region "Events"
    ''' <summary>
    ''' Shows a prompt and does nothing else when no document is selected. Only ImagXpress
    ''' exceptions are caught here, and in that case the after-event is not raised; any other
    ''' exception reaches the caller.
    ''' </summary>
    Private Sub Despeckle()
        Try
            If CurrentDocument Is Nothing Then
                MessageBox.Show("Please select a document!", "No Document Selected", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            ' Raised before any processing so listeners see the document in its prior state.
            RaiseEvent BeforeImageDespeckled_Deskewed(CurrentDocument, EventArgs.Empty)
            Using processor As New Drarivan.ImagXpressSdk.Processor
                processor.Workspace = IXXP
                processor.Image = IXView.Image
                ' An image with more than 1 BPP, for example 24 BPP, is reduced to 1 BPP with
                ' halftone Floyd-Steinberg dithering unless the setting says to keep the received
                ' format; a 1 BPP image skips this step.
                If processor.Image.ImageXData.BitsPerPixel > 1 AndAlso Not CourtGlobals.Globals.Settings.RetainReceivedImageFormat Then
                    MessageBox.Show("Image is " & processor.Image.ImageXData.BitsPerPixel.ToString() & " BPP.  Converting image to 1 BPP.")
                    processor.ColorDepth(1, Drarivan.ImagXpressSdk.PaletteType.Halftone, Drarivan.ImagXpressSdk.DitherType.FloydSteinberg)
                End If
                processor.DocumentDespeckle(2, 2)
                SaveImageProc(processor)
                ' The processed image is assigned back to the viewer, and the view is refitted
                ' because the image contents have changed.
                IXView.Image = processor.Image
                IXView.ZoomToFit(Drarivan.ImagXpressSdk.ZoomToFitType.Best)

                lblError.Text = ""
            End Using
            ' Listeners get the new viewer image here, after the processor has been disposed.
            RaiseEvent ImageDespeckled_Deskewed(CurrentDocument, IXView.Image, EventArgs.Empty)
        Catch ex As Drarivan.ImagXpressSdk.ImagXpressException
            lblError.Text = ex.Message
            MessageBox.Show(ex.Message, "Image Processing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

#Region "Methods"
    ''' <summary>
    ''' Sends each action string to the PDF or TIFF handler according to IsPDF; an unknown action
    ''' falls through both Select blocks and does nothing.
    ''' </summary>
    Public Sub PerformView(action As String)
        If IsPDF Then
            PerformViewPDF(action)
        Else
            PerformViewTiff(action)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the page prompt gives a negative page number, which this code treats as a
    ''' cancel. The rotation is applied to the first document in Documents, and SetPDF reloads the
    ''' browser afterwards.
    ''' </summary>
    Private Function RotatePDF(rotation As Integer) As Boolean
        Dim pageNumber As Integer = _pdfBrowser.GetPageToProcess("Rotate page:", "Rotate")
        If pageNumber < 0 Then
            Return False
        End If

        Try
            Dim doc As cDocument = Documents.FirstOrDefault()
            PDFHelper.Rotate(doc, pageNumber, rotation)

            RaiseEvent ImageChanged(doc.DocumentID, New EventArgs())

            ' Refresh
            SetPDF()
        Finally
            ' Runs even when the rotation throws, so the document is always left on page 0.
            CurrentDocument.PDFPage = 0
        End Try

        Return True
    End Function

    Private Sub PerformViewPDF(action As String)
        Dim doc As cDocument = Documents.FirstOrDefault()

        Select Case action
            Case "rotate+90"
                ' The Boolean result of RotatePDF is not checked, so a cancelled prompt simply
                ' ends the action.
                RotatePDF(90)
            Case "rotate-90"
                RotatePDF(-90)
            Case "fitheight"
                _pdfBrowser.SetFit(PDFZoomToFitType.Height)
            Case "fitwidth"
                _pdfBrowser.SetFit(PDFZoomToFitType.Width)
            Case "bestfit", "fitbest"
                _pdfBrowser.SetFit(PDFZoomToFitType.Best)
        End Select
    End Sub

    Private Sub PerformViewTiff(action As String)
        ' Returns at once when the viewer has no image, so every action needs a loaded TIFF.
        If IsNothing(IXView.Image) = True Then Exit Sub

        Using processor As New Drarivan.ImagXpressSdk.Processor(IXXP, IXView.Image)
            Select Case action
                Case "rotate+90"
                    ' "rotate+90" passes -90 to the processor and "rotate-90" passes 90; the image
                    ' is then saved to TIFF, recompressed, stored in the document, refreshed, and
                    ' announced through ImageChanged.
                    processor.Rotate(-90)
                    Using ms As New MemoryStream
                        IXView.Image.SaveStream(ms, Drarivan.ImagXpressSdk.ImageXFormat.Tiff)
                        CurrentDocument.SaveImage(FENRIZALib.TiffUtilities.SaveSourceStreamAsStreamWithCompression_AsyncSafe(ms, _
                                           CourtGlobals.Globals.Settings.RetainReceivedImageFormat), True, Nothing, True, "", True, True)
                        CurrentDocument.Refresh()
                        RaiseEvent ImageChanged(CurrentDocument.ID, EventArgs.Empty)
                    End Using
                Case "rotate-90"
                    processor.Rotate(90)
                    Using ms As New MemoryStream
                        IXView.Image.SaveStream(ms, Drarivan.ImagXpressSdk.ImageXFormat.Tiff)
                        CurrentDocument.SaveImage(FENRIZALib.TiffUtilities.SaveSourceStreamAsStreamWithCompression_AsyncSafe(ms, _
                                           CourtGlobals.Globals.Settings.RetainReceivedImageFormat), True, Nothing, True, "", True, True)
                        CurrentDocument.Refresh()
                        RaiseEvent ImageChanged(CurrentDocument.ID, EventArgs.Empty)
                    End Using
                Case "fitheight"
                    IXView.ZoomToFit(Drarivan.ImagXpressSdk.ZoomToFitType.Height)
                Case "fitwidth"
                    IXView.ZoomToFit(Drarivan.ImagXpressSdk.ZoomToFitType.Width)
                Case "bestfit", "fitbest"
                    IXView.ZoomToFit(Drarivan.ImagXpressSdk.ZoomToFitType.Best)
            End Select
        End Using
    End Sub

    ''' <summary>
    ''' Ignored while a redaction or highlight drag can start. A negative Delta chooses 0.8 and
    ''' anything else chooses 1.2. The scroll shift is the click's offset from the centre divided by
    ''' the ratio and then halved. Zoom is applied on a left click even when the scroll position is
    ''' out of range.
    ''' </summary>
    Private Shadows Sub IXView_MouseClick(sender As Object, e As MouseEventArgs) Handles IXView.MouseClick
        If Redacting OrElse Highlighting Then Exit Sub

        Dim ratio As Double = 1
        If e.Delta < 0 Then
            ratio = 0.8
        Else
            ratio = 1.2
        End If

        IXView.AutoResize = Drarivan.ImagXpressSdk.AutoResizeType.BestFit

        Try
            ' Example with Width 800, e.X 600 and ratio 1.2: (600-400)/1.2/2 gives 83.33, which
            ' CInt rounds to 83, so the scroll X moves 83 pixels.
            Dim newScrollPosition As New Point(Me.ScrollPosition.X + CInt(((e.X - Me.Width \ 2) * (1 / ratio)) / 2), Me.ScrollPosition.Y + CInt(((e.Y - Me.Height \ 2) * (1 / ratio)) / 2))
            ' The new position is only applied when it lies strictly between the viewer's minimum
            ' size and its current size on both axes.
            If newScrollPosition.X > IXView.Minimum.Width AndAlso newScrollPosition.X < IXView.Width Then
                If newScrollPosition.Y > IXView.Minimum.Height AndAlso newScrollPosition.Y < IXView.Height Then
                    Me.ScrollPosition = newScrollPosition
                End If
            End If
            If e.Button = Windows.Forms.MouseButtons.Left Then
                IXView.ZoomFactor *= ratio
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same ratio and recentring as the click handler, but here the zoom changes only when
    ''' the new scroll position is in range, so wheel steps near the edges are ignored. Any error is
    ''' swallowed.
    ''' </summary>
    Private Sub IXView_MouseWheel(ByVal sender As Object, _
ByVal e As System.Windows.Forms.MouseEventArgs) Handles IXView.MouseWheel
        If Redacting Then Exit Sub

        Dim ratio As Double = 1
        If e.Delta < 0 Then
            ratio = 0.8
        Else
            ratio = 1.2
        End If

        IXView.AutoResize = Drarivan.ImagXpressSdk.AutoResizeType.BestFit

        Try
            Dim newScrollPosition As New Point(Me.ScrollPosition.X + CInt(((e.X - Me.Width \ 2) * (1 / ratio)) / 2), Me.ScrollPosition.Y + CInt(((e.Y - Me.Height \ 2) * (1 / ratio)) / 2))
            If newScrollPosition.X > IXView.Minimum.Width AndAlso newScrollPosition.X < IXView.Width Then
                If newScrollPosition.Y > IXView.Minimum.Height AndAlso newScrollPosition.Y < IXView.Height Then
                    Me.ScrollPosition = newScrollPosition
                    IXView.ZoomFactor *= ratio
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ImageXView1_MouseDown(ByVal sender As Object, _
ByVal e As System.Windows.Forms.MouseEventArgs) Handles IXView.MouseDown
        Try
            ' _point1 holds scroll-adjusted image coordinates, while _rubberBandPoint1 keeps
            ' control-relative coordinates for the rubber band itself. A band is only started in
            ' redaction or highlight mode, so _banding being True implies one of those modes.
            If _rubberbandEnabled Then
                _point1.X = e.X + Me.ScrollPosition.X
                _point1.Y = e.Y + Me.ScrollPosition.Y
                If (Redacting OrElse Highlighting) Then
                    Dim clickPoint As New Point(e.X, e.Y)
                    _rubberBandPoint1.X = e.X
                    _rubberBandPoint1.Y = e.Y
                    _banding = True
                    IXView.Rubberband.Enabled = True
                    IXView.Rubberband.Start(_rubberBandPoint1, False)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ImageXView1_MouseMove(ByVal sender As Object, _
ByVal e As System.Windows.Forms.MouseEventArgs) Handles IXView.MouseMove
        Try
            ' Middle-button drag pans by the movement since the previous event; _lastMousePoint is
            ' updated on every move for this reason, including when no button is held.
            If e.Button = Windows.Forms.MouseButtons.Middle Then
                Me.ScrollPosition = Me.ScrollPosition + New Size(e.Location.X - _lastMousePoint.X, e.Location.Y - _lastMousePoint.Y)
            End If

            If _rubberbandEnabled Then
                If _banding Then
                    _point2.X = e.X + Me.ScrollPosition.X
                    _point2.Y = e.Y + Me.ScrollPosition.Y
                    _rubberBandPoint2.X = e.X
                    _rubberBandPoint2.Y = e.Y
                    ' Update the Rubberband.
                    IXView.Rubberband.Update(_rubberBandPoint2)
                End If
            End If
            _lastMousePoint = e.Location
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Redaction is toggled by the button caption, which is compared case-insensitively. The
    ''' caption "Redact Image" enters the mode and saves the current rubber-band setting. Any other
    ''' caption leaves the mode, saving either always or only when the user answers Yes to the
    ''' prompt.
    ''' </summary>
    Private Sub RedactMode(Optional ByVal promptSave As Boolean = False)
        Try
            Dim btnRedact As Infragistics.Win.UltraWinToolbars.ButtonTool = utmMain.Tools("btnRedact")
            If String.Compare(btnRedact.SharedProps.Caption, "Redact Image", True) = 0 Then
                Redacting = True
                _holdRubberbandEnabled = RubberBandEnabled
                RubberBandEnabled = True
                Try
                    IXNotate.Layers.Clear()
                Catch ex As Drarivan.NotateXpressSdk.InvalidLayerException

                End Try

                With btnRedact
                    .SharedProps.Caption = "Save Redaction"
                    .SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Red
                End With
                ' Detaching and then reattaching the client window binds the annotation component
                ' again to the viewer's current handle after the layers have been cleared.
                IXNotate.ClientWindow = IntPtr.Zero
                IXNotate.ClientWindow = IXView.Handle
            Else
                With btnRedact
                    .SharedProps.Caption = "Redact Image"
                    .SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Black
                End With
                If promptSave Then
                    If MessageBox.Show("Do you wish to save your redaction?", "Save Redaction?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        CreateOriginalAndSaveRedaction()
                    End If
                Else
                    ' If the user declines the prompt, nothing is saved, but the layers are still
                    ' cleared below, so the drawn rectangles are lost.
                    CreateOriginalAndSaveRedaction()
                End If

                RubberBandEnabled = _holdRubberbandEnabled
                Redacting = False
                IXNotate.Layers.Clear()
                IXNotate.ClientWindow = IntPtr.Zero
                IXNotate.ClientWindow = IXView.Handle
            End If
        Catch ex As Exception
            ' The caption was already switched back before saving. If the save threw while
            ' Redacting was still True, the caption and colour are restored so the user can try
            ' saving again.
            If Redacting Then
                utmMain.Tools("btnRedact").SharedProps.Caption = "Save Redaction"
                utmMain.Tools("btnRedact").SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Red
            End If
            MessageBox.Show(ex.Message, "Redaction Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Turns on highlighting and the rubber band. It stores the previous rubber-band state in the
    ''' same _holdRubberbandEnabled field that RedactMode uses, so entering both modes overwrites
    ''' it. All exceptions are ignored.
    ''' </summary>
    Private Sub SetEditTemplateMode()
        Try
            'Turn on the Highlighting.
            _holdRubberbandEnabled = RubberBandEnabled
            RubberBandEnabled = True
            Highlighting = True

            Try
                IXNotate.Layers.Clear()
            Catch ex As Drarivan.NotateXpressSdk.InvalidLayerException

            End Try

            IXNotate.ClientWindow = IntPtr.Zero
            IXNotate.ClientWindow = IXView.Handle
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns False without doing anything while ImprintAsync is set. It brands the annotation
    ''' layers into the image, recompresses the image as TIFF and stores it in the target document,
    ''' which defaults to CurrentDocument. An IOException shows a message and leaves result False.
    ''' </summary>
    Private Function SaveRedaction(Optional ByRef targetDocument As cDocument = Nothing, Optional ByVal autoSave As Boolean = True) As Boolean
        Dim result As Boolean

        Try
            If ImprintAsync Then Return False
            If targetDocument Is Nothing Then
                targetDocument = CurrentDocument
            End If

            Dim blackAndWhite As Boolean = IXView.Image.BitsPerPixel = 1
            IXNotate.ImagXpressSave = True
            ' When the received format is not retained, the layers are branded at 8 BPP and the
            ' image is treated as black and white for compression; otherwise the branding uses the
            ' image's own depth.
            If Not CourtGlobals.Globals.Settings.RetainReceivedImageFormat Then
                IXNotate.Layers.Brand(8)
                blackAndWhite = True
            Else
                IXNotate.Layers.Brand(IXView.Image.BitsPerPixel)
            End If
            Using memStream As New System.IO.MemoryStream
                ' Fix for PDF stream not being closed
                IXView.Image.SaveStream(memStream, Drarivan.ImagXpressSdk.ImageXFormat.Tiff)
                _redactionStream = [Shared].ImageManipulation.ImageHelper.CompressTiffToStream(memStream, Not blackAndWhite)
            End Using
            ' The viewer image and the document's image stream are both disposed before SaveImage
            ' writes the new stream.
            IXView.Image.Dispose()
            targetDocument.DisposeOfImageStream()
            Try
                If Not targetDocument.SaveImage(_redactionStream, True, Nothing, True, "", autoSave, True) Then
                    Throw New Exception(targetDocument.LastError.Message, targetDocument.LastError)
                End If
                result = True
            Catch ioEx As IO.IOException
                MessageBox.Show(ioEx.Message, "File Access Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End Try


        Catch ex As Exception
            result = False
        Finally
            ' _redactionStream is disposed and cleared on every path, so no stream from this call
            ' survives it.
            If _redactionStream IsNot Nothing Then
                _redactionStream.Dispose()
                _redactionStream = Nothing
            End If


        End Try

        Return result
    End Function

    Private Sub CreateOriginalAndSaveRedaction()
        If CurrentDocument Is Nothing Then Exit Sub

        ' A read-only document shows a message and returns without throwing, so RedactMode still
        ' goes on to leave redaction mode.
        If CurrentDocument.OpenedReadOnly Then
            MessageBox.Show("This Image has been marked Read Only because it is a live image.  It Cannot be changed while this application is in test mode.", _
                            "Read Only Image - Changes will not be saved", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If

        ' An original image is created only when none exists. A failure throws with the document's
        ' last error, which RedactMode shows.
        If Not CurrentDocument.HasOriginalImage AndAlso Not CurrentDocument.CreateOriginalImage() Then
            Throw New Exception("Could not create the original image for " & CurrentDocument.ToString() & ": " & CurrentDocument.LastError.Message, CurrentDocument.LastError)
        End If
        ' When the setting is on, RedactStatus 2 is written to the document and to its docket
        ' event. The event comes from the parent collection's item when one is present; otherwise,
        ' for documents from tblcasedocket, it is loaded by source ID, saved and disposed.
        If CourtGlobals.Globals.Settings.SetRedactStatusOnManualRedaction Then
            CurrentDocument.RedactStatus = 2
            If CurrentDocument.ParentDocuments IsNot Nothing AndAlso CurrentDocument.ParentCollection.ParentItem IsNot Nothing Then
                Dim parentEvent As cCaseDocket = TryCast(CurrentDocument.ParentCollection.ParentItem, cCaseDocket)
                If parentEvent IsNot Nothing Then  'new, changed on parent event as well.
                    parentEvent.RedactStatus = 2
                    parentEvent.Save()
                End If
            ElseIf String.Compare(CurrentDocument.SourceTableName, "tblcasedocket", True) = 0 Then
                Dim parentEvent As New cCaseDocket(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                parentEvent.Load(CurrentDocument.SourceTableID)
                parentEvent.RedactStatus = 2
                parentEvent.Save()
                parentEvent.Dispose()
            End If
        End If

        ' Throws on failure so the caller keeps redaction mode; after a successful save the
        ' annotation state is cleared and the collection is reloaded at the same page.
        If Not SaveRedaction() Then
            Throw New Exception("The redaction could not be saved.")
        End If

        Try
            IXNotate.Layers.Clear()
        Catch ex As Drarivan.NotateXpressSdk.InvalidLayerException

        End Try

        IXNotate.ImagXpressSave = False
        Redacting = False
        IXNotate.ClientDisconnect()
        Documents.Refresh()
        Me.Nav_MoveTo(PageNumber)
    End Sub

    Private Sub ImageXView1_MouseUp(ByVal sender As Object, _
ByVal e As System.Windows.Forms.MouseEventArgs) Handles IXView.MouseUp

        Try

            ' A band exists only when MouseDown started one. Release records the end point, then
            ' sends the rectangle to the template highlight in edit-template mode and to redaction
            ' otherwise.
            If _rubberbandEnabled Then
                If _banding Then
                    _point2.X = e.X + Me.ScrollPosition.X
                    _point2.Y = e.Y + Me.ScrollPosition.Y
                    _rubberBandPoint2.X = e.X
                    _rubberBandPoint2.Y = e.Y

                    ' Update the Rubberband.
                    IXView.Rubberband.Update(_rubberBandPoint2)

                    _banding = False
                    If EditTemplateMode Then
                        ShowTemplateHighlight()
                    Else
                        RedactRectangle()
                    End If
                    IXView.Rubberband.Enabled = False
                    ' Marks the highlight as changed so that later code can tell an edit was made.
                    If _highlighting = True Then
                        _HighlightChanged = True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RedactRectangle()
        Try
            Dim rect As Rectangle = IXView.Rubberband.Dimensions
            ' A band is skipped only when both sides are under 20 pixels: 15×15 is ignored, but
            ' 30×10 is still redacted.
            If rect.Height < 20 AndAlso rect.Width < 20 Then
                Exit Sub
            End If

            Dim redactionLayer As Drarivan.NotateXpressSdk.Layer = Nothing
            ' Looks for an existing layer named "Redaction"; if several match, the last one wins.
            ' Layers that throw InvalidLayerException are skipped.
            For Each layer As Drarivan.NotateXpressSdk.Layer In IXNotate.Layers
                Try


                    If layer.Name = "Redaction" Then
                        redactionLayer = layer
                    End If
                Catch ex As Drarivan.NotateXpressSdk.InvalidLayerException
                    'Layer is empty.
                End Try

            Next
            If redactionLayer Is Nothing Then
                redactionLayer = New Drarivan.NotateXpressSdk.Layer
                redactionLayer.Active = True
                redactionLayer.Name = "Redaction"
                ' If adding the layer fails, all layers are cleared and the client window is
                ' reattached before the add is tried once more.
                Try
                    IXNotate.Layers.Add(redactionLayer)
                Catch
                    IXNotate.Layers.Clear()
                    IXNotate.ClientWindow = IntPtr.Zero
                    IXNotate.ClientWindow = IXView.Handle
                    IXNotate.Layers.Add(redactionLayer)
                End Try

            End If

            Dim redactRect As New Drarivan.NotateXpressSdk.RectangleTool
            With redactRect
                .PenColor = Color.Black
                .PenWidth = 0
                .FillColor = Color.Black
                .BackStyle = Drarivan.NotateXpressSdk.BackStyle.Opaque
                .BoundingRectangle = rect
            End With
            redactionLayer.Elements.Add(redactRect)
            Dim redactInflateRect As New Rectangle(redactRect.BoundingRectangle.X, _
                                                   redactRect.BoundingRectangle.Y, _
                                                   redactRect.BoundingRectangle.Width, _
                                                   redactRect.BoundingRectangle.Height)
            ' Inflate(1,1) grows the box by one pixel on each side, so (10,10,100,50) becomes
            ' (9,9,102,52) and the black fill covers the band's edge pixels.
            redactInflateRect.Inflate(1, 1)
            redactRect.BoundingRectangle = redactInflateRect
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
