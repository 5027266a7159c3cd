' Manages the review screen's grids of eFile documents, parties and alternate names, an image
' viewer and party search results. LoadDocumentsGrid puts each cEfileDocument in its fgDocs row's
' UserData. Edits, lookups and drag-reordering then write back to those objects, and row selection
' shows the document in _viewer. _loading suppresses the selection handlers. Current_fg_Party, set
' when an fg row is selected, is the party that PartySelected links to a found party, and
' _currSelectedName, set when an alternate-name row is selected, receives that grid's edits. On
' disposal, handlers and row references are released, the case is closed and the temp file is
' deleted.
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion
Imports C1.Win.C1FlexGrid

Partial Public Class ucEfileReview
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
#Region "Private Declarations"
    ''' <summary>
    ''' Values are compared with e.Col in fgAlternateNames_AfterEdit, so they act as column indexes:
    ''' Add is column 0 and SuffixName is column 7.
    ''' </summary>
    Private Enum altNameRow
        Add = 0
        UnparsedName
        NameType
        LastOrBusinessName
        FirstName
        MiddleName
        PrefixName
        SuffixName
    End Enum
#End Region

    ''' <summary>
    ''' Column 1 holds a docket code and column 2 holds docket text; the edited value is copied to
    ''' the row's cEfileDocument in memory but not saved here.
    ''' </summary>
    Private Sub fgDocs_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgDocs.AfterEdit
        If Not Me.fgDocs.IsDisposed AndAlso Not Me.fgDocs.Disposing Then
            'fgDocs: Grid of additional documents to be processed
            If e.Row >= Me.fgDocs.Rows.Fixed AndAlso e.Row < Me.fgDocs.Rows.Count Then
                Select Case e.Col
                    Case 1 'Docket Code
                        ' Matches the typed code exactly against the global list; with no match
                        ' FirstOrDefault gives Nothing, and both the text cell and the document
                        ' stay unchanged.
                        Dim dc As cDocketCode = CourtGlobal.Globals.DocketCodes.Where(Function(x) x.DocketCode = CStrFromObj(fgDocs.Rows(e.Row).Item(1))).FirstOrDefault
                        If Not dc Is Nothing Then
                            fgDocs.Rows(e.Row).Item(2) = dc.DocketText
                            Dim efDoc As cEfileDocument = TryCast(fgDocs.Rows(e.Row).UserData, cEfileDocument)
                            If Not efDoc Is Nothing Then
                                efDoc.DocketCodeID = dc.DocketCodeID
                                efDoc.DocketText = dc.DocketText
                            End If
                        End If
                    Case 2
                        Dim efDoc As cEfileDocument = TryCast(fgDocs.Rows(e.Row).UserData, cEfileDocument)
                        If Not efDoc Is Nothing Then
                            ' Free text is stored upper-cased and written back, so typing "motion
                            ' to dismiss" leaves "MOTION TO DISMISS" in both the object and the
                            ' cell.
                            efDoc.DocketText = CStrFromObj(fgDocs.Rows(e.Row).Item(2)).ToUpper
                            fgDocs.Rows(e.Row).Item(2) = efDoc.DocketText
                        End If
                End Select
                'Reset row height
                fgDocs.AutoSizeRow(e.Row)
                ' Adds 10 pixels of padding after auto-sizing; LoadDocumentsGrid and
                ' fgDocs_KeyDownEdit use the same padding so row heights stay consistent.
                fgDocs.Rows(e.Row).Height += 10
            End If
        End If
    End Sub

    Private Sub fg_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterSelChange
        If Not _loading Then
            Dim row As Integer = fg.Row
            ' Rows with no UserData, such as the header row, clear the detail grid instead of
            ' showing a party.
            If Not CType(fg.Rows(row), Row).UserData Is Nothing Then
                ' If UserData is not a cEfileParty, TryCast gives Nothing, but ShowPartyDetail is
                ' still called for the row.
                Current_fg_Party = TryCast(CType(fg.Rows(row), Row).UserData, cEfileParty)
                ShowPartyDetail(row)
            Else
                ClearDetailGrid()
            End If
        End If
    End Sub

    Private Sub LoadDocumentsGrid()
        ' Setting Rows.Count to 1 keeps only the header row, so reloading never duplicates
        ' documents.
        fgDocs.Rows.Count = 1
        Dim d As cEfileDocument = Nothing
        Dim r As Row = Nothing
        Dim dc As cDocketCode = Nothing
        For x As Integer = 0 To eFile.EfileDocuments.Count - 1
            d = eFile.EfileDocuments.Items(x)
            ' Numbers documents from 1 in collection order, matching column 0, so the third
            ' document gets 3; fgDocs_AfterDragRow renumbers them after a reorder.
            d.SequenceNumber = x + 1
            r = fgDocs.Rows.Add
            r.UserData = d
            r(0) = x + 1
            dc = Nothing
            If Not d Is Nothing AndAlso d.DocketCodeID > 0 Then
                dc = CourtGlobal.Globals.DocketCodes.GetByDocketCodeID(d.DocketCodeID)
            End If
            If Not dc Is Nothing AndAlso Not String.IsNullOrEmpty(dc.DocketCode) Then
                r("Docket Code") = dc.DocketCode
            Else
                r("Docket Code") = ""
            End If
            ' Legal descriptions always show the fixed code "LEGAL" and fixed text, whatever their
            ' DocketCodeID, and their DocketText is not copied from EFileDescription.
            If d.Type = cEfileDocument.eDocType.Legal Then
                r("Docket Code") = "LEGAL"
                r("Docket Text") = "Legal Description"
            Else
                r("Docket Text") = d.EFileDescription
                ' Seeds DocketText from the filing description so the document carries the grid's
                ' text even if the user never edits it.
                d.DocketText = d.EFileDescription
            End If
            fgDocs.AutoSizeRow(r.Index)
            fgDocs.Rows(r.Index).Height += 10
        Next
    End Sub
    Private Sub LoadDoc()
        If Not _loading Then
            If Not Me.fgDocs Is Nothing AndAlso Not Me.fgDocs.Disposing Then
                ' Rows.Count > 1 requires at least one document row besides the header before a
                ' document is shown.
                If fgDocs.Rows.Count > 1 AndAlso _
                    fgDocs.Row >= fgDocs.Rows.Fixed AndAlso fgDocs.Row < fgDocs.Rows.Count Then
                    Dim r As Row = Me.fgDocs.Rows(Me.fgDocs.Row)
                    If Not r.UserData Is Nothing Then
                        Dim edoc As cEfileDocument = r.UserData
                        ' The viewer gets a new one-entry collection, keyed "TableName|ID", so it
                        ' only ever holds the currently selected document.
                        Dim imageCollection As New System.Collections.Specialized.ListDictionary
                        imageCollection.Add((edoc.GetTableName & "|" & edoc.EfileDocumentID.ToString), edoc)
                        _viewer.TheImageCollection = imageCollection
                        ' The table name and ID passed here are the same two parts that make up
                        ' the collection key above.
                        _viewer.SelectImage(edoc.GetTableName, edoc.EfileDocumentID.ToString, 1, 1, False, 0)
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub fgDocs_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgDocs.AfterSelChange
        LoadDoc()
    End Sub

    ''' <summary>
    ''' A height of 0 hides the results panel without removing it.
    ''' </summary>
    Private Sub HideSearchResults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _searchResults.HideResults
        pnlSearchResults.Height = 0
    End Sub
    Private Sub ShowSearchResults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _searchResults.HaveResults
        ' Grows the panel to at least 200 pixels but never shrinks one that is already taller.
        If pnlSearchResults.Height < 200 Then pnlSearchResults.Height = 200
    End Sub
    ''' <summary>
    ''' Links the selected review party to the found existing party by copying its PartyID and
    ''' saving at once; if no party is selected, the panel is only hidden.
    ''' </summary>
    Private Sub PartySelected(ByVal sender As cParty, ByVal e As EventArgs) Handles _searchResults.PartySelected
        If Not sender Is Nothing Then
            If Not Current_fg_Party Is Nothing Then
                CType(Current_fg_Party, cBaseEfileParty).PartyID = CType(sender, cBaseParty).PartyID
                Current_fg_Party.Save()
                If Not fg.IsDisposed AndAlso Not fg.Disposing Then fg.Rows(fg.Row).Item("PartyID") = Current_fg_Party.PartyID.ToString
            End If
            HideSearchResults(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Detaches party search handlers and drops row references to business objects so the grids
    ''' hold no references after disposal; it also removes the viewer and sets it to Nothing.
    ''' </summary>
    Private Sub DisposeMyStuff()
        If Not Parties Is Nothing Then
            For Each p As cEfileParty In Parties
                RemoveHandler p.SearchStarted, AddressOf PartySearchStarted
                RemoveHandler p.SearchComplete, AddressOf PartySearchComplete
            Next
        End If

        If Not Me.fgDetail.IsDisposed AndAlso Not fgDetail.Disposing Then
            For Each r As Row In Me.fgDetail.Rows
                r.UserData = Nothing
            Next
        End If
        If Not Me.fgDocs.IsDisposed AndAlso Not fgDocs.Disposing Then
            For Each r As Row In Me.fgDocs.Rows
                r.UserData = Nothing
            Next
        End If
        If Not Me.fgAlternateNames.IsDisposed AndAlso Not fgAlternateNames.Disposing Then
            For Each r As Row In Me.fgAlternateNames.Rows
                r.UserData = Nothing
            Next
        End If
        If Not allowedDocketCodes Is Nothing Then
            allowedDocketCodes.Clear()
            allowedDocketCodes = Nothing
        End If

        If SplitContainer1.Panel2.Controls.Count > 0 AndAlso _
            SplitContainer1.Panel2.Controls.Contains(_viewer) AndAlso Not _viewer Is Nothing Then
            SplitContainer1.Panel2.Controls.Remove(_viewer)
            _viewer = Nothing
        End If
    End Sub
    Private Sub ucEfileReview_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        DisposeMyStuff()
        RemoveHandler _searchResults.HideResults, New CivilTraffic.ucPartyLookup.HideResultsEventHandler(AddressOf HideSearchResults)
        RemoveHandler _searchResults.HaveResults, New CivilTraffic.ucPartyLookup.HaveResultsEventHandler(AddressOf ShowSearchResults)
        RemoveHandler CivilTraffic.ucPartyLookup.PartySelected, New CivilTraffic.ucPartyLookup.PartySelectedEventHandler(AddressOf PartySelected)
        If Not _CaseObject Is Nothing Then
            ' Releases the case opened for this review; _CaseObject is then cleared so it is not
            ' closed again.
            CourtGlobal.Globals.CloseGlobalCase(_CaseObject, False)
            _CaseObject = Nothing
        End If
        ' Any failure deleting the temp file is swallowed so the rest of disposal is not
        ' interrupted.
        Try
            If lastTempFileName.Trim.Length > 0 Then
                System.IO.File.Delete(lastTempFileName)
            End If
        Catch
        End Try
    End Sub

    Private Sub ucEfileReview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Runs before the cell value is committed, which is why the code is read from the editor
    ''' rather than from the cell.
    ''' </summary>
    Private Sub fgDocs_ValidateEdit(ByVal sender As Object, ByVal e As ValidateEditEventArgs) Handles fgDocs.ValidateEdit
        ' Only the Docket Code column holds a code; the Docket Text column is free text (AfterEdit).
        If e.Col <> 1 Then Exit Sub
        Dim docketCode As String = fgDocs.Editor.Text
        Dim efDoc As cEfileDocument = Nothing
        If fgDocs.Row >= fgDocs.Rows.Fixed AndAlso fgDocs.Row < fgDocs.Rows.Count Then
            efDoc = TryCast(fgDocs.Rows(fgDocs.Row).UserData, cEfileDocument)
            If efDoc Is Nothing Then
                MessageBox.Show("Invalid eFile document detected! Please reload the review window.")
                Exit Sub
            End If
        End If
        'fgDocs: Grid of additional documents to be processed
        If String.IsNullOrEmpty(docketCode) Then
            ' These messages only inform the user: e.Cancel is never set, so the edit is still
            ' committed and fgDocs_AfterEdit runs either way.
            MessageBox.Show("Please enter a docket code.")
        Else
            Dim docket As cDocketCode = CourtGlobal.Globals.DocketCodes.GetByDocketCode(docketCode)
            If docket Is Nothing Then
                MessageBox.Show("Please enter a valid docket code.")
            Else
                ' Unlike fgDocs_AfterEdit, a confirmed change is saved to storage immediately
                ' through efDoc.Save.
                If MessageBox.Show(String.Format("Are you sure you want to change this eFile document docket code to {0}?", docket.DocketCode), "Modify Docket Code?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    efDoc.DocketCodeID = docket.DocketCodeID
                    efDoc.Save()
                    efDoc = Nothing
                    docket = Nothing
                End If
            End If
            docketCode = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Creates the viewer only once; it needs ParentForm, so ucEfileReview_ParentChanged calls this
    ''' once a form exists, and DisposeMyStuff sets _viewer back to Nothing.
    ''' </summary>
    Private Sub InitImageViewer()
        If _viewer Is Nothing Then
            _viewer = New ucImage(Nothing, Me.ParentForm)
            _viewer.Dock = DockStyle.Fill
            SplitContainer1.Panel2.Controls.Add(_viewer)
        End If
    End Sub
    Private Sub utc_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles utc.SelectedTabChanged
        Select Case e.Tab.Key
            Case "parties"
                If fg.Rows.Count > 1 Then
                    ' Setting Col to -1 first makes the next assignments a real selection change,
                    ' so fg_AfterSelChange runs and shows the first party even if it was already
                    ' selected.
                    fg.Col = -1
                    fg.Col = 1
                    fg.Row = 1
                End If
            Case "documents"
                LoadDoc()
        End Select
    End Sub

    Private Sub cboCountyBranch_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCountyBranch.SelectedValueChanged
        If Not _loading Then
            ' Each change of county branch is saved to the case at once, except while the screen
            ' is loading.
            _CaseObject.CountyBranchID = CIntFromObj(cboCountyBranch.SelectedValue)
            _CaseObject.Save()
        End If
    End Sub
    ''' <summary>
    ''' Handles the lookup key while the Docket Code cell is not being edited; fgDocs_KeyDownEdit
    ''' covers the same key while the editor is open.
    ''' </summary>
    Private Sub fgDocs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgDocs.KeyDown
        If Not Me.fgDocs.Disposing AndAlso Not Me.fgDocs.IsDisposed AndAlso _
                        Me.fgDocs.Row >= Me.fgDocs.Rows.Fixed AndAlso Me.fgDocs.Row < Me.fgDocs.Rows.Count AndAlso _
                        Me.fgDocs.Col = 1 AndAlso e.KeyData = CourtGlobal.CourtKeys.DoLookup Then
            ShowDocketLookup()
        End If
    End Sub
    Private Sub fgDocs_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fgDocs.KeyDownEdit
        If Not Me.fgDocs.Disposing AndAlso Not Me.fgDocs.IsDisposed AndAlso _
            Me.fgDocs.Row >= Me.fgDocs.Rows.Fixed AndAlso Me.fgDocs.Row < Me.fgDocs.Rows.Count Then
            'fgDocs: Grid of additional documents to be processed
            If Me.fgDocs.Col = 2 Then
                ' On each key in the Docket Text editor, painting is suspended while the typed
                ' text is copied into the cell, so the row can be resized to fit as the user
                ' types.
                CourtGlobal.FreezePainting(Me.fgDocs, True)
                Me.fgDocs.Rows(e.Row).Item(e.Col) = Me.fgDocs.Editor.Text
                'Reset row height
                Me.fgDocs.AutoSizeRow(e.Row)
                Me.fgDocs.Rows(e.Row).Height += 10
                CourtGlobal.FreezePainting(Me.fgDocs, False)
            End If
            ' Unlike the column 2 check, this test uses the event's column.
            If e.Col = 1 Then 'Docket Code
                If e.KeyData = CourtGlobal.CourtKeys.DoLookup Then ShowDocketLookup()
            End If
        End If
    End Sub
    Public Sub ShowDocketLookup()
        If Not Me.fgDocs.Disposing AndAlso Not Me.fgDocs.IsDisposed AndAlso _
                            Me.fgDocs.Row >= Me.fgDocs.Rows.Fixed AndAlso Me.fgDocs.Row < Me.fgDocs.Rows.Count Then
            Dim r As Row = Me.fgDocs.Rows(Me.fgDocs.Row)
            If Not r Is Nothing Then
                ' InitLookupForm returns Nothing when the field defaults are not set up, which
                ' leads to the message below.
                Dim lu As FENRIZA.DradaNo.frmLookup = CourtGlobal.InitLookupForm("tblCaseDocket", "DocketCodeID")
                If Not lu Is Nothing Then
                    ' The lookup offers only the docket codes of the case's court type when the
                    ' case has one, and all docket codes otherwise.
                    If Not Me._CaseObject Is Nothing AndAlso _CaseObject.CourtTypeID > 0 Then
                        lu.DataSource = _CaseObject.CourtType.DocketCodes
                    Else
                        lu.DataSource = CourtGlobal.Globals.DocketCodes
                    End If
                    ' A choice made while the control is ReadOnly is ignored.
                    If lu.ShowDialog = DialogResult.OK AndAlso Not Me.[ReadOnly] Then
                        ' Finishes any open edit first so the editor cannot overwrite the values
                        ' written below.
                        fgDocs.FinishEditing()
                        Dim dc As cDocketCode = CourtGlobal.Globals.DocketCodes(CIntFromObj(lu.SelectedValue))
                        r.Item("Docket Code") = dc.DocketCode
                        fgDocs.SetData(r.Index, 1, dc.DocketCode)
                        ' Only grid cells are written here; this method does not change the
                        ' cEfileDocument in the row's UserData.
                        r.Item("Docket Text") = dc.DocketText
                    End If
                Else
                    MessageBox.Show("Cannot Launch Docket Code Lookup." & vbCrLf & "Field Defaults Have not been set up for tblCaseDocket.DocketCode!", _
                                        "tblFieldDefaults Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits are applied to _currSelectedName, the entry chosen by the last selection change,
    ''' rather than to the list entry of e.Row; the UnparsedName column has no case, so its edits
    ''' are not copied.
    ''' </summary>
    Private Sub fgAlternateNames_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgAlternateNames.AfterEdit
        'fgAlternateNames: Grid of potential names to add to case
        If Not Me.fgAlternateNames.IsDisposed AndAlso Not Me.fgAlternateNames.Disposing AndAlso _
            e.Row >= Me.fgAlternateNames.Rows.Fixed AndAlso e.Row < Me.fgAlternateNames.Rows.Count AndAlso _
            Not _currSelectedName Is Nothing Then
            Select Case e.Col
                Case altNameRow.Add 'Add column
                    ' _currNameListIndices maps a grid row to its index in the name lists, with
                    ' one header row assumed: grid row 3 uses _currNameListIndices(2).
                    AltNameAddList(_currNameListIndices(e.Row - 1)) = CBool(fgAlternateNames.Rows(e.Row).Item(e.Col))
                Case altNameRow.FirstName
                    _currSelectedName.FirstName = fgAlternateNames.Rows(e.Row).Item(e.Col).ToString
                Case altNameRow.LastOrBusinessName
                    _currSelectedName.LastOrBusinessName = fgAlternateNames.Rows(e.Row).Item(e.Col).ToString
                Case altNameRow.MiddleName
                    _currSelectedName.MiddleName = fgAlternateNames.Rows(e.Row).Item(e.Col).ToString
                Case altNameRow.NameType
                    ' The cell may hold either a name-type code or its description; both are
                    ' resolved against the "PartyNameType" lookups.
                    Dim l As cLookup = CourtGlobal.Globals.Lookups.GetByCodeOrDescription(fgAlternateNames.Rows(e.Row).Item(e.Col).ToString, "PartyNameType")
                    If Not l Is Nothing Then
                        Dim nameTypeCode As Short = -1
                        ' The lookup code must parse as a Short of 0 or more, so code "2" sets
                        ' type 2, while a non-numeric code leaves -1 and the name type is
                        ' unchanged.
                        Short.TryParse(l.Code, nameTypeCode)
                        If nameTypeCode >= 0 Then _currSelectedName.PartyNameType = nameTypeCode
                        l = Nothing
                    End If
                Case altNameRow.PrefixName
                    _currSelectedName.PrefixName = fgAlternateNames.Rows(e.Row).Item(e.Col).ToString
                Case altNameRow.SuffixName
                    _currSelectedName.SuffixName = fgAlternateNames.Rows(e.Row).Item(e.Col).ToString
            End Select
        End If
    End Sub

    Private Sub fgAlternateNames_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgAlternateNames.AfterSelChange
        If Not _loading Then
            Dim row As Integer = Me.fgAlternateNames.Row
            If Not Me.fgAlternateNames.IsDisposed AndAlso Not Me.fgAlternateNames.Disposing AndAlso _
                row >= Me.fgAlternateNames.Rows.Fixed AndAlso row < Me.fgAlternateNames.Rows.Count AndAlso _
                Not Me.fgAlternateNames.Rows(row) Is Nothing Then
                ' Uses the same row-to-index mapping as fgAlternateNames_AfterEdit, so later edits
                ' go to this entry.
                _currSelectedName = AltNameList(_currNameListIndices(row - 1))
            End If
        End If
    End Sub

    Private Sub ucEfileReview_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        If Not Me.ParentForm Is Nothing Then InitImageViewer()
    End Sub

    ''' <summary>
    ''' After a drag, each document's SequenceNumber becomes its row index; with one header row that
    ''' is its 1-based position, so a row dragged to the top gets 1. The column 0 numbers are not
    ''' refreshed, and nothing is saved here.
    ''' </summary>
    Private Sub fgDocs_AfterDragRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles fgDocs.AfterDragRow
        If Not Me.fgDocs.Disposing AndAlso Not Me.fgDocs.IsDisposed Then
            For Each r As Row In Me.fgDocs.Rows
                If r.Index >= Me.fgDocs.Rows.Fixed AndAlso Not r.UserData Is Nothing Then
                    Dim d As cEfileDocument = TryCast(r.UserData, cEfileDocument)
                    If Not d Is Nothing Then d.SequenceNumber = r.Index
                End If
            Next
        End If
    End Sub
End Class
