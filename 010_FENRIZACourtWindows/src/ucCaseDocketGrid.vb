' Shows one court case's docket entries in two C1FlexGrid controls. fgNewDocket holds a single
' entry row backed by the unsaved _AddNewRow, and fgDockets lists the existing dockets, each row's
' UserData holding its cCaseDocket. The collection drives the display: ReSort orders the
' cCaseDockets collection itself, then Bind rebuilds the rows through LoadCaseDocketsIntoGrid and
' RefreshRow. Per-docket PropertyChanged and collection events then repaint or rebind single rows.
' The mbLoading flag silences those handlers while rows are rebuilt, and AllowResort defers
' resorting while the collection resequences. Row heights and highlight colours are applied lazily
' to the visible rows by AutoSizeFGDockets, which remembers the range it has already sized.
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports FENRIZA.SharedRemoting
Imports FENRIZA.GalsaLix
Imports FENRIZA.DradaNo
Imports FENRIZA.DradaNo.Events

''' <summary>
''' Built on a base collection control that receives the docket collection in its constructor;
''' _ClassObject, ReadOnly and the ItemAdded/ReadOnly events used below come from that base.
''' </summary>
Public Class ucCaseDocketGrid
    Inherits DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Raised by fgDockets_AfterSelChange after the parent control has been told about the new
    ''' docket, with fgDockets as the sender.
    ''' </summary>
    Public Event SelectedCaseDocketChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ShowRecordAction(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised on a right mouse-up over a data row and on Shift+F10, carrying the active docket and
    ''' a screen point for the menu.
    ''' </summary>
    Public Event ContextMenuRequested(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.Events.ContextMenuRequestedEventArgs)

    ''' <summary>
    ''' The unsaved docket behind row 1 of fgNewDocket. InitAddNewRow disposes and replaces it, and
    ''' fgNewDocket_AfterEdit hands it to the collection and sets it to Nothing.
    ''' </summary>
    Private _AddNewRow As cCaseDocket = Nothing
    ''' <summary>
    ''' Shared, so the value is seen by every instance of this control. It is True only while
    ''' fgNewDocket_AfterEdit inserts a new docket: CaseDockets_ItemAdded then only resizes instead
    ''' of resorting, and fgNewDocket_BeforeSort keeps the insert orders.
    ''' </summary>
    Private Shared _bJustAddedRow As Boolean = False
    Private _AllowAddNew As Boolean = True
    Private _AllowEditing As Boolean = True
    ''' <summary>
    ''' Set around the programmatic row changes in the sequence methods so that
    ''' fgDockets_BeforeSelChange does not save the docket while its row is being moved.
    ''' </summary>
    Private _SuspendSaving As Boolean = False

    'to allow more efficient autosizing on changes to docket selection
    Private _AutoResizeBottom As Integer = -1
    ''' <summary>
    ''' _AutoResizeTop and _AutoResizeBottom bound the fgDockets rows already auto-sized and
    ''' coloured; -1 in both means nothing is sized yet, and Bind, Resize and ItemAdded reset them
    ''' to force a fresh pass.
    ''' </summary>
    Private _AutoResizeTop As Integer = -1
    ''' <summary>
    ''' Maps a DocketCodeID to the highlight Color set up for the case's judge. It is filled by
    ''' InitDocketColors and read by RefreshRow and AutoSizeFGDockets, where it takes precedence
    ''' over the docket's own Highlight flag.
    ''' </summary>
    Private _docketColors As New Hashtable
    ''' <summary>
    ''' Stays True until the Load event runs; AutoSizeFGDockets does nothing while it is True.
    ''' </summary>
    Private _InFormLoad As Boolean = True
    ''' <summary>
    ''' Short date string used as the default date of the entry row. It starts as today's database
    ''' date and is moved by date edits and by each new docket added.
    ''' </summary>
    Private _LastDate As String = String.Empty
    ''' <summary>
    ''' Holds the value last passed to AllowEditing; fgDockets is editable only when this,
    ''' _AllowEditing and not ReadOnly all hold.
    ''' </summary>
    Private _RequestedAllowEditng As Boolean = False

    ''' <summary>
    ''' _SortColumn and _SortOrder are the sort state shared by both grids' BeforeSort handlers and
    ''' ReSort. They start as date descending, which ReSort delegates to SortByDateSequence.
    ''' </summary>
    Private _SortColumn As eColumnNameFGCol = eColumnNameFGCol.DocketDate
    Private _SortOrder As SortFlags = SortFlags.Descending

    ''' <summary>
    ''' Remembers the last docket whose removal triggered a rebind, so a second ItemRemoved for the
    ''' same CaseDocketID is ignored. DeleteCurrentDocketRow clears it before deleting.
    ''' </summary>
    Private _LastItemRemoved As cCaseDocket = Nothing
    ''' <summary>
    ''' True while rows are being built or refreshed; UpdateGridRow, the selection handlers,
    ''' AfterEdit and ItemAdded check it and do nothing.
    ''' </summary>
    Private mbLoading As Boolean = False
    Private mbStartEditing As Boolean = False

    Private _ParentCaseDocketGridControl As ucCaseDocketGridControl = Nothing

    ''' <summary>
    ''' One date editor is shared by the DocketDate column of both grids; the StartEdit handlers
    ''' assign it as the grid's editor.
    ''' </summary>
    Private WithEvents _DateBoxEditor As CourtDateBox = New CourtDateBox()

    ''' <summary>
    ''' Column positions in fgDockets and fgNewDocket. Further columns such as CreatedStamp and
    ''' DocketSequenceNumber are addressed by name instead.
    ''' </summary>
    Public Enum eColumnNameFGCol
        Counter = 0
        Info = 1
        DocketDate = 2
        DocketCode = 3
        DocketText = 4
    End Enum

    ''' <summary>
    ''' Same positions as eColumnNameFGCol, used where cells are addressed through the row-item and
    ''' image calls.
    ''' </summary>
    Public Enum eColumnNameIndex
        Counter = 0
        Info = 1
        DocketDate = 2
        DocketCode = 3
        DocketText = 4
    End Enum

    ''' <summary>
    ''' Builds the styles and editors and wires the collection events. It then either sorts and
    ''' prepares the entry row, or binds directly when adding is not allowed. ReSort ends in Bind,
    ''' so both paths fill the rows.
    ''' </summary>
    Public Sub New(ByVal pcCaseDockets As cCaseDockets, Optional ByRef pcParentControl As ucCaseDocketGridControl = Nothing)
        MyBase.New(pcCaseDockets)

        ' This call is required by the designer.
        InitializeComponent()

        ' Also kept in the WithEvents field so the resequencing start and finish events reach this
        ' control.
        _CaseDockets = pcCaseDockets
        ParentControl = pcParentControl
        ' Caps the date editor at the database's current time, so a docket date cannot be entered
        ' later than the server's now.
        _DateBoxEditor.MaxDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Try
            ' The four styles derived from Fixed are the colours RefreshRow applies to the Counter
            ' cell for each hide code: HideImage, HideDocket, AlwaysShow and HideImagePartial.
            Dim csHiddenImage As CellStyle = fgDockets.Styles.Add("HiddenImage", "Fixed")
            csHiddenImage.BackColor = Color.Yellow
            csHiddenImage.TextAlign = TextAlignEnum.LeftCenter
            Dim csHiddenDocket As CellStyle = fgDockets.Styles.Add("HiddenDocket", "Fixed")
            csHiddenDocket.BackColor = Color.Red
            csHiddenDocket.TextAlign = TextAlignEnum.LeftCenter
            Dim csAlwaysShow As CellStyle = fgDockets.Styles.Add("AlwaysShow", "Fixed")
            csAlwaysShow.BackColor = Color.Blue
            csAlwaysShow.TextAlign = TextAlignEnum.LeftCenter
            Dim csHiddenImagePartial As CellStyle = fgDockets.Styles.Add("HiddenImagePartial", "Fixed")
            csHiddenImagePartial.BackColor = Color.Orange
            csHiddenImagePartial.TextAlign = TextAlignEnum.LeftCenter
            fgDockets.DoubleBuffer = True

            ' The entry row defaults to today's date as reported by the database, stored as a
            ' short date string.
            Dim lToday As Date = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
            lToday = lToday.Date
            LastDate = lToday.ToShortDateString
            _InFormLoad = True

            ' Each handler is removed before it is added, so running this again never leaves a
            ' handler attached twice.
            If Not _ClassObject Is Nothing Then
                RemoveHandler _ClassObject.ItemAdded, AddressOf CaseDockets_ItemAdded
                AddHandler _ClassObject.ItemAdded, AddressOf CaseDockets_ItemAdded
                RemoveHandler _ClassObject.ItemRemoved, AddressOf CaseDockets_ItemRemoved
                AddHandler _ClassObject.ItemRemoved, AddressOf CaseDockets_ItemRemoved
                RemoveHandler _ClassObject.BaseItemChanged, AddressOf Casedockets_ChildChanged
                AddHandler _ClassObject.BaseItemChanged, AddressOf Casedockets_ChildChanged
            End If
            If Not CaseDockets Is Nothing Then
                CaseDockets.SortByDateSequence()
            End If
            ' Owner drawing lets fgDockets_OwnerDrawCell add the case-note marker on DocketText
            ' cells.
            fgDockets.DrawMode = DrawModeEnum.OwnerDraw
            InitDocketColors()
            ' Configures styles and the text editor; the rows themselves are loaded by the Bind
            ' that follows through ReSort or directly.
            RepopulateDocketGrid()
            ' Re-assigning the property re-runs its setter, which forces it off when editing is
            ' off or the control is read-only, and sets grid visibility and the fixed header row
            ' to match.
            AllowAddNew = AllowAddNew
            If AllowAddNew Then
                ReSort()
                InitAddNewRow()
            Else
                Bind()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds _docketColors for the case's judge. It sorts the global highlight list by JudgeID
    ''' and then JudgeDocketHighlightID so one judge's entries are contiguous, then walks from the
    ''' first to the last matching index. For example, entries at indexes 10 to 13 are all visited.
    ''' If two entries name the same docket code, the one with the lower highlight ID wins and the
    ''' later one is only logged as a warning. Judges with ID 0 or less get no colours.
    ''' </summary>
    Protected Sub InitDocketColors()
        If Not CaseDockets Is Nothing Then
            _docketColors.Clear()
            If CaseDockets.ParentCase.JudgeID > 0 Then
                Dim lJudge As cPartyJudge = DirectCast(CourtGlobal.Globals.PartyJudges.GetByID(CaseDockets.ParentCase.JudgeID), cPartyJudge)
                If Not lJudge Is Nothing Then
                    CourtGlobal.Globals.JudgeDocketHighlights.Sort("JudgeID,JudgeDocketHighlightID")
                    Dim lFirstIndex As Integer = CourtGlobal.Globals.JudgeDocketHighlights.FindFirstIndexOf("JudgeID", lJudge.ID)
                    Dim lLastIndex As Integer = CourtGlobal.Globals.JudgeDocketHighlights.FindLastIndexOf("JudgeID", lJudge.ID)
                    If lFirstIndex >= 0 AndAlso lLastIndex >= 0 Then
                        For lIndex As Integer = lFirstIndex To lLastIndex
                            Dim lHighlight As cJudgeDocketHighlight = CourtGlobal.Globals.JudgeDocketHighlights.Items(lIndex)
                            If Not _docketColors.Contains(lHighlight.DocketCodeID) Then
                                _docketColors.Add(lHighlight.DocketCodeID, Color.FromArgb(lHighlight.HighlightArgb))
                            Else
                                Dim lDocketDescription As String = " (Unknown Docket)"
                                Dim lDocketCode As cDocketCode = CourtGlobal.Globals.DocketCodes(lHighlight.DocketCodeID)
                                If Not lDocketCode Is Nothing Then
                                    lDocketDescription = "Code: " & lDocketCode.DocketCode & " (" & lDocketCode.DocketText & ")"
                                End If
                                CourtGlobal.LogMessage("Duplication on Docket Highlighting Colors: Docket Code ID " & lHighlight.DocketCodeID.ToString & " [" & lDocketDescription & "] is duplicated for the Judge ID " & lJudge.ID.ToString & " [" & CourtGlobal.Globals.PartyJudges.GetDisplayNameForID(lJudge.ID) & "] check or remove tblJudgeDocketHighlights ID# " & CStr(lHighlight.ID), Nothing, TraceEventType.Warning, False)
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub

#Region " Custom Properties "

    Private WithEvents _CaseDockets As cCaseDockets = Nothing

    ''' <summary>
    ''' Cleared by ReSort; when it is True, setting AllowResort back to True triggers the pending
    ''' resort.
    ''' </summary>
    Private bResortNeeded As Boolean = False

    Private _AllowResort As Boolean = True
    ''' <summary>
    ''' False while the collection resequences; ReSort does nothing while it is False. Setting it
    ''' True runs ReSort at once if a resort is pending.
    ''' </summary>
    Private Property AllowResort() As Boolean
        Get
            Return _AllowResort
        End Get
        Set(ByVal value As Boolean)
            _AllowResort = value
            If (AllowResort AndAlso bResortNeeded) Then
                ReSort()
            End If
        End Set
    End Property

    ''' <summary>
    ''' When True, LoadCaseDocketsIntoGrid and ShownDocketCount consider only dockets with
    ''' DisburseFunds set. Setting it does not rebind, so a Bind or ReSort is needed afterwards.
    ''' </summary>
    Private _showDisburseFundsOnly As Boolean = False
    Public Property ShowDisburseFundsOnly() As Boolean
        Get
            Return _showDisburseFundsOnly
        End Get
        Set(ByVal value As Boolean)
            _showDisburseFundsOnly = value
        End Set
    End Property

    <System.ComponentModel.Description("Turn on/off the ability to add new docket rows"), _
    System.ComponentModel.Category("FENRIZA Docketing"), _
    System.ComponentModel.DefaultValue(True)> _
    Public Property AllowAddNew() As Boolean
        Get
            Return _AllowAddNew
        End Get
        Set(ByVal value As Boolean)
            ' Adding is forced off whenever editing is off or the control is read-only, whatever
            ' value is requested.
            If Not AllowEditing Or Me.ReadOnly Then
                value = False
            End If
            If _AllowAddNew <> value Then
                _AllowAddNew = value
            End If
            If Not _AllowAddNew Then
                fgNewDocket.Visible = False
                If Not DocketTextBox Is Nothing Then
                    DocketTextBox.Visible = False
                End If
                If fgDockets.Rows.Fixed = 0 Then
                    ' A blank row is inserted first so that making row 0 fixed does not turn the
                    ' first docket into the header. The captions are then copied from fgNewDocket,
                    ' which was acting as the header.
                    If fgDockets.Rows.Count > 0 Then fgDockets.Rows.Insert(0)
                    fgDockets.Rows.Fixed = 1
                    For lIndex As Integer = 0 To fgNewDocket.Cols.Count - 1
                        fgDockets.Cols(lIndex).Caption = fgNewDocket.Cols(lIndex).Caption
                    Next
                End If
            Else
                If Not DocketTextBox Is Nothing Then
                    DocketTextBox.Visible = True
                End If
                fgNewDocket.Visible = True
                fgDockets.Rows.Fixed = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' AllowAddNew is re-evaluated from its current value, so this setter can switch adding on but
    ''' never requests it off. The AllowAddNew setter still forces it off when _AllowEditing is
    ''' False.
    ''' </summary>
    Public Property AllowEditing() As Boolean
        Get
            Return _AllowEditing
        End Get
        Set(ByVal value As Boolean)
            _AllowEditing = value
            _RequestedAllowEditng = value
            AllowAddNew = AllowAddNew OrElse (_RequestedAllowEditng AndAlso Not Me.ReadOnly)
            ' The list grid is editable only when editing is allowed, the control is not read-only
            ' and editing was requested.
            fgDockets.AllowEditing = _AllowEditing AndAlso Not Me.ReadOnly AndAlso _RequestedAllowEditng
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the base _ClassObject. Setting it clears the parent's image control but
    ''' does not touch the _CaseDockets field or the event handlers.
    ''' </summary>
    Public Overloads Property CaseDockets() As cCaseDockets
        Get
            Return _ClassObject
        End Get
        Set(ByVal Value As cCaseDockets)
            _ClassObject = Value
            If ParentControl Is Nothing = False Then
                ParentControl.ImageControl.LoadNothing()
            End If
        End Set
    End Property
    Public Property ParentControl() As ucCaseDocketGridControl
        Get
            Return _ParentCaseDocketGridControl
        End Get
        Set(ByVal Value As ucCaseDocketGridControl)
            _ParentCaseDocketGridControl = Value
        End Set
    End Property

    Protected Property LastDate() As String
        Get
            Return _LastDate
        End Get
        Set(ByVal value As String)
            _LastDate = value
        End Set
    End Property

    Private _multiEditing As Boolean
    Public Property MultiEditing() As Boolean
        Get
            Return _multiEditing
        End Get
        Set(ByVal value As Boolean)
            _multiEditing = value
        End Set
    End Property

    Private WithEvents _DocketTextBox As DocketEntryTextBox
    ''' <summary>
    ''' Created on first use with the case's court type, and only once a collection with a parent
    ''' case exists. Until then it returns Nothing, which is why callers test it.
    ''' </summary>
    Public ReadOnly Property DocketTextBox() As DocketEntryTextBox
        Get
            If _DocketTextBox Is Nothing AndAlso Not CaseDockets Is Nothing AndAlso Not CaseDockets.ParentCase Is Nothing Then
                _DocketTextBox = New DocketEntryTextBox(CaseDockets.ParentCase.CourtType, DocketEntryTextBox.DocketEntryText.CaseDocket)
            End If
            Return _DocketTextBox
        End Get
    End Property

#End Region


#Region " Custom Event Handlers "
    ''' <summary>
    ''' Repaints only the cell tied to the changed property and then calls Update to paint
    ''' immediately. A DocumentCount change recomputes the docket's icon first, and a later
    ''' DocketDate can move LastDate forward.
    ''' </summary>
    Private Sub Casedockets_ChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _ClassObject.ChildChanged

        Try

            If TypeOf e.Item Is cCaseDocket Then
                Dim CaseDocket As cCaseDocket = DirectCast(e.Item, cCaseDocket)

                Dim lRow As Integer = FindRow(CaseDocket)

                ' Dockets not found in the grid give -1 and are skipped.
                If lRow > 0 Then
                    Select Case e.PropertyName
                        Case "DocketDate"
                            Me.fgDockets.Invalidate(lRow, CType(eColumnNameFGCol.DocketDate, Integer))
                            If LastDate < CaseDocket.DocketDate Then
                                LastDate = CaseDocket.DocketDate.ToShortDateString
                            End If
                        Case "DocketText"
                            Me.fgDockets.Invalidate(lRow, CType(eColumnNameFGCol.DocketText, Integer))
                        Case "HideFromWeb"
                            Me.fgDockets.Invalidate(lRow, CType(eColumnNameFGCol.Counter, Integer))
                        Case "DocumentCount"
                            CaseDocket.SetDocketIcon()
                            Me.fgDockets.Invalidate(lRow, CType(eColumnNameFGCol.Info, Integer))

                    End Select
                    Me.fgDockets.Update()
                End If

            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' During a load or this control's own insert it only resets the sized range and resizes the
    ''' visible rows. Otherwise a newly added docket triggers a full ReSort, which also rebinds.
    ''' </summary>
    Private Sub CaseDockets_ItemAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles MyBase.ItemAdded
        Try

            If mbLoading OrElse _bJustAddedRow Then

                _AutoResizeTop = -1
                _AutoResizeBottom = -1
                AutoSizeFGDockets()
                Exit Sub
            End If

            If TypeOf e.ItemAdded Is cCaseDocket Then
                Me.ReSort()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Rebinds after a docket leaves the collection. Blank dockets (DocketCodeID 0) are ignored,
    ''' and so is a repeated notice for the same CaseDocketID held in _LastItemRemoved, so the grid
    ''' is not rebuilt twice for one removal.
    ''' </summary>
    Private Sub CaseDockets_ItemRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs)

        Try

            If mbLoading Then Return
            If TypeOf e.ItemRemoved Is cCaseDocket Then

                'don't need a blank docket to remain here, as we already have it from insert row
                If CType(e.ItemRemoved, cCaseDocket).DocketCodeID = 0 Then
                    Exit Sub
                End If
                If Not _LastItemRemoved Is Nothing Then
                    If _LastItemRemoved.CaseDocketID = CType(e.ItemRemoved, cCaseDocket).CaseDocketID Then
                        Exit Sub
                    End If
                End If
                _LastItemRemoved = DirectCast(e.ItemRemoved, cCaseDocket)
                Bind()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The resequencing start handlers pause resorting, so ReSort calls made in the meantime are
    ''' skipped.
    ''' </summary>
    Private Sub HandleReSequencingAllStarted() Handles _CaseDockets.ReSequencingAllStarted
        AllowResort = False
    End Sub

    Private Sub HandleReSequencingDateStarted() Handles _CaseDockets.ReSequencingDateStarted
        AllowResort = False
    End Sub

    ''' <summary>
    ''' Rebinds only when neither full nor per-date resequencing is still running. Re-enabling
    ''' AllowResort may then run a pending ReSort.
    ''' </summary>
    Private Sub HandleReSequencingAllFinished() Handles _CaseDockets.ReSequencingAllFinished

        If Not _CaseDockets.ReSequencingAll AndAlso Not _CaseDockets.ReSequencingDate Then
            ' The full resequence changes sequence numbers throughout, so the collection is put
            ' back into date-sequence order before the rows are rebuilt.
            _CaseDockets.SortByDateSequence()
            Bind()
            AllowResort = True
        End If

    End Sub

    Private Sub HandleReSequencingDateFinished() Handles _CaseDockets.ReSequencingDateFinished

        If Not _CaseDockets.ReSequencingDate AndAlso Not _CaseDockets.ReSequencingAll Then
            Bind()
            AllowResort = True
        End If

    End Sub

    ''' <summary>
    ''' Matches rows by object identity rather than ID, selects the match and scrolls it to the top
    ''' of the view. Nothing changes if no row holds the docket.
    ''' </summary>
    Private Sub SelectfgDocketsRowByCaseDocket(ByVal pCD As cCaseDocket)
        If fgDockets.IsDisposed = False AndAlso fgDockets.Disposing = False Then
            For Each lrCol As Row In Me.fgDockets.Rows
                If TryCast(lrCol.UserData, cCaseDocket) Is pCD Then
                    Me.fgDockets.Row = lrCol.Index
                    Me.fgDockets.TopRow = lrCol.Index
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Raised only when fgDockets is not editable and the double-click hit a data row below any
    ''' header.
    ''' </summary>
    Public Event DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)


#End Region

    ''' <summary>
    ''' Linear scan of fgDockets comparing each row's docket ID; returns the row index, or -1 when
    ''' no row matches or the grid is disposed. Rows without a docket, such as a header, are passed
    ''' over.
    ''' </summary>
    Public Function FindRowByCaseDocketID(ByVal pCaseDocketID As Integer) As Integer
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then
            Return -1
        End If
        For Each lrCol As Row In Me.fgDockets.Rows
            Dim lCaseDocket As cCaseDocket = Me.GetCaseDocketForRow(lrCol.Index)
            If Not lCaseDocket Is Nothing AndAlso lCaseDocket.ID = pCaseDocketID Then
                Return lrCol.Index
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Replaces the entry docket with a fresh one for this case, dated from LastDate and given the
    ''' next sequence number for that date. It then makes sure fgNewDocket has a header and one
    ''' entry row, marks the entry row with the add glyph and puts the cursor on its DocketText
    ''' cell.
    ''' </summary>
    Public Sub InitAddNewRow()
        If fgDockets.IsDisposed OrElse fgDockets.Disposing OrElse CaseDockets Is Nothing Then Exit Sub
        Try
            If Not _AddNewRow Is Nothing Then
                _AddNewRow.Dispose()
            End If
            _AddNewRow = New cCaseDocket(Nothing, Nothing)
            _AddNewRow.CaseID = CaseDockets.ParentCase.CaseID
            ' LastDate is parsed back with CDate, so it must stay a date string the current
            ' culture can read.
            _AddNewRow.DocketDate = CDate(LastDate).Date
            _AddNewRow.DocketText = String.Empty
            _AddNewRow.DocumentCount = 0

            _AddNewRow.DocketSequenceNumber = CaseDockets.NextSequenceNumber(_AddNewRow.DocketDate, _AddNewRow.CaseDocketID)
            If fgNewDocket.Rows.Count <= 1 Then
                fgNewDocket.Rows.Count = 2
            End If
            fgNewDocket.SetCellImage(1, eColumnNameIndex.Counter, fgNewDocket.Glyphs(GlyphEnum.DBAdd))
            fgNewDocket.Rows(1).Item(eColumnNameIndex.DocketDate) = _AddNewRow.DocketDate
            fgNewDocket.Rows(1).Item(eColumnNameIndex.DocketText) = ""
            fgNewDocket.Rows(1).Item(eColumnNameIndex.Info) = ""
            If Not DocketTextBox Is Nothing Then
                DocketTextBox.StartEditClearVariables()
            End If
            fgNewDocket.Focus()
            fgNewDocket.Row = 1
            fgNewDocket.Col = eColumnNameIndex.DocketText
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the control to another case's dockets, keeping both the base object and the
    ''' WithEvents field in step, then sorts and rebinds. Passing Nothing empties the control. The
    ''' Finally resumes painting even when the bind throws.
    ''' </summary>
    Public Overrides Sub RefreshControl(ByVal pCase As FENRIZABaseClassItem)
        Try
            If Not pCase Is Nothing Then
                Me.ClassObject = DirectCast(pCase, cCase).CaseDockets
                _CaseDockets = CaseDockets
                CaseDockets.SortByDateSequence()
                Me.Bind()
                MyBase.Refresh()
            Else
                Me.ClearData()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            FreezePainting(Me.fgDockets, False)
        End Try
    End Sub

    Public Shadows Sub ClearData()
        _CaseDockets = Nothing
        ClassObject = Nothing
        ClearFGDockets()
    End Sub
    ''' <summary>
    ''' Detaches the per-row handlers LoadCaseDocketsIntoGrid attached, so dockets no longer shown
    ''' stop pushing updates into the grid. It then cuts the grid back to its fixed rows, which
    ''' keeps the header when adding is off, and clears the selection.
    ''' </summary>
    Private Sub ClearFGDockets()

        If fgDockets.IsDisposed = False AndAlso fgDockets.Disposing = False Then
            Dim lCaseDocket As cCaseDocket = Nothing
            With fgDockets
                For lIndex As Integer = 0 To .Rows.Count - 1


                    If TypeOf .Rows(lIndex).UserData Is cCaseDocket Then
                        lCaseDocket = TryCast(.Rows(lIndex).UserData, cCaseDocket)
                        If Not lCaseDocket Is Nothing AndAlso Not lCaseDocket.ParentCollection Is Nothing Then
                            RemoveHandler lCaseDocket.PropertyChanged, AddressOf UpdateGridRow
                            RemoveHandler lCaseDocket.ParentCollection.ItemAdded, AddressOf RefreshGrid
                            .Rows(lIndex).UserData = Nothing

                        End If
                    End If

                Next
                .Rows.Count = .Rows.Fixed
                .Row = -1


            End With
        End If
    End Sub

    ''' <summary>
    ''' Reloads the collection from its source, restores date-sequence order and rebuilds the rows
    ''' before the base control repaints.
    ''' </summary>
    Public Overrides Sub Refresh()
        CaseDockets.Refresh()
        CaseDockets.SortByDateSequence()
        Bind()
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Sets grid styles and the DocketEntryTextBox editor; it adds no docket rows. Each call
    ''' subscribes DateBoxEditor_KeyDown to the date editor again.
    ''' </summary>
    Public Sub RepopulateDocketGrid()
        Try

            mbLoading = True
            fgDockets.SuspendLayout()
            '# property Normal use for Grid

            fgDockets.Styles.Normal.WordWrap = True

            ' The Info column gets the Fixed style so the icon column looks like part of the row
            ' header.
            fgDockets.Cols(eColumnNameIndex.Info).Style = fgDockets.Styles.Fixed
            Dim csImage As CellStyle = fgDockets.Styles.Add("Image")
            csImage.DataType = Type.GetType("System.Drawing.Image")
            csImage.BackColor = Color.AliceBlue
            csImage.Border.Style = BorderStyleEnum.None
            csImage.ImageAlign = ImageAlignEnum.CenterCenter

            AddHandler _DateBoxEditor.KeyDown, AddressOf DateBoxEditor_KeyDown

            ' The docket text editor is multiline and borderless, and accepts Tab; its height ends
            ' up at 30 pixels.
            If Not Me.DocketTextBox Is Nothing Then
                With DocketTextBox
                    .AcceptsTab = True
                    .Multiline = True
                    .Height = 20
                    .Width = 300
                    .BorderStyle = BorderStyle.None
                    .Height += 10


                End With
            End If

            If fgDockets.Rows.Count > 1 Then
                fgDockets.Row = 0
                fgDockets.Col = eColumnNameFGCol.DocketText
            Else
                fgDockets.Row = -1
            End If
            mbLoading = False
            If Me.AllowAddNew Then
                fgNewDocket.Focus()
            Else
                fgDockets.Focus()
            End If

            AutoSizeFGDockets()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            mbLoading = False
            fgDockets.ResumeLayout(True)
        End Try
    End Sub
    ''' <summary>
    ''' Sizes rows and applies background colours only to the visible rows not yet done. For
    ''' example, starting from -1/-1 with rows 0 to 20 visible, it sizes rows 0 to 20 and records 0
    ''' and 20. After scrolling to rows 15 to 35, it starts at 21 and sizes rows 21 to 35, and the
    ''' bottom becomes 35. Scrolling above the recorded top resets the range.
    ''' </summary>
    Private Sub AutoSizeFGDockets()
        'Resize with autosize all rows between or including _AutoResizeTop and _AutoResizeBottom
        ' Exiting during form load due to FG locking
        If _InFormLoad OrElse Me.IsDisposed OrElse Me.Disposing Then
            Exit Sub
        End If

        Dim lTopRow As Integer = fgDockets.TopRow
        Dim lBottomRow As Integer = fgDockets.BottomRow

        If lTopRow < _AutoResizeTop And _AutoResizeTop >= 0 Then
            _AutoResizeTop = -1
            _AutoResizeBottom = -1
        End If

        ' When the view ends inside the sized range, the bottom is pulled down to the range's end
        ' so the next test can tell whether anything new is visible.
        If lBottomRow <= _AutoResizeBottom Then
            lBottomRow = _AutoResizeBottom
        End If


        If lBottomRow > _AutoResizeBottom OrElse lTopRow < _AutoResizeTop Then
            If lTopRow < _AutoResizeBottom Then lTopRow = _AutoResizeBottom + 1
            If lBottomRow >= fgDockets.Rows.Count Then
                lBottomRow = fgDockets.Rows.Count - 1
            End If
            ' The bottom is clamped to the last row first, so scrolling near the end never asks
            ' for rows past the grid.
            fgDockets.AutoSizeRows(lTopRow, fgDockets.Cols.Fixed, lBottomRow, fgDockets.Cols.Count - 1, 0, AutoSizeFlags.None)
            Dim DocketText As String = String.Empty
            Dim LCaseDocket As cCaseDocket
            For liRow As Integer = lTopRow To lBottomRow
                LCaseDocket = DirectCast(fgDockets.Rows(liRow).UserData, cCaseDocket)
                If LCaseDocket Is Nothing = False Then
                    ' A judge colour for the docket code wins, then the docket's Highlight flag
                    ' gives yellow. A row still yellow from an earlier highlight is reset to the
                    ' normal back colour. Transparent means the row style is left as it is.
                    Dim Backcolor As Drawing.Color = Color.Transparent

                    If Me._docketColors.Contains(LCaseDocket.DocketCodeID) Then
                        Backcolor = CType(_docketColors(LCaseDocket.DocketCodeID), Drawing.Color)
                    End If

                    If Backcolor = Color.Transparent AndAlso LCaseDocket.Highlight Then
                        Backcolor = Color.Yellow
                    ElseIf Backcolor = Color.Transparent Then
                        If Not fgDockets.Rows(liRow).Style Is Nothing Then
                            If fgDockets.Rows(liRow).Style.BackColor = Color.Yellow Then
                                Backcolor = fgDockets.Styles.Normal.BackColor
                            End If
                        End If

                    End If
                    If Backcolor <> Color.Transparent Then fgDockets.Rows(liRow).StyleNew.BackColor = Backcolor
                End If


            Next
        End If

        ' Widens the remembered range to cover what was just sized, so later calls skip those
        ' rows.
        If lBottomRow > _AutoResizeBottom Then _AutoResizeBottom = lBottomRow
        If lTopRow < _AutoResizeTop Or _AutoResizeTop = -1 Then _AutoResizeTop = lTopRow


    End Sub
    'This procedure is only to bind the data on the form at startup or refresh button
    Private Sub Bind(Optional ByRef pcCaseDocket As cCaseDocket = Nothing)


        If _CaseDockets Is Nothing OrElse _CaseDockets.ReSequencingDate OrElse _CaseDockets.ReSequencingAll Then
            Exit Sub
        End If
        mbLoading = True
        _AutoResizeBottom = -1
        _AutoResizeTop = -1

        Try

            If fgDockets.IsDisposed OrElse fgDockets.Disposing Then
                Exit Sub
            End If

            fgNewDocket.Row = -1
            fgDockets.Row = -1
            'show the created stamp column when chosen by rights or by setting
            fgDockets.Cols("CreatedStamp").Visible = AllowAddNew AndAlso (CourtGlobal.Globals.Settings.ShowCreatedInCaseDockets OrElse CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ShowCreatedInCaseDockets"))

            FreezePainting(fgDockets, True)
            fgDockets.SuspendLayout()

            LoadCaseDocketsIntoGrid()

            fgDockets.ResumeLayout()
            FreezePainting(fgDockets, False)

            AutoSizeFGDockets()
            If fgDockets.Rows.Fixed > 0 Then
                fgDockets.ShowSortAt(_SortOrder, _SortColumn)
            End If
            ' Reselects the entry row when fgNewDocket has one, so typing can continue there after
            ' a rebind.
            If fgNewDocket.Rows.Count = 2 Then
                fgNewDocket.Row = 1
            Else
                fgNewDocket.Row = -1
            End If
            fgDockets.Row = -1
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            FreezePainting(fgDockets, False)
        End Try
        mbLoading = False
    End Sub

    ''' <summary>
    ''' Attached to the collection's ItemAdded for each loaded docket, so additions ask the
    ''' collection to repopulate.
    ''' </summary>
    Private Sub RefreshGrid(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs)
        e.AutoRepopulate = True
    End Sub
    ''' <summary>
    ''' Adds one row per docket in the collection's current order, which ReSort has already set,
    ''' optionally keeping only DisburseFunds dockets. Each shown docket gets a PropertyChanged
    ''' handler feeding UpdateGridRow, and RefreshRow fills its cells.
    ''' </summary>
    Private Sub LoadCaseDocketsIntoGrid()
        Dim lRow As Row
        Dim lCaseDocket As cCaseDocket = Nothing

        mbLoading = True

        Me.ClearFGDockets()

        Dim lLoadTime As New Stopwatch()

        lLoadTime.Start()
        For liRow As Integer = 0 To CaseDockets.Count - 1
            lCaseDocket = CaseDockets.Items(liRow)
            If Not ShowDisburseFundsOnly OrElse lCaseDocket.DisburseFunds Then
                AddHandler lCaseDocket.PropertyChanged, AddressOf Me.UpdateGridRow
                AddHandler lCaseDocket.ParentCollection.ItemAdded, AddressOf Me.RefreshGrid
                lRow = fgDockets.Rows.Add
                lRow.UserData = lCaseDocket
                RefreshRow(lRow.Index)
            End If
        Next

        lLoadTime.Stop()
        lLoadTime = Nothing
        ' DocketSequenceNumber is filled for each row but kept hidden.
        fgDockets.Cols("DocketSequenceNumber").Visible = False
        mbLoading = False

    End Sub

    ''' <summary>
    ''' Adds Image and Docket icons to the row
    ''' </summary>
    ''' <param name="i">the Docket Row</param>
    ''' <remarks></remarks>
    Private Sub RefreshRow(ByVal i As Integer)
        Dim lRow As Row = fgDockets.Rows(i)
        Dim lCaseDocket As cCaseDocket = TryCast(lRow.UserData, cCaseDocket)
        If lCaseDocket Is Nothing Then Exit Sub
        mbLoading = True

        ' Asks the docket to refresh itself when a document has a record link. The icon and counts
        ' read below can then reflect it.
        CheckToRefresheRecordIcon(lCaseDocket)
        ' Numbers run down from the count of shown dockets. For example, with 12 dockets the
        ' first data row shows 12 and the last shows 1, with or without a header row.
        lRow.Item("Counter") = ShownDocketCount() - (i - fgDockets.Rows.Fixed)
        With lRow
            ' No action owner means no image. A completed action shows the rejected image when
            ' ActionTaken is 3 and the check image otherwise, and an open action shows the pending
            ' image.
            If Not lCaseDocket.ActionRequiredByUserID > 0 Then
                fgDockets.SetCellImage(i, eColumnNameIndex.Counter, Nothing)
            Else
                If lCaseDocket.ActionCompleteDate > Date.MinValue Then
                    If lCaseDocket.ActionTaken = 3 Then
                        fgDockets.SetCellImage(i, eColumnNameIndex.Counter, My.Resources.party_judge_16_rejected)
                    Else
                        fgDockets.SetCellImage(i, eColumnNameIndex.Counter, My.Resources.party_judge_16_check)
                    End If
                Else
                    fgDockets.SetCellImage(i, eColumnNameIndex.Counter, My.Resources.party_judge_16_pending)
                End If
            End If
            .Item("DocketDate") = lCaseDocket.DocketDate.ToShortDateString
            .Item("DocketText") = lCaseDocket.DocketText.ToUpper
            .Item("DocketSequenceNumber") = lCaseDocket.DocketSequenceNumber
            .Item("CreatedStamp") = lCaseDocket.CreatedStamp(False)
            ' Dockets whose code names a right stay in the grid, but their row is hidden from
            ' users without that right.
            If Not lCaseDocket.DocketCodeObject Is Nothing AndAlso lCaseDocket.DocketCodeObject.RightName.Length > 0 Then
                lRow.Visible = CourtGlobal.Database.CurrentUser.Rights.CanAccess(lCaseDocket.DocketCodeObject.RightName)
            End If

            Dim myImage As Image = fgDocuments_ItemImage(lCaseDocket)
            fgDockets.SetCellImage(lRow.Index, eColumnNameIndex.Info, myImage)
            ' The hide code colours the Counter cell and also the grid-wide SelectedRowHeader
            ' style. Because selection changes call RefreshRow on the selected row, the selected
            ' header ends up in the colour of that row's hide code.
            If lCaseDocket.HideCode = eHideCode.HideDocket Then
                fgDockets.SetCellStyle(lRow.Index, eColumnNameIndex.Counter, fgDockets.Styles("HiddenDocket"))
                fgDockets.Styles.SelectedRowHeader.BackColor = Color.Red
            ElseIf lCaseDocket.HideCode = eHideCode.HideImage Then
                fgDockets.SetCellStyle(lRow.Index, eColumnNameIndex.Counter, fgDockets.Styles("HiddenImage"))
                fgDockets.Styles.SelectedRowHeader.BackColor = Color.Yellow
            ElseIf lCaseDocket.HideCode = eHideCode.AlwaysShow Then
                fgDockets.SetCellStyle(lRow.Index, eColumnNameIndex.Counter, fgDockets.Styles("AlwaysShow"))
                fgDockets.Styles.SelectedRowHeader.BackColor = Color.Blue
            ElseIf lCaseDocket.HideCode = eHideCode.HideImagePartial Then
                fgDockets.SetCellStyle(lRow.Index, eColumnNameIndex.Counter, fgDockets.Styles("HiddenImagePartial"))
                fgDockets.Styles.SelectedRowHeader.BackColor = Color.Orange
            ElseIf lCaseDocket.HideCode = eHideCode.NoHide Then
                fgDockets.SetCellStyle(lRow.Index, eColumnNameIndex.Counter, "Fixed")
                fgDockets.Styles.SelectedRowHeader.BackColor = Color.FromArgb(191, 219, 255)
            End If
            fgDockets.Styles.SelectedRowHeader.ForeColor = Color.Black

            Dim BackColor As Drawing.Color = Color.Transparent

            If Me._docketColors.Contains(lCaseDocket.DocketCodeID) Then
                BackColor = CType(_docketColors(lCaseDocket.DocketCodeID), Drawing.Color)
            End If

            If BackColor = Color.Transparent AndAlso lCaseDocket.Highlight Then
                BackColor = Color.Yellow
            ElseIf BackColor = Color.Transparent Then
                If Not .Style Is Nothing Then
                    If .Style.BackColor = Color.Yellow Then
                        BackColor = fgDockets.Styles.Normal.BackColor
                    End If
                End If

            End If
            If BackColor <> Color.Transparent Then .StyleNew.BackColor = BackColor


        End With
        mbLoading = False
    End Sub
    ''' <summary>
    ''' Reacts to a single docket's property changes unless rows are loading or MultiEditing is on.
    ''' Text changes only re-size the row, and only while some row is selected. Date changes do
    ''' nothing here, while sequence, document count, web-hiding, highlight and hide-code changes
    ''' rebuild the row.
    ''' </summary>
    Private Sub UpdateGridRow(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        If mbLoading OrElse MultiEditing Then Exit Sub

        Dim lCaseDocket As cCaseDocket = DirectCast(sender, cCaseDocket)

        Dim lRow As Integer = Me.FindRowByCaseDocketID(lCaseDocket.CaseDocketID)
        If lRow > -1 Then
            Select Case e.PropertyName
                Case "DocketText"
                    If fgDockets.Row > -1 Then
                        fgDockets.AutoSizeRow(lRow)
                    End If
                Case "DocketSequenceNumber"
                    RefreshRow(lRow)
                Case "DocketDate"
                Case "DocumentCount", "HideFromWeb", "Highlight", "HideCode"
                    RefreshRow(lRow)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the selected fgDockets row; nothing happens while loading or with no selection.
    ''' </summary>
    Public Sub RefreshRow()
        If mbLoading OrElse fgDockets.Row < 0 Then Exit Sub
        RefreshRow(fgDockets.Row)
    End Sub

    ''' <summary>
    ''' Count of dockets the grid shows, used by RefreshRow for the descending counter. For example,
    ''' 10 dockets with 4 marked DisburseFunds give 4 when filtering is on and 10 when it is off.
    ''' </summary>
    Private Function ShownDocketCount() As Integer
        If Not ShowDisburseFundsOnly Then Return CaseDockets.Count()
        Dim lCount As Integer = 0
        For liRow As Integer = 0 To CaseDockets.Count - 1
            If CaseDockets.Items(liRow).DisburseFunds Then lCount += 1
        Next
        Return lCount
    End Function

    ''' <summary>
    ''' Skips all work when DocketIcon is 5. Otherwise it refreshes the docket once, as soon as one
    ''' of its documents has an eRecordID above 0. It returns True on every path.
    ''' </summary>
    Private Function CheckToRefresheRecordIcon(ByVal cd As cCaseDocket) As Boolean
        If cd.DocketIcon = 5 Then
            Return True
        End If
        For Each child As cDocument In cd.Documents(0)
            If child.eRecordID > 0 Then
                cd.Refresh()
                Exit For
            End If
        Next
        Return True

    End Function

    ''' <summary>
    ''' Finds the docket's row by object identity; returns -1 if absent, if the grid is disposed or
    ''' if the scan throws.
    ''' </summary>
    Private Function FindRow(ByRef pcCaseDocket As cCaseDocket) As Integer
        Dim mlRow As Integer = -1
        If fgDockets.Disposing OrElse fgDockets.IsDisposed Then
            Return mlRow
        End If
        Try
            Dim lCaseDocket As cCaseDocket = Nothing
            For Idx As Integer = 0 To fgDockets.Rows.Count - 1
                lCaseDocket = TryCast(fgDockets.Rows(Idx).UserData, cCaseDocket)
                If lCaseDocket Is pcCaseDocket Then
                    mlRow = fgDockets.Rows(Idx).Index
                    Exit For
                End If
            Next Idx
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
        Return mlRow
    End Function

    ''' <summary>
    ''' Tears down in order: row handlers, collection handlers, the entry docket, then both editors
    ''' and the colour map. Clearing the fields afterwards keeps late events from reaching old
    ''' objects.
    ''' </summary>
    Private Sub ucCaseDocketGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.ClearFGDockets()
        If Not _ClassObject Is Nothing Then
            RemoveHandler _ClassObject.ItemAdded, AddressOf CaseDockets_ItemAdded
            RemoveHandler _ClassObject.ItemRemoved, AddressOf CaseDockets_ItemRemoved
            RemoveHandler _ClassObject.BaseItemChanged, AddressOf Casedockets_ChildChanged
        End If
        If Not _AddNewRow Is Nothing Then
            _AddNewRow.Dispose()
            _AddNewRow = Nothing
        End If



        If Not Me.DocketTextBox Is Nothing Then
            Me.DocketTextBox.Dispose()
        End If
        If Not _DateBoxEditor Is Nothing Then
            RemoveHandler _DateBoxEditor.KeyDown, AddressOf DateBoxEditor_KeyDown
            _DateBoxEditor.Dispose()
            _DateBoxEditor = Nothing
        End If
        If _docketColors IsNot Nothing Then _docketColors.Clear()
        _docketColors = Nothing
        _LastItemRemoved = Nothing
        _CaseDockets = Nothing

    End Sub

    ''' <summary>
    ''' Clears _InFormLoad before sizing, since AutoSizeFGDockets does nothing while it is set. The
    ''' control stays hidden under a wait cursor while the first rows are sized and focus is placed.
    ''' Spell checking of the docket editor follows the court setting when a main form hosts the
    ''' control.
    ''' </summary>
    Private Sub ucCaseDocketGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Application.UseWaitCursor = True
        Me.Visible = False
        _InFormLoad = False
        _AutoResizeTop = -1
        _AutoResizeBottom = -1
        ' Initial the Number of Lines to be used in the Flex Grid.
        AutoSizeFGDockets()
        SetNewEntryFocus()

        Dim MainForm As frmMain = CourtGlobal.RetrieveParentFrmMain(Me)
        If Not MainForm Is Nothing Then
            MainForm.SpellChecker_SetActiveSpellChecking(DocketTextBox, CourtGlobal.Settings.CheckCaseDocketSpelling)
        End If
        Me.Visible = True
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Moves to the entry cell only if fgNewDocket actually took focus. When another window, such
    ''' as a lookup form, is in front, the focus call fails and the selection is left alone.
    ''' </summary>
    Public Sub SetNewEntryFocus()
        'When a ListForm  Opens in Front like "Get Docket Code Lookup Form" with this thread
        'we can avoid it by checking if our GridNewDocket is focued
        'http://msdn.microsoft.com/en-us/library/1kxzyfw6.aspx
        fgNewDocket.Focus()
        If fgNewDocket.Focused Then
            fgNewDocket.Row = 1
            If fgNewDocket.Row >= 1 Then
                fgNewDocket.Col = eColumnNameIndex.DocketText
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every ReadOnlyBeingSet notice is cancelled here.
    ''' </summary>
    Private Sub ucCaseDocketGrid_ReadOnlyBeingSet(ByVal sender As Object, ByVal e As ReadOnlyBeingSetEventArgs) Handles Me.ReadOnlyBeingSet

        'frequency of sort is not yet fast enough
        e.Cancel = True

    End Sub

    ''' <summary>
    ''' Keeps editing and adding in step with ReadOnly; the AllowAddNew setter also hides or shows
    ''' the entry grid.
    ''' </summary>
    Private Sub ucCaseDocketGrid_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReadOnlyChanged

        AllowEditing = Not Me.ReadOnly
        AllowAddNew = Not Me.ReadOnly

    End Sub

    ''' <summary>
    ''' A resize can change which rows are visible and how text wraps, so the sized range is reset
    ''' and the visible rows are sized again.
    ''' </summary>
    Private Sub ucCaseDocketGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            If Not Me.fgDockets.IsDisposed Then
                _AutoResizeBottom = -1
                _AutoResizeTop = -1
                Me.AutoSizeFGDockets()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the collection, not the grid, then rebinds. In add-new mode the key starts with
    ''' InsertOrder DESC so just-added dockets stay on top. Date descending goes to
    ''' SortByDateSequence; other keys add DocketSequenceNumber as a tie-breaker. For example, text
    ''' ascending gives "InsertOrder DESC, DocketText,DocketSequenceNumber". Nothing happens while
    ''' AllowResort is False.
    ''' </summary>
    Public Sub ReSort()
        If Not fgDockets Is Nothing AndAlso Not fgDockets.IsDisposed AndAlso AllowResort AndAlso Not CaseDockets Is Nothing Then
            Dim lsSortString As New StringBuilder()
            FreezePainting(fgDockets, True) ' sure to set this false before we exit
            If AllowAddNew Then
                lsSortString.Append("InsertOrder DESC, ")
                ' The column name is looked up by the sort column's index, from fgNewDocket in
                ' add-new mode and from fgDockets otherwise.
                lsSortString.Append(fgNewDocket.Cols(_SortColumn).Name)
                If _SortOrder = SortFlags.Descending Then lsSortString.Append(" DESC")
                'rank the order by DocketDate ranking, DocketSequence ranking
                If lsSortString.ToString = "InsertOrder DESC, DocketDate DESC" Then
                    CaseDockets.SortByDateSequence()
                Else
                    lsSortString.Append(",DocketSequenceNumber")
                    If _SortOrder = SortFlags.Descending Then lsSortString.Append(" DESC")
                    CaseDockets.Sort(lsSortString.ToString)
                End If
                fgNewDocket.ShowSortAt(_SortOrder, _SortColumn)
            Else

                lsSortString.Append(fgDockets.Cols(_SortColumn).Name)
                If _SortOrder = SortFlags.Descending Then lsSortString.Append(" DESC")
                'rank the order by DocketDate ranking, DocketSequence ranking
                If lsSortString.ToString = "DocketDate DESC" Then
                    CaseDockets.SortByDateSequence()
                Else
                    lsSortString.Append(",DocketSequenceNumber")
                    If _SortOrder = SortFlags.Descending Then lsSortString.Append(" DESC")
                    CaseDockets.Sort(lsSortString.ToString)
                End If
                fgDockets.ShowSortAt(_SortOrder, _SortColumn)

            End If
            bResortNeeded = False
            Bind()
            FreezePainting(fgDockets, False)

        End If

    End Sub
    ''' <summary>
    ''' Writes an edited list cell back to its docket. For DocketText, a FinishedEdit from the text
    ''' box cancels the edit and restores the stored text. Otherwise, clearing non-empty text asks
    ''' for confirmation, a chosen docket code is applied, and the docket is saved and its row
    ''' re-sized. A DocketDate edit takes the editor's value and reselects the same docket.
    ''' </summary>
    Private Sub fgDockets_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgDockets.AfterEdit
        Try
            If mbLoading Then Exit Sub

            ' Header rows and rows beyond the collection's count are ignored.
            If fgDockets.Row < fgDockets.Rows.Fixed Or fgDockets.Row - fgDockets.Rows.Fixed > Me.CaseDockets.Count() - 1 Then Exit Sub
            Dim oCaseDocket As cCaseDocket = GetActiveCasedocket()

            Select Case e.Col
                Case eColumnNameFGCol.DocketText
                    If DocketTextBox.FinishedEdit Then
                        e.Cancel = True
                        fgDockets.Rows(fgDockets.Row).Item(eColumnNameFGCol.DocketText) = oCaseDocket.DocketText
                    Else
                        If (Not oCaseDocket.DocketText = String.Empty AndAlso DocketTextBox.Text = String.Empty) AndAlso MessageBox.Show("Are you sure you want to delete the docket text from this entry?", "Confirm Delete Docket Text", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            DocketTextBox.Text = oCaseDocket.DocketText
                        End If
                        fgDockets.Rows(fgDockets.Row).Item(eColumnNameFGCol.DocketText) = DocketTextBox.Text
                        If DocketTextBox.DocketCodeID <> 0 Then
                            oCaseDocket.DocketCodeID = DocketTextBox.DocketCodeID
                        End If
                        oCaseDocket.DocketText = DocketTextBox.Text
                        oCaseDocket.Save()
                        fgDockets.AutoSizeRow(e.Row)
                    End If
                Case eColumnNameFGCol.DocketDate

                    oCaseDocket.DocketDate = _DateBoxEditor.Value
                    SelectfgDocketsRowByCaseDocket(oCaseDocket)

            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(New System.ApplicationException("Error Updating Case Docket Row " & CType(fgDockets.Row, String) & ": " & ex.Message, ex))
        End Try
    End Sub

    Private Sub fgDockets_AfterScroll(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgDockets.AfterScroll
        AutoSizeFGDockets()
    End Sub

    ''' <summary>
    ''' Tells the parent control which docket is selected and clears the entry grid's selection. It
    ''' refreshes the row, which also sets the selected-header colour, then raises
    ''' SelectedCaseDocketChanged. It does nothing while loading or when the row is outside the
    ''' collection.
    ''' </summary>
    Private Sub fgDockets_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgDockets.AfterSelChange

        Try
            If CaseDockets Is Nothing Then Exit Sub
            If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub

            If fgDockets.Row < 0 Or fgDockets.Row - fgDockets.Rows.Fixed > Me.CaseDockets.Count() - 1 Then Exit Sub
            If mbLoading Then Exit Sub
            fgNewDocket.Row = -1

            If Not Me.ParentControl Is Nothing Then
                Dim oCaseDocket As cCaseDocket = GetActiveCasedocket()
                ParentControl.DocketSelection = oCaseDocket
            End If
            RefreshRow(fgDockets.Row)
            RaiseEvent SelectedCaseDocketChanged(fgDockets, EventArgs.Empty)
        Catch ex As Exception
            CourtGlobal.ShowError(New System.ApplicationException("Error On DocketGrid Selection Change (Row: " & fgDockets.Row.ToString & "): " & ex.Message, ex))
        End Try

    End Sub

    ''' <summary>
    ''' Saves the docket being left, since the selection has not moved yet, unless auto-docketing is
    ''' on. A blank docket (no code, no text) whose old range started at row 1 is not saved. It is
    ''' also skipped while loading or while the sequence methods move rows.
    ''' </summary>
    Private Sub fgDockets_BeforeSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgDockets.BeforeSelChange
        Try
            If mbLoading OrElse _SuspendSaving Then Return
            If fgDockets.Row < fgDockets.Rows.Fixed Or fgDockets.Row - fgDockets.Rows.Fixed > Me.CaseDockets.Count() - 1 Then Exit Sub

            Dim oCaseDocket As cCaseDocket = GetActiveCasedocket()

            If oCaseDocket Is Nothing Then Exit Sub
            'No need to autosave a blank case docket row or when autosave is enabled
            If e.OldRange.r1 = 1 AndAlso oCaseDocket.DocketCodeID = 0 AndAlso oCaseDocket.DocketText = "" Then
                'do nothing quietly
            ElseIf Not CourtGlobal.Globals.AutoDocketing Then
                oCaseDocket.Save()
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Header clicks on fgDockets never use the grid's own sort. Clicking the current column flips
    ''' the order, and a new column starts ascending; the collection is then resorted.
    ''' </summary>
    Private Sub fgDockets_BeforeSort(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgDockets.BeforeSort
        If fgDockets.IsDisposed Then Exit Sub
        If e.Col = _SortColumn Then
            If _SortOrder = SortFlags.Descending Then
                _SortOrder = SortFlags.Ascending
            Else
                _SortOrder = SortFlags.Descending
            End If
        Else
            _SortColumn = CType(e.Col, eColumnNameFGCol)
            _SortOrder = SortFlags.Ascending
        End If
        e.Cancel = True
        e.Handled = True
        ReSort()

    End Sub

    ''' <summary>
    ''' Grows the edited row while typing, so the text measured at the column's visible width minus
    ''' 2 fits. For example, text measuring 30 pixels high raises a 20-pixel row to 34. The row is
    ''' never shrunk here. The measuring sits in a Finally, so it runs once the empty Try finishes.
    ''' </summary>
    Private Sub fgDockets_ChangeEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDockets.ChangeEdit
        Try
            FreezePainting(fgDockets, True)
            Using lg As Drawing.Graphics = fgDockets.CreateGraphics
                Try

                Finally
                    Dim lSF As New Drawing.StringFormat
                    Dim lWidth As Integer = (fgDockets.Cols(fgDockets.Col).WidthDisplay - 2)
                    Dim lText As String = fgDockets.Editor.Text
                    Dim lsize As Drawing.SizeF = lg.MeasureString(lText, fgDockets.Font, lWidth, lSF)
                    Dim lRow As Row = fgDockets.Rows(fgDockets.Row)
                    'editing is non wordwrap (1 line), but the height is set from the text
                    If (lsize.Height + 4) > lRow.HeightDisplay Then
                        lRow.HeightDisplay = CInt(lsize.Height) + 4
                    End If
                End Try
            End Using

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            FreezePainting(fgDockets, False)
        End Try
    End Sub

    Private Sub fgDockets_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDockets.DoubleClick
        If Not fgDockets.AllowEditing AndAlso fgDockets.HitTest.Row >= fgDockets.Rows.Fixed Then
            RaiseEvent DoubleClick(fgDockets, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Keyboard commands for the list. Up, PageUp or Home at the top hand focus to the entry row
    ''' when adding is allowed. Ctrl+Up and Ctrl+Down move the docket's sequence. The court key
    ''' bindings cover lookup, audit, field info, find, highlight, today's date, refresh and delete,
    ''' and Shift+F10 opens the context menu at the current cell.
    ''' </summary>
    Private Sub fgDockets_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgDockets.KeyDown
        If e.KeyData = CourtGlobal.CourtKeys.StartEdit Then
            ' The start-edit key is turned into a Tab keystroke and the original key is swallowed.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
        ElseIf e.KeyData = CourtGlobal.CourtKeys.DoLookup Then
            ShowDocketLookup(fgDockets)
        ElseIf e.KeyData = Keys.Up OrElse e.KeyData = Keys.PageUp Then
            If fgDockets.Row <= fgDockets.Rows.Fixed AndAlso AllowAddNew Then
                fgDockets.Row = -1
                fgNewDocket.Focus()
                fgNewDocket.Row = 1
                e.Handled = True
            End If
        ElseIf e.KeyData = CourtGlobal.CourtKeys.ViewAudit Then
            ShowActiveCellAudit()
        ElseIf e.KeyData = CourtGlobal.CourtKeys.FieldInfo Then
            ShowActiveCellFieldInfo()
        ElseIf e.KeyData = (Keys.Control Or Keys.Up) Then
            Me.IncreaseSelectedDocketSequence()
            e.Handled = True
        ElseIf e.KeyData = (Keys.Control Or Keys.Down) Then
            Me.DecreaseSelectedDocketSequence()
            e.Handled = True
        ElseIf e.KeyData = Keys.Home Then
            If AllowAddNew Then
                fgDockets.Row = -1
                fgNewDocket.Focus()
                fgNewDocket.Row = 1
                e.Handled = True
            End If
        ElseIf e.KeyData = CourtGlobal.CourtKeys.DocketFind Then
            If TypeOf ParentControl Is ucCaseDocketGridControl Then
                ParentControl.FocusOnFind()
            End If
        ElseIf e.KeyData = CourtGlobal.CourtKeys.DocketFindNext Then
            If TypeOf ParentControl Is ucCaseDocketGridControl Then
                ParentControl.Find()
            End If
        ElseIf e.KeyData = CourtGlobal.CourtKeys.DocketHighlight Then
            ToggleActiveHighlight()
        ElseIf e.KeyData = CourtGlobal.CourtKeys.SetCurrentDate Then
            If Not Me.ReadOnly Then
                Dim Docket As cCaseDocket = GetActiveCasedocket()
                Docket.DocketDate = CourtGlobal.Globals.Database.GetCurrentDateTime().ToShortDateString
                If _AddNewRow Is Docket Then
                    fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketDate) = Docket.DocketDate
                End If
            End If
        ElseIf e.KeyData = CourtGlobal.CourtKeys.RefreshScreen Then
            Bind()
        ElseIf e.KeyData = CourtGlobal.CourtKeys.DeleteRow OrElse e.KeyData = CourtGlobal.CourtKeys.DeleteRowForce Then
            DeleteCurrentDocketRow()
        ElseIf e.KeyData = (Keys.Shift Or Keys.F10) Then
            Dim lCaseDocket As cCaseDocket = GetActiveCasedocket()
            Dim lEventArgs As New ContextMenuRequestedEventArgs(lCaseDocket, fgDockets.PointToScreen(New Point(Me.fgDockets.GetCellRect(Me.fgDockets.Row, Me.fgDockets.Col).X, Me.fgDockets.GetCellRect(Me.fgDockets.Row, Me.fgDockets.Col).Y)))
            RaiseEvent ContextMenuRequested(sender, lEventArgs)

        End If

    End Sub

    ''' <summary>
    ''' While a cell editor is open, only find, find-next and highlight keys are acted on.
    ''' </summary>
    Private Sub fgDockets_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fgDockets.KeyDownEdit
        Dim ldtb As DocketEntryTextBox = Me.DocketTextBox
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.DocketFind
                If TypeOf ParentControl Is ucCaseDocketGridControl Then
                    ParentControl.FocusOnFind()
                End If
            Case CourtGlobal.CourtKeys.DocketHighlight
                ToggleActiveHighlight()
            Case CourtGlobal.CourtKeys.DocketFindNext
                If TypeOf ParentControl Is ucCaseDocketGridControl Then
                    ParentControl.Find()
                End If
        End Select
        Exit Sub


    End Sub

    ''' <summary>
    ''' Shows the docket code as a tooltip while the mouse is over column index 5 of a data row. Any
    ''' other position sets an empty tooltip, which clears it.
    ''' </summary>
    Private Sub fgDockets_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgDockets.MouseMove
        If fgDockets.IsDisposed Then Exit Sub
        Dim LToolTip As String = ""

        If fgDockets.MouseCol = 5 AndAlso fgDockets.MouseRow >= fgDockets.Rows.Fixed Then
            Dim oCaseDocket As cCaseDocket = TryCast(fgDockets.Rows(fgDockets.MouseRow).UserData, cCaseDocket)
            If Not oCaseDocket Is Nothing AndAlso Not oCaseDocket.DocketCodeObject Is Nothing Then
                LToolTip = "Docket Code: " & oCaseDocket.DocketCodeObject.DocketCode
            End If
        End If

        ttpToolTip1.SetToolTip(Me.fgDockets, LToolTip)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Selects the clicked data row first, so a right-click menu acts on the docket under the mouse
    ''' rather than the previous selection.
    ''' </summary>
    Private Sub fgDockets_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgDockets.MouseUp

        If fgDockets.IsDisposed Then Exit Sub
        Dim info As HitTestInfo = fgDockets.HitTest(e.Location)
        If info.Row >= fgDockets.Rows.Fixed AndAlso info.Row <> fgDockets.Row Then
            fgDockets.Row = info.Row
        End If
        If fgDockets.Row >= fgDockets.Rows.Fixed AndAlso e.Button = System.Windows.Forms.MouseButtons.Right Then

            RaiseEvent ContextMenuRequested(Me, New ContextMenuRequestedEventArgs(GetActiveCasedocket, Me.PointToScreen(e.Location)))
        End If

    End Sub

    ''' <summary>
    ''' Dockets with a case note get a gold 16-pixel triangle in the top-left corner of their
    ''' DocketText cell. The cell is drawn normally first, then the triangle through (x, y+16), (x,
    ''' y) and (x+16, y).
    ''' </summary>
    Private Sub fgDockets_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fgDockets.OwnerDrawCell
        If _
                e.Col = eColumnNameFGCol.DocketText AndAlso Not _CaseDockets Is Nothing AndAlso Not _CaseDockets.ParentCase Is Nothing Then

            Dim lCaseDocket As cCaseDocket = DirectCast(fgDockets.Rows(e.Row).UserData, cCaseDocket)
            If Not lCaseDocket Is Nothing AndAlso Not lCaseDocket.CaseNotes.GetNote(lCaseDocket.CaseDocketID) Is Nothing Then

                e.DrawCell()
                Dim loc As Point = New Point(e.Bounds.Left, e.Bounds.Y)
                Dim s As Point() = New Point() {New Point(loc.X, loc.Y + 16), loc, New Point(loc.X + 16, loc.Y)}
                e.Graphics.FillPolygon(Brushes.Gold, s)
            End If
        End If

    End Sub


    Private Sub fgDockets_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDockets.SelChange
    End Sub

    ''' <summary>
    ''' Chooses the editor by column, DocketEntryTextBox for text and the shared date box for dates;
    ''' a read-only control cancels editing.
    ''' </summary>
    Private Sub fgDockets_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDockets.StartEdit

        If Me.ReadOnly Then
            e.Cancel = True
            Exit Sub
        End If

        Try
            Select Case e.Col
                Case eColumnNameFGCol.DocketText
                    mbStartEditing = True
                    fgDockets.Editor = Me.DocketTextBox
                    DocketTextBox.StartEditClearVariables()
                Case eColumnNameFGCol.DocketDate
                    mbStartEditing = True
                    fgDockets.Editor = _DateBoxEditor
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the docket's icon kind to a 16-pixel resource image; unrecognised kinds and a disposed
    ''' grid give Nothing.
    ''' </summary>
    Private Function fgDocuments_ItemImage(ByVal docket As cCaseDocket) As Image

        If docket Is Nothing Then Return Nothing


        Dim lImage As Image = Nothing
        If fgDockets.Disposing OrElse fgDockets.IsDisposed Then Return lImage

        Select Case docket.MyDocketIcon
            Case cCaseDocket.eIcon.CoopAuto
                lImage = My.Resources.autodocket_Coop_16
            Case cCaseDocket.eIcon.CoopManual
                lImage = My.Resources.documentauto_Coop_16
            Case cCaseDocket.eIcon.FenrizaManual
                lImage = My.Resources.Document_Coop_16
            Case cCaseDocket.eIcon.RecordedDocumentSubmitted
                lImage = My.Resources.RecordedDocument_Submitted_16
            Case cCaseDocket.eIcon.RecordedDocumentComplete
                lImage = My.Resources.RecordedDocument_16
            Case cCaseDocket.eIcon.PendingJudge
                lImage = My.Resources.pending_final_doc_16
            Case Else
                lImage = Nothing

        End Select

        Return lImage
    End Function

    ''' <summary>
    ''' Ends grid editing only when the event's sender is a grid.
    ''' </summary>
    Private Sub DocketTextBox_FinishEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DocketTextBox.FinishEdit
        Dim lGrid As C1FlexGrid = TryCast(sender, C1FlexGrid)
        If Not lGrid Is Nothing Then
            lGrid.FinishEditing()
        End If
    End Sub
    ''' <summary>
    ''' Runs before and after a column resize so fgDockets' columns follow the header formed by
    ''' fgNewDocket.
    ''' </summary>
    Private Sub fgNewDocket_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNewDocket.AfterResizeColumn, fgNewDocket.BeforeResizeColumn
        Me.fgDockets.Cols(e.Col).Width = Me.fgNewDocket.Cols(e.Col).Width
        Me.fgDockets.Cols(e.Col).WidthDisplay = Me.fgNewDocket.Cols(e.Col).WidthDisplay
    End Sub

    Private Sub fgNewDocket_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgNewDocket.AfterSort
    End Sub

    ''' <summary>
    ''' In add-new mode fgNewDocket is the visible header, so its header clicks choose the sort. The
    ''' grid's own sort is cancelled, and a manual sort clears the insert orders so new dockets lose
    ''' their pinned top place. That clearing is skipped during an insert, which needs those orders.
    ''' </summary>
    Private Sub fgNewDocket_BeforeSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgNewDocket.BeforeSort

        'overriding these standard flexgrid handler events.
        If e.Col = _SortColumn Then
            If _SortOrder = SortFlags.Descending Then
                _SortOrder = SortFlags.Ascending
            Else
                _SortOrder = SortFlags.Descending
            End If
        Else
            _SortColumn = CType(e.Col, eColumnNameFGCol)
            _SortOrder = SortFlags.Ascending
        End If
        e.Order = C1.Win.C1FlexGrid.SortFlags.None
        If Not _bJustAddedRow Then
            CaseDockets.ClearInsertOrders()
        End If
        ReSort()

    End Sub

    ''' <summary>
    ''' Down, PageDown and End leave the entry row for the top or bottom of the list. The date key
    ''' puts today on the entry row, or on the selected list docket. If that date is later than
    ''' LastDate and the collection's first docket is blank, the blank docket is re-dated too.
    ''' LastDate then follows the new date.
    ''' </summary>
    Private Sub fgNewDocket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgNewDocket.KeyDown
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.DocketFind
                If TypeOf ParentControl Is ucCaseDocketGridControl Then
                    ParentControl.FocusOnFind()
                End If
            Case CourtGlobal.CourtKeys.DocketFindNext
                If TypeOf ParentControl Is ucCaseDocketGridControl Then
                    ParentControl.Find()
                End If
            Case Keys.Down
                If Me.fgDockets.Rows.Count > 0 Then
                    fgNewDocket.Row = -1
                    fgDockets.Row = 0
                    fgDockets.Focus()
                    e.Handled = True
                End If
            Case Keys.PageDown
                If Me.fgDockets.Rows.Count > 0 Then
                    fgNewDocket.Row = -1
                    fgDockets.Row = 0
                    fgDockets.Focus()
                    e.Handled = True
                    SendKeys.Send("{PgDn}")
                End If
            Case Keys.End
                If Me.fgDockets.Rows.Count > 0 Then
                    Me.fgNewDocket.Row = -1
                    Me.fgDockets.Row = Me.fgDockets.Rows.Count - 1
                    fgDockets.Focus()
                    e.Handled = True
                End If
            Case CourtGlobal.CourtKeys.SetCurrentDate
                Dim Docket As cCaseDocket = GetActiveCasedocket()
                Docket.DocketDate = CourtGlobal.Globals.Database.GetCurrentDateTime().ToShortDateString
                If _AddNewRow Is Docket Then
                    fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketDate) = Docket.DocketDate
                Else
                    fgDockets.SetData(Me.fgDockets.Row, eColumnNameFGCol.DocketDate, Docket.DocketDate.ToShortDateString)
                    If LastDate < Docket.DocketDate Then
                        If Me.CaseDockets.Items(0).DocketCodeID = 0 Then
                            Me.CaseDockets.Items(0).DocketDate = Docket.DocketDate
                        End If
                    End If

                End If

                LastDate = Docket.DocketDate.ToShortDateString
            Case CourtGlobal.CourtKeys.DoLookup
                ShowDocketLookup(fgNewDocket)
        End Select


    End Sub
    ''' <summary>
    ''' Entering the entry row clears the list selection and blanks the parent's image viewer and
    ''' docked caption.
    ''' </summary>
    Private Sub fgNewDocket_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgNewDocket.SelChange
        If fgNewDocket.Row > 0 Then
            Me.fgDockets.Row = -1
        End If
        If Not Me.ParentControl Is Nothing _
                Then
            ParentControl.ImageControl.LoadNothing()
            ParentControl.SetDockedCaption(Nothing, True)
        End If
    End Sub

    ''' <summary>
    ''' Chooses the entry editor by column. Starting a date edit also resets the text box's captured
    ''' state, so a docket code picked earlier does not carry over.
    ''' </summary>
    Private Sub fgNewDocket_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNewDocket.StartEdit

        If Me.ReadOnly Then
            e.Cancel = True
            Exit Sub
        End If

        Try
            Select Case e.Col
                Case eColumnNameFGCol.DocketText
                    mbStartEditing = True
                    fgNewDocket.Editor = Me.DocketTextBox
                    DocketTextBox.StartEditClearVariables()
                Case eColumnNameFGCol.DocketDate
                    mbStartEditing = True
                    DocketTextBox.StartEditClearVariables()
                    fgNewDocket.Editor = _DateBoxEditor
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected docket one place up in its sequence, only when the control is not
    ''' read-only and the entry grid is visible. If the sequence number really changed, the row
    ''' moves up one in place instead of a full rebind. The docket is then reselected by ID with
    ''' saving suspended.
    ''' </summary>
    Public Sub IncreaseSelectedDocketSequence()
        If Not Me.ReadOnly AndAlso fgNewDocket.Visible Then
            Dim lDocket As cCaseDocket = GetActiveCasedocket()
            If Not lDocket Is Nothing Then
                Dim lSequence As Integer = lDocket.DocketSequenceNumber

                lDocket.IncreaseSequence()
                If lSequence <> lDocket.DocketSequenceNumber Then
                    If fgDockets.Row > 0 Then
                        fgDockets.Rows.Move(fgDockets.Row, fgDockets.Row - 1)
                    End If
                End If
                _SuspendSaving = True
                fgDockets.Row = FindRowByCaseDocketID(lDocket.CaseDocketID)
                _SuspendSaving = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of IncreaseSelectedDocketSequence. It finds the docket's row first if nothing is
    ''' selected, and moves the row down one only when the sequence changed and the row is not last.
    ''' </summary>
    Public Sub DecreaseSelectedDocketSequence()
        If Not Me.ReadOnly AndAlso fgNewDocket.Visible Then
            Dim lDocket As cCaseDocket = GetActiveCasedocket()
            If Not lDocket Is Nothing Then
                Dim lSequence As Integer = lDocket.DocketSequenceNumber
                lDocket.DecreaseSequence()
                If fgDockets.Row < 0 Then fgDockets.Row = FindRowByCaseDocketID(lDocket.CaseDocketID)
                If lSequence <> lDocket.DocketSequenceNumber Then
                    If fgDockets.Row < fgDockets.Rows.Count - 1 Then
                        fgDockets.Rows.Move(fgDockets.Row, fgDockets.Row + 1)
                    End If
                End If
                _SuspendSaving = True
                fgDockets.Row = FindRowByCaseDocketID(lDocket.CaseDocketID)
                _SuspendSaving = False


            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected docket after a confirmation whose default button is No. The docket is
    ''' deleted, removed from the collection, the collection is saved and the control refreshed.
    ''' Selection then returns to the same index or the nearest row above: deleting row 6 of rows 0
    ''' to 6 leaves rows 0 to 5 and selects 5.
    ''' </summary>
    Public Sub DeleteCurrentDocketRow(Optional ByVal bShowConfirmation As Boolean = True)
        If Not Me.ReadOnly AndAlso CaseDockets.Count >= fgDockets.Row - fgDockets.Rows.Fixed Then
            Dim lCaseDocket As cCaseDocket = GetActiveCasedocket()
            If lCaseDocket Is Nothing Then Exit Sub

            If bShowConfirmation Then
                Dim lMessage As New StringBuilder

                lMessage.AppendLine(String.Format("Are you sure you wish to remove the docket entry {0}?", lCaseDocket.ToString))
                If lCaseDocket.DocumentCount <> 0 Then lMessage.AppendLine(String.Format("This docket has {0} images.", lCaseDocket.Documents.Count))
                If MessageBox.Show(lMessage.ToString, "Confirm Docket Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Cleared so CaseDockets_ItemRemoved does not mistake this removal for a repeat of an
            ' earlier one.
            _LastItemRemoved = Nothing
            fgDockets.SuspendLayout()
            Dim lSelectedDocket As Integer = fgDockets.Row

            lCaseDocket.Delete(True)

            Me.CaseDockets.Remove(lCaseDocket.ID)
            CaseDockets.Save()
            Me.Refresh()

            If fgDockets.Rows.Count > 0 Then
                For lIdx As Integer = lSelectedDocket To 0 Step -1
                    If fgDockets.Rows.Count - 1 >= lIdx Then
                        ' The row is set to -1 first so that selecting the same index still counts
                        ' as a selection change.
                        fgDockets.Row = -1
                        fgDockets.Row = lIdx
                        Exit For
                    End If
                Next
            Else
                fgDockets.Row = -1
            End If

            fgDockets.Focus()
            fgDockets.ResumeLayout()

        End If
    End Sub

    ''' <summary>
    ''' Needs a saved docket (ID above 0). The DocketDate column reports DocketDate, and every other
    ''' column reports DocketText.
    ''' </summary>
    Public Sub ShowActiveCellAudit()
        Dim oCaseDocket As cCaseDocket = GetActiveCasedocket()
        If Not oCaseDocket Is Nothing AndAlso oCaseDocket.ID > 0 Then
            Dim lFieldName As String = ""
            If fgDockets.Col = eColumnNameFGCol.DocketDate Then
                lFieldName = "DocketDate"
            Else
                lFieldName = "DocketText"
            End If
            CourtGlobal.ShowAudit(oCaseDocket.GetTableName, lFieldName, oCaseDocket.ID)
        End If
    End Sub

    ''' <summary>
    ''' Opens the property info dialog modally for the active docket. Unlike the audit view it does
    ''' not need a saved docket, and it picks the field the same way.
    ''' </summary>
    Public Sub ShowActiveCellFieldInfo()
        Dim oCaseDocket As cCaseDocket = Me.GetActiveCasedocket
        If Not oCaseDocket Is Nothing Then
            Dim lFieldName As String = ""
            If fgDockets.Col = eColumnNameFGCol.DocketDate Then
                lFieldName = "DocketDate"
            Else
                lFieldName = "DocketText"
            End If

            Using lfrm As New FENRIZA.DradaNo.frmClassPropertyInfo
                lfrm.ClassInfoControl.SelectedObject = oCaseDocket
                lfrm.ClassInfoControl.SelectedField = lFieldName
                lfrm.ClassInfoControl.SourceControl = fgDockets
                lfrm.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Opens the docket code lookup for a data or entry row, listing the court type's codes when
    ''' the case has one and all codes otherwise. On OK it starts editing the row's DocketText,
    ''' which installs the text box, and passes it the chosen code. The message appears only when
    ''' the lookup form cannot be created.
    ''' </summary>
    Public Sub ShowDocketLookup(ByVal pGrid As C1FlexGrid)
        If pGrid.Disposing OrElse pGrid.Row <= 0 Then Exit Sub
        Dim lfrmLookup As DradaNo.frmLookup = CourtGlobal.InitLookupForm("tblCaseDocket", "DocketCodeID")

        If Not lfrmLookup Is Nothing Then

            If Me.CaseDockets.ParentCase.CourtTypeID > 0 Then
                lfrmLookup.DataSource = Me.CaseDockets.ParentCase.CourtType.DocketCodes
            Else
                lfrmLookup.DataSource = CourtGlobal.Globals.DocketCodes

            End If
            If lfrmLookup.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If Not Me.ReadOnly Then

                    pGrid.Select(pGrid.Row, eColumnNameIndex.DocketText)
                    pGrid.StartEditing()

                    Dim mDocketCode As cDocketCode = CourtGlobal.Globals.DocketCodes.Item(CInt(lfrmLookup.SelectedValue))
                    DocketTextBox.SetDocketCode(mDocketCode.DocketCode)
                End If
            End If
        Else
            MessageBox.Show("Cannot Launch Docket Code Lookup." & ControlChars.CrLf & _
            "Field Defaults Have not been set up for tblCaseDocket.DocketCode!", "tblFieldDefaults Invalid", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Flips the active docket's highlight and saves it; the resulting Highlight property change
    ''' reaches UpdateGridRow and repaints the row.
    ''' </summary>
    Public Sub ToggleActiveHighlight()

        If Not Me.ReadOnly Then
            Dim lCD As cCaseDocket = Me.GetActiveCasedocket
            If Not lCD Is Nothing Then
                lCD.Highlight = Not lCD.Highlight
                lCD.Save()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Resets the entry row and clears the editor text while keeping the caller's mbLoading value.
    ''' Layout is suspended and resumed only when the caller was not already loading, so nested
    ''' calls leave an outer suspension alone.
    ''' </summary>
    Public Sub AddEditRow()
        Dim BLoad As Boolean = mbLoading
        If Not Me.AllowAddNew Then Exit Sub
        Try
            If Not BLoad Then
                fgDockets.SuspendLayout()
            End If
            mbLoading = True
            If Not _InFormLoad Then

            End If
            InitAddNewRow()
            DocketTextBox.Text = ""

        Catch ex As Exception
            mbLoading = BLoad
            CourtGlobal.ShowError(ex)
        Finally
            If Not BLoad Then
                fgDockets.ResumeLayout()
            End If
        End Try
        mbLoading = BLoad

    End Sub

    ''' <summary>
    ''' A selected list row wins, then the entry row's unsaved docket; Nothing when neither grid has
    ''' a data row selected.
    ''' </summary>
    Public Function GetActiveCasedocket() As cCaseDocket
        Dim lrCaseDocket As cCaseDocket = Nothing
        If fgDockets.Row >= fgDockets.Rows.Fixed Then
            lrCaseDocket = DirectCast(fgDockets.Rows(fgDockets.Row).UserData, cCaseDocket)
        ElseIf fgNewDocket.Row >= fgNewDocket.Rows.Fixed Then
            lrCaseDocket = _AddNewRow
        End If
        Return lrCaseDocket


    End Function
    ''' <summary>
    ''' Returns the docket stored on the given fgDockets row, or Nothing for a row without one, such
    ''' as a header.
    ''' </summary>
    Public Function GetCaseDocketForRow(ByVal pRow As Integer) As cCaseDocket
        Return CType(fgDockets.Rows(pRow).UserData, cCaseDocket)
    End Function

    ''' <summary>
    ''' Picks a child of the case of the given type. A single child is taken directly. Otherwise a
    ''' lookup lists the children with the given field plus a hidden ID field named from the type
    ''' name without its first letter. For example, a type named cCaseFoo gives CaseFooID and asks
    ''' "To which Foo should this docket be associated?". Cancelling or an error returns Nothing.
    ''' </summary>
    Private Function DisplayCollectionClass(ByRef pcSingleTargetType As Type, ByVal psFieldName As String) As FENRIZABaseClassItem
        Dim lCaseClass As FENRIZABaseClassItem = Nothing
        Dim lcSourceCollection As IPTGBaseClassCollection
        Dim lColumnInfo As DradaNo.FENRIZAColumnInfo
        Dim lColumnInfo2 As DradaNo.FENRIZAColumnInfo
        Dim liSelClassID As Integer = 0

        Try
            ' Find the collection of Children we are searching for
            lcSourceCollection = CaseDockets.ParentCase.GetChildCollection(pcSingleTargetType, True)(0)
            If Not lcSourceCollection Is Nothing Then
                If lcSourceCollection.Count = 1 Then
                    ' Pick up the first record
                    lCaseClass = DirectCast(lcSourceCollection.InnerList(0), FENRIZABaseClassItem)
                Else
                    ' Launch the Lookup Screen for Collection and select the one the user wants
                    Using lfrmLookup As New DradaNo.frmLookup("", Nothing)
                        lfrmLookup.DataSource = lcSourceCollection
                        Dim lcParentTypeIDFieldName As String = pcSingleTargetType.Name.Substring(1) & "ID"

                        lColumnInfo = New DradaNo.FENRIZAColumnInfo(psFieldName)
                        lColumnInfo2 = New DradaNo.FENRIZAColumnInfo(lcParentTypeIDFieldName)
                        lfrmLookup.LookupControl.GridColumns.Add(lColumnInfo)
                        lfrmLookup.LookupControl.GridColumns.Add(lColumnInfo2)
                        lfrmLookup.Text = "To which " & pcSingleTargetType.Name.Substring(1).Replace("Case", "") & " should this docket be associated?"

                        'hide the foreign key info
                        lColumnInfo2.Hidden = True
                        lColumnInfo2.ShowOnSearch = False
                        lfrmLookup.LookupControl.ValueFieldName = lcParentTypeIDFieldName

                        lfrmLookup.LookupControl.ShowSearch = True
                        If lfrmLookup.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            liSelClassID = CInt(lfrmLookup.SelectedValue)
                            lCaseClass = CaseDockets.ParentCase.GetChild(pcSingleTargetType, liSelClassID, True)
                        End If
                    End Using
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
        Return lCaseClass

    End Function
    ''' <summary>
    ''' Same priority as GetActiveCasedocket: the list grid when it has a selected data row, else
    ''' the entry grid, else Nothing.
    ''' </summary>
    Private Function GetActiveGrid() As C1FlexGrid
        If fgDockets.Row >= fgDockets.Rows.Fixed Then

            Return fgDockets
        ElseIf fgNewDocket.Row >= fgNewDocket.Rows.Fixed Then
            Return fgNewDocket
        Else
            Return Nothing
        End If


    End Function

    ''' <summary>
    ''' Copies the code and its text to the active docket and the editor. The date is set to today
    ''' only when LastDate is empty. The result is False on every path.
    ''' </summary>
    Private Function RADDocketFound(ByRef pcDocketCode As cDocketCode) As Boolean
        Dim mlResult As Boolean = True
        Try
            Dim lCaseDocket As cCaseDocket = GetActiveCasedocket()
            lCaseDocket.DocketCodeID = pcDocketCode.DocketCodeID
            lCaseDocket.DocketText = pcDocketCode.DocketText

            If LastDate = String.Empty Then
                LastDate = CourtGlobal.Globals.Database.GetCurrentDateTime().ToShortDateString
                lCaseDocket.DocketDate = CDate(LastDate)
            End If

            DocketTextBox.Text = pcDocketCode.DocketText
            mlResult = False ' should always add a new record

        Catch ex As Exception
            mlResult = False
            CourtGlobal.ShowError(ex)
        End Try
        Return mlResult
    End Function
    ''' <summary>
    ''' Handles the set-current-date key inside the date editor. It dates the active docket with the
    ''' data layer's current date and writes that date into the current fgDockets row.
    ''' </summary>
    Private Sub DateBoxEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try

            If Not TypeOf sender Is FENRIZADateBox Then
                Exit Sub
            End If
            If e.KeyData = CourtGlobal.CourtKeys.SetCurrentDate Then
                Dim lCaseDocket As cCaseDocket = GetActiveCasedocket()
                lCaseDocket.DocketDate = CDate(FENRIZA.Court.Business.CourtDataLayer.CurrentDate.ToShortDateString)
                fgDockets.SetData(fgDockets.Row, eColumnNameFGCol.DocketDate, lCaseDocket.DocketDate.ToShortDateString)
            End If
            Exit Sub
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a finished entry-row edit into a new docket. Date edits only update the unsaved
    ''' docket. A DocketText edit on an unsaved docket takes the code from the text box, or a free
    ''' default code when text was typed without one, and falls back to the cell text. It then
    ''' inserts the docket at position 0, saves, resorts and prepares a new blank entry.
    ''' </summary>
    Private Sub fgNewDocket_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgNewDocket.AfterEdit
        ' Ignore any Property Changes during initial Load
        If _AddNewRow Is Nothing Then Exit Sub

        Select Case e.Col
            Case eColumnNameFGCol.DocketText
                ' Add Row in on After Edit
                If DocketTextBox.FinishedEdit Then
                    e.Cancel = True
                    fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketText) = ""
                    fgNewDocket.Focus()
                    Exit Sub
                End If

        End Select

        _AddNewRow.DocketDate = CDate(fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketDate)).Date
        If Not CaseDockets.ParentCase Is Nothing _
                Then
            _AddNewRow.CaseID = CaseDockets.ParentCase.CaseID
        End If
        ' Capture the Data the Row and Set a flag to add a copy after a Bind Operation
        If e.Col = eColumnNameFGCol.DocketText AndAlso _AddNewRow.CaseDocketID <= 0 Then

            _AddNewRow.DocketCodeID = DocketTextBox.DocketCodeID
            If _AddNewRow.DocketCodeID = 0 AndAlso Not FENRIZALib.StringUtils.GetString(fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketText), "") = "" Then
                Dim FreeDefaultID As Integer = CourtGlobal.Globals.DocketCodes.GetFreeTypeID
                _AddNewRow.DocketCodeID = FreeDefaultID
            End If
            If _AddNewRow.DocketText.Trim.Length = 0 Then
                _AddNewRow.DocketText = FENRIZALib.StringUtils.GetString(fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketText), "")

            End If

            ' The next entry defaults to the same date as the docket just added.
            LastDate = _AddNewRow.DocketDate.Date.ToShortDateString
            _bJustAddedRow = True
            Try
            fgNewDocket.SuspendLayout()
            fgNewDocket.Clear(ClearFlags.Content, 1, 0, fgNewDocket.Rows.Count - 1, fgNewDocket.Cols.Count - 1)
            ' The highest insert order puts the new docket first under ReSort's "InsertOrder DESC"
            ' key.
            _AddNewRow.InsertOrder = CaseDockets.GetNextInsertOrder
            CaseDockets.Insert(0, _AddNewRow)
            _AddNewRow.Save()
            ' Released before InitAddNewRow runs, because InitAddNewRow disposes whatever
            ' _AddNewRow still holds and would otherwise dispose the docket just added to the
            ' collection.
            _AddNewRow = Nothing
            CaseDockets.Save()
            ReSort()
            InitAddNewRow()
            Finally
                fgNewDocket.ResumeLayout()
                ' The flag is reset in the Finally so a failed save does not leave later additions
                ' treated as part of this insert.
                _bJustAddedRow = False
            End Try
        End If
    End Sub

    Private Sub _DocketTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _DocketTextBox.LostFocus

    End Sub

    Private Sub fgNewDocket_Click(ByVal sender As Object, ByVal e As EventArgs) Handles fgNewDocket.Click

    End Sub

    Private Sub fgNewDocket_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles fgNewDocket.GotFocus

    End Sub

    Private Sub fgNewDocket_RowColChange(ByVal sender As Object, ByVal e As EventArgs) Handles fgNewDocket.RowColChange

    End Sub

    Private Sub fgNewDocket_StartDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fgNewDocket.StartDrag

    End Sub
End Class
