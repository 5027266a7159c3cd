' Shows a case's dockets in the fgDockets grid and keeps the fgNewDocket entry grid's columns in
' step with it. Bind sets which columns are visible and freezes painting. It then calls
' LoadCaseDocketsIntoGrid, which clears the grid, walks the dockets in DocketSorter order, filters
' them and adds one row per docket that passes, storing the docket in the row's UserData.
' RefreshRow reads that docket back and fills cells, icons, styles and colors. mbLoading is the
' shared flag that marks loading so the single-row refresh entry points skip their work.
' DisposeMyStuff unhooks events and releases the editors, caches and references the control holds.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports CourtGlobal = FENRIZA.Court.Business.cGlobals
Imports cBaseGlobals = FENRIZA.FENRIZALib.cGlobals
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo.Extensions


Imports Infragistics.Win


Partial Public Class ucCaseDocketGrid2

    Inherits FENRIZABaseCollectionUC

    '############################################################################
    '## Variables

    Private Sub Bind(Optional ByRef pcCaseDocket As cCaseDocket = Nothing,
                     Optional filterRegistryFlag As eRegistryFlag? = Nothing,
                     Optional setRowCounter As Boolean = True,
                     Optional filterGarnishmentFlag As eGarnishmentFlag? = Nothing)
        'we come here twice for each reseqencing call, as we set DocketSequenceNo on the underlying objects that do not implement INotify, then make 
        'the BO call to saveCaseDockets which causes the base class to raise the Itemadded event which calls refrshgrid->bind. so we ignore the first time

        If _CaseDockets Is Nothing OrElse _CaseDockets.ReSequencingDate OrElse _CaseDockets.ReSequencingAll Then Return

        ' Raised for the whole bind so the parameterless RefreshRow and RefreshRowDocket return
        ' early instead of refreshing rows mid-load.
        mbLoading = True

        ' Both auto-resize markers are reset to -1 here, as they are in Load and Resize.
        _AutoResizeBottom = -1
        _AutoResizeTop = -1

        Try
            ' Binding into a grid that is disposed or being disposed would fail, so the bind stops
            ' here.
            If (Me.fgDockets.IsDisposed() OrElse Me.fgDockets.Disposing()) Then
                Exit Sub
            Else
                ' The created column shows if either the global setting or the user's right allows
                ' it, and the modified column follows it.
                fgDockets.Cols("CreatedStamp").Visible = Globals.Settings.ShowCreatedInCaseDockets OrElse CurrentUser.Rights.OnlyCanAccess("ShowCreatedInCaseDockets")
                fgDockets.Cols("ModifiedStamp").Visible = fgDockets.Cols("CreatedStamp").Visible

                fgDockets.Cols("DocketAssingedInfo").Visible = Globals.Settings.CaseDocketShowAssignedInfo
                fgDockets.Cols("FiledByUser").Visible = Settings.CaseDocketShowFiledByUser
                fgDockets.Cols("DocketCode").Visible = Settings.CaseDocketShowDocketCode
                fgDockets.Cols("ScanBatchID").Visible = Settings.CaseDocketShowScanBatchID

                ' The entry grid sits above the docket grid and mirrors every optional column's
                ' visibility so the two grids' columns stay aligned.
                fgNewDocket.Cols("CreatedStamp").Visible = fgDockets.Cols("CreatedStamp").Visible
                fgNewDocket.Cols("ModifiedStamp").Visible = fgDockets.Cols("CreatedStamp").Visible
                fgNewDocket.Cols("DocketAssingedInfo").Visible = fgDockets.Cols("DocketAssingedInfo").Visible
                fgNewDocket.Cols("FiledByUser").Visible = fgDockets.Cols("FiledByUser").Visible
                fgNewDocket.Cols("DocketCode").Visible = fgDockets.Cols("DocketCode").Visible
                ' Mirrors the current visibility, but LoadCaseDocketsIntoGrid hides this column on
                ' both grids after it loads.
                fgNewDocket.Cols("DocketSequenceNumber").Visible = fgDockets.Cols("DocketSequenceNumber").Visible
                fgNewDocket.Cols("ScanBatchID").Visible = fgDockets.Cols("ScanBatchID").Visible

                ' Painting and layout are suspended around the full reload so rows are not drawn
                ' one by one; the Finally block turns painting back on even if loading throws.
                FreezePainting(fgDockets, True)
                Me.fgDockets.SuspendLayout()

                ' Bind passes setRowCounter through with its own default of True, while
                ' LoadCaseDocketsIntoGrid defaults it to False when called directly.
                LoadCaseDocketsIntoGrid(filterRegistryFlag, setRowCounter, filterGarnishmentFlag)

                Me.fgDockets.ResumeLayout()
                FreezePainting(fgDockets, False)

                ' The sort glyph is restored only when the grid has a fixed header row to show it
                ' on.
                If Me.fgDockets.Rows.Fixed > 0 Then
                    Me.fgDockets.ShowSortAt(_SortOrder, CInt(_SortColumn))
                End If

                If fgNewDocket.Rows.Count = 2 Then 'Kept getting exceptions for not being over 1-at frmDocumentAssignment
                    fgNewDocket.Row = 1
                Else
                    fgNewDocket.Row = -1
                End If
                ' Leaves the entry grid on the docket text column, so typing there goes straight
                ' into the text.
                fgNewDocket.Col = eColumnNameFGCol.DocketText

            End If
        Catch e As Exception
            ' Errors are shown to the user and not rethrown, so the scroll-option step and the
            ' reset of mbLoading below still run.
            ShowError(e, "")
        Finally
            FreezePainting(fgDockets, False)
        End Try

        ' When the docket grid shows a vertical scrollbar, the entry grid switches to delayed
        ' scrolling.
        If fgDockets.ScrollBarsVisible = System.Windows.Forms.ScrollBars.Both OrElse
           fgDockets.ScrollBarsVisible = System.Windows.Forms.ScrollBars.Vertical Then
            fgNewDocket.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        End If

        mbLoading = False

    End Sub

    ''' <summary>
    ''' Only flags the event arguments; nothing is bound or redrawn directly in this handler.
    ''' </summary>
    Private Sub RefreshGrid(sender As Object,
                            e As ItemAddedEventArgs)

        'need to make list of items added then lazy load all cases so it does not hammer the server
        e.AutoRepopulate = True

    End Sub

    ''' <summary>
    ''' The grid is rebuilt from scratch on every call; the optional flags narrow the rows only in
    ''' the disburse-funds modes.
    ''' </summary>
    Public Sub LoadCaseDocketsIntoGrid(Optional registryFlag As eRegistryFlag? = Nothing,
                                       Optional ByVal setRowCounter As Boolean = False,
                                       Optional garnishmentFlag As eGarnishmentFlag? = Nothing)

        mbLoading = True
        ClearFGDockets()
        Dim fgdRow As C1.Win.C1FlexGrid.Row
        Dim cd As cCaseDocket = Nothing

        Dim sw As Stopwatch = New Stopwatch
        Dim sw2 As Stopwatch = New Stopwatch

        ' DocketSorter is filled from CaseDockets and then yields, by position, the index of each
        ' docket in display order.
        Me.DocketSorter.InsertDockets(Me.CaseDockets)

        sw.Start()
        Dim addRow As Boolean
        Dim lngMax As Integer = Me.DocketSorter.Count - 1

        ' A docket is added when it passes the active filter. In disburse mode it needs the
        ' disburse flag plus a matching registry or garnishment flag when one is given; when both
        ' disburse modes are on, passing either test is enough. Otherwise, a non-empty warrant ID
        ' list limits the rows to those dockets, and with neither filter every docket is added.
        For lngCnt As Integer = 0 To lngMax

            cd = Me.CaseDockets(Me.DocketSorter(lngCnt))

            addRow = False

            If Me.ShowDisburseFundsOnly OrElse Me.ShowDisburseGarnishmentFundsOnly Then
                If Me.ShowDisburseFundsOnly AndAlso cd.DisburseFunds Then
                    ' Example: with registryFlag unset, every docket with DisburseFunds set is
                    ' added; with it set, only those whose RegistryFlagEnum equals it.
                    If Not registryFlag.HasValue OrElse cd.RegistryFlagEnum = registryFlag.Value Then
                        addRow = True
                    End If
                End If

                If Me.ShowDisburseGarnishmentFundsOnly AndAlso cd.DisburseGarnishmentFunds AndAlso
                        (Not garnishmentFlag.HasValue OrElse cd.GarnishmentFlagEnum = garnishmentFlag.Value) Then
                    addRow = True
                End If
            ElseIf Me.WarrantCaseDocketIDs IsNot Nothing AndAlso Me.WarrantCaseDocketIDs.Count > 0 Then
                If Me.WarrantCaseDocketIDs.Contains(cd.CaseDocketID) Then
                    addRow = True
                End If
            Else
                addRow = True
            End If

            If addRow Then

                fgdRow = fgDockets.Rows.Add()

                ' RefreshRow and the parameterless RefreshRow find the docket again through
                ' UserData, so each row must get it before RefreshRow is called.
                fgdRow.UserData = cd

                RefreshRow(fgdRow.Index, setRowCounter)
            End If

        Next

        sw.Stop()
        sw = Nothing

        ' The sequence number column is hidden on both grids after every load, whatever Bind set
        ' earlier.
        fgDockets.Cols("DocketSequenceNumber").Visible = False
        fgNewDocket.Cols("DocketSequenceNumber").Visible = fgDockets.Cols("DocketSequenceNumber").Visible

        mbLoading = False

    End Sub
    ''' <summary>
    ''' Refresh the values of the docket
    ''' </summary>
    Public Sub RefreshRow(i As Integer, Optional setRowCounter As Boolean = False)
        ' Fills one docket row, looked up by grid row index. Indexes outside the grid's rows are
        ' ignored, and rows without a cCaseDocket in UserData are skipped.
        Dim fgdRow As C1.Win.C1FlexGrid.Row
        Dim cd As cCaseDocket
        Dim iImage As Image
        Dim dColorFirstCol As System.Drawing.Color

        If Not i < 0 AndAlso Not i > Me.fgDockets.Rows.Count - 1 Then

            fgdRow = Me.fgDockets.Rows(i)

            cd = TryCast(fgdRow.UserData, cCaseDocket)

            If cd Is Nothing Then Exit Sub

            mbLoading = True

            ' Runs before any cell is filled, so the icon and values read below come from the
            ' docket after any refresh that call makes.
            CheckToRefresheRecordIcon(cd)

            iImage = Nothing

            With fgdRow

                ' The counter counts down by data row, below any fixed header row. With 10
                ' dockets, the first data row gets 10. Filtered rows shift the numbers because i
                ' counts only rows that were added.
                If setRowCounter Then cd.FGRowCounter = CaseDockets.Count - (i - Me.fgDockets.Rows.Fixed)

                ' The counter cell shows either the sequence number or the computed row counter,
                ' depending on a global setting.
                If Globals.Settings.DisplayFCTCNumberInFirstColumn Then
                    .Item("Counter") = cd.CCISSequenceNumber
                Else
                    .Item("Counter") = cd.FGRowCounter ' cd.DocketSequenceNumber
                End If

                'need the / + highlight for the first column....
                If cd.ActionRequiredByUserID > 0 Then
                    ' A docket that needs an action gets a first-column icon. An unset completion
                    ' date (Date.MinValue) gives the general icon; a completed action picks its
                    ' icon by ActionTaken; dockets needing no action have the image cleared.
                    If cd.ActionCompleteDate > Date.MinValue Then

                        Select Case cd.ActionTaken
                            Case Business.eActionTaken.Other
                                Me.fgDockets.SetCellImage(i, 0, My.Resources.notify_general)
                            Case Business.eActionTaken.CallJudge, Business.eActionTaken.SeeJudge
                                Me.fgDockets.SetCellImage(i, 0, My.Resources.notify_high)
                            Case Business.eActionTaken.ConsultAttorney
                                Me.fgDockets.SetCellImage(i, 0, My.Resources.notify_critical)
                            Case Else
                                Me.fgDockets.SetCellImage(i, 0, My.Resources.notify_general)
                        End Select
                    Else
                        Me.fgDockets.SetCellImage(i, 0, My.Resources.notify_general)
                    End If
                Else
                    Me.fgDockets.SetCellImage(i, 0, Nothing)
                End If

                .Item("DocketDate") = cd.DocketDate
                ' Docket text is shown upper-cased; the docket's own text is not changed.
                .Item("DocketText") = cd.DocketText.ToUpper
                .Item("DocketSequenceNumber") = cd.DocketSequenceNumber
                .Item("CreatedStamp") = cd.CreatedStamp(_addtimetocreate)
                .Item("ModifiedStamp") = cd.ModifiedStamp(_addtimetomodify)
                .Item(eColumnNameFGCol.ScanBatchID) = cd.ScanBatchID

                ' Column index 2 is written by position rather than by name, with the same
                ' sequence number as the Counter cell above.
                .Item(2) = cd.CCISSequenceNumber

                ' Assigned info is written only for dockets with an assigning user and only while
                ' the column is visible.
                If cd.AssignedByUserID > 0 AndAlso fgDockets.Cols("DocketAssingedInfo").Visible Then .Item("DocketAssingedInfo") = cd.DocketAssingedInfoStamp 'need to get rights

                'user cant see this column if dont ahve rights
                If Me.fgDockets.Cols("FiledByUser").Visible Then .Item("FiledByUser") = cd.FiledBy

                'user cant see this column if dont ahve rights
                If Me.fgDockets.Cols("DocketCode").Visible Then .Item("DocketCode") = cd.DocketCode

                ' In garnishment-only mode this column shows the garnishment flag's enum name; in
                ' every other mode it shows the registry flag's.
                If Me.fgDockets.Cols("RegistryFlag").Visible Then
                    If ShowDisburseGarnishmentFundsOnly Then
                        .Item("RegistryFlag") = System.Enum.GetName(cd.GarnishmentFlagEnum.GetType(), cd.GarnishmentFlagEnum)
                    Else
                        .Item("RegistryFlag") = System.Enum.GetName(cd.RegistryFlagEnum.GetType(), cd.RegistryFlagEnum)
                    End If
                End If

                ' A docket code with a right name makes row visibility follow the user's access to
                ' that right. Hidden rows still keep their counter values, which were computed
                ' above.
                If Not cd.DocketCodeObject Is Nothing AndAlso
                        cd.DocketCodeObject.RightName.Length > 0 Then fgdRow.Visible = CourtGlobal.Database.CurrentUser.Rights.CanAccess(cd.DocketCodeObject.RightName)

                ' The document icon is worked out inside the With block and applied to column 1
                ' below, next to the VOR image and style in column 3.
                iImage = fgDocuments_ItemImage(cd)

            End With


            Me.fgDockets.SetCellImage(fgdRow.Index, 1, iImage)
            Me.fgDockets.SetCellImage(fgdRow.Index, 3, fgDocuments_VORImage(cd))
            Me.fgDockets.SetCellStyle(fgdRow.Index, 3, fgDocuments_VORCellStyle(cd))

            'Is Reference on Dockets option selected and is the reference in the case docket
            If cd.ReferenceNumber > 0 AndAlso
               cd.ParentCaseDockets IsNot Nothing AndAlso
               cd.ParentCaseDockets.ParentCase IsNot Nothing AndAlso
               cd.ParentCaseDockets.ParentCase.CourtType.ShowReferenceNumberOnDockets Then
                Me.fgDockets.Rows(fgdRow.Index).Item(eColumnNameFGCol.Info) = cd.FormatReferenceNumber

                ' After the reference number goes in, the Info column is auto-sized for this row
                ' alone, and the entry grid copies the width so its columns line up.
                Me.fgDockets.AutoSizeCols(fgdRow.Index, 1, fgdRow.Index, 1, 35, AutoSizeFlags.None)

                fgNewDocket.Cols(eColumnNameFGCol.Info).Width = fgDockets.Cols(eColumnNameFGCol.Info).Width
            Else
                ' Cleared explicitly so a row that no longer qualifies drops a reference number
                ' shown earlier.
                Me.fgDockets.Rows(fgdRow.Index).Item(eColumnNameFGCol.Info) = String.Empty
            End If

            ' Each hide code sets this row's first-cell style and also the grid-wide
            ' SelectedRowHeader back color. That color is shared by every row, so it ends up
            ' matching whichever row was refreshed last.
            If cd.HideCode = eHideCode.All Then
                Me.fgDockets.SetCellStyle(fgdRow.Index, 0, Me.fgDockets.Styles("HiddenDocket"))

                Me.fgDockets.Styles.SelectedRowHeader.BackColor = Color.Red

            ElseIf cd.HideCode = eHideCode.ImageOnly Then
                Me.fgDockets.SetCellStyle(fgdRow.Index, 0, Me.fgDockets.Styles("HiddenImage"))
                Me.fgDockets.Styles.SelectedRowHeader.BackColor = Color.Yellow

            ElseIf cd.HideCode = eHideCode.AlwaysShown Then
                Me.fgDockets.SetCellStyle(fgdRow.Index, 0, Me.fgDockets.Styles("AlwaysShow"))
                Me.fgDockets.Styles.SelectedRowHeader.BackColor = Color.Blue

            ElseIf cd.HideCode = eHideCode.PartiallyHidden Then
                Me.fgDockets.SetCellStyle(fgdRow.Index, 0, Me.fgDockets.Styles("HiddenImagePartial"))
                Me.fgDockets.Styles.SelectedRowHeader.BackColor = Color.Orange

            ElseIf cd.HideCode = eHideCode.HideNone Then
                Me.fgDockets.SetCellStyle(fgdRow.Index, 0, "Fixed")
                Me.fgDockets.Styles.SelectedRowHeader.BackColor = Color.FromArgb(191, 219, 255) 'Windows' own internal color

            End If

            ' Sealed is checked after the hide code, so its style and color replace whatever the
            ' hide code set.
            If cd.IsSealed Then
                Me.fgDockets.SetCellStyle(fgdRow.Index, 0, "SealedImage")
                Me.fgDockets.Styles.SelectedRowHeader.BackColor = Color.FromArgb(174, 83, 185) 'purple
            End If
            Me.fgDockets.Styles.SelectedRowHeader.ForeColor = Color.Black


            'It seems that sometimes the style on the row is getting set to null in the form
            'asked C1 about this
            'So need to check for it and set it to normal if thats the case
            dColorFirstCol = Color.Transparent
            ' Color precedence: a color cached for the docket code wins. Otherwise a highlighted
            ' docket turns yellow, and an unhighlighted row that is still yellow goes back to the
            ' normal back color. Transparent means the row's style is left as it is.
            If _docketColors.Contains(cd.DocketCodeID) Then
                dColorFirstCol = _docketColors(cd.DocketCodeID)
            End If

            If dColorFirstCol = Color.Transparent Then
                If cd.Highlight Then
                    dColorFirstCol = Color.Yellow
                ElseIf fgdRow.Style IsNot Nothing AndAlso
                        fgdRow.Style.BackColor = Color.Yellow Then 'if not highlighted (aka yellow), set to normal
                    dColorFirstCol = fgDockets.Styles.Normal.BackColor

                End If
            End If

            If dColorFirstCol <> Color.Transparent Then fgdRow.StyleNew.BackColor = dColorFirstCol


            'need this or the rows are taller after editing in the likely event column 2 width is larger once the reference number is added
            Me.fgDockets.AutoSizeRows(fgdRow.Index, 1, fgdRow.Index, 5, 0, AutoSizeFlags.None)

            ' Cleared here, so a refresh called from inside LoadCaseDocketsIntoGrid also leaves
            ' mbLoading False once the row is done.
            mbLoading = False
        End If

    End Sub
    ''' <summary>
    ''' Refreshes the current row, but only outside a load and only when the grid has a current row.
    ''' </summary>
    Public Sub RefreshRow()

        If Not mbLoading AndAlso Me.fgDockets.Row >= 0 Then Me.RefreshRow(Me.fgDockets.Row)

    End Sub

    ''' <summary>
    ''' Refreshes one docket by its ID and repaints at once. RefreshRow ignores an index outside the
    ''' grid's rows, so nothing is filled in that case.
    ''' </summary>
    Public Sub RefreshRowDocket(caseDocketId As Int32)

        If mbLoading Then Return

        Dim lIndex As Int32

        lIndex = Me.GetRowForCaseDocket(caseDocketId)

        Me.RefreshRow(lIndex)
        ' Invalidating column 1 and calling Update repaints that cell right away instead of
        ' waiting for the next paint cycle.
        Me.fgDockets.Invalidate(lIndex, 1)
        Me.fgDockets.Update()

    End Sub
    ''' <summary>
    ''' Returns True on every path. It reloads a docket only when its ID is in ERecordDocketIDs and
    ''' one of its documents has an eRecordID above zero; Exit For keeps that to a single reload
    ''' even if several documents qualify.
    ''' </summary>
    Private Function CheckToRefresheRecordIcon(cd As cCaseDocket) As Boolean

        If cd Is Nothing OrElse cd.DocketIcon = eDocketIcon.NoDocketIconUploadedDocument Then Return True

        'cant do broadcast updates, perhaps a timer that jsut checks if u need to refresh the record - and checks the list 
        If Me.ERecordDocketIDs IsNot Nothing Then
            If Me.ERecordDocketIDs.Contains(cd.CaseDocketID) Then
                For Each doc As cDocument In cd.Documents(DocumentTypeGroup.None)
                    If doc IsNot Nothing AndAlso doc.eRecordID > 0 Then
                        cd.Refresh(False)
                        Exit For
                    End If
                Next
            End If
        End If

        Return True

    End Function

    Private Sub DisposeMyStuff()

        ' SharedFinalizeStatusChanged is a shared event, so its delegate would keep this control
        ' referenced until the handler is removed.
        RemoveHandler cReport.SharedFinalizeStatusChanged, AddressOf Me.HandleReportFinalized

        ' Rows are cleared while the docket references still exist; the collections are released
        ' only further down.
        ClearFGDockets()

        If CourtGlobal.HandleToMainForm IsNot Nothing Then CourtGlobal.HandleToMainForm.SpellChecker_SetActiveSpellChecking(Me.DocketTextBox, False)

        ' Each editor's handlers are removed before the editor is disposed, and the field is set
        ' to Nothing whether or not it held one.
        If _AddNewRow IsNot Nothing Then
            _AddNewRow.Dispose()
            _AddNewRow = Nothing
        End If

        If _DocketTextBox IsNot Nothing Then
            RemoveHandler _DocketTextBox.FinishEdit, AddressOf Me.DocketTextBox_FinishEdit
            _DocketTextBox.Dispose()
        End If
        _DocketTextBox = Nothing

        If _DateBoxEditor IsNot Nothing Then
            RemoveHandler _DateBoxEditor.KeyDown, AddressOf Me.DateBoxEditor_KeyDown
            _DateBoxEditor.Dispose()
        End If

        _DateBoxEditor = Nothing

        ' The color cache and eRecord ID list are emptied before their references are dropped.
        If _docketColors IsNot Nothing Then
            _docketColors.Clear()
        End If
        _docketColors = Nothing

        If _listERocordDocketIDS IsNot Nothing Then
            _listERocordDocketIDS.Clear()
        End If
        _listERocordDocketIDS = Nothing

        If _docketSorter IsNot Nothing Then _docketSorter.Dispose()
        _docketSorter = Nothing


        _ParentCaseDocketGridControl = Nothing
        _LastItemRemoved = Nothing

        _CaseDockets = Nothing
        _case = Nothing
        _SortOrder = Nothing

    End Sub

#Region "Form Events "

    ''' <summary>
    ''' The control stays hidden under a wait cursor while column visibility and captions are set,
    ''' then it is shown.
    ''' </summary>
    Private Sub ucCaseDocketGrid_Load(sender As System.Object,
                                      e As System.EventArgs) _
               Handles MyBase.Load

        System.Windows.Forms.Application.UseWaitCursor = True
        Me.Visible = False

        _InFormLoad = False
        _AutoResizeTop = -1
        _AutoResizeBottom = -1

        ' Focus and the entry row are set before the spell checker is attached, and attaching
        ' happens only when a parent frmMain is found.
        SetNewEntryFocus()

        Dim lm As frmMain = RetrieveParentFrmMain(Me)
        If lm IsNot Nothing Then
            lm.SpellChecker_SetActiveSpellChecking(Me.DocketTextBox, Settings.CheckCaseDocketSpelling)
        End If
        lm = Nothing

        ' The VOR column on both grids follows a single user right.
        Dim bShow As Boolean = CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ViewVORStatusColumn")
        Me.fgDockets.Cols(eColumnNameFGCol.VOR).Visible = bShow
        Me.fgNewDocket.Cols(eColumnNameFGCol.VOR).Visible = bShow

        ' When the FCTC number moves into the first column, its own column is hidden and the entry
        ' grid's first caption becomes "DIN". Otherwise the column follows DisplayFCTCNumber, and
        ' the "Seq#" caption is set only when it is shown.
        If Globals.Settings.DisplayFCTCNumberInFirstColumn Then
            Me.fgDockets.Cols(eColumnNameFGCol.FCTC).Visible = False
            Me.fgNewDocket.Cols(eColumnNameFGCol.FCTC).Visible = False
            Me.fgNewDocket.Cols(0).Caption = "DIN"
        Else
            Me.fgDockets.Cols(eColumnNameFGCol.FCTC).Visible = Globals.Settings.DisplayFCTCNumber
            Me.fgNewDocket.Cols(eColumnNameFGCol.FCTC).Visible = Globals.Settings.DisplayFCTCNumber
            If Globals.Settings.DisplayFCTCNumber Then fgNewDocket.Cols(0).Caption = "Seq#"
        End If

        Me.Visible = True
        System.Windows.Forms.Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Moves the caret to the first entry row's text column and clears any leftover text. It acts
    ''' only if the grid took focus and row 1 became current.
    ''' </summary>
    Public Sub SetNewEntryFocus()

        Me.fgNewDocket.Focus()
        If Me.fgNewDocket.Focused Then
            fgNewDocket.Row = 1
            If fgNewDocket.Row >= 1 Then
                fgNewDocket.Col = eColumnNameFGCol.DocketText
                DocketTextBox.Text = String.Empty
            End If

        End If

    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

    Private Sub ucCaseDocketGrid_ReadOnlyBeingSet(ByVal sender As Object,
                                                  ByVal e As FENRIZA.DradaNo.ReadOnlyBeingSetEventArgs) _
            Handles Me.ReadOnlyBeingSet

        ' Every attempt to set read-only through this event is cancelled.
        e.Cancel = True
    End Sub

    Private Sub ucCaseDocketGrid_ReadOnlyChanged(ByVal sender As Object,
                                                 ByVal e As System.EventArgs) _
            Handles Me.ReadOnlyChanged

        ' Editing and adding new dockets are both turned off whenever the control is read-only,
        ' and back on when it is not.
        Me.AllowEditing = Not Me.ReadOnly
        Me.AllowAddNew = Not Me.ReadOnly

    End Sub

    Private Sub ucCaseDocketGrid_Resize(ByVal sender As Object,
                                        ByVal e As System.EventArgs) _
                  Handles Me.Resize

        Try

            ' Only resets the auto-resize markers; the grid's layout itself is not touched on
            ' resize.
            If Not Me.fgDockets.IsDisposed Then
                _AutoResizeBottom = -1
                _AutoResizeTop = -1

            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub
#End Region

End Class
