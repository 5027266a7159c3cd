' Adds four pieces of behaviour to the scan batch form. It places a "Paste Here" placeholder row
' in the page grid while rows are being cut and pasted, and it fills the case alert grid for the
' current case. It moves the image control out into its own window and back again. It also imports
' TIFF, PDF and Word files as pages of the batch. The placeholder row index (insertRowIndex) is
' shared by mouse tracking and row insertion, so a row index read from the cursor has to be
' adjusted for the placeholder before it is used. A background thread flashes the alerts button
' while any active alert exists, and it keeps running only as long as _workerThread is set.
Imports FENRIZA.Court.Business
Imports FENRIZA.Shared.ImageConversion
Imports FENRIZA.Shared
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo
Imports System.IO
Imports FENRIZA.SharedRemoting

Partial Public Class frmScanBatch
    Inherits FENRIZAForm

#Region "Member Variables"

#End Region

    ''' <summary>
    ''' Moves the single placeholder row to sit just after row lower, then decides which paste
    ''' actions apply from the dockets on either side of it. For example, lower=5 and higher=6 give
    ''' insertAt=6. The old row 6 then shifts to 7, which is why the row below is read at higher+1.
    ''' A lower row above the fixed rows puts the placeholder at the top, and the last row puts it
    ''' at the end. When lower is -1, nothing is changed.
    ''' </summary>
    Public Sub InsertRowForCutPaste(ByVal lower As Integer, ByVal higher As Integer)

        ' The Finally block also runs on the early Return below, so painting and layout are always
        ' resumed.
        Try
            fg.SuspendLayout()
            CourtGlobal.FreezePainting(fg, True)
            If lower > -1 Then

                Dim insertAt As Integer = -1
                If lower < fg.Rows.Fixed Then
                    insertAt = fg.Rows.Fixed
                ElseIf lower = fg.Rows.Count - 1 Then
                    insertAt = fg.Rows.Count
                Else
                    insertAt = lower + 1
                End If

                ' If the placeholder is already at that position, the grid is not rebuilt, which
                ' avoids flicker while the mouse moves inside one gap.
                If insertAt = insertRowIndex Then
                    Return
                End If


                ' Only one placeholder ever exists: the old one is removed if its index still
                ' falls inside the data rows.
                If insertRowIndex >= fg.Rows.Fixed AndAlso insertRowIndex < fg.Rows.Count Then
                    fg.Rows.Remove(insertRowIndex)
                End If

                fg.Rows.Insert(insertAt)
                For i As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                    fg.SetCellStyle(insertAt, i, "CutPasteRow")
                Next i

                ' Column 10 carries the placeholder text, and column 12 holds each row's
                ' cCaseDocket, as set when a document row is added in ImportFiles.
                fg.Rows(insertAt)(10) = "Paste Here"
                insertRowIndex = insertAt


                Dim lowerCaseDocket As cCaseDocket = Nothing
                Dim higherCaseDocket As cCaseDocket = Nothing

                If lower >= fg.Rows.Fixed AndAlso lower < fg.Rows.Count Then
                    lowerCaseDocket = TryCast(fg.Rows(lower)(12), cCaseDocket)
                End If
                If higher + 1 >= fg.Rows.Fixed AndAlso higher + 1 < fg.Rows.Count Then
                    higherCaseDocket = TryCast(fg.Rows(higher + 1)(12), cCaseDocket)
                End If

                ' Between two different dockets, both actions are offered. If there is only a
                ' docket below, only Insert is offered, and if only one above, only Append. Both
                ' are hidden when the two neighbours share a docket or neither has one.
                If lowerCaseDocket IsNot Nothing AndAlso higherCaseDocket IsNot Nothing AndAlso lowerCaseDocket.ID <> higherCaseDocket.ID Then
                    CutPasteObject.ShowInsert = True
                    CutPasteObject.ShowAppend = True
                ElseIf lowerCaseDocket Is Nothing AndAlso higherCaseDocket IsNot Nothing Then
                    CutPasteObject.ShowAppend = False
                    CutPasteObject.ShowInsert = True
                ElseIf lowerCaseDocket IsNot Nothing AndAlso higherCaseDocket Is Nothing Then
                    CutPasteObject.ShowAppend = True
                    CutPasteObject.ShowInsert = False
                Else
                    CutPasteObject.ShowAppend = False
                    CutPasteObject.ShowInsert = False
                End If

            End If
        Finally

            CourtGlobal.FreezePainting(fg, False)
            fg.ResumeLayout()
            fg.Update()
        End Try

    End Sub
    ''' <summary>
    ''' Holds the active cut/paste operation, and MouseMove tracks the placeholder only while this
    ''' is not Nothing.
    ''' </summary>
    Private Property CutPasteObject As CutPasetRows
        Get
            Return _CutPasteObject
        End Get
        Set(ByVal value As CutPasetRows)
            _CutPasteObject = value
        End Set
    End Property
    ''' <summary>
    ''' Turns the cursor position into a gap between two rows for the cut/paste placeholder. The
    ''' placeholder row itself and selected rows are ignored.
    ''' </summary>
    Private Sub fg_MouseMove(sender As Object, e As MouseEventArgs) Handles fg.MouseMove
        If CutPasteObject IsNot Nothing Then

            Dim htiCursor As C1.Win.C1FlexGrid.HitTestInfo = fg.HitTest(e.X, e.Y)
            If htiCursor.Row > -1 AndAlso htiCursor.Row <> insertRowIndex Then

                Dim baseIndex As Integer = htiCursor.Row
                ' Rows below the placeholder shift up by one once it is removed, so their indices
                ' are reduced by one. For example, with the placeholder at 3 and the cursor on row
                ' 8, the gap is reported as 7/8.
                Dim modifier = If((baseIndex > insertRowIndex And insertRowIndex > 0), -1, 0)

                If baseIndex >= 0 AndAlso baseIndex < fg.Rows.Count Then
                    Dim row As C1.Win.C1FlexGrid.Row = fg.Rows(baseIndex)
                    If Not row.Selected Then

                        Dim top As Integer = row.Top
                        Dim bottom As Integer = row.Bottom
                        ' Splits the row at its vertical middle. For example, with top=100 and
                        ' bottom=120 the centre is 110, so a Y of 115 targets the gap below the
                        ' row (row, row+1), and a Y of 105 targets the gap above it (row-1, row).
                        Dim center As Integer = top + CInt((bottom - top) / 2)

                        If htiCursor.Y >= center Then

                            Dim ind As Integer = htiCursor.Row + 1
                            CutPasteObject.SetInsertRows(htiCursor.Row + modifier, ind + modifier)
                        Else

                            CutPasteObject.SetInsertRows(htiCursor.Row - 1 + modifier, htiCursor.Row + modifier)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
#Region "Flyout_Flyin"
    ''' <summary>
    ''' A click on the image in column 2 of an active alert row deactivates that alert, after a
    ''' rights check and a confirmation. Row 0 is the header and is skipped.
    ''' </summary>
    Private Sub AlertGrid_MouseClick(sender As Object, e As MouseEventArgs) Handles fgAlerts.MouseClick
        If [ReadOnly] Then
            'we are strictly in readonly mode and should not execute this procedure at all.
            Return
        End If
        Try
            If fgAlerts.MouseCol = 2 AndAlso fgAlerts.MouseRow > 0 Then
                'we are trying to clear/deactivate an active alert
                'before we do anything let's get our pointer to our alert that is stored in the row
                Dim currAlert As cCaseAlert = CType(fgAlerts.Rows(fgAlerts.MouseRow).UserData, cCaseAlert)
                If currAlert.Active Then
                    'make sure the user wants to make this record inactive.
                    If CourtGlobal.CurrentUser.Rights.CanAccess("DeleteCaseAlert") Then
                        Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure? Deactivate Alert {0}", currAlert.CaseAlertType), "Deactivate Case Alert", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If result = System.Windows.Forms.DialogResult.Yes Then

                            ' The deactivation time comes from the database server clock, not the
                            ' local machine. The grid is then rebuilt with a refresh so that
                            ' column 2 shows this date instead of the delete image.
                            currAlert.DeactivationDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
                            currAlert.Active = False
                            currAlert.Save()
                            LoadCaseAlerts(_lastCaseAlertCase, True)
                        End If
                    Else
                        MessageBox.Show("Insufficient rights to perform the desired action.", "Rights", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                End If
            End If

        Finally
            ' Clears any wait cursor, even if saving throws.
            Application.UseWaitCursor = False
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the alert grid from scratch. When no collection is passed, the last loaded case's
    ''' alerts are used, and because the parameter is ByRef that collection is also handed back to
    ''' the caller. Nothing is done once the grid is disposed or being disposed.
    ''' </summary>
    Private Sub LoadCaseAlertsGridRows(Optional ByVal refreshAlerts As Boolean = False, Optional ByRef alerts As cCaseAlerts = Nothing)
        If Not fgAlerts.IsDisposed AndAlso Not fgAlerts.Disposing Then
            'let's see if we were passed an alerts collection to use.
            'if not let's use the last lookup case to populate the grid.
            If alerts Is Nothing AndAlso _lastCaseAlertCase IsNot Nothing Then
                alerts = _lastCaseAlertCase.CaseAlerts
            End If
            ' Keeps only the header row. If alerts is Nothing, the grid stays empty and the button
            ' label is not updated.
            fgAlerts.Rows.Count = 1 'clear any data that exists
            If alerts IsNot Nothing Then
                Dim r As C1.Win.C1FlexGrid.Row = Nothing
                If refreshAlerts Then
                    alerts.Refresh()
                End If
                For Each alert As cCaseAlert In alerts
                    r = fgAlerts.Rows.Add
                    r.UserData = alert
                    ' Shows the lookup description for the alert type code, or blank when the code
                    ' is not in the CaseAlertTypes group.
                    Dim lkType As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(alert.CaseAlertType, "CaseAlertTypes")
                    If lkType Is Nothing Then
                        r(0) = ""
                    Else
                        r(0) = lkType.Description
                    End If
                    lkType = Nothing
                    r(1) = alert.CreateDate
                    ' Active rows get the delete image that AlertGrid_MouseClick reacts to, and
                    ' inactive rows show when they were deactivated.
                    If alert.Active Then
                        'add the delete image
                        fgAlerts.SetCellImage(r.Index, 2, My.Resources.Delete_16)
                    Else
                        r(2) = alert.DeactivationDate
                    End If
                Next
                UpdateCaseAlertsLabel()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sets up the "casealerts" cell style to translate alert type codes into their descriptions
    ''' through a multi-column data map.
    ''' </summary>
    Private Sub InitializeCaseAlertGrid()
        Dim colList(0) As String
        colList(0) = "DisplayValue"

        Dim dt As New DataTable
        dt.Columns.Add("KeyValue", Type.GetType("System.Int32"))
        dt.Columns.Add("DisplayValue", Type.GetType("System.String"))
        dt.Rows.Add()
        Dim mDictionary As New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, "KeyValue", colList, 0)

        Dim cc As C1.Win.C1FlexGrid.CellStyle = fgAlerts.Styles.Add("casealerts")
        cc.DataType = GetType(String)

        dt = New DataTable
        dt.Columns.Add("KeyValue", Type.GetType("System.String"))
        dt.Columns.Add("DisplayValue", Type.GetType("System.String"))

        ' A blank first entry lets an empty code map to an empty description, ahead of one entry
        ' per alert type lookup.
        Dim dr As DataRow = dt.Rows.Add()
        dr("KeyValue") = String.Empty
        dr("DisplayValue") = String.Empty
        Dim lookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("casealerttypes", "", "")
        For Each lk As cLookup In lookups
            dr = dt.Rows.Add
            dr("KeyValue") = lk.Code
            dr("DisplayValue") = lk.Description
        Next
        mDictionary = New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, "KeyValue", colList, 0)
        cc.DataMap = mDictionary



    End Sub

    ''' <summary>
    ''' Declared WithEvents, so assigning a new case unhooks the previous case's child events and
    ''' hooks the new one's. Any added, changed or removed alert then rebuilds the grid.
    ''' </summary>
    Private WithEvents _lastCaseAlertCase As cCase
    Private Sub LoadCaseAlerts(theCase As cCase, Optional refreshAlerts As Boolean = False)



        _lastCaseAlertCase = theCase
        LoadCaseAlertsGridRows(refreshAlerts)

    End Sub
    ''' <summary>
    ''' Shows the active alert count on the button, for example "(2)". It starts the flashing thread
    ''' when the count first becomes non-zero and stops it when the count drops to zero.
    ''' </summary>
    Public Sub UpdateCaseAlertsLabel()
        If _lastCaseAlertCase IsNot Nothing Then
            Dim alerts As cCaseAlerts = _lastCaseAlertCase.CaseAlerts
            Dim activeCount As Integer = alerts.Where(Function(x) x.Active = True).Count

            btnCaseAlerts.Text = String.Format("({0})", activeCount.ToString)
            If activeCount > 0 Then
                If _workerThread Is Nothing Then

                    _workerThread = New Threading.Thread(AddressOf UpdateAlertTimer_Callback)
                    _workerThread.Start()
                End If
            Else
                If _workerThread IsNot Nothing Then
                    ' Clearing the reference is what ends the flashing loop, at its next check,
                    ' after at most one more wait.
                    _workerThread = Nothing

                    btnCaseAlerts.BackColor = Color.Transparent
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and toggles the button between transparent and lime about every
    ''' 700 ms. It can end sooner if _autoResetEvent is signalled. Changes to the button are
    ''' marshalled to the UI thread through Invoke.
    ''' </summary>
    Private Sub UpdateAlertTimer_Callback()
        Do While _workerThread IsNot Nothing
            If Me.IsDisposed OrElse Me.Disposing Then Exit Do


            Try
                If Not btnCaseAlerts.IsDisposed Then
                    Me.Invoke(Sub()

                                  ' After the thread reference has been cleared, this always sets
                                  ' Transparent, so a late tick cannot leave the button lit.
                                  btnCaseAlerts.BackColor = If(btnCaseAlerts.BackColor = Color.Transparent AndAlso _workerThread IsNot Nothing, Color.Lime, Color.Transparent)

                              End Sub)
                End If

            Catch

            End Try

            _autoResetEvent.WaitOne(700)

        Loop
    End Sub
    Private Sub _lastCaseAlertCase_ChildAdded(sender As Object, e As ItemAddedEventArgs) Handles _lastCaseAlertCase.ChildAdded
        If TypeOf e.ItemAdded Is cCaseAlert Then
            LoadCaseAlertsGridRows()
        End If
    End Sub

    Private Sub _lastCaseAlertCase_ChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _lastCaseAlertCase.ChildChanged
        If TypeOf e.Item Is cCaseAlert Then
            LoadCaseAlertsGridRows()
        End If
    End Sub

    Private Sub _lastCaseAlertCase_ChildRemoved(sender As Object, e As ItemRemovedEventArgs) Handles _lastCaseAlertCase.ChildRemoved
        If TypeOf e.ItemRemoved Is cCaseAlert Then
            LoadCaseAlertsGridRows()
        End If
    End Sub

    Private Sub ugbImageControl_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ugbImageControl.MouseDoubleClick
        Flyout_Flyin()
    End Sub
    ''' <summary>
    ''' Toggles the image control between docked and floating. In the floating state, the control is
    ''' taken out of pnlHolder and placed in a borderless-button frmGeneric window. The docked state
    ''' restores the splitter position and persisted layout saved before flyout.
    ''' </summary>
    Private Sub Flyout_Flyin()
        If flyoutForm Is Nothing Then
            sizeBeforeFlyout = ugbImageControl.Size
            splitterPositionBeforeFlyout = splImageControl.SplitPosition
            ' These tags stay set only while the control is floating, and they are cleared again
            ' before the persisted layout is reloaded on return.
            splImageControl.Tag = "DO NOT SAVE"
            pnlHolder.Tag = "DO NOT SAVE"
            ' Pushing the splitter to the form width collapses the docked image pane while its
            ' control is away.
            splImageControl.SplitPosition = Me.Width
            splitterPositionAfterFlyout = splImageControl.SplitPosition

            pnlHolder.Controls.Remove(ugbImageControl)
            flyoutForm = New frmGeneric

            flyoutForm.Name = "frmFlyout_Scan"
            AddHandler flyoutForm.FormClosing, AddressOf HandleFlyoutClosing
            flyoutForm.pnlButtons.Visible = False
            flyoutForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
            flyoutForm.Icon = Nothing
            flyoutForm.MainContainer.Controls.Add(ugbImageControl)
            If _case IsNot Nothing Then
                flyoutForm.Text = "Images " & _case.CaseNumber
            End If
            pnlHolder.Visible = False
            splImageControl.Visible = False
            ugbImageControl.Dock = DockStyle.Fill
            flyoutForm.Width = sizeBeforeFlyout.Width
            flyoutForm.Height = sizeBeforeFlyout.Height
            flyoutForm.Show()
            ' The size is applied again after Show, so that showing the window cannot leave it at
            ' a different size than the docked control had.
            flyoutForm.Size = sizeBeforeFlyout

        Else
            ' The closing handler is detached first, so that disposing the window does not
            ' re-enter this method through HandleFlyoutClosing.
            RemoveHandler flyoutForm.FormClosing, AddressOf HandleFlyoutClosing
            flyoutForm.Visible = False
            ' The control is taken out of the window before Dispose, because disposing a form also
            ' disposes the controls it still contains.
            flyoutForm.MainContainer.Controls.Remove(ugbImageControl)
            flyoutForm.Dispose()
            flyoutForm = Nothing
            splImageControl.Tag = Nothing
            pnlHolder.Tag = Nothing
            pnlHolder.Controls.Add(ugbImageControl)
            ugbImageControl.Dock = DockStyle.Fill
            splImageControl.SplitPosition = splitterPositionBeforeFlyout
            pnlHolder.Visible = True
            splImageControl.Visible = True
            PersistUI.PersistLoadControlData(Me, "")
        End If
    End Sub

    ''' <summary>
    ''' When the user closes the floating window, the close is cancelled and the control is docked
    ''' back, and Flyout_Flyin disposes the window itself.
    ''' </summary>
    Private Sub HandleFlyoutClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If flyoutForm IsNot Nothing Then
            e.Cancel = True
            Flyout_Flyin()
        End If
    End Sub
    ''' <summary>
    ''' Returns the image control to the form if it is floating, and does nothing otherwise.
    ''' </summary>
    Public Sub EnsureNoFlyout()
        If flyoutForm IsNot Nothing Then
            Flyout_Flyin()
        End If
    End Sub
#End Region

#Region "Public Methods and Common Methods"
    ''' <summary>
    ''' Asks for one or more files and adds each one to the batch by type. TIFF pages and converted
    ''' PDF pages go through PageScanned like scanned pages. A PDF that yields no pages is attached
    ''' whole, and Word files become one stored document row. Any exception stops the remaining
    ''' files and is shown to the user.
    ''' </summary>
    Private Sub ImportFiles()
        Try
            ' Stamping continues across pages only when both the batch's imprint flag and the
            ' global setting are on.
            _allowContinuousScanStamping = ScanBatch.ImprintImage And CourtGlobal.Globals.Settings.AllowContinuousScanStamping

            Dim files() As String = Nothing
            Using dlg As OpenFileDialog = New OpenFileDialog
                ' Allow Doc, Docx file extensions on ImportFiles
                dlg.Filter = "Supported Document Files (tif,pdf,doc,docx)|*.tif;*.pdf;*.tiff;*.doc;*.docx|Tiff files (*.tif)|*.tif;*.tiff|Adobe PDF Files (*.pdf)|*.pdf|Word Documents (*.doc;*.docx)|*.doc;*.docx|All files (*.*)|*.*"
                dlg.Title = "Please navigate to the source image."
                dlg.Multiselect = True
                If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    files = dlg.FileNames
                End If
            End Using
            Dim lstPages As List(Of Byte()) = New List(Of Byte())
            Dim tempImage As String = String.Empty
            Dim tempImages As List(Of String) = New List(Of String)

            MyScanMode = ScanMode.Scan

            If files IsNot Nothing Then
                ' The list and the tested extension are both padded with spaces, so only whole
                ' extensions match. For example, "Report.PDF" gives "pdf", found as " pdf ", while
                ' "if" is not found. A name without a dot yields the whole lower-cased path, which
                ' is rejected.
                Dim validExtensions As String = " tif tiff doc docx pdf "
                Dim extension As String
                For Each filePath As String In files
                    extension = filePath.Substring(filePath.LastIndexOf(".") + 1).ToLower
                    If InStr(validExtensions, " " & extension & " ") = 0 Then
                        Dim msg As New System.Text.StringBuilder
                        msg.Append("The file extension ." & extension & " does not represent an accepted filetype." & vbLf)
                        msg.Append("This file will not be imported" & vbLf)
                        msg.Append("Accepted file extensions are tif, doc, docx, and pdf" & vbLf)
                        MessageBox.Show(msg.ToString, "File Type Not Accepted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf String.Compare(extension, "tif", True) = 0 OrElse String.Compare(extension, "tiff", True) = 0 Then
                        lstPages.Clear()
                        ' A multi-page TIFF is split into single-page byte arrays, so that each
                        ' page becomes its own grid row.
                        If Tiff.PageCount(filePath) > 1 Then
                            'split the pages up and import independently
                            Dim pages As List(Of Byte()) = Tiff.ToSinglePages(ByteArray.ReadFile(filePath))
                            For pdx As Integer = 0 To pages.Count - 1 Step 1
                                lstPages.Add(CType(pages(pdx), Byte()))
                            Next
                            pages.Clear()
                            pages = Nothing
                        Else
                            Dim byt() As Byte = File.ReadAllBytes(filePath)
                            lstPages.Add(byt)
                        End If
                        If lstPages.Count > 0 Then
                            CreateCaseDocketRecord()
                            ' Set before the pages arrive, as one past the current row count.
                            StartInsertingAtRow = fg.Rows.Count + 1
                            For Each f As Byte() In lstPages
                                Try
                                    tempImage = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
                                    tempImages.Add(tempImage)
                                    File.WriteAllBytes(tempImage, f)
                                    ' The image is disposed by Using before the Finally deletes
                                    ' the temp file, because Image.FromFile keeps the file open
                                    ' until disposal.
                                    Using imgPage As Image = Image.FromFile(tempImage)
                                        PageScanned(imgPage)
                                    End Using
                                Finally
                                    File.Delete(tempImage)
                                End Try
                            Next
                        End If
                    Else
                        If String.Compare(extension, "pdf", True) = 0 Then
                            Dim buffer() As Byte = Nothing
                            Dim swtr As StreamWriter = Nothing
                            Dim PDFPassword As String = String.Empty
                            Dim tiffFiles As List(Of String) = Nothing
                            Try
                                buffer = File.ReadAllBytes(filePath)
                                Using streamPDF As System.IO.MemoryStream = New MemoryStream(buffer)
                                    ' The PDF is converted to page TIFF files with an empty
                                    ' password.
                                    tiffFiles = CourtGlobal.Globals.ConvertPDFToTiff(streamPDF, PDFPassword, swtr, False)
                                End Using
                                CreateCaseDocketRecord()
                                If tiffFiles IsNot Nothing AndAlso tiffFiles.Count > 0 Then
                                    StartInsertingAtRow = fg.Rows.Count + 1
                                    For Each tiffFile As String In tiffFiles
                                        Using imgpage As Image = Image.FromFile(tiffFile)
                                            PageScanned(imgpage)
                                        End Using
                                        Try
                                            If File.Exists(tiffFile) Then
                                                File.Delete(tiffFile)
                                            End If
                                        Catch
                                        End Try
                                    Next
                                Else
                                    ' When conversion yields no pages, the original PDF bytes are
                                    ' attached to the docket's first document collection as a
                                    ' stream instead.
                                    Dim document As cDocuments = CaseDocket.Documents(0)
                                    Dim pdfstream As Stream = New MemoryStream(buffer)
                                    document.AddPDFStream(pdfstream, 1, True)
                                End If
                                ' PDFs never reach the Word handling below, and the Finally still
                                ' releases the buffer and any writer.
                                Continue For
                            Finally
                                If buffer IsNot Nothing Then
                                    Array.Resize(buffer, 0)
                                    buffer = Nothing
                                End If
                                If swtr IsNot Nothing Then
                                    swtr.Flush()
                                    swtr.Close()
                                    swtr.Dispose()
                                    swtr = Nothing
                                End If
                            End Try
                        End If

                        ' Only doc and docx files reach this point. Each one is stored as a single
                        ' document linked to the docket, with page and document sequence 1.
                        CreateCaseDocketRecord()

                        Dim scanDoc As cDocument = CaseDocket.Documents(0).CreateNew
                        scanDoc.DocumentSequence = 1
                        scanDoc.PageSequence = 1
                        scanDoc.SourceTableName = CaseDocket.GetTableName
                        scanDoc.SourceTableID = CaseDocket.ID
                        scanDoc.DocumentExtension = extension
                        scanDoc.BatchMode = cDocument.eTiffOrPDF.PDF
                        With scanDoc
                            ' The first Save comes before SetImagePath, and the existing note
                            ' gives the reason for the second Save.
                            .Save()
                            .SetImagePath()
                            .SaveImage(filePath, True, False)
                            'NOTE: to avoid ACL permission issues when on a network, we are trying to load this up here in the save call.
                            .Save()

                            Dim row As C1.Win.C1FlexGrid.Row = Grid.Rows.Add
                            row.UserData = scanDoc
                            ' Column 12 gets the docket, which InsertRowForCutPaste reads to tell
                            ' docket boundaries apart.
                            row(12) = CaseDocket
                            row(2) = True
                            SetDocumentStatusImage(scanDoc, row.Index)
                            RefreshRow(row.Index)
                        End With
                    End If

                Next
            End If
            ' Runs the end-of-scan handling even when the dialog was cancelled or no file was
            ' imported.
            Scan_LastPageScanned(Me, System.EventArgs.Empty)
            ' Clears the current row first, then selects the first data row (column 4) and shows
            ' page 1 when any data rows exist.
            Grid.Row = -1
            If Grid.Rows.Count > Grid.Rows.Fixed Then
                Grid.Row = Grid.Rows.Fixed
                Grid.Select(Grid.Row, 4)
                Viewer.SetPageNumber(1)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

#End Region


End Class
