' Manages the case docket grid fgDockets and its one-row entry grid fgNewDocket. RefreshControl
' loads a case's dockets, and ClearData resets them. Other members delete selected dockets after
' rights checks and confirmation, toggle highlights, open lookup, audit and field-info dialogs,
' and prepare the new-docket row. _case, _CaseDockets and MyBase.ClassObject are set together by
' the RefreshControl overloads and cleared together by ClearData. AutoSizeFGDockets records the
' rows it has already sized and coloured in _AutoResizeTop and _AutoResizeBottom, so each scroll
' only handles rows outside that range.
Option Explicit On
Imports FENRIZA.Court.CourtControls
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.MFiles
Imports Infragistics.Win
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.DataLayer
Imports FENRIZA.Registry
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Web
Imports FENRIZA.Zimbra
Imports FENRIZALib.Conversion

Partial Public Class ucCaseDocketGrid2
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region " Add New Row View for data entry"

#End Region

    ''' <summary>
    ''' Rebuilds the cached list of e-record docket IDs. The case comes from CaseDockets' parent
    ''' case first, then from ParentControl's parent case. When neither exists the list is left
    ''' empty rather than Nothing.
    ''' </summary>
    Private Sub GetErecordCaseDockets()
        If Not _listERocordDocketIDS Is Nothing Then
            _listERocordDocketIDS.Clear()
            _listERocordDocketIDS = Nothing
        End If
        If CaseDockets IsNot Nothing AndAlso CaseDockets.ParentCase IsNot Nothing Then
            _listERocordDocketIDS = cCase.GetErecordCaseDockets(CaseDockets.ParentCase.CaseID)
        ElseIf ParentControl IsNot Nothing AndAlso ParentControl.ParentCase IsNot Nothing Then
            _listERocordDocketIDS = cCase.GetErecordCaseDockets(ParentControl.ParentCase.CaseID)
        Else
            _listERocordDocketIDS = New List(Of Integer)
        End If
    End Sub

    ''' <summary>
    ''' When the backing list is Nothing, it is created and the ID is added without a duplicate
    ''' check. Otherwise the ID is added only if ERecordDocketIDs does not already contain it.
    ''' </summary>
    Public Sub AddErecordCaseDocketID(ByVal pCaseDocketID As Integer)
        If _listERocordDocketIDS Is Nothing Then
            _listERocordDocketIDS = New List(Of Integer)
            ERecordDocketIDs.Add(pCaseDocketID)
        Else
            If ERecordDocketIDs.Contains(pCaseDocketID) = False Then
                ERecordDocketIDs.Add(pCaseDocketID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the control is read-only or no docket is selected.
    ''' </summary>
    Public Sub DeleteCurrentDocketRow(Optional ByVal bShowConfirmation As Boolean = True)
        If [ReadOnly] Then Return
        Dim lActiveDockets As List(Of cCaseDocket)
        Dim llCount As Integer
        Dim lsPrompt As Text.StringBuilder
        Dim lCaseDocket As cCaseDocket
        lActiveDockets = GetSelectedCaseDockets()
        llCount = lActiveDockets.Count
        If llCount <= 0 Then Exit Sub
        ' The null-conditional comparison gives Nothing when _case or its dockets are Nothing, and
        ' the If treats that as False, so nothing is deleted. It also requires the case to hold at
        ' least as many dockets as are selected: with 3 selected and 2 on the case, the delete is
        ' skipped.
        If _case?.CaseDockets?.Count >= llCount Then
            If CourtGlobal.Rights.CanAccess("DeleteCaseDocket") = False Then
                CourtGlobal.ShowAccessDeniedBox("You are not allowed to delete case dockets.")
                Exit Sub
            End If
            ' If any selected docket has a positive ERecordCaseDocket value, the image-delete
            ' right is also required. That right is checked against the first selected docket
            ' only.
            If lActiveDockets.Sum(Function(x) x.ERecordCaseDocket) > 0 Then
                If CourtGlobal.CheckRights(lActiveDockets(0), "Delete Case Docket", "CaseDocketDeleteImage") = False Then Exit Sub
            End If

            If bShowConfirmation = True Then
                lsPrompt = New Text.StringBuilder
                lsPrompt.AppendFormat("The following docket entries and their documents will be removed:")
                lsPrompt.AppendLine()
                lsPrompt.AppendLine()
                ' Writes one line per docket: its ToString, plus the image count when it has
                ' documents, e.g. "… This document has 2 images."
                For llIndex As Integer = 0 To llCount - 1
                    lCaseDocket = lActiveDockets(llIndex)
                    lsPrompt.AppendFormat("{0}.{1}", lCaseDocket.ToString,
                                          If(lCaseDocket.Documents.Count <= 0, "",
                                             " This document has " & lCaseDocket.Documents.Count.ToString & " images."))
                    lsPrompt.AppendLine()
                Next
                lsPrompt.AppendLine()
                lsPrompt.AppendLine("Are you sure you want to continue?")
                ' Button2 (No) is the default, so pressing Enter cancels the deletion.
                If MessageBox.Show(lsPrompt.ToString, "Confirm Docket Deletion", MessageBoxButtons.YesNo,
                                  MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            End If
            ' Takes dockets from the front of the list until it is empty. For each one it removes
            ' the documents through the first document's DeleteAll, deletes the docket, removes it
            ' from CaseDockets by ID and saves the collection, so each deletion is saved on its
            ' own.
            Do Until lActiveDockets.Count <= 0
                lCaseDocket = lActiveDockets(0)
                lActiveDockets.RemoveAt(0)
                If lCaseDocket.Documents.Count > 0 Then lCaseDocket.Documents(0).DeleteAll()
                lCaseDocket.Delete(True)
                CaseDockets.Remove(lCaseDocket.ID)
                CaseDockets.Save()
            Loop
            _LastItemRemoved = Nothing
            Me.fgDockets.SuspendLayout()
            ' Walks upward from the previously selected row to the first index that still exists.
            ' For example, row 10 with 8 rows left selects row 7. Setting Row to -1 first makes
            ' the assignment a real row change even when the index is the same.
            Dim lRowIndex As Integer = fgDockets.Row
            If fgDockets.Rows.Count > 0 Then
                'want to try to go to a row above the previously selected one.
                For llRow As Integer = lRowIndex To 0 Step -1
                    If fgDockets.Rows.Count - 1 >= llRow Then
                        fgDockets.Row = -1
                        fgDockets.Row = llRow
                        Exit For
                    End If
                Next
            Else
                fgDockets.Row = -1
            End If
            fgDockets.Focus()
            Me.fgDockets.ResumeLayout()

        End If
    End Sub

    ''' <summary>
    ''' Audit is shown only for saved dockets (ID &gt; 0). The DocketDate field is used when the
    ''' date column is active; every other column maps to DocketText.
    ''' </summary>
    Public Sub ShowActiveCellAudit()
        Dim lCaseDocket As cCaseDocket = GetActiveCaseDocket()
        If Not lCaseDocket Is Nothing AndAlso lCaseDocket.ID > 0 Then
            Dim lsFieldName As String = ""
            If fgDockets.Col = eColumnNameFGCol.DocketDate Then
                lsFieldName = "DocketDate"
            Else
                lsFieldName = "DocketText"
            End If
            CourtGlobal.ShowAudit(lCaseDocket.GetTableName, lsFieldName, lCaseDocket.ID)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same column-to-field mapping as the audit, but also works for unsaved dockets.
    ''' </summary>
    Public Sub ShowActiveCellFieldInfo()
        Dim lCaseDocket As cCaseDocket = GetActiveCaseDocket()
        If Not lCaseDocket Is Nothing Then
            Dim lsFieldName As String = ""
            If fgDockets.Col = eColumnNameFGCol.DocketDate Then
                lsFieldName = "DocketDate"
            Else
                lsFieldName = "DocketText"
            End If
            Using lInfoForm As New frmClassPropertyInfo()
                lInfoForm.ClassInfoControl.SelectedObject = lCaseDocket
                lInfoForm.ClassInfoControl.SelectedField = lsFieldName
                lInfoForm.ClassInfoControl.SourceControl = fgDockets
                lInfoForm.ShowDialog()
            End Using
        End If
    End Sub

#Region " Docket Code Lookup "
    ''' <summary>
    ''' Row 0 or less means no data row is active, so the lookup is not opened.
    ''' </summary>
    Public Sub ShowDocketLookup(ByVal pGrid As C1FlexGrid)
        If pGrid.Disposing = True Then Exit Sub
        If pGrid.Row <= 0 Then
            Exit Sub
        End If
        Dim lLookup As frmLookup
        lLookup = CourtGlobal.InitLookupForm("tblCaseDocket", "DocketCodeID")
        Dim llSelectedDocketcode As cDocketCode
        If Not lLookup Is Nothing Then
            ' The list is narrowed to the case's court-type docket codes only when the case has a
            ' court type greater than 0; otherwise all global codes are offered.
            If Not Me.CaseDockets Is Nothing AndAlso CaseDockets.ParentCase IsNot Nothing AndAlso CaseDockets.ParentCase.CourtTypeID > 0 Then
                lLookup.DataSource = CaseDockets.ParentCase.CourtType.DocketCodes
            Else
                lLookup.DataSource = CourtGlobal.Globals.DocketCodes
            End If

            If lLookup.ShowDialog() = DialogResult.OK Then
                ' Read-only is checked only after the dialog closes, so the codes can still be
                ' browsed.
                If [ReadOnly] Then Exit Sub

                pGrid.Select(pGrid.Row, eColumnNameFGCol.DocketText)
                pGrid.StartEditing()
                ' The selected value is resolved against the global DocketCodes list even when the
                ' narrower court-type list was shown. The code is then handed to DocketTextBox,
                ' with the DocketText cell of the same row in edit mode.
                llSelectedDocketcode = CourtGlobal.Globals.DocketCodes(CIntFromObj(lLookup.SelectedValue))
                Me.DocketTextBox.SetDocketCode(llSelectedDocketcode.DocketCode)
            End If
        Else
            ' InitLookupForm gives Nothing when no field defaults exist for this field, which this
            ' message reports.
            MessageBox.Show("Cannot Launch Docket Code Lookup." & vbCrLf &
                            "Field Defaults Have not been set up for tblCaseDocket.DocketCode!",
                            "tblFieldDefaults Invalid",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If
    End Sub

#End Region
    ''' <summary>
    ''' Unsaved dockets (CaseDocketID 0) are skipped. The change is saved immediately, and
    ''' AutoSizeFGDockets later paints highlighted rows yellow.
    ''' </summary>
    Public Sub ToggleActiveHighlight()
        If [ReadOnly] Then Exit Sub
        Dim lCaseDocket As cCaseDocket
        lCaseDocket = GetActiveCaseDocket()
        If (lCaseDocket Is Nothing) Then Exit Sub
        If lCaseDocket.CaseDocketID = 0 Then Exit Sub
        lCaseDocket.Highlight = Not lCaseDocket.Highlight
        lCaseDocket.Save()
    End Sub

    ''' <summary>
    ''' Matches rows by object reference, not by ID, and scrolls the matching row to the top.
    ''' </summary>
    Private Sub SelectfgDocketsRowByCaseDocket(ByVal pCD As cCaseDocket)
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub
        For Each lRow As C1.Win.C1FlexGrid.Row In fgDockets.Rows
            If TryCast(lRow.UserData, cCaseDocket) Is pCD Then
                fgDockets.Row = lRow.Index
                fgDockets.TopRow = lRow.Index
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces any pending new docket with a fresh one for the current case. The CaseID is taken
    ''' from ParentCase, or from ParentItem when that is a saved cCase; otherwise it stays 0.
    ''' </summary>
    Public Sub InitAddNewRow()

        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Return

        If Me.CaseDockets Is Nothing OrElse Me.AllowAddNew = False Then Return
        Try
            If Not _AddNewRow Is Nothing Then _AddNewRow.Dispose()
            _AddNewRow = New cCaseDocket(Nothing, Nothing)
            Dim llCaseID As Integer = 0
            If CaseDockets.ParentCase IsNot Nothing Then
                llCaseID = CaseDockets.ParentCase.CaseID
            Else
                If Not CaseDockets.ParentItem Is Nothing Then
                    Dim lCase As cCase
                    lCase = TryCast(CaseDockets.ParentItem, cCase)
                    If Not lCase Is Nothing AndAlso lCase.CaseID > 0 Then
                        llCaseID = lCase.CaseID
                    End If
                End If
            End If
            _AddNewRow.CaseID = llCaseID
            ' The date defaults to LastDate with the time removed. The sequence number comes from
            ' CaseDockets for that date.
            _AddNewRow.DocketDate = CDateFromObj(Me.LastDate).Date
            _AddNewRow.DocketText = String.Empty
            _AddNewRow.DocumentCount = 0
            _AddNewRow.DocketSequenceNumber = CaseDockets.NextSequenceNumber(_AddNewRow.DocketDate, _AddNewRow.CaseDocketID)
            ' Row 0 is the header, so the grid needs at least two rows for entry row 1 to exist.
            If fgNewDocket.Rows.Count <= 1 Then fgNewDocket.Rows.Count = 2
            fgNewDocket.SetCellImage(1, 0, fgNewDocket.Glyphs(GlyphEnum.DBAdd))
            fgNewDocket.Rows(1)(eColumnNameFGCol.DocketDate) = _AddNewRow.DocketDate
            fgNewDocket.Rows(1)(eColumnNameFGCol.DocketText) = ""
            fgNewDocket.Rows(1)(eColumnNameFGCol.Info) = ""

            ' Clears the text box's edit state before focus moves to the DocketText cell of row 1.
            If Not DocketTextBox Is Nothing Then DocketTextBox.StartEditClearVariables()
            fgNewDocket.Focus()
            fgNewDocket.Row = 1
            fgNewDocket.Col = eColumnNameFGCol.DocketText

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

#Region " Binding "

    ''' <summary>
    ''' Filters by registry flag. All three overloads store the case, point ClassObject and
    ''' _CaseDockets at its dockets and call Bind with no docket to select. A Nothing case clears
    ''' the grid instead. Painting is unfrozen in Finally, even after an error.
    ''' </summary>
    Public Overloads Sub RefreshControl(ByVal pCase As cCase, ByVal filterRegistryFlag As eRegistryFlag?)
        Try
            If Not pCase Is Nothing Then
                _case = pCase
                MyBase.ClassObject = pCase.CaseDockets
                _CaseDockets = pCase.CaseDockets
                Dim lCaseDocket As cCaseDocket
                lCaseDocket = Nothing
                Me.Bind(lCaseDocket, filterRegistryFlag, True, Nothing)
            Else
                ClearData()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            CourtGlobal.FreezePainting(Me.fgDockets, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the registry overload, except that the garnishment flag is passed in Bind's last
    ''' argument.
    ''' </summary>
    Public Overloads Sub RefreshControl(ByVal pCase As cCase, ByVal filterGarnishmentFlag As eGarnishmentFlag?)
        Try
            If Not pCase Is Nothing Then
                _case = pCase
                MyBase.ClassObject = pCase.CaseDockets
                _CaseDockets = pCase.CaseDockets
                Dim lCaseDocket As cCaseDocket
                lCaseDocket = Nothing
                Me.Bind(lCaseDocket, Nothing, True, filterGarnishmentFlag)
            Else
                ClearData()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            CourtGlobal.FreezePainting(Me.fgDockets, False)
        End Try
    End Sub

    ''' <summary>
    ''' The dockets collection is replaced only when _casePetitionID is negative; otherwise the
    ''' current collection is rebound. mbLoading is reset in Finally, whatever the outcome.
    ''' </summary>
    Public Overrides Sub RefreshControl(ByVal pCase As FENRIZABaseClassItem)

        Try
            If Not pCase Is Nothing AndAlso TypeOf (pCase) Is cCase Then
                _case = DirectCast(pCase, cCase)
                If _casePetitionID < 0 Then
                    MyBase.ClassObject = _case.CaseDockets
                    _CaseDockets = _case.CaseDockets
                End If
                Dim lCaseDocket As cCaseDocket
                lCaseDocket = Nothing
                Me.Bind(lCaseDocket, Nothing, True, Nothing)
            Else
                ClearData()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            CourtGlobal.FreezePainting(Me.fgDockets, False)
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Resets the same three references that RefreshControl sets, then empties the grid.
    ''' </summary>
    Public Sub ClearData()
        _CaseDockets = Nothing
        _case = Nothing
        MyBase.ClassObject = Nothing
        ClearFGDockets()
    End Sub

    ''' <summary>
    ''' Releases each row's UserData reference before trimming the grid to its fixed rows. Any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub ClearFGDockets()
        Try
            If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub
            For lnRow As Integer = 0 To fgDockets.Rows.Count - 1
                fgDockets.Rows(lnRow).UserData = Nothing
            Next
            fgDockets.Rows.Count = fgDockets.Rows.Fixed
            fgDockets.Row = -1
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Sets up cell styles and the text editor, then selects the first data row when more rows
    ''' exist than the single header row. Focus goes to the entry grid when adding is allowed,
    ''' otherwise to fgDockets.
    ''' </summary>
    Public Sub RepopulateDocketGrid()
        Try
            mbLoading = True
            Me.fgDockets.SuspendLayout()
            Me.fgDockets.Styles.Normal.WordWrap = True
            fgDockets.Cols(eColumnNameFGCol.Info).Style = fgDockets.Styles.Fixed
            Dim lImageStyle As CellStyle = fgDockets.Styles.Add("Image")
            lImageStyle.DataType = Type.GetType("System.Drawing.Image")
            lImageStyle.BackColor = Color.AliceBlue
            lImageStyle.Border.Style = BorderStyleEnum.None
            lImageStyle.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter


            AddHandler Me._DateBoxEditor.KeyDown, AddressOf DateBoxEditor_KeyDown
            If Not Me.DocketTextBox Is Nothing Then
                With Me.DocketTextBox
                    .AcceptsTab = True
                    .Multiline = True
                    ' The final editor height is 30 (20 plus the 10 added below).
                    .Height = 20
                    .Width = 300
                    .BorderStyle = BorderStyle.None
                    .Height += 10
                End With
            End If


            If Not fgDockets.Rows.Count <= 1 Then
                fgDockets.Row = fgDockets.Rows.Fixed
                fgDockets.Col = CIntFromObj(eColumnNameFGCol.DocketText)
            Else
                fgDockets.Row = -1
            End If

            mbLoading = False
            If AllowAddNew Then

                Me.fgNewDocket.Focus()
            Else
                Me.fgDockets.Focus()
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            ' Runs in Finally so the loading flag and layout are restored even when setup throws.
            mbLoading = False
            Me.fgDockets.ResumeLayout(True)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Skipped during form load and disposal. _AutoResizeTop is -1 until the first pass.
    ''' </summary>
    Private Sub AutoSizeFGDockets()
        If _InFormLoad OrElse MyBase.IsDisposed OrElse MyBase.Disposing Then Exit Sub
        Dim liTop As Integer = Me.fgDockets.TopRow
        Dim liBottom As Integer = Me.fgDockets.BottomRow
        If liTop < _AutoResizeTop And _AutoResizeTop >= 0 Then liTop = _AutoResizeTop
        If liBottom > _AutoResizeBottom Then
            liBottom = liBottom
        Else
            liBottom = _AutoResizeBottom
        End If
        ' Work happens only when the visible range reaches beyond the recorded range.
        If liBottom > _AutoResizeBottom OrElse liTop < _AutoResizeTop Then
            ' The start is moved just past the recorded bottom. Example: recorded rows 0–20,
            ' visible rows 15–30; rows 21–30 are sized and the recorded bottom becomes 30.
            If liTop < _AutoResizeBottom Then liTop = _AutoResizeBottom + 1
            If liBottom >= fgDockets.Rows.Count Then liBottom = fgDockets.Rows.Count - 1
            fgDockets.AutoSizeRows(liTop, 1, liBottom, 5, 0, AutoSizeFlags.None)
            ' Keeps the entry grid's text column as wide as the main grid's.
            fgNewDocket.Cols(eColumnNameFGCol.DocketText).Width = fgDockets.Cols(eColumnNameFGCol.DocketText).Width

            Dim lCD As cCaseDocket = Nothing
            Dim lDocketText As String = String.Empty
            For llRow As Integer = liTop To liBottom
                lCD = DirectCast(fgDockets.Rows(llRow).UserData, cCaseDocket)
                If Not lCD Is Nothing Then
                    Dim lDocketColor As System.Drawing.Color = Color.Transparent
                    ' A colour mapped to the docket code takes priority. Failing that, highlighted
                    ' rows turn yellow, and a row still yellow after its highlight was removed
                    ' goes back to the normal back colour. Transparent means the row style is left
                    ' as it is.
                    If _docketColors.Contains(lCD.DocketCodeID) Then
                        lDocketColor = CType(_docketColors.Item(lCD.DocketCodeID), System.Drawing.Color)
                    End If
                    If lDocketColor = Color.Transparent Then
                        If lCD.Highlight Then
                            lDocketColor = Color.Yellow
                        ElseIf fgDockets.Rows(llRow).Style IsNot Nothing AndAlso fgDockets.Rows(llRow).Style.BackColor = Color.Yellow Then
                            lDocketColor = fgDockets.Styles.Normal.BackColor
                        End If
                    End If
                    If Not lDocketColor = Color.Transparent Then
                        fgDockets.Rows(llRow).StyleNew.BackColor = lDocketColor
                    End If

                End If
            Next
        End If
        ' Widens the recorded range so later calls skip the rows handled here.
        If liBottom > _AutoResizeBottom Then _AutoResizeBottom = liBottom
        If liTop < _AutoResizeTop Or _AutoResizeTop = -1 Then
            _AutoResizeTop = liTop
        End If

    End Sub


End Class
