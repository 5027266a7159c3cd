' Handles the docket-code lookup and case-number search for the current row of the scan batch
' grid, along with the form's load, activation, closing, label printing and image-change handlers.
' The lookup and search write the chosen values both into grid cells and into the shared
' CaseDocket object. The case search can also move CaseDocket into the chosen case's docket
' collection and save it. On closing, the batch is checked in first, then disposed unless an open
' batch monitor still references it, then global cases are closed and the grid layout is saved.
' State shared across these methods includes fg, CaseDocket, ScanBatch, _isEditing and
' _globalCases.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic.Windows
Imports FENRIZALib

Partial Public Class frmScanBatch
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Variables "
    'PRIVATE FIELDS

#End Region

#Region " Lookup Cases, Docket Codes, and Case NUmbers "
    ''' <summary>
    ''' Runs only while the grid is not disposing and a non-header row is current (Row &gt; 0). On
    ''' OK, the chosen code is copied into both docket editors, into the grid cell for selectColumn
    ''' and into CaseDocket.
    ''' </summary>
    Private Sub ShowDocketLookup(ByVal pGrid As C1FlexGrid, Optional ByVal selectColumn As eCol = eCol.DocketText)
        If Not pGrid.Disposing AndAlso pGrid.Row > 0 Then
            Dim scanbatchcourttype As cCourtType = Nothing
            ' A temporary scan batch is loaded by the docket's ScanBatchID only to read its court
            ' type, and the Using block disposes it. A CourtTypeID of zero or less leaves
            ' scanbatchcourttype Nothing, which falls through to the global docket list.
            Using sc As New cScanBatch(Nothing, Nothing)
                sc.Load(CaseDocket.ScanBatchID)
                If sc.CourtTypeID > 0 Then
                    scanbatchcourttype = Globals.CourtTypes(sc.CourtTypeID)
                End If
            End Using
            ' A Nothing result means the lookup could not be initialised, which leads to the
            ' field-defaults message in the Else branch below.
            Dim lu As DradaNo.frmLookup = InitLookupForm("tblCaseDocket", "DocketCodeID")

            If lu IsNot Nothing Then
                ' Source priority is the docket group list first, then the scan batch's court-type
                ' codes, then every global docket code.
                If _docketGroupDockets IsNot Nothing Then
                    lu.DataSource = _docketGroupDockets
                ElseIf scanbatchcourttype IsNot Nothing Then
                    lu.DataSource = scanbatchcourttype.DocketCodes
                Else
                    lu.DataSource = Globals.DocketCodes
                End If

                If lu.ShowDialog() = DialogResult.OK Then
                    If _isEditing Then pGrid.FinishEditing()
                    ' The selected value is always resolved against the global DocketCodes
                    ' collection, whichever narrower list was shown.
                    Dim dc As cDocketCode = Globals.DocketCodes(CIntFromObj(lu.SelectedValue))

                    ' The first editor carries the docket text and the second carries the short
                    ' code, and both carry the same DocketCodeID.
                    _docketTextBox.DocketCodeID = dc.DocketCodeID
                    _docketTextBox.Text = dc.DocketText

                    _docketTextBox2.DocketCodeID = dc.DocketCodeID
                    _docketTextBox2.Text = dc.DocketCode

                    If selectColumn = eCol.DocketText Then
                        pGrid.Rows(fg.Row).Item(selectColumn) = _docketTextBox.Text
                        pGrid.Select(pGrid.Row, selectColumn, True)
                        Grid.StartEditing(pGrid.Row, selectColumn)
                        ' The caret goes to the first "@" and selects that one character,
                        ' otherwise it goes to the end. For example, in "Filed @ by" IndexOf
                        ' returns 6, so selection starts at 6 with length 1. An "@" at position 0
                        ' fails the > 0 test, so the caret is placed at the end.
                        If _docketTextBox.Text.IndexOf("@") > 0 Then
                            _docketTextBox.SelectionStart = _docketTextBox.Text.IndexOf("@")
                            _docketTextBox.SelectionLength = 1
                        Else
                            _docketTextBox.SelectionStart = _docketTextBox.Text.Length
                        End If

                        ' The code column is kept in step with a docket chosen through the text
                        ' column.
                        pGrid.Rows(fg.Row)(eCol.CaseDocketCode) = dc.DocketCode
                    ElseIf selectColumn = eCol.DocketCode Then
                        pGrid.Rows(fg.Row).Item(selectColumn) = dc.DocketCode
                        pGrid.Select(pGrid.Row, selectColumn)
                        pGrid.StartEditing(pGrid.Row, selectColumn)
                    End If

                    ' CaseDocket receives the code and text even when the grid cell is still in
                    ' edit mode.
                    CaseDocket.DocketCodeID = dc.DocketCodeID
                    CaseDocket.DocketText = dc.DocketText
                End If
            Else
                MessageBox.Show("Cannot Launch Docket Code Lookup." & ControlChars.NewLine & _
                                "Field Defaults Have not been set up for tblCaseDocket.DocketCode!", _
                                "tblFieldDefaults Invalid", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Set on every path inside the row check, including a cancelled lookup or one that
            ' could not open.
            _isEditing = True
        End If
    End Sub
    'When we get the casenumber just assign it and 
    Private Function ShowCaseNumberSearch(Optional ByVal year As String = "", _
                               Optional ByVal sequenceNumber As String = "", _
                               Optional ByVal courtType As cCourtType = Nothing, _
                               Optional ByVal caseType As cCaseType = Nothing, _
                               Optional ByVal doSearch As Boolean = False) As Boolean

        ' Returns False only when the found case is rejected: it is the docket's current case, the
        ' user lacks rights, or the redaction prompt is answered No. It returns True otherwise,
        ' including when the search dialog is cancelled.
        Using pFrm As frmSearchCase = New frmSearchCase(Nothing)
            Dim courttypebase As String = String.Empty
            ' A Nothing court type or case type passes an empty string to prefill the search.
            If courtType IsNot Nothing Then courttypebase = courtType.CourtType

            Dim casetypebase As String = String.Empty
            If caseType IsNot Nothing Then casetypebase = caseType.CaseType

            pFrm.SearchCaseNumber(year, sequenceNumber, courttypebase, casetypebase)
            If pFrm.ShowDialog = DialogResult.OK Then
                Dim cf As cCase = pFrm.CaseFile
                ' Each rejection calls ReleaseSearchedCase before returning, because that early
                ' return skips the close, dispose and ResumeLayout done later in this method.
                If CaseDocket IsNot Nothing AndAlso CaseDocket.CaseID = cf.CaseID Then
                    MessageBox.Show("This case docket is already assigned to the selected case. Please choose a different case.",
                                    "Same Case Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ReleaseSearchedCase(cf)
                    Return False
                End If

                If Not CanAssignToCase(cf) Then
                    MessageBox.Show("You do not have the neccessary right to docket to this target case. Please contact your administrator for more information.",
                       "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ReleaseSearchedCase(cf)
                    Return False
                End If

                If cf.RedactionNeeded Then
                    Dim answer As System.Windows.Forms.DialogResult = MessageBox.Show("This case is flagged for redaction.  Please open the case to review the redaction guidelines on the ""Case Notes"" tab. Have you reviewed the Case Notes?", _
                                                                                      "Flagged for Redaction", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If answer = System.Windows.Forms.DialogResult.No Then
                        ReleaseSearchedCase(cf)
                        Return False
                    End If
                End If

                ' Any active cell edit is ended before the row's case columns are overwritten with
                ' the found case's values.
                If _isEditing Then fg.FinishEditing()
                fg.Rows(Grid.Row).Item(eCol.BaseCourtCaseNumber) = cf.CaseNumber
                fg.Rows(Grid.Row).Item(eCol.CaseOpenYear) = cf.CaseOpenYear.ToString()
                fg.Rows(Grid.Row).Item(eCol.CaseSequenceNumber) = cf.CaseSequenceNumber
                fg.Rows(Grid.Row).Item(eCol.BaseCourtCourtType) = cf.CourtType.CourtType
                btnCaseStyle.Text = cf.CaseStyle
                LoadCaseAlerts(cf, False)
                btnCaseAlerts.Visible = True

                ' A case without a case type blanks the cell rather than leaving the previous row
                ' value.
                If cf.CaseType IsNot Nothing Then
                    fg.Rows(Grid.Row).Item(eCol.BaseCourtCaseType) = cf.CaseType.CaseType
                Else
                    fg.Rows(Grid.Row).Item(eCol.BaseCourtCaseType) = ""
                End If
                'Reassign the docket casenumber with this case.
                If CaseDocket IsNot Nothing Then
                    CaseDocket.CaseID = pFrm.CaseFile.CaseID
                    ' HasFieldChanged reports whether the CaseID assignment above really changed
                    ' the case. Only then is the docket's own CCIS sequence reset. The matching
                    ' item in ScanBatch.CaseDockets is reset unconditionally below.
                    If CaseDocket.HasFieldChanged("CaseID") Then
                        CaseDocket.CCISSequenceNumber = 0
                    End If

                    'Must set ScanBatchID of the docket before assigning reference number so we display the correct end
                    CaseDocket.ScanBatchID = ScanBatch.ScanBatchID

                    'Change so we do not loose docket codes and they get assigned a sequence number
                    ScanBatch.CaseDockets(CaseDocket.ID).CaseID = pFrm.CaseFile.CaseID
                    ScanBatch.CaseDockets(CaseDocket.ID).CCISSequenceNumber = 0
                    CaseDocket.ScanBatchID = ScanBatch.ScanBatchID
                    ' The docket is removed from the case's collection first if already there, so
                    ' adding it back never duplicates it. Its sequence is zeroed and it is
                    ' re-parented to that collection. The False write to AssignReferenceNumber
                    ' happens under SuppressDirty and the True write does not, so only the final
                    ' True is recorded with dirty tracking on.
                    If CurrentQueueType.AssignReferenceNumbers OrElse CaseDocket.CanAssignReferenceNumber Then
                        If cf.CaseDockets.Contains(CaseDocket.CaseDocketID) Then
                            cf.CaseDockets.Remove(CaseDocket.CaseDocketID)
                        End If
                        CaseDocket.DocketSequenceNumber = 0
                        cf.CaseDockets.Add(CaseDocket)
                        CaseDocket.ParentCollection = cf.CaseDockets
                        CaseDocket.SuppressDirty = True
                        CaseDocket.AssignReferenceNumber = False
                        CaseDocket.SuppressDirty = False
                        CaseDocket.AssignReferenceNumber = True
                    End If

                    ' Persists the case and sequence changes for the reassigned docket.
                    CaseDocket.Save()
                End If
                fg.SetCellStyle(fg.Row, eCol.BaseCourtCaseNumber, _okStyle)
                fg.SetCellStyle(fg.Row, eCol.CaseOpenYear, _okStyle)
                fg.SetCellStyle(fg.Row, eCol.CaseSequenceNumber, _okStyle)
                fg.SetCellStyle(fg.Row, eCol.BaseCourtCourtType, _okStyle)
                fg.SetCellStyle(fg.Row, eCol.BaseCourtCaseType, _okStyle)
                ' cf and pFrm.CaseFile are the same object, so the case is closed globally, used
                ' for the row's file location, and only then disposed.
                Globals.CloseGlobalCase(pFrm.CaseFile, False)

                UpdateCaseFileLocation(cf, fg.Rows(fg.Row))
                cf.Dispose()
            Else
                'Redisplay the old case number.
                If StringFromObject(fg.Rows(fg.Row).Item(eCol.BaseCourtCaseNumber)).Length > 0 _
                    AndAlso (CaseDocket IsNot Nothing) Then
                    If CaseDocket.CaseID <= 0 Then
                        fg.SetCellStyle(fg.Row, eCol.BaseCourtCaseNumber, _errorStyle)
                        fg.SetCellStyle(fg.Row, eCol.CaseOpenYear, _errorStyle)
                        fg.SetCellStyle(fg.Row, eCol.CaseSequenceNumber, _errorStyle)
                        fg.SetCellStyle(fg.Row, eCol.BaseCourtCourtType, _errorStyle)
                        fg.SetCellStyle(fg.Row, eCol.BaseCourtCaseType, _errorStyle)
                    Else
                        fg.SetCellStyle(fg.Row, eCol.BaseCourtCaseNumber, _okStyle)
                        fg.SetCellStyle(fg.Row, eCol.CaseOpenYear, _okStyle)
                        fg.SetCellStyle(fg.Row, eCol.CaseSequenceNumber, _okStyle)
                        fg.SetCellStyle(fg.Row, eCol.BaseCourtCourtType, _okStyle)
                        fg.SetCellStyle(fg.Row, eCol.BaseCourtCaseType, _okStyle)
                    End If
                End If
            End If
            ' Reached on both the OK and cancel paths, so layout is resumed after either outcome.
            fg.ResumeLayout()
            fg.Update()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Shared cleanup for rejected search results: closes and disposes the case and resumes grid
    ''' layout in place of the end of ShowCaseNumberSearch.
    ''' </summary>
    Private Sub ReleaseSearchedCase(ByVal cf As cCase)
        Globals.CloseGlobalCase(cf, False)
        cf.Dispose()
        fg.ResumeLayout()
    End Sub
#End Region

#Region " Form Setup "

    ''' <summary>
    ''' Disposes every child control, the form itself and the scanner object when one exists.
    ''' </summary>
    Private Sub frmScanBatch_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        DisposeAllControls(Me)
        Me.Dispose()
        If Scan1 IsNot Nothing Then
            Scan1.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' All setup is skipped in the designer. AcceptsTab lets Tab keystrokes reach the three editors
    ''' instead of moving focus. Spell checking on both docket editors follows
    ''' Settings.CheckCaseDocketSpelling, but only when a parent frmMain is found.
    ''' </summary>
    Private Sub frmScanBatch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not DesignMode Then
            _caseNumberTextBox.AcceptsTab = True
            _docketTextBox.AcceptsTab = True
            _dateBoxEditor.TextBox.AcceptsTab = True
            Dim frmMain As frmMain = Court.Windows.CourtGlobal.RetrieveParentFrmMain(Me)
            If frmMain IsNot Nothing Then
                If _docketTextBox IsNot Nothing Then
                    frmMain.SpellChecker_SetActiveSpellChecking(_docketTextBox, Settings.CheckCaseDocketSpelling)
                End If
                If _docketTextBox2 IsNot Nothing Then
                    frmMain.SpellChecker_SetActiveSpellChecking(_docketTextBox2, Settings.CheckCaseDocketSpelling)
                End If
            End If

            'Alerts on the toolbar **Use while we work with the old layout
            CreateContainerControlsForToolBar()

        End If
    End Sub
    ''' <summary>
    ''' The Count = 0 guard makes this run once. The alerts grid is put in a Panel sized to the grid
    ''' and hosted as a ToolStripControlHost drop-down item of the alerts button.
    ''' </summary>
    Private Sub CreateContainerControlsForToolBar()
        If btnCaseAlerts.DropDownItems.Count = 0 Then
            Dim container As New Panel()
            container.Size = fgAlerts.Size
            container.Controls.Add(fgAlerts)
            fgAlerts.Location = New Point(0, 0)
            Dim tsgridhost As New ToolStripControlHost(container)
            tsgridhost.AutoSize = True
            btnCaseAlerts.DropDownItems.Add(tsgridhost)
        End If
    End Sub

#End Region

#Region " Form Closing "

    ''' <summary>
    ''' Skipped when the form is modal, since the code casts MdiParent to frmMain and asks its
    ''' tabbed MDI manager for this form's tab. The tab image is set only if none exists yet, and
    ''' the alerts label is refreshed on every activation.
    ''' </summary>
    Private Sub frmManageScanBatch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not DesignMode AndAlso Not Modal Then
            Dim mdiWindow As frmMain = CType(MdiParent, frmMain)
            Dim tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = mdiWindow.utMDI.TabFromForm(Me)
            If tab IsNot Nothing Then
                If tab.Settings.TabAppearance.Image Is Nothing Then
                    tab.Settings.TabAppearance.Image = My.Resources.Scanner_24
                End If
            End If
            'Call the wrapper for showing the alerts in the case.
            UpdateCaseAlertsLabel()
        End If
    End Sub

    ''' <summary>
    ''' Check-in runs before CheckToDisposeScanBatch because that call may dispose ScanBatch. Global
    ''' cases are closed and the layout saved only after the grid rows' objects are disposed.
    ''' </summary>
    Private Sub frmScanBatch_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ScanBatch IsNot Nothing Then
            If ScanBatch.IsCheckedOut Then
                CheckInBatch()
            End If
        End If

        CheckToDisposeScanBatch()

        CloseGlobalCases()

        'Save the Grid Layout
        SaveGridLayout()

        CourtGlobal.FlushMemory()
    End Sub

#End Region

#Region " Misc "
    ''' <summary>
    ''' Closes each case in _globalCases, then clears the list so a later call does not close the
    ''' same cases again.
    ''' </summary>
    Private Sub CloseGlobalCases()
        For index As Integer = 0 To _globalCases.Count - 1
            Globals.CloseGlobalCase(_globalCases(index), False)
        Next
        _globalCases.Clear()
    End Sub

    ''' <summary>
    ''' The batch is disposed unless some open frmBatchScanMonitor child of frmMain reports a
    ''' reference to it. The first such monitor stops the search.
    ''' </summary>
    Private Sub CheckToDisposeScanBatch()
        Dim disposeat As Boolean = True
        If TypeOf Me.MdiParent Is frmMain Then
            For Each child As Form In CType(Me.MdiParent, frmMain).MdiChildren
                If TypeOf child Is frmBatchScanMonitor Then
                    If CType(child, frmBatchScanMonitor).HasReferenceTo(ScanBatch) Then
                        disposeat = False
                        Exit For
                    End If
                End If
            Next
        End If
        If disposeat Then
            If ScanBatch IsNot Nothing Then
                ScanBatch.Dispose()
            End If
        End If

        If Not fg.IsDisposed OrElse fg.Disposing Then
            Dim gridRow As Row
            ' Starts at 1 to skip the header row. Each row's UserData document and its
            ' CaseDocketCaseDocket value are disposed in separate Try blocks, so an exception on
            ' one object does not stop the rest.
            For rowindex As Integer = 1 To fg.Rows.Count - 1 Step 1
                gridRow = fg.Rows(rowindex)
                Try
                    If gridRow.UserData IsNot Nothing Then
                        CType(CType(gridRow.UserData, cDocument), cDocument).Dispose()
                    End If
                Catch ex As Exception

                End Try
                Try
                    If gridRow(eCol.CaseDocketCaseDocket) IsNot Nothing Then
                        CType(gridRow(eCol.CaseDocketCaseDocket), cCaseDocket).Dispose()
                    End If
                Catch ex As Exception

                End Try
            Next

            ' Forces collections for generations 0 through 3 after the row objects are released,
            ' and any exception is swallowed.
            Try
                GC.Collect(0, GCCollectionMode.Forced)
                GC.Collect(1, GCCollectionMode.Forced)
                GC.Collect(2, GCCollectionMode.Forced)
                GC.Collect(3, GCCollectionMode.Forced)
            Catch ex As Exception

            End Try
        End If
    End Sub

#End Region

#Region " Printing Methods "
    ''' <summary>
    ''' Requires the queue to allow docket labels, a loaded batch and a Yes answer. The barcode
    ''' query is checked once up front so the per-row calls do not repeat that failure.
    ''' </summary>
    Private Sub PrintAllLabels()
        If CurrentQueueType IsNot Nothing AndAlso _
           CurrentQueueType.AllowPrintDocketLabel AndAlso _
           ScanBatch IsNot Nothing Then

            If MessageBox.Show("Print ALL Labels", "Confirm Print All Labels", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                If Globals.Queries.GetQueryByKey("CaseDocketBarcode") Is Nothing Then
                    MessageBox.Show("The CaseDocketBarcode query is not set up in this database.  Please contact FENRIZA.", "Query Not Available", _
                         MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim message As New System.Text.StringBuilder
                ' Each row from Rows.Fixed on is made current before PrintLabel(False) runs.
                ' Failures are gathered by row number into one warning instead of separate
                ' dialogs. A grid with no data rows gives an empty loop.
                If fg.Rows.Count >= fg.Rows.Fixed Then
                    For rowIndex As Integer = fg.Rows.Fixed To fg.Rows.Count - 1 Step 1
                        fg.Row = rowIndex
                        If Not PrintLabel(False) Then
                            message.AppendFormat("Could not print a label for row {0}.{1}", fg.Row, ControlChars.NewLine)
                        End If
                    Next
                End If
                If message.Length > 0 Then
                    MessageBox.Show(message.ToString(), "Labels Not Printed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Auto-prints only for a docket with a date other than the default Date value, a non-zero
    ''' CaseID and non-empty text, and only when both _autoPrintDocketLabels and the queue allow
    ''' labels.
    ''' </summary>
    Private Sub CheckToPrintLabel()
        If CaseDocket IsNot Nothing Then
            'The CaseDocket.CaseID will be correct
            If CaseDocket.DocketDate <> #12:00:00 AM# AndAlso _
               CaseDocket.CaseID <> 0 AndAlso _
               CaseDocket.DocketText.Length <> 0 Then
                If _autoPrintDocketLabels AndAlso _
                    CurrentQueueType.AllowPrintDocketLabel Then
                    PrintLabel()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False with no docket, with a CaseID of zero or less, or when the CaseDocketBarcode
    ''' query is missing. Dialogs are shown only when showmessages is True, which PrintAllLabels
    ''' turns off.
    ''' </summary>
    Private Function PrintLabel(Optional ByVal showmessages As Boolean = True) As Boolean
        If CaseDocket Is Nothing Then
            If showmessages Then
                MessageBox.Show("Please select a docket before printing.", "No Docket Selected", _
                      MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        ElseIf CaseDocket.CaseID <= 0 Then
            If showmessages Then
                MessageBox.Show("Please enter a valid casenumber for this docket.", "Docket Not Assigned To Case", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        Else
            Dim q As cQuery = Globals.Queries.GetQueryByKey("CaseDocketBarcode")
            If q Is Nothing Then
                If showmessages Then
                    MessageBox.Show("The CaseDocketBarcode query is not set up in this database.  Please contact FENRIZA.", "Query Not Available", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            Else
                Dim ary As New List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                ' The docket is saved before ToBaseItem so the printed label uses the stored
                ' record, and it is sent as a one-item array.
                CaseDocket.Save()
                ary.Add(CaseDocket.ToBaseItem())
                Printing.Print(q, ary.ToArray, Nothing, Nothing, Nothing, "", CShort(1), True, False, False, Nothing)
                ary.Clear()
                q = Nothing
                Return True
            End If
        End If
    End Function

#End Region

#Region " Document Viewer Events "

#Region " Control Events "
    ''' <summary>
    ''' Marks the grid as editing and forwards the key, wrapped with the grid's current row and
    ''' column, to fg_KeyDownEdit. The editor's keys then follow the grid's edit-key handling.
    ''' </summary>
    Private Sub _docketTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _docketTextBox.KeyDown
        _isEditing = True
        Dim a As New KeyEditEventArgs(fg.Row, fg.Col, e)
        fg_KeyDownEdit(sender, a)
    End Sub

    ''' <summary>
    ''' Same forwarding as the docket editor handler, but it leaves _isEditing unchanged.
    ''' </summary>
    Private Sub SendKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim a As New KeyEditEventArgs(fg.Row, fg.Col, e)
        fg_KeyDownEdit(sender, a)
    End Sub

#End Region

#Region " Custom Event Routines "
    ''' <summary>
    ''' Looks for the first visible column after index 4. For example, with column 5 hidden and 6
    ''' visible, fg.Col becomes 6. If no visible column is found before the last column, it falls
    ''' back to the column right after the current one.
    ''' </summary>
    Private Sub _dateBoxEditor_Tabhit(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dateBoxEditor.Tabhithit
        Dim done As Boolean = False
        Dim index As Integer = 4
        While Not done
            index += 1
            If fg.Cols(index).Visible Then
                done = True
            ElseIf index = fg.Cols.Count - 1 Then
                index = fg.Col + 1
                done = True
            End If
        End While
        fg.Col = index
    End Sub
#End Region


    ''' <summary>
    ''' Frees the image stream and bytes of every document in every docket of the batch. It then
    ''' does the same for the first grid row whose UserData document has the changed docID.
    ''' </summary>
    Private Sub _viewer_ImageChanged(ByVal docID As Integer, ByVal e As EventArgs) Handles _viewer.ImageChanged
        If ScanBatch IsNot Nothing AndAlso ScanBatch.CaseDockets IsNot Nothing Then
            Dim groupList As List(Of cDocument) = (From docket In ScanBatch.CaseDockets _
                                                    From doc In docket.Documents _
                                                    Select doc).ToList()

            For Each groupDocument As cDocument In groupList
                groupDocument.DisposeOfImageStream()
                ' The byte array is shrunk to zero length and then the reference is set to
                ' Nothing.
                Array.Resize(groupDocument.DocumentBytes, 0)
                groupDocument.DocumentBytes = Nothing
            Next

            Dim d As cDocument = Nothing

            ' Rows whose UserData is not a cDocument give Nothing from TryCast and are skipped.
            If Not fg.IsDisposed OrElse fg.Disposing Then
                For Each r As Row In fg.Rows
                    d = TryCast(CType(r, RowCol).UserData, cDocument)
                    If d IsNot Nothing AndAlso d.DocumentID = docID Then
                        d.DisposeOfImageStream()
                        Array.Resize(d.DocumentBytes, 0)
                        d.DocumentBytes = Nothing
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
#End Region
End Class
