' Builds and drives the scan batch grid. LoadGrid turns the batch's case dockets into rows, one
' per page of document sequence 1 or one placeholder per docket without pages, and keeps column 2
' check states across rebuilds. Selection handlers then set CurrentDocument and CaseDocket, which
' StartEdit and SetupEditor use to choose editors. In multi-user queues they lock and release
' dockets while the user moves between rows. The _gridLoading and _Scanning flags and a pending
' CutPasteObject stop or block these handlers, and column 12 of each row carries its owning
' cCaseDocket.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1SpellChecker
Imports FENRIZA.Core
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.Core.BO
Imports FENRIZA.Core.Extensions
Imports FENRIZA.Core.Interfaces
Imports FENRIZA.Core.Security
Imports FENRIZA.CourtCommon
Imports FENRIZA.CourtControls
Imports FENRIZA.CourtControls.FENRIZACaseBoxControl
Imports FENRIZA.CourtDataLayer
Imports FENRIZA.CourtDataLayer.LocationReferenceNumberData
Imports FENRIZA.DradaNo
Imports FENRIZA.GalsaLix
Imports FENRIZA.FENRIZALib
Imports FENRIZA.FENRIZALib.NET.FileSystem
Imports FENRIZA.FENRIZASharedRemoting
Imports FENRIZA.SharedRemoting

Partial Public Class frmScanBatch
    Inherits DradaNo.FENRIZAForm

    ''' <summary>
    ''' Raises OpenSingleCase for the docket on the current data row, but only when that row's
    ''' column 12 holds a docket with a positive CaseID. The wait cursor is restored in Finally even
    ''' if a handler of the event throws.
    ''' </summary>
    Private Sub TryOpenCase()
        If fg.IsDisposed OrElse fg.Disposing Then Exit Sub
        If fg.Row > fg.Rows.Fixed - 1 Then
            Dim rowCaseDocket = TryCast(Grid.Rows(fg.Row)(12), cCaseDocket)
            If rowCaseDocket IsNot Nothing Then
                If rowCaseDocket.CaseID > 0 Then
                    Try
                        Me.Cursor = Cursors.WaitCursor
                        RaiseEvent OpenSingleCase(rowCaseDocket.CaseID, "General")
                    Finally
                        Me.Cursor = Cursors.Default
                    End Try
                End If
            End If
        End If
    End Sub



#Region " Layout Persistence "

    ''' <summary>
    ''' Saves the column layout under ScanBatchGridLayoutKey. It does nothing without a key, while
    ''' LoadGrid is rebuilding rows, or when the grid has no rows.
    ''' </summary>
    Private Sub SaveGridLayout()
        If Not String.IsNullOrEmpty(ScanBatchGridLayoutKey) And _gridLoading = False And fg.Rows.Count > 0 Then
            Call PersistUI.SaveGridLayout(ScanBatchGridLayoutKey, fg)
        End If
    End Sub

#End Region

#Region " Grid Events "

    Private Sub fg_AfterResizeColumn(sender As Object, e As RowColEventArgs) Handles fg.AfterResizeColumn
        SaveGridLayout()
    End Sub

    Private Sub fg_GridChanged(sender As Object, e As GridChangedEventArgs) Handles fg.GridChanged
        ' Only data rows are counted: with 1 fixed row and 11 rows in total the label reads "10
        ' Total Images".
        lblPageCount.Text = String.Format("{0} Total Images", fg.Rows.Count - fg.Rows.Fixed)
    End Sub

    Private Sub fg_DoubleClick(sender As Object, e As EventArgs) Handles fg.DoubleClick
        Call SetDocumentStatusImage(fg.Row)
    End Sub

    ''' <summary>
    ''' Clears the selection and drops the UserData reference of every row, then cuts the row count
    ''' back to the fixed rows so the headers remain.
    ''' </summary>
    Private Sub ClearGrid()
        If Grid.IsDisposed OrElse Grid.Disposing Then Exit Sub
        fg.Row = -1
        For Each r As Row In Grid.Rows
            r.UserData = Nothing
        Next
        Grid.Rows.Count = Grid.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Rebuilds every data row from ScanBatch. If openingBatch is True, every page row is checked;
    ''' otherwise each page gets back its earlier column 2 value, or True if it had no row before.
    ''' </summary>
    Private Sub LoadGrid(Optional openingBatch As Boolean = False)
        Try
            ' The flag makes the row-change and selection handlers and SaveGridLayout skip their
            ' work during the rebuild. Finally clears it even on an exception or the early Exit
            ' Sub.
            _gridLoading = True

            If Grid.IsDisposed Or Grid.Disposing Then Exit Sub

            ' Remembers each document's column 2 checked value before ClearGrid discards the rows.
            Dim dicDocumentsToCheck As New Dictionary(Of Integer, Boolean)
            Dim document As cDocument = Nothing
            For Each gridRow As Row In fg.Rows
                document = TryCast(gridRow.UserData, cDocument)
                If document IsNot Nothing Then
                    If dicDocumentsToCheck.ContainsKey(document.ID) = False Then
                        dicDocumentsToCheck.Add(document.DocumentID, Convert.ToBoolean(gridRow(2)))
                    End If
                End If
            Next
            ClearGrid()
            ' Saving comes before CaseDockets.Refresh, so edits made through the grid are written
            ' before the docket collection is refreshed and re-sorted by CaseDocketID.
            Me.ScanBatch.Save()
            Me.ScanBatch.CaseDockets.Save()
            Me.ScanBatch.CaseDockets.Refresh()
            Me.ScanBatch.CaseDockets.Sort("CaseDocketID")
            For Each batchCaseDocket As cCaseDocket In Me.ScanBatch.CaseDockets
                batchCaseDocket.Documents.Sort("DocumentSequence, PageSequence")
                ' CaseDocket is set to each docket in turn while its rows are built, so after the
                ' loop it holds the last docket.
                Me.CaseDocket = batchCaseDocket
                ' A docket with no date (Date.MinValue) takes the batch's file date.
                If batchCaseDocket.DocketDate = Date.MinValue Then
                    batchCaseDocket.DocketDate = Me.ScanBatch.FileDate
                End If
                ' _newDocument stays True only while this docket's rows are added and refreshed.
                _newDocument = True
                Dim intTotalPageCount As Integer

                ' The loop below fetches page sequences 1 through Count(1) of document sequence 1,
                ' one row per page.
                If CaseDocket.Documents.Count(1) > 0 Then
                    Dim newRow As Row

                    intTotalPageCount = batchCaseDocket.Documents.Count(1)

                    For intPageSequence As Integer = 1 To intTotalPageCount

                        newRow = fg.Rows.Add()

                        Dim pageDocument As cDocument = batchCaseDocket.Documents.GetByDocumentSequencePageSequence(1, intPageSequence)
                        newRow.UserData = pageDocument
                        ' Example: a page that was unchecked before the reload stays False, a page
                        ' not seen before gets True, and with openingBatch every page gets True.
                        newRow(2) = If(openingBatch, True, (
                            If(dicDocumentsToCheck.ContainsKey(pageDocument.DocumentID), dicDocumentsToCheck.Item(pageDocument.DocumentID),
                               True)))
                        ' Column 12 holds the owning docket, which TryOpenCase,
                        ' GetCaseDocketFromRow and the selection handlers read back.
                        newRow(12) = batchCaseDocket
                        RefreshRowImage(newRow.Index, False, "", "", "", True)

                    Next
                Else
                    ' A docket without pages still gets one unchecked row with no document, so it
                    ' can be selected and edited.
                    Dim newRow As Row
                    newRow = fg.Rows.Add()
                    newRow.UserData = Nothing
                    newRow(2) = False
                    newRow(12) = batchCaseDocket
                    RefreshRowImage(newRow.Index, False, "", "", "", True)
                End If

                _newDocument = False
            Next
            _gridLoading = False
        Finally
            _gridLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing for a fixed or out-of-range row, or when there is no batch. DocketsOnly
    ''' batches use the column 12 object directly. Other batches look up the docket in
    ''' ScanBatch.CaseDockets by its ID. Any exception, such as a failed CType, is swallowed and
    ''' also yields Nothing.
    ''' </summary>
    Private Function GetCaseDocketFromRow(rowIndex As Integer) As cCaseDocket
        Dim caseDocketResult As cCaseDocket = Nothing
        If rowIndex < fg.Rows.Fixed OrElse rowIndex >= fg.Rows.Count OrElse Me.ScanBatch Is Nothing Then Return Nothing
        Try
            If Me.ScanBatch.ScanBatchType.DocketsOnly = True Then
                caseDocketResult = CType(Grid.Rows(rowIndex)(12), cCaseDocket)
            Else
                Dim rowCaseDocket As cCaseDocket = CType(Grid.Rows(rowIndex)(12), cCaseDocket)
                If rowCaseDocket IsNot Nothing Then
                    caseDocketResult = Me.ScanBatch.CaseDockets(rowCaseDocket.CaseDocketID)
                End If
            End If
        Catch
        End Try
        Return caseDocketResult
    End Function

    Private Sub fg_BeforeRowColChange(sender As Object, e As RangeEventArgs) Handles fg.BeforeRowColChange
        ' Ignored while loading or scanning; while a cut/paste object is pending, the row cannot
        ' change at all.
        If fg.IsDisposed OrElse fg.Disposing OrElse _gridLoading OrElse _Scanning Then Exit Sub
        If CutPasteObject IsNot Nothing Then
            e.Cancel = True
            Return
        End If

        ' newIndex receives the row being left (OldRange) and oldIndex the row being entered
        ' (NewRange); the rest of the method uses them that way.
        Dim newIndex As Integer = e.OldRange.r1
        Dim oldIndex As Integer = e.NewRange.r1

        Dim invalidRowIndex As Boolean = oldIndex < fg.Rows.Fixed OrElse Not oldIndex < fg.Rows.Count
        Dim invalidOldRowIndex As Boolean = newIndex < fg.Rows.Fixed OrElse Not newIndex < fg.Rows.Count

        If newIndex <> oldIndex Then
            If invalidOldRowIndex = False Then SetDocumentStatusImage(newIndex)
            ' Locking applies only to queues that allow several users; each check reloads the
            ' current user's party to compare against LockedByPartyID.
            If Me.CurrentQueueType IsNot Nothing AndAlso Me.CurrentQueueType.AllowMultiUser = True Then
                Dim currentUserParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                currentUserParty.Load(CourtGlobal.CurrentUser.PartyID)
                Dim oldCaseDocket As cCaseDocket = Nothing
                Dim newCaseDocket As cCaseDocket = Nothing
                If invalidOldRowIndex = False Then oldCaseDocket = Me.GetCaseDocketFromRow(newIndex)
                If invalidRowIndex = False Then newCaseDocket = Me.GetCaseDocketFromRow(oldIndex)
                ' This is a reference comparison, so moving between rows that resolve to the same
                ' docket object leaves locks untouched.
                If oldCaseDocket IsNot newCaseDocket Then
                    If (invalidOldRowIndex = False AndAlso oldCaseDocket IsNot Nothing AndAlso oldCaseDocket.CaseDocketID > 0) Then
                        ' Refreshed first so the lock owner read next reflects what is stored, not
                        ' the cached value.
                        oldCaseDocket.Refresh()
                        ' Another user's lock on the docket being left is only shown as their
                        ' login in column 18.
                        If oldCaseDocket.LockedByPartyID > 0 AndAlso oldCaseDocket.LockedByPartyID <> currentUserParty.PartyID Then
                            Dim lockedByUser As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                            lockedByUser.Load(oldCaseDocket.LockedByPartyID)
                            fg.Rows(newIndex)(18) = lockedByUser.UserLogin
                        End If
                        ' The current user's own lock is released and saved, and the lock column
                        ' is cleared.
                        If oldCaseDocket.LockedByPartyID > 0 AndAlso oldCaseDocket.LockedByPartyID = currentUserParty.PartyID Then
                            oldCaseDocket.LockedByPartyID = 0
                            oldCaseDocket.Save()
                            fg.Rows(newIndex)(18) = ""
                            fg.Row = -1
                        End If
                    End If

                    If invalidRowIndex = False AndAlso newCaseDocket IsNot Nothing AndAlso newCaseDocket.CaseDocketID > 0 Then
                        newCaseDocket.Refresh()
                        ' If another user holds the docket being entered, their login is shown and
                        ' the move is cancelled, so the selection stays put and no lock is taken.
                        If newCaseDocket.LockedByPartyID > 0 AndAlso newCaseDocket.LockedByPartyID <> currentUserParty.PartyID Then
                            Dim lockedByUser As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                            lockedByUser.Load(newCaseDocket.LockedByPartyID)
                            fg.Rows(oldIndex)(18) = lockedByUser.UserLogin
                            e.Cancel = True
                            Exit Sub
                        End If
                        ' Otherwise the current user claims the docket, saves the lock, and column
                        ' 18 shows their login.
                        newCaseDocket.LockedByPartyID = CourtGlobal.CurrentUser.PartyID
                        newCaseDocket.Save()
                        fg.Rows(oldIndex)(18) = currentUserParty.UserLogin
                    End If

                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Saves the current docket before the selection moves, only if it has a database ID. A pending
    ''' cut/paste blocks the selection change.
    ''' </summary>
    Private Sub fg_BeforeSelChange(sender As Object, e As RangeEventArgs) Handles fg.BeforeSelChange
        If fg.IsDisposed OrElse fg.Disposing Then Exit Sub
        If CutPasteObject IsNot Nothing Then
            e.Cancel = True
            Return
        End If

        If CaseDocket IsNot Nothing Then
            If CaseDocket.CaseDocketID > 0 Then
                CaseDocket.Save()
            End If
        End If
    End Sub


    Private Sub fg_AfterSelChange(sender As Object, e As RangeEventArgs) Handles fg.AfterSelChange

        If fg Is Nothing OrElse fg.IsDisposed OrElse fg.Disposing OrElse _gridLoading OrElse _Scanning Then Exit Sub

        Try

            ' Row 0, -1 or a row past the end has no docket: the action drop-down is reset and, if
            ' allowed, the viewer is emptied.
            If fg.Row <= 0 OrElse fg.Row >= fg.Rows.Count Then
                SetOptionsInActionDropDown()
                If _allowShowDocumentInViewer = True Then Me.Viewer.Documents = Nothing
                Exit Sub
            End If
            ' These columns enter edit mode as soon as they are selected, which fires
            ' fg_StartEdit.
            If fg.Col = eCol.Accept OrElse fg.Col = eCol.DocketCode OrElse fg.Col = eCol.DocketText OrElse fg.Col = eCol.CaseType OrElse fg.Col = eCol.DocketDate OrElse fg.Col = eCol.CaseNumber OrElse fg.Col = eCol.AmendmentCodeID Then
                fg.StartEditing()
            End If

            ' _AfterSelChange is True only while this handler runs; Finally resets it on every
            ' exit path.
            _AfterSelChange = True
            CurrentDocument = TryCast(Grid.Rows(fg.Row).UserData, cDocument)

            If ScanBatch.ScanBatchType.DocketsOnly = True Then
                CaseDocket = TryCast(Grid.Rows(fg.Row)(12), cCaseDocket)
            Else
                ' The document's SourceTableID is used as the CaseDocketID. The document is then
                ' swapped for the matching instance in that docket's Documents and written back
                ' into UserData, so later reads of the row return that instance.
                If CurrentDocument IsNot Nothing AndAlso ScanBatch.CaseDockets.Contains(CurrentDocument.SourceTableID) Then
                    CaseDocket = ScanBatch.CaseDockets.GetByCaseDocketID(CurrentDocument.SourceTableID)
                    If CaseDocket IsNot Nothing Then
                        CurrentDocument = CaseDocket.Documents.GetByID(CurrentDocument.ID)
                        Grid.Rows(fg.Row).UserData = CurrentDocument
                    End If
                Else
                    ' Falls back to the docket stored in column 12, resolved through the batch's
                    ' collection by its ID.
                    Dim rowCaseDocket As cCaseDocket = TryCast(Grid.Rows(fg.Row)(12), cCaseDocket)
                    If rowCaseDocket IsNot Nothing Then
                        CaseDocket = Me.ScanBatch.CaseDockets(rowCaseDocket.CaseDocketID)
                    End If
                End If
            End If

            ' Exactly one of the assign and unassign buttons is visible, depending on whether the
            ' docket has a positive ReferenceNumber.
            If CaseDocket IsNot Nothing AndAlso CaseDocket.ReferenceNumber > 0 Then
                btnAssignReferenceNumber.Visible = False
                btnUnassignReferenceNumber.Visible = True
            Else
                btnAssignReferenceNumber.Visible = True
                btnUnassignReferenceNumber.Visible = False
            End If

            If CurrentDocument IsNot Nothing Then
                ' On a first page a docket can be merged, and on a later page a new docket can be
                ' started. Either needs the queue to allow EditDockets or CreateDockets. A docket
                ' row with no documents allows merge only.
                If CurrentDocument.PageSequence = 1 Then
                    btnMergeDocket.Enabled = Me.CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets")
                    btnStartDocket.Enabled = False
                Else
                    btnMergeDocket.Enabled = False
                    btnStartDocket.Enabled = Me.CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets")
                End If
                CurrentDocument.BatchMode = Me.CurrentQueueType.Sequence

                ShowDocumentInViewer(False)
            ElseIf CaseDocket IsNot Nothing AndAlso CaseDocket.DocumentCount = 0 Then
                btnMergeDocket.Enabled = Me.CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets")
                btnStartDocket.Enabled = False
            End If

            ' Without a docket, the row keeps its check state and the drop-down is not refreshed.
            If CaseDocket Is Nothing Then
                Return
            End If
            ' Selecting a row unchecks it, then its status image is redrawn.
            Grid.Rows(fg.Row)(2) = False
            Call SetDocumentStatusImage(fg.Row)
            CaseDocket.SetBatchMode(Me.CurrentQueueType)

            SetOptionsInActionDropDown()

        Finally
            _AfterSelChange = False
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same first-page merge or start rule as AfterSelChange. Here it uses the viewer's
    ''' current document, and only for queues whose view style is wndForm.
    ''' </summary>
    Private Sub SetStartDocket_Mergedocket()
        If Me.CurrentQueueType IsNot Nothing AndAlso Me.CurrentQueueType.ViewStyle = ImageViewer.eViewStyle.wndForm AndAlso Viewer.CurrentDocument IsNot Nothing Then

            If Viewer.CurrentDocument.PageSequence = 1 Then
                btnMergeDocket.Enabled = Me.CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets")
                btnStartDocket.Enabled = False
            Else
                btnMergeDocket.Enabled = False
                btnStartDocket.Enabled = Me.CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs StartKeyingDocket and then picks the editor for the column. Errors are shown rather
    ''' than thrown, and _isEditing is set to True even after an error.
    ''' </summary>
    Private Sub fg_StartEdit(sender As Object, e As RowColEventArgs) Handles fg.StartEdit
        If fg.IsDisposed OrElse fg.Disposing Then Exit Sub

        Try
            StartKeyingDocket()

            Select Case e.Col
                Case eCol.DocketCode
                    ' The docket's text goes into _docketTextBox only when _caseDocket reports no
                    ' change to DocketCodeID.
                    Dim docketText As String = CaseDocket.DocketText
                    _docketTextBox2.StartEditClearVariables()
                    If _caseDocket.HasFieldChanged("DocketCodeID") = False Then _docketTextBox.Text = docketText
                    fg.Editor = _docketTextBox2

                Case eCol.DocketText
                    Dim docketText As String = CaseDocket.DocketText
                    _docketTextBox.StartEditClearVariables()
                    If _caseDocket.HasFieldChanged("DocketCodeID") = False Then _docketTextBox.Text = docketText
                    fg.Editor = _docketTextBox

                Case eCol.DocketDate
                    fg.Editor = _dateBoxEditor
                Case eCol.CaseNumber
                    fg.Editor = _caseNumberTextBox
                    ' Case numbers are keyed in upper case.
                    _caseNumberTextBox.CharacterCasing = CharacterCasing.Upper
                    ' Queues with AutoDisplayCaseSearch open the case number search as soon as
                    ' editing starts.
                    If Me.CurrentQueueType IsNot Nothing AndAlso Me.CurrentQueueType.AutoDisplayCaseSearch = True Then
                        ShowCaseNumberSearch("", "", Nothing, Nothing, False)
                    End If
            End Select

        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try
        _isEditing = True

    End Sub


    Private Sub fg_SetupEditor(sender As Object, e As RowColEventArgs) Handles fg.SetupEditor
        ' The docket text editor is read-only unless the global AllowEditDocketText setting is on;
        ' it is left unchanged when no docket is selected.
        If e.Col = eCol.DocketText Then
            If CaseDocket IsNot Nothing Then
                _docketTextBox.ReadOnly = Not CourtGlobal.Globals.Settings.AllowEditDocketText
            End If
        End If
    End Sub



#End Region

End Class
