' Hosts the docket list, image viewer and toolbar for one case, and handles refresh, search,
' eRecording, tool permissions and floating the image viewer. RefreshControl decides which dockets
' the grid gets: a petition-filtered copy or the case's own collection. The grid's current row
' drives DocketSelection, which recording, sealing, printing and task commands all act on.
' RecordSelectedDocket is shared so a caller can record a docket with or without this control's
' grid. The image group box moves between pnlHolder and a floating frmGeneric, and flyoutForm
' being Nothing or not tells which of the two currently owns it.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports FENRIZALib
Imports Infragistics.Win.UltraWinToolbars
Imports CourtGlobal

Imports System.Drawing.Printing
Imports System.Configuration
Imports System.Linq
Imports FENRIZA.Court.Windows.My.Resources
Imports System.Data.SqlClient


Partial Public Class ucCaseDocketGridControl
    Inherits FENRIZABaseCollectionUC

    Public Overrides Sub RefreshControl(ByVal pCase As FENRIZABaseClassItem)
        Try
            ' mcCase must be set first because every later step, including the grid refresh, reads
            ' dockets from it.
            mcCase = pCase

            ' A petition ID of 0 or more builds a fresh collection holding only dockets linked to
            ' that petition, so exactly 0 gives an empty grid. -1 or lower shows every docket of
            ' the case.
            If CasePetitionID > -1 Then
                CaseDockets = New FENRIZA.Court.Business.cCaseDockets(Globals.Database, Globals)
                If CasePetitionID > 0 Then
                    ' Only dockets with at least one CasePetitionCaseDockets entry for this
                    ' petition are copied. The case's own collection is not changed.
                    For Each cd In mcCase.CaseDockets.Where(Function(x) x.CasePetitionCaseDockets.Any(Function(y) y.CasePetitionID = _casePetitionID))
                        CaseDockets.Add(cd)
                    Next
                End If
            Else
                CaseDockets = mcCase.CaseDockets
            End If
            ' The grid gets its docket list and parent before InitAddNewRow and the refresh, so
            ' the new-entry row and the filtered reload use this collection.
            CaseDocketGrid.CaseDockets = CaseDockets
            CaseDocketGrid.ParentControl = Me
            CaseDocketGrid.InitAddNewRow()
            ' The two disburse modes are exclusive and the registry one is checked first; each
            ' passes the selected flag filter so the grid lists only matching dockets.
            If ShowDisburseFundsOnly Then
                CaseDocketGrid.RefreshControl(mcCase, GetSelectedRegistryFlagFilter)
            ElseIf ShowDisburseGarnishmentFundsOnly Then
                CaseDocketGrid.RefreshControl(mcCase, GetSelectedGarnishmentFlagFilter)
            Else
                CaseDocketGrid.RefreshControl(pCase)
            End If

            CaseDocketGrid.Refresh()
            MyBase.Refresh()
        Catch ex As Exception
            ' Any failure while refreshing is shown to the user rather than raised to the caller.
            ShowError(ex)
        End Try

    End Sub

    Public Property EnablePasteImages As Boolean
        Get
            Return _EnablePasteImages
        End Get
        Set(ByVal value As Boolean)
            _EnablePasteImages = value
            ' The paste button's visibility follows the property on every set.
            btnPasteImages.Visible = value
        End Set
    End Property


    Private Sub HiliteSelectedDocket()
        CaseDocketGrid.ToggleActiveHighlight()
    End Sub

    Private Sub HandleScanComplete(ByVal sender As Object, ByVal e As ScanCompleteEventArgs)
        ' Auto eRecord runs only when the setting is on, the scan was in record mode and the
        ' selected docket has a docket code object. Otherwise only the copy button below is
        ' updated.
        If Globals.Settings.AutoeRecord AndAlso e.ActionMode = eScanMode.eRecord AndAlso DocketSelection IsNot Nothing AndAlso DocketSelection.DocketCodeObject IsNot Nothing Then

            If DocketSelection.DocketCodeObject.ERecord OrElse DocketSelection.DocketCodeObject.ERecordWithCertification Then

                Dim bCanRecord As Boolean = False
                ' With page-count prompting on, the scan's own page check decides, so the user
                ' gets no extra question. Otherwise the user is asked whether to eRecord now.
                If Globals.Settings.PromptForScanPagesDockets Then
                    bCanRecord = e.ScanCountMatched
                Else
                    bCanRecord = (MessageBox.Show("ERecord now?", "Auto eRecord", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
                End If

                If bCanRecord Then
                    ' The previous cursor is saved so it can be put back once the stamping call
                    ' returns.
                    Dim currentCursor As Cursor = ParentForm.Cursor
                    ParentForm.Cursor = Cursors.WaitCursor
                    ' Images are stamped with the docket date only when the user has time stamps
                    ' enabled and central scan imprint is on, and this happens before recording.
                    If Globals.UserPreferences.TimeStampEnabled AndAlso Globals.Settings.CentralScanImprint Then
                        DocketSelection.Documents.StampImagesAsync(DocketSelection.DocketDate)
                    End If
                    ParentForm.Cursor = currentCursor
                    ' Passing this control's grid lets the shared recorder disable it and
                    ' re-select the row while recording.
                    RecordSelectedDocket(DocketSelection, CaseDocketGrid, True)
                End If

            End If
        End If

        Try
            ' The copy button shows only while the grid is alive and the selected docket has at
            ' least one document. If this check throws, the button keeps its current visibility.
            If Not CaseDocketGrid.Disposing AndAlso Not CaseDocketGrid.IsDisposed AndAlso DocketSelection IsNot Nothing AndAlso DocketSelection.Documents.Count > 0 Then
                btnCopyImages.Visible = True
            Else
                btnCopyImages.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HandleImageControlImageAccessTypeChanged(ByVal sender As Object, ByVal e As ImageAccessTypeChangedEventArgs)
        ' The access type is kept in _ImageAccessType so other members can read it later.
        _ImageAccessType = e.ImageAccessType
    End Sub


    Public Shared Sub RecordSelectedDocket(ByVal Docketselection As cCaseDocket, ByVal CaseDocketGrid As ucCaseDocketGrid2, ByVal visible As Boolean)
        'Before setting the ERecord Timestamp, stamp documents marked to be timestamped
        Dim sDocType As String = String.Empty

        ' Recording needs a saved docket (ID above 0) whose collection is attached to a parent
        ' case, because the eRecord form is built from that case.
        If Docketselection IsNot Nothing AndAlso Docketselection.ParentCaseDockets IsNot Nothing AndAlso Docketselection.ParentCaseDockets.ParentCase IsNot Nothing AndAlso Docketselection IsNot Nothing AndAlso Docketselection.ID > 0 Then
            'Can't record a docket without images
            If Docketselection.Documents.Count(1) > 0 Then
                'If this docket has already been recorded, have the user confirm doing it again.
                If Docketselection.Documents.Items(0).eRecordID > 0 Then
                    ' Saying no, or cancelling the override dialog, ends the method without
                    ' changing anything. Only an approved override clears the eRecord IDs so the
                    ' docket can be sent again.
                    If MessageBox.Show("Re-record this docket?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Using fo As New frmOverride(Docketselection.ToBaseItem, "Re record document")
                            If (fo.ShowDialog() = DialogResult.OK) Then
                                'The override happened, so now set the flags to allow the docket to be recorded again
                                Docketselection.ResetERecordIDs()
                            Else
                                Return
                            End If
                        End Using
                    Else
                        Exit Sub
                    End If
                End If

                ' A blank recording document type on the docket code falls back to the system
                ' default. If both are empty, the user is told below and nothing is recorded.
                If Docketselection.DocketCodeObject.RecordingDocTypeCode.Trim.Length = 0 Then
                    sDocType = Docketselection.GlobalClass.Settings.DefaultRecordingDocumentType
                Else
                    sDocType = Docketselection.DocketCodeObject.RecordingDocTypeCode
                End If

                If sDocType.Length > 0 Then
                    ' When an alternate eRecord stored procedure is configured, it replaces the
                    ' form-based path and the method ends after it.
                    If Docketselection.GlobalClass.AlternateErecordStoredProcedure_1.Length > 0 Then
                        Dim currentCursor As Cursor = Nothing
                        If CaseDocketGrid IsNot Nothing Then
                            currentCursor = CaseDocketGrid.ParentForm.Cursor
                            CaseDocketGrid.ParentForm.Cursor = Cursors.WaitCursor
                        End If
                        ' A non-empty result is treated as an error message and shown to the user
                        ' with the support prefix.
                        Dim sResult As String = Docketselection.RecordDocumentUsingAlternateStoredProcedure(Docketselection.GlobalClass.AlternateErecordStoredProcedure_1)
                        If CaseDocketGrid IsNot Nothing Then
                            CaseDocketGrid.ParentForm.Cursor = currentCursor
                        End If
                        If sResult.Length > 0 Then
                            sResult = "Please contact CIS." & Environment.NewLine & sResult
                            MessageBox.Show(sResult, "Could not complete recording", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If

                        If CaseDocketGrid IsNot Nothing Then
                            'Since there will be a row lock placed in the database, must flip the
                            'row that is odd or it cannot be de-selected
                            Dim liCurrRowNum As Integer = CaseDocketGrid.fgDockets.Row
                            ' Setting the row to -1 and then back forces the grid to re-select the
                            ' current row. Example: row 4 of 10 becomes -1 and then 4 again. An
                            ' out-of-range row is left alone.
                            If liCurrRowNum >= 0 AndAlso liCurrRowNum < CaseDocketGrid.fgDockets.Rows.Count Then
                                CaseDocketGrid.fgDockets.Row = -1
                                CaseDocketGrid.fgDockets.Row = liCurrRowNum
                            End If
                        End If
                        Exit Sub
                    End If


                    ' The grid stays disabled until the Finally block, so the docket cannot change
                    ' while recording.
                    If CaseDocketGrid IsNot Nothing Then CaseDocketGrid.Enabled = False

                    Dim bErecord As Boolean = True
                    Try
                        ' With visible False no dialog is shown and the form's defaults and party
                        ' lists are used directly. With visible True, recording happens only if
                        ' the user presses OK.
                        Using frmERecord As New frmErecord(Docketselection.ParentCaseDockets.ParentCase, sDocType, visible)
                            If visible Then
                                If frmERecord.ShowDialog() = DialogResult.OK Then
                                    Application.UseWaitCursor = True

                                    ' A document type chosen in the form overrides the one worked
                                    ' out above.
                                    If frmERecord.DocumentType <> "" AndAlso frmERecord.DocumentType IsNot Nothing Then
                                        sDocType = frmERecord.DocumentType
                                    End If

                                    'If the system is set to update images to a specific DPI fix any legacy data
                                    If CourtGlobal.Globals.Settings.ImageMinimumDPI > 0 AndAlso Not CourtGlobal.Globals.Settings.StoreDocumentsAsPdfA Then
                                        ' When a minimum DPI is set and documents are not stored
                                        ' as PDF/A, each image is converted before recording. Only
                                        ' images whose stream UpdateDPIOfStream reports as changed
                                        ' are saved back.
                                        For Each docImage As cDocument In Docketselection.Documents.ToList
                                            'Put the image back into the document I had pulled out
                                            If cDocument.UpdateDPIOfStream(docImage.ImageStream, Globals.Settings.ImageMinimumDPI, CourtGlobal.Globals.Settings.RetainReceivedImageFormat) Then
                                                'Does the doc need to be saved?
                                                docImage.SaveImage(docImage.ImageStream, False, 0, True, "", True, True)
                                            End If
                                        Next
                                    End If

                                    ' Record returns False when the recording package could not be
                                    ' built. That result triggers the warning below.
                                    bErecord = Docketselection.Record(frmERecord.DocumentType, frmERecord.Plaintiffs, frmERecord.Defendants, frmERecord.FreetypePlaintiffs, frmERecord.FreetypeDefendants)
                                End If
                            Else
                                'Allow pre-selection of document type
                                If frmERecord.DocumentType <> "" AndAlso frmERecord.DocumentType IsNot Nothing Then
                                    sDocType = frmERecord.DocumentType
                                End If

                                bErecord = Docketselection.Record(sDocType, frmERecord.Plaintiffs, frmERecord.Defendants, frmERecord.FreetypePlaintiffs, frmERecord.FreetypeDefendants)
                            End If
                        End Using


                        ' On success the docket ID is added to the grid's eRecord-sent list. A
                        ' shared call made without a grid skips this step.
                        If Not bErecord Then
                            MessageBox.Show("Could not create Electronic Recording Package." & Environment.NewLine & "Please verify all document images are complete and re-try.", "Could not send", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ElseIf CaseDocketGrid IsNot Nothing Then
                            'Add the CaseDocketID to the ERecordSent cases in the grid
                            CaseDocketGrid.AddErecordCaseDocketID(Docketselection.CaseDocketID)
                        End If
                    Catch ex As Exception
                        ' Errors are passed up to the caller, but the Finally block still
                        ' re-enables the grid and clears the wait cursor.
                        Throw
                    Finally
                        If CaseDocketGrid IsNot Nothing Then CaseDocketGrid.Enabled = True
                        Application.UseWaitCursor = False
                    End Try

                Else
                    MessageBox.Show("Cannot record document without document type code", "Document Type Code Not Specified", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Selected Docket does not contain documents/images.", "Documents Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If
    End Sub

    Private Sub utmDockets_ToolKeyDown(sender As Object, e As ToolKeyEventArgs)
        ' Tool keys are compared in lower case, so the key's casing in the toolbar setup does not
        ' matter.
        Select Case e.Tool.Key.ToLower
            Case "findnext"
                If e.KeyData = CourtKeys.DocketFindNext Then
                    e.Handled = True
                    Find()
                End If
            Case "searchtext"
                ' In the search box, both Enter and the find-next shortcut run a search. On the
                ' find-next button, only the shortcut does.
                If e.KeyData = Keys.Enter Or e.KeyData = CourtKeys.DocketFindNext Then
                    e.Handled = True
                    Find()
                End If
        End Select
    End Sub

    Private Property SearchText As String
        Get
            ' The text is trimmed, so a box holding only spaces counts as empty and Find does
            ' nothing.
            Return txtSearchText.Text.Trim
        End Get
        Set(value As String)
            txtSearchText.Text = value
        End Set
    End Property

    Public Sub Find()
        If SearchText.Length > 0 Then
            FindNextDocket(SearchText)
        End If
    End Sub


    Public Sub FocusOnFind()
        With txtSearchText
            txtSearchText.TextBox.BringToFront()
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    ''' <summary>
    ''' Starts just after the top selected row and moves forward, wrapping to row 0 after the last
    ''' row. The match is a case-insensitive substring test on column 5, and the first match becomes
    ''' the grid's current row.
    ''' </summary>
    Public Sub FindNextDocket(ByVal str As String)
        Try
            Application.UseWaitCursor = True
            Dim index As Integer
            Dim maxRows As Integer = Me.CaseDocketGridControl.fgDockets.Rows.Count - 1
            index = Me.CaseDocketGridControl.fgDockets.Selection.TopRow
            ' With no selection, or with the last row selected, the search starts over at row 0.
            If index = -1 Or index = maxRows Then
                index = 0
            Else : index = index + 1
            End If
            Dim row As Row = Me.CaseDocketGridControl.fgDockets.Rows.Item(index)
            row.Selected = False
            For I = index To maxRows
                row = Me.CaseDocketGridControl.fgDockets.Rows.Item(I)
                row.Selected = False

                ' search in 'caption' column (index = 5)
                If row(5).ToString.ToLower.IndexOf(str.ToLower) > -1 Then
                    Me.CaseDocketGridControl.fgDockets.Row = row.Index
                    Application.UseWaitCursor = False
                    Return
                End If
                If I = maxRows Then I = -1
                If I = index - 1 Then
                    MessageBox.Show("Docket containing """ + str + """ not found", "Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Application.UseWaitCursor = False
                    Return
                End If
            Next
        Finally
            ' The Finally block clears the wait cursor on every exit, including errors from the
            ' row lookups.
            Application.UseWaitCursor = False
        End Try

    End Sub

    Public Sub ReSort()
    End Sub

    Private Sub ViewNote()
        ' Notes are shown only for the grid's active docket. With no active docket, nothing
        ' happens.
        Dim cd As cCaseDocket = CaseDocketGrid.GetActiveCaseDocket

        If cd IsNot Nothing Then
            Using f As New frmNote(cd.CaseNotes)
                f.ShowDialog()
            End Using
        End If
    End Sub

    Public Sub SetToolPermissions()
        ' Each toolbar item and all of its nested drop-down items are set according to ReadOnly
        ' first. The PreventChanges block comes after so it can turn off buttons the loop may have
        ' enabled.
        For Each ts As ToolStripItem In utmDockets.Items
            SetPermissionsOnToolStripItem(ts)

        Next
        ' The context menu follows ReadOnly alone, not PreventChanges.
        utmDocketsContext.Enabled = Not Me.ReadOnly
        If PreventChanges Then
            btnMoveDocketUp.Enabled = False
            btnMoveDocketDown.Enabled = False
            btneRecord.Enabled = False
            btnRestampERecord.Enabled = False
            btnResendERecordImages.Enabled = False
            btnHilite.Enabled = False
            btnDeleteDocket.Enabled = False
            btnPasteImages.Enabled = False
            btnMultiEdit.Enabled = False
            mnuHide.Enabled = False
            btnSealDocket.Enabled = False
            btnUnSealDocket.Enabled = False
        End If
        ' The grid and the image control take the same read-only state. The image control is
        ' marked unlocked exactly when this control is not read-only.
        If CaseDocketGrid IsNot Nothing Then CaseDocketGrid.ReadOnly = Me.ReadOnly
        If ImageControl IsNot Nothing Then
            ImageControl.ReadOnly = Me.ReadOnly
            ImageControl.CaseUnlocked = Not Me.ReadOnly
        End If
    End Sub

    Private Sub SetPermissionsOnToolStripItem(ByVal tool As ToolStripItem)
        ' Children are handled before their parent, depth first, so every item at every level is
        ' visited.
        If TypeOf tool Is ToolStripDropDownItem Then
            For Each ts As ToolStripItem In CType(tool, ToolStripDropDownItem).DropDownItems
                SetPermissionsOnToolStripItem(ts)
            Next
        End If
        SetPermissionsOnSingleTool(tool)
    End Sub
    Private Sub SetPermissionsOnSingleTool(ByVal tool As ToolStripItem)
        ' Tools are matched by AccessibleName, not by Key or Text.
        Select Case CStrFromObj(tool.AccessibleName)

            ' These four tools stay usable even when the control is read-only. Enabling them also
            ' re-enables this control, its panels and the toolbar so the tools can actually be
            ' clicked.
            Case "Search", "Print", "EMail", "Refresh" 'The object must be allowed to use these functions (print and email change data)
                'These items should be the last items disabled.  Allow them to be used if read only
                Me.Enabled = True
                Me.pnlMain.Enabled = True
                Me.pnlGridControl.Enabled = True
                Me.utmDockets.Enabled = True
                tool.Enabled = True
                If TypeOf tool Is ToolStripTextBox Then
                    CType(tool, ToolStripTextBox).ReadOnly = False
                End If

            Case Else
                ' A drop-down with children keeps its own enabled state, because each child was
                ' already set by the recursion. Leaf items and empty drop-downs are enabled only
                ' when the control is not read-only.
                If TypeOf tool Is ToolStripDropDownItem AndAlso
                    CType(tool, ToolStripDropDownItem).DropDownItems.Count > 0 Then
                    ' Do nothing.  If there is at least one dropdown item enable set it's status based on access rights
                Else
                    tool.Enabled = Not Me.ReadOnly
                End If
        End Select
    End Sub


    Private Sub udmDockets_BeforeToggleDockState(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDock.CancelablePaneEventArgs) Handles udmDockets.BeforeToggleDockState
        ' The pane is remembered when its state before the toggle is Floating; any other state
        ' clears it. ShowFloatingPane can later activate the remembered pane.
        If e.Pane.DockedState = Infragistics.Win.UltraWinDock.DockedState.Floating Then
            CurrentFloatingPane = e.Pane
        Else
            CurrentFloatingPane = Nothing
        End If

    End Sub
    Public Sub ShowFloatingPane()
        If CurrentFloatingPane IsNot Nothing Then
            CurrentFloatingPane.Activate()
        End If
    End Sub

    Private Sub udmDockets_InitializePane(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDock.InitializePaneEventArgs) Handles udmDockets.InitializePane
    End Sub

    Private Sub ugbImageControl_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ugbImageControl.MouseDoubleClick
        Flyout_Flyin()
    End Sub

    ''' <summary>
    ''' Acts as a toggle. With no flyout, the image box is moved into a new floating form. With a
    ''' flyout open and no size given, it is moved back and the splitter restored. With a flyout
    ''' open and a size given, nothing happens.
    ''' </summary>
    Public Sub Flyout_Flyin(Optional ByVal pwidth As Integer = 0, Optional ByVal pheight As Integer = 0)
        If flyoutForm Is Nothing Then
            ' The original size and splitter position are saved so that docking back returns the
            ' layout exactly.
            sizeBeforeFlyout = ugbImageControl.Size
            splitterPositionBeforeFlyout = splImageControl.SplitPosition
            ' These tags mark the splitter, grid and holder while the layout is altered, and they
            ' are cleared again when the image box docks back.
            splImageControl.Tag = "DO NOT SAVE"
            CaseDocketGrid.Tag = "DO NOT SAVE"
            pnlHolder.Tag = "DO NOT SAVE"
            ' The splitter moves by the image box's width, so the grid takes the freed space.
            ' Example: a splitter at 600 with a 400-wide box moves to 1000.
            splImageControl.SplitPosition += sizeBeforeFlyout.Width
            splitterPositionAfterFlyout = splImageControl.SplitPosition
            pnlHolder.Controls.Remove(ugbImageControl)
            flyoutForm = New frmGeneric()
            flyoutForm.Name = "frmFlyOut"
            ' Closing the flyout window is caught so that it docks the images back instead of
            ' destroying them.
            AddHandler flyoutForm.FormClosing, AddressOf HandleFlyoutClosing
            flyoutForm.pnlButtons.Visible = False
            flyoutForm.FormBorderStyle = FormBorderStyle.Sizable
            flyoutForm.Icon = Nothing
            flyoutForm.MainContainer.Controls.Add(ugbImageControl)
            flyoutForm.Text = "Images " & ParentCase.CaseNumber
            ugbImageControl.Dock = DockStyle.Fill
            If pwidth > 0 AndAlso pheight > 0 Then
                flyoutForm.Width = pwidth
                flyoutForm.Height = pheight
            Else
                flyoutForm.Width = sizeBeforeFlyout.Width
                flyoutForm.Height = sizeBeforeFlyout.Height
            End If
            ' Without a requested size, the size is set again after Show so the form ends up the
            ' same size as the docked box. With a requested size, the image is fitted to the new
            ' width.
            flyoutForm.Show()
            If pwidth = 0 AndAlso pheight = 0 Then
                flyoutForm.Size = sizeBeforeFlyout
            Else
                ImageControl.ClickFitWidth()
            End If
        ElseIf pwidth = 0 AndAlso pheight = 0 Then
            ' The closing handler is removed before disposing, so disposing does not cancel itself
            ' or run the dock-back a second time.
            RemoveHandler flyoutForm.FormClosing, AddressOf HandleFlyoutClosing
            flyoutForm.Visible = False
            flyoutForm.MainContainer.Controls.Remove(ugbImageControl)
            flyoutForm.Dispose()
            flyoutForm = Nothing
            splImageControl.SplitPosition = splitterPositionBeforeFlyout
            splImageControl.Tag = Nothing
            CaseDocketGrid.Tag = Nothing
            pnlHolder.Tag = Nothing
            pnlHolder.Controls.Add(ugbImageControl)
            ugbImageControl.Dock = DockStyle.Fill
        End If
    End Sub

    Private Sub HandleFlyoutClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If flyoutForm IsNot Nothing Then
            ' The close is cancelled and the image box is returned to the panel, so the shared
            ' image control is never disposed with the window.
            e.Cancel = True
            Flyout_Flyin()
        End If
    End Sub

    ''' <summary>
    ''' Callers use this to make sure the image box is docked back before anything depends on the
    ''' normal layout.
    ''' </summary>
    Public Sub EnsureNoFlyout()
        If flyoutForm IsNot Nothing Then
            Flyout_Flyin()
        End If
    End Sub

    Public Sub PrintReport(ByVal piQueryID As Int32)
        If DocketSelection Is Nothing Then
            MessageBox.Show("Please select a docket before printing.", "No Docket Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The query is looked up by ID. The docket and then its case are passed as the items to
        ' print.
        Dim oQuery As cQuery = CourtGlobal.Globals.Queries(piQueryID)

        Dim printItems As New List(Of FENRIZABaseClassItem)
        printItems.Add(DocketSelection.ToBaseItem)
        printItems.Add(ParentCase.ToBaseItem)
        Printing.Print(oQuery, printItems.ToArray, ParentCase, Nothing, Nothing, "", 1, True, False, False, Nothing)
        printItems.Clear()
        ' User-entered values kept during printing are cleared once the print call returns.
        CourtGlobal.Globals.PreserveUserEnteredValues = False

    End Sub
    Private Sub SendDocumentsToParty()
        Using fSendDoc As New frmSendDocuments(Me.mcCase)
            If fSendDoc.ShowDialog = DialogResult.OK Then
                ' After documents are sent, the docket display is reloaded to show the change.
                UpdateCaseDocketsControl2(Me, Nothing)
            End If
        End Using

    End Sub

    Private Sub RecallDocument()
        Dim ans As DialogResult = MessageBox.Show("Remove Document from Package Sent?", "Confirm Remove Document", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ans = DialogResult.Yes Then
            ' Works on the grid's active docket and then reloads the docket display.
            CaseDocketGrid.GetActiveCaseDocket().RecallDocument()
            UpdateCaseDocketsControl2(Me, Nothing)
        End If
    End Sub

    Private Sub GetRecordedDocument()
        ' A True result only means the request was sent. A False result asks the user to bring the
        ' image in by hand.
        If CaseDocketGrid.GetActiveCaseDocket().GetRecordedDocument() Then
            MessageBox.Show("Document Request Sent to Recording", "Document Request Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("An error occurred requesting updated document" + Environment.NewLine +
                            "Please export document from recording software and import / replace the current image", "Error Occurred", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub SealDocket()
        ' Checks run in order: seal right, a selected docket, then at least one document. Only
        ' when all pass does the grid seal its selection.
        If Not Rights.OnlyCanAccess("SealCaseDocket") Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to seal a case docket.")
        ElseIf DocketSelection Is Nothing Then
            MessageBox.Show("Please select a docket before sealing.", "No Docket Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf DocketSelection.Documents.Count = 0 Then
            MessageBox.Show("You are not allowed to seal a case docket with 0 documents.", "Action Not Allowed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If _CaseDocketGrid IsNot Nothing Then
                _CaseDocketGrid.SealSelection()
            End If
        End If
    End Sub

    Private Sub UnsealDocket()
        ' Unsealing checks only the right and leaves the choice of rows to the grid's selection.
        If Not Rights.OnlyCanAccess("UnsealCaseDocket") Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to un-seal a case docket.")
        Else
            If _CaseDocketGrid IsNot Nothing Then
                _CaseDocketGrid.UnSealSelection()
            End If
        End If
    End Sub

    Private Sub AddCaseTask()
        Dim cd As cCaseDocket = _CaseDocketGrid.GetActiveCaseDocket
        Dim f As New frmAddCaseTask(cd)
        ' On OK the task is saved. On cancel it is deleted whether or not it already had an ID, so
        ' a cancelled task is never kept.
        If f.ShowDialog = DialogResult.OK Then
            f.CaseTask.Save()
        Else
            If f.CaseTask.CaseTaskID >= 0 Then
                f.CaseTask.Delete(True)
            Else
                'New task
                f.CaseTask.Delete(True)
            End If
        End If
        ' The task and the form are disposed on every path once the dialog closes.
        If f.CaseTask IsNot Nothing Then
            f.CaseTask.Dispose()
            f.CaseTask = Nothing
        End If
        f.Dispose()
        f = Nothing
    End Sub

    Private Sub ResetVOR()
        If _CaseDocketGrid IsNot Nothing Then
            _CaseDocketGrid.ResetVOROnSelection()
            ' After the VOR state changes, only the current row is redrawn, not the whole grid.
            _CaseDocketGrid.RefreshRow(_CaseDocketGrid.fgDockets.Row, False)
        End If
    End Sub
    Private Sub CompleteVOR()
        If _CaseDocketGrid IsNot Nothing Then
            _CaseDocketGrid.CompleteVOROnSelection()
            _CaseDocketGrid.RefreshRow(_CaseDocketGrid.fgDockets.Row, False)
        End If
    End Sub

End Class
