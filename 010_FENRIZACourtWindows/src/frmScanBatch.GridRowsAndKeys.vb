' Fills and maintains the scan-batch grid rows: their styles, their status flags, their case and
' docket columns, the page shown in the viewer, row deletion and the grid's keyboard shortcuts.
' RefreshRowImage does most of the refresh work. It reads a row's document from UserData and its
' docket from the CaseDocket column, then sets CurrentDocument and calls SetDocumentStatusImage,
' which reads CurrentDocument. Case details come from the batch's GlobalCases cache first and are
' opened and cached only when missing. Flags compare a document's or docket's BatchMode with the
' queue type's Sequence, so AcceptImageCount and the Ctrl+Up/Down handlers, which set BatchMode to
' Sequence, change a row's flag on its next refresh.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.Core
Imports FENRIZA.Court.Windows.Gauge
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports FENRIZA.Court.Business.eCaseClassType
Imports Drarivan.ImagXpressSdk
Imports FENRIZA.Core.CBase
Imports CourtGlobal = FENRIZA.Court.CivilTraffic.CourtGlobal
Imports C1.Win.C1FlexGrid
Partial Public Class frmScanBatch
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Private Declarations"
#End Region
#Region "Private Methods"
    ''' <summary>
    ''' Adds three named styles to fg and keeps them in fields: black regular text for valid rows,
    ''' bold red for rows in error, and the fixed-row background for cells that may not be edited.
    ''' </summary>
    Private Sub SetupGridStyles()
        _okStyle = fg.Styles.Add("OkStyle")
        _okStyle.ForeColor = Color.Black
        _okStyle.Font = New Font(fg.Font, FontStyle.Regular)
        _errorStyle = fg.Styles.Add("ErrorStyle")
        _errorStyle.ForeColor = Color.Red
        _errorStyle.Font = New Font(fg.Font, FontStyle.Bold)
        _noEditStyle = fg.Styles.Add("NoEdit")
        _noEditStyle.BackColor = CourtConstants.Colors.FlexGridFixedBackground
    End Sub
    ''' <summary>
    ''' Flags row i from CurrentDocument, so the result depends on which document was made current
    ''' last; RefreshRowImage sets it just before calling here.
    ''' </summary>
    Private Sub SetDocumentStatusImage(ByVal i As Integer)
        SetDocumentStatusImage(CurrentDocument, i)
    End Sub

    ''' <summary>
    ''' Draws the status image in column 1 of row i. It does nothing when there is no docket, while
    ''' a file date is being stamped, when the grid has fewer than two columns, or when i is 0 or
    ''' past the last row, so row 0 is never flagged. In Document view the flag follows the
    ''' document; in Docket view it follows CaseDocket. For example, with Sequence 2 a docket with
    ''' BatchMode 2 gets the folder icon, one with BatchMode 1 gets the edit icon, and one with -1
    ''' gets the red flag.
    ''' </summary>
    Private Sub SetDocumentStatusImage(ByVal pDocument As cDocument, ByVal i As Integer)
        If CaseDocket Is Nothing OrElse _StampingFileDate OrElse (Grid.Cols.Count < 2 OrElse Grid.Rows.Count <= i OrElse i <= 0) Then Exit Sub
        Dim newBatch As Boolean = False

        If Not CurrentQueueType Is Nothing Then
            Select Case CurrentQueueType.ViewStyle
                Case cScanBatchQueueType.eViewStyle.Document
                    If Not pDocument Is Nothing Then
                        ' A bad image outranks every other state and always gets the black flag.
                        If pDocument.BadImage Then
                            Grid.SetCellImage(i, 1, My.Resources.Status_Flag_Black)
                        ElseIf (_Scanning OrElse _newbatch OrElse Convert.ToBoolean(Grid.Rows(i)(2))) AndAlso CurrentQueueType.RequireViewEveryImage Then
                            Grid.SetCellImage(i, 1, My.Resources.Status_Flag_Red)
                        Else
                            ' BatchMode at or past this queue step's Sequence means the page was
                            ' reviewed at this step. A green result also sets newBatch, which
                            ' rebuilds the action drop-down after the repaint.
                            If pDocument.BatchMode >= CurrentQueueType.Sequence Then
                                Grid.SetCellImage(i, 1, My.Resources.Status_Flag_Green)
                                newBatch = True
                            Else
                                Grid.SetCellImage(i, 1, My.Resources.Status_Flag_Red)
                            End If
                        End If
                        Grid.Invalidate(i, 1)
                    End If
                Case cScanBatchQueueType.eViewStyle.Docket
                    If CaseDocket.BatchMode = -1 Then
                        Grid.SetCellImage(i, 1, My.Resources.Status_Flag_Red)
                    ElseIf CaseDocket.BatchMode >= CurrentQueueType.Sequence Then
                        Grid.SetCellImage(i, 1, My.Resources.Folder_16)
                        newBatch = True
                    Else
                        Grid.SetCellImage(i, 1, My.Resources.Menu_Edit_16)
                    End If
                    Grid.Invalidate(i, 1)
            End Select
            ' Update repaints the invalidated cell at once instead of waiting for the next paint
            ' cycle, so the flag changes while long work is still running.
            Grid.Update()
        End If
        If newBatch Then
            SetOptionsInActionDropDown()
        End If
    End Sub
    ''' <summary>
    ''' Marks the current docket as done for this queue step by copying the step's Sequence into
    ''' BatchMode; in Docket view SetDocumentStatusImage then shows the folder icon for it.
    ''' </summary>
    Private Sub AcceptImageCount()
        If Not CaseDocket Is Nothing AndAlso Not CurrentQueueType Is Nothing Then
            CaseDocket.BatchMode = CurrentQueueType.Sequence
        End If
    End Sub
    ''' <summary>
    ''' Checks that rowindex is a data row before it asks for confirmation.
    ''' </summary>
    Private Sub DeleteRow(ByVal rowindex As Integer)
        If fg.IsDisposed OrElse fg.Disposing Then Exit Sub

        If rowindex < fg.Rows.Fixed OrElse rowindex > fg.Rows.Count - 1 Then
            MessageBox.Show("Please select a row", "No Row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("Are you you wish to delete this row?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Dim r As Row = fg.Rows(fg.Row)
            ' The docket is deleted before the row is removed because DeleteCaseDocket reads the
            ' docket out of this row.
            DeleteCaseDocket(rowindex)
            fg.Rows.Remove(rowindex)
        End If
    End Sub
    ''' <summary>
    ''' Detaches the row's docket from its case, deletes it and clears the row's docket cell; the
    ''' cell is cleared even when it held no docket.
    ''' </summary>
    Private Sub DeleteCaseDocket(ByVal rowindex As Integer)
        If fg.IsDisposed OrElse fg.Disposing OrElse rowindex < fg.Rows.Fixed OrElse rowindex > fg.Rows.Count - 1 Then Exit Sub
        Dim thisCaseDocket As cCaseDocket = TryCast(fg.Rows(rowindex)(eCol.CaseDocket), cCaseDocket)
        If Not thisCaseDocket Is Nothing Then
            Dim tempcase As cCase = Nothing
            Try
                If thisCaseDocket.CaseID > 0 Then
                    ' Every case opened here must be closed again. After a successful remove the
                    ' case is closed and tempcase set to Nothing, so the Finally block closes it
                    ' only when it was not yet closed: when the case lacks this docket or an
                    ' exception occurred.
                    tempcase = Globals.OpenGlobalCase(thisCaseDocket.CaseID)
                    If tempcase IsNot Nothing AndAlso tempcase.CaseDockets.Contains(thisCaseDocket.CaseDocketID) Then
                        tempcase.CaseDockets.Remove(thisCaseDocket.CaseDocketID)
                        Globals.CloseGlobalCase(tempcase, False)
                        tempcase = Nothing
                    End If
                End If
            Finally
                If tempcase IsNot Nothing Then
                    Globals.CloseGlobalCase(tempcase, False)
                End If
            End Try

            thisCaseDocket.Delete(True)
        End If
        fg.Rows(rowindex)(eCol.CaseDocket) = Nothing
    End Sub
    ''' <summary>
    ''' Makes the viewer show the pages of CurrentDocument's docket and move to that document's
    ''' page.
    ''' </summary>
    Private Sub ShowDocumentInViewer(ByVal updateImageCount As Boolean)
        If CurrentDocument Is Nothing Then Exit Sub
        ' A SourceTableID of -1 keeps the current CaseDocket; any other value that differs from it
        ' looks up the matching docket in the batch.
        If CaseDocket Is Nothing OrElse (CaseDocket.ID <> CurrentDocument.SourceTableID AndAlso CurrentDocument.SourceTableID <> -1) Then
            CaseDocket = ScanBatch.CaseDockets.GetByCaseDocketID(CurrentDocument.SourceTableID)
        End If
        If CaseDocket Is Nothing Then Exit Sub
        Dim PageSequence As Integer = CurrentDocument.PageSequence
        ' AndAlso binds tighter than OrElse, so the viewer is reloaded when it is empty while the
        ' docket has pages, it has pages while the docket has none, it holds a null document while
        ' _allowShowDocumentInViewer is set, or it holds another docket's pages. It then shows the
        ' row's page afresh, also when the page number is the same (after Delete Page the next page
        ' takes that number, after Rescan Page the page has a new image).
        If (Viewer.Documents Is Nothing OrElse Viewer.Documents.Count() = 0) AndAlso CaseDocket.Documents(0) IsNot Nothing OrElse _
            (Viewer.Documents IsNot Nothing AndAlso Viewer.Documents.Count() > 0 AndAlso CaseDocket.Documents(0) Is Nothing) OrElse _
            (Viewer.Documents.Any(Function(d) d Is Nothing AndAlso _allowShowDocumentInViewer) AndAlso _allowShowDocumentInViewer) OrElse _
            Viewer.Documents IsNot CaseDocket.Documents(0) Then
            Viewer.SetDocumentsNoAction(CaseDocket.Documents(0))
        End If
        ' With _allowShowDocumentInViewer set, CurrentDocument is replaced by the object holding
        ' the same page number in the docket's first document set, which is the set loaded into
        ' the viewer. If no page matches, it becomes Nothing.
        Viewer.SetPageNumber(PageSequence)
        If _allowShowDocumentInViewer Then
            CurrentDocument = CaseDocket.Documents(0).FirstOrDefault(Function(d) d.PageSequence = PageSequence)
            Viewer.SetPageNumber(PageSequence)
        End If
        If updateImageCount Then Viewer.UpdateImageCount()
    End Sub
    ''' <summary>
    ''' Takes the row index as an Object and converts it with Convert.ToInt32 before refreshing that
    ''' row with fromThread set to True.
    ''' </summary>
    Private Sub RefreshRow(ByVal obj As Object)
        RefreshRowImage(Convert.ToInt32(obj), True)
    End Sub
    ''' <summary>
    ''' Offers to finalize only in a multi-user queue, only when the batch reports itself ready, and
    ''' only when no docket still has CaseID 0. For example, ten dockets with one unassigned give a
    ''' pending count of 1, and nothing is shown.
    ''' </summary>
    Private Sub CheckFinalizeBatchIfMultiUser()
        If CurrentQueueType Is Nothing OrElse CurrentQueueType.AllowMultiUser = False OrElse ScanBatch Is Nothing OrElse ScanBatch.CaseDockets Is Nothing Then Exit Sub
        If ScanBatch.IsReadyToFinalize(CurrentQueueType) Then
            Dim thisCaseDocketCol As cCaseDockets = ScanBatch.CaseDockets
            Dim caseDocketsPending As Integer = thisCaseDocketCol.Where(Function(docket) docket.CaseID = 0).Count()
            If caseDocketsPending = 0 Then
                Try
                    ' The finalizer's name is read from the batch record rather than from this
                    ' form, so another user's finalization is reported instead of being offered
                    ' again. An exception during the lookup, the prompt or FinalizeBatch ends the
                    ' method without any message.
                    Dim sFinalizedBy As String = cScanBatch.GetFinalizedByForScanBatch(ScanBatch.ID)
                    If IsNullEmptyOrWhiteSpace(sFinalizedBy) Then
                        If MessageBox.Show("You have just completed assigning the final Docket to a Case." & ControlChars.CrLf & _
                                "Would you like to Finalize this Batch?" & ControlChars.CrLf & _
                                "(Note: You can always finalize by reassiging a Case to any Docket after all have been completed.)", _
                                "Finalize Batch", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            FinalizeBatch()
                        End If
                    Else
                        MessageBox.Show(String.Format("This batch has already been finalized by {0}.", sFinalizedBy), "Finalize Batch", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the row's file-location cell from the case tracker mode. With no case it is blank,
    ''' simple log mode shows the trimmed upper-case location or NOT SET, and advanced storage mode
    ''' shows the storage item text. In any other mode the cell is left as it was.
    ''' </summary>
    Private Sub UpdateCaseFileLocation(ByVal thisCase As cCase, ByVal row As C1.Win.C1FlexGrid.Row)
        If thisCase Is Nothing Then
            row(eCol.CaseFileLocation) = ""
            Exit Sub
        End If
        If Globals.Settings.CaseTrackerEnabled = cSettings.eCaseTrackerEnabled.SimpleLogMode Then
            If Not thisCase.CurrentCaseFileLocation Is Nothing Then
                row(eCol.CaseFileLocation) = thisCase.CurrentCaseFileLocation.LocationDescription.Trim.ToUpper()
            Else
                row(eCol.CaseFileLocation) = "NOT SET"
            End If
        ElseIf Globals.Settings.CaseTrackerEnabled = cSettings.eCaseTrackerEnabled.AdvancedStorageMode Then
            row(eCol.CaseFileLocation) = thisCase.StorageItems.CurrentLocationText()
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds one row from the document in its UserData and the docket in its CaseDocket column.
    ''' It also updates the case style button and the alerts button for that row's case. A non-empty
    ''' docketDate keeps the case columns of an unassigned docket, and setFlag False skips the
    ''' status image.
    ''' </summary>
    Private Sub RefreshRowImage(ByVal rowindex As Integer, ByVal fromThread As Boolean, _
                           Optional ByVal docketDate As String = "", _
                           Optional ByVal caseNumber As String = "", _
                           Optional ByVal docketText As String = "", _
                           Optional ByVal setFlag As Boolean = True)

        ' An index at or past the row count yields no row, and the method returns without changing
        ' anything.
        Dim r As Row = If(rowindex < Grid.Rows.Count, Grid.Rows(rowindex), Nothing)
        If r Is Nothing Then Exit Sub
        Dim thisCaseDocket As cCaseDocket
        Dim thisDocument As cDocument = Nothing
        Dim gotDocument As Boolean = False
        Dim nCounter As Integer = 0 'Retry Count

        ' When the batch type has images, a row without a cDocument in UserData is left untouched.
        ' The loop makes at most six attempts (nCounter 1 to 6). Dockets-only batches carry on
        ' without a document.
        If ScanBatch.ScanBatchType.DocketsOnly = False Then
            While gotDocument = False AndAlso nCounter <= 5
                nCounter += 1
                Try
                    thisDocument = TryCast(r.UserData, cDocument)
                    If thisDocument IsNot Nothing Then
                        gotDocument = True
                    End If
                Catch : End Try
            End While
            If gotDocument = False Then Exit Sub
        Else
            thisDocument = TryCast(r.UserData, cDocument)
            gotDocument = (thisDocument IsNot Nothing)
        End If

        ' In Docket view only the first page of each docket stays visible. Later pages are hidden
        ' but keep their page number in the PageNumber column, while rows without a document are
        ' shown and page-1 rows keep their current visibility.
        Select Case CurrentQueueType.ViewStyle
            Case cScanBatchQueueType.eViewStyle.Document
                r.Visible = True
            Case cScanBatchQueueType.eViewStyle.Docket
                If gotDocument Then
                    If thisDocument.PageSequence > 1 Then
                        r.Visible = False
                        r.Item(eCol.PageNumber) = thisDocument.PageSequence
                    End If
                Else
                    r.Visible = True
                End If
        End Select

        r.Item(0) = ""
        ' The document icon in column 0 is drawn once for each setting of _newDocument, and the
        ' flag is reset at once, so only the next refreshed row receives it.
        If _newDocument Then
            Grid.SetCellImage(rowindex, 0, My.Resources.Document_16)
            _newDocument = False
        End If


        ' CurrentDocument must be set before SetDocumentStatusImage(r.Index) runs, because that
        ' overload flags the current document; in dockets-only batches it may be set to Nothing.
        CurrentDocument = thisDocument
        If Not thisDocument Is Nothing Then
            r.Item(eCol.DocumentID) = thisDocument.ID.ToString
        End If
        If setFlag Then SetDocumentStatusImage(r.Index)

        thisCaseDocket = CType(r.Item(eCol.CaseDocket), cCaseDocket)
        ' A date equal to Nothing is the Date default, so a docket whose date was never set shows
        ' a blank cell.
        If thisCaseDocket.DocketDate > Nothing Then
            r.Item(eCol.DocketDate) = thisCaseDocket.DocketDate.ToShortDateString
        Else
            r.Item(eCol.DocketDate) = ""
        End If

        If thisCaseDocket.CaseID > 0 Then
            'Retrieve the related Case
            Dim thisCase As cCase = Nothing
            thisCase = ScanBatch.GlobalCasesContains(thisCaseDocket.CaseID)
            If thisCase Is Nothing Then
                thisCase = Globals.OpenGlobalCase(thisCaseDocket.CaseID)
                If Not thisCase Is Nothing Then ScanBatch.GlobalCases.Add(thisCase)
            End If

            'Set the related case information
            If Not thisCase Is Nothing Then
                btnCaseStyle.Text = thisCase.CaseStyle
                btnCaseAlerts.Visible = True
                LoadCaseAlerts(thisCase, False)
                r.Item(eCol.CaseNumber) = thisCase.CaseNumber
                r.Item(eCol.CaseYear) = thisCase.CaseOpenYear
                r.Item(eCol.SeqNo) = thisCase.CaseSequenceNumber
                r.Item(eCol.Court) = thisCase.CourtType
                If thisCase.CaseTypeID > 0 Then
                    r.Item(eCol.CaseType) = Globals.CaseTypes(thisCase.CaseTypeID).CaseType
                Else
                    r.Item(eCol.CaseType) = ""
                End If
                UpdateCaseFileLocation(thisCase, r)
            Else
                btnCaseAlerts.Visible = False
            End If

            r.Item(eCol.DocketText) = thisCaseDocket.DocketText.Trim
            r.Item(eCol.DocketCode) = thisCaseDocket.DocketCode.Trim
        Else
            ' An empty docketDate clears all five case columns. Callers that pass a date keep
            ' whatever case values are already in the row.
            If docketDate.Length = 0 Then
                r.Item(eCol.CaseNumber) = String.Empty
                r.Item(eCol.CaseYear) = String.Empty
                r.Item(eCol.SeqNo) = String.Empty
                r.Item(eCol.Court) = String.Empty
                r.Item(eCol.CaseType) = String.Empty
            End If
            r.Item(eCol.DocketText) = thisCaseDocket.DocketText.Trim
            r.Item(eCol.DocketCode) = thisCaseDocket.DocketCode.Trim
            btnCaseStyle.Text = "No Case Selected"
            btnCaseAlerts.Visible = False
        End If
        ' These assignments run last, so the code and text cells end up holding the untrimmed
        ' values and not the trimmed ones set in either branch above.
        r.Item(eCol.DocketCode) = thisCaseDocket.DocketCode
        r.Item(eCol.DocketText) = thisCaseDocket.DocketText

        r.Item(eCol.ExpectedImageCount) = thisCaseDocket.ExpectedImageCount
        ' The actual count leaves out bad images. For example, five scanned pages with one flagged
        ' bad give 4, which can then be compared with ExpectedImageCount in the same row.
        r.Item(eCol.ActualImageCount) = thisCaseDocket.Documents(0).Count(eBadImage.Exclude)
        r.Item(eCol.ScanBatchID) = thisCaseDocket.ScanBatchID
        r.Item(eCol.ReferenceNumber) = thisCaseDocket.FormatReferenceNumber
        thisCaseDocket = Nothing
    End Sub
    ''' <summary>
    ''' Walks the rows in grid order and draws the document icon only on the first row of each run
    ''' of rows sharing a SourceTableID. Rows in the same run get no icon, and row 0 and rows
    ''' without UserData are skipped.
    ''' </summary>
    Private Sub SetNewDocumentIcons()
        ' docID starts at 0, so a first run whose SourceTableID is 0 gets no icon; any other first
        ' value, such as 17, gets one.
        Dim docID As Integer = 0
        fg.SuspendLayout()
        For Each r As Row In fg.Rows
            If r.Index <= 0 OrElse r.UserData Is Nothing Then Continue For
            If CType(r.UserData, cDocument).SourceTableID <> docID Then
                docID = CType(r.UserData, cDocument).SourceTableID
                Grid.SetCellImage(r.Index, 0, My.Resources.Document_16)
                ' DoEvents lets the grid repaint each icon while the loop is still running over a
                ' long batch.
                System.Windows.Forms.Application.DoEvents()
            Else
                Grid.SetCellImage(r.Index, 0, Nothing)
            End If
        Next
        fg.ResumeLayout()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Sets the case style button and alerts for CaseDocket, using the same cache-first case lookup
    ''' as RefreshRowImage. A docket with no case reads No Case Assigned, and no docket leaves the
    ''' button blank.
    ''' </summary>
    Private Sub SetButtonCaseStyleText()
        If CaseDocket IsNot Nothing Then
            Dim thisCase As cCase = Nothing
            If CaseDocket.CaseID > 0 Then
                thisCase = ScanBatch.GlobalCasesContains(CaseDocket.CaseID)
                If thisCase Is Nothing Then
                    thisCase = Globals.OpenGlobalCase(CaseDocket.CaseID)
                    If Not thisCase Is Nothing Then ScanBatch.GlobalCases.Add(thisCase)
                End If
                If Not thisCase Is Nothing Then
                    btnCaseStyle.Text = thisCase.CaseStyle
                    LoadCaseAlerts(thisCase, False)
                    btnCaseAlerts.Visible = True
                Else
                    btnCaseAlerts.Visible = False
                    btnCaseStyle.Text = "No Case Assigned"
                End If
            Else
                btnCaseStyle.Text = "No Case Assigned"
                btnCaseAlerts.Visible = False
            End If
        Else
            btnCaseStyle.Text = ""
            btnCaseAlerts.Visible = False
        End If
    End Sub

#End Region
#Region "Flex Grid Events"
    ''' <summary>
    ''' Handles the lookup key while a cell is being edited. The docket code column always opens the
    ''' docket lookup, but the docket text column opens it only while _isEditing is set. Any case
    ''' number part opens the case search, with _isEditing held True only for the duration of that
    ''' call; Tab clears _isEditing.
    ''' </summary>
    Private Sub fg_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fg.KeyDownEdit
        Select Case e.KeyCode
            Case CourtKeys.DoLookup
                If Grid.Col = eCol.DocketCode Then
                    ShowDocketLookup(fg, eCol.DocketCode)
                    e.Handled = True
                ElseIf Grid.Col = eCol.DocketText Then
                    If _isEditing Then
                        ShowDocketLookup(fg, eCol.DocketText)
                        e.Handled = True
                        _isEditing = False
                    End If

                ElseIf Grid.Col = eCol.CaseNumber OrElse _
                    Grid.Col = eCol.CaseYear OrElse _
                    Grid.Col = eCol.SeqNo OrElse _
                    Grid.Col = eCol.Court Then
                    _isEditing = True
                    ShowCaseNumberSearch("", "", Nothing, Nothing, False)
                    e.Handled = True
                    _isEditing = False
                Else
                    Exit Sub
                End If
            Case Keys.Tab
                _isEditing = False
        End Select
    End Sub
    ''' <summary>
    ''' Grid shortcuts outside edit mode: Ctrl+Up/Down page through the viewer, Home and End jump to
    ''' the first and last page, F10 and F11 zoom, and Ctrl+P prints a label. Ctrl+Left and
    ''' Ctrl+Right set or remove the document indicator only when the queue allows editing or
    ''' creating dockets.
    ''' </summary>
    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        Select Case e.KeyCode
            Case CourtKeys.DoLookup
                If Grid.Col = eCol.DocketCode Then
                    ShowDocketLookup(fg, eCol.DocketCode)
                    e.Handled = True
                ElseIf Grid.Col = eCol.DocketText Then
                    If _isEditing Then
                        ShowDocketLookup(fg, eCol.DocketText)
                        e.Handled = True
                        _isEditing = False
                    End If

                ElseIf Grid.Col = eCol.CaseNumber OrElse _
                    Grid.Col = eCol.CaseYear OrElse _
                    Grid.Col = eCol.SeqNo OrElse _
                    Grid.Col = eCol.Court Then
                    ShowCaseNumberSearch("", "", Nothing, Nothing, False)
                    e.Handled = True
                Else
                    Exit Sub
                End If
            Case System.Windows.Forms.Keys.Down
                If e.Control Then
                    Viewer.NextPage()
                    ' Stamping the page reached with this step's Sequence marks it as viewed,
                    ' which SetDocumentStatusImage uses to turn its flag green.
                    Viewer.CurrentDocument.BatchMode = CurrentQueueType.Sequence
                    e.Handled = True
                End If
            Case System.Windows.Forms.Keys.Up
                If e.Control Then
                    Viewer.PreviousPage()
                    Viewer.CurrentDocument.BatchMode = CurrentQueueType.Sequence
                    e.Handled = True
                End If
            Case System.Windows.Forms.Keys.Home
                Viewer.FirstPage()
                e.Handled = True
            Case System.Windows.Forms.Keys.[End]
                Viewer.LastPage()
                e.Handled = True
            Case System.Windows.Forms.Keys.F10
                Viewer.ZoomIn()
                e.Handled = True
            Case System.Windows.Forms.Keys.F11
                Viewer.ZoomOut()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                If e.Control AndAlso CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets") Then
                    SetDocumentIndicator()
                    e.Handled = True
                End If
            Case System.Windows.Forms.Keys.Right
                If e.Control AndAlso CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets") Then
                    RemoveDocumentIndicator()
                    e.Handled = True
                End If
            Case System.Windows.Forms.Keys.P
                If e.Control Then
                    PrintLabel(True)
                End If
            Case System.Windows.Forms.Keys.Tab
                ' Tab from the indicator column of the last row in a dockets-only batch sets the
                ' document indicator; all other Tab presses are left to the grid.
                If fg.Col = eCol.DocumentIndicator AndAlso fg.Row = fg.Rows.Count - 1 AndAlso ScanBatch.ScanBatchType.DocketsOnly Then
                    SetDocumentIndicator()
                Else
                    Dim col As Integer = fg.Col
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Runs before a cell enters edit mode. It saves the cell's position, 15 pixels below the
    ''' cell's top, for later pop-ups, and it saves the old value and case ID so the result of the
    ''' edit can be compared with them.
    ''' </summary>
    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        Dim r As Rectangle = fg.GetCellRect(e.Row, e.Col)
        _cellX = r.X
        _cellY = r.Y + 15

        Dim thisParty As New cParty(CourtGlobal.Database, Globals)
        ' The current user's party is loaded so its PartyID can be compared with the docket's lock
        ' holder.
        thisParty.Load(CurrentUser.PartyID)

        Dim thisCaseDocket As cCaseDocket = GetCaseDocketFromRow(e.Row)
        If Not thisCaseDocket Is Nothing Then
            _oldvalue = Convert.ToString(fg.Rows(e.Row).Item(e.Col))
            _oldCaseID = thisCaseDocket.CaseID
            If Not CurrentQueueType Is Nothing AndAlso CurrentQueueType.AllowMultiUser Then
                ' In multi-user queues the edit is cancelled when another party holds the docket's
                ' lock; a LockedByPartyID of 0 means no lock, so anyone may edit.
                If Not thisCaseDocket Is Nothing AndAlso (thisCaseDocket.LockedByPartyID > 0 AndAlso thisCaseDocket.LockedByPartyID <> thisParty.PartyID) Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
#End Region

End Class
