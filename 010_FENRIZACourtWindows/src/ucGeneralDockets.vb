' Shows a case's dockets in a C1FlexGrid, one row per docket, in the order kept by a cDocketOrder
' sorter. Assigning CaseObject wires the case's child events through WithEvents, fills the sorter,
' builds the judge's highlight colors and reloads every row. After that, docket added, removed,
' changed and saved events update single rows instead of reloading. RefreshRow is the one place
' where a row's cells, visibility, icon, header style and back color are written from the docket
' held in row.UserData. The _loading flag stops change events from being handled while rows are
' being written, and a double-click raises ShowCaseDocketsTab.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class ucGeneralDockets

#Region "Form Variables"

    ''' <summary>
    ''' The parameterless constructor is private, so it only runs through New(pCase). It registers
    ''' five named header styles that RefreshRow later applies to column 0. Any exception while
    ''' adding them is swallowed, which leaves the grid with whatever styles were added before the
    ''' error.
    ''' </summary>
    Private Sub New()
        MyBase.New()

        'Init Form
        InitializeComponent()

        CourtGlobal.SetGridColors(fgDockets, "")
        fgDockets.Enabled = True
        ' CheckForIllegalCrossThreadCalls is a shared Control setting, so turning it off affects
        ' every control in the process, not only this one.
        CheckForIllegalCrossThreadCalls = False

        Try
            ' Each style is derived from the built-in "Fixed" style, so it keeps the header look
            ' and only overrides the back color and alignment.
            With fgDockets.Styles.Add("HiddenImage", "Fixed")

                .BackColor = Color.Yellow
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

            End With

            With fgDockets.Styles.Add("HiddenDocket", "Fixed")
                .BackColor = Color.Red
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

            End With

            With fgDockets.Styles.Add("AlwaysShow", "Fixed")
                .BackColor = Color.Blue
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

            End With

            With fgDockets.Styles.Add("HiddenImagePartial", "Fixed")
                .BackColor = Color.Orange
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

            End With

            With fgDockets.Styles.Add("SealedImage", "Fixed")
                .BackColor = Color.FromArgb(174, 83, 185)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

            End With

            fgDockets.DoubleBuffer = True

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Me.New() runs first so the grid and its styles exist before the CaseObject setter calls
    ''' SetupDisplay, which fills the grid.
    ''' </summary>
    Public Sub New(ByVal pCase As cCase)
        Me.New()
        CaseObject = pCase
        CheckForIllegalCrossThreadCalls = False
    End Sub

#End Region

#Region "Declarations"

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new object moves the Handles clauses below
    ''' onto that object.
    ''' </summary>
    Private WithEvents _case As cCase
    Private WithEvents _caseDockets As cCaseDockets
    Private _loading As Boolean

    ''' <summary>
    ''' Maps a DocketCodeID to the judge's highlight Color. InitDocketColors rebuilds it on every
    ''' CaseObject assignment.
    ''' </summary>
    Private _docketColors As Hashtable = New Hashtable

    Private _SortColumn As Integer = 2
    Private _SortOrder As SortFlags = SortFlags.Descending

    Private _reload As Boolean = False

    ''' <summary>
    ''' The sorter's CaseDocketMoved event moves grid rows, which keeps the grid aligned with the
    ''' sorter's order.
    ''' </summary>
    Private WithEvents _docketSorter As cDocketOrder = Nothing

#End Region


#Region " Events "


    ''' <summary>
    ''' Event that Fires when a docket is dblclicked in the grid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event ShowCaseDocketsTab(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Properties"

    ''' <summary>
    ''' The sorter is created on first access and kept for the life of the control, so the same
    ''' instance serves every case assigned later.
    ''' </summary>
    Public ReadOnly Property DocketSorter() As cDocketOrder
        Get
            If _docketSorter Is Nothing Then
                _docketSorter = New cDocketOrder
            End If
            Return _docketSorter
        End Get
    End Property


    ''' <summary>
    ''' The setter always ends in SetupDisplay, so assigning the same case again still forces a full
    ''' reload. The sorter is refilled only when the CaseDockets collection object differs from the
    ''' cached one. Assigning Nothing clears _caseDockets, and SetupDisplay then clears the grid.
    ''' </summary>
    Public Property CaseObject As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            If value IsNot _case Then
                _case = value
            End If

            If Not (_case Is Nothing) Then
                If Not (_caseDockets Is _case.CaseDockets) Then
                    _caseDockets = _case.CaseDockets

                    DocketSorter.InsertDockets(_caseDockets)
                End If
            Else
                _caseDockets = Nothing
            End If

            SetupDisplay()
        End Set
    End Property

    Public ReadOnly Property CaseDockets As cCaseDockets
        Get
            Return _caseDockets
        End Get
    End Property

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' A docket whose ID is 0 or less is ignored here. It gets its row when HandleNewChildSaved
    ''' passes the saved item to the same Add_Insert_Row.
    ''' </summary>
    Private Sub HandleChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _case.ChildAdded
        If fgDockets.IsDisposed = True OrElse fgDockets.Disposing = True Then
            Exit Sub
        End If
        If TypeOf e.ItemAdded Is cCaseDocket AndAlso e.ItemAdded.ID > 0 Then
            Me.Add_Insert_Row(DirectCast(e.ItemAdded, cCaseDocket))
        End If
    End Sub

    Private Sub HandleChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _case.ChildRemoved
        If fgDockets.IsDisposed = True OrElse fgDockets.Disposing = True Then
            Exit Sub
        End If
        If TypeOf e.ItemRemoved Is cCaseDocket Then
            ' Sorter indexes count data rows from zero, so the fixed row count is added to get the
            ' grid row. For example, sorter index 3 with one fixed row gives grid row 4.
            Dim nRowIndex As Integer = Me.DocketSorter.IndexByCaseDocketID(e.ItemRemoved.ID) + fgDockets.Rows.Fixed
            If nRowIndex >= 0 Then
                ' The sorter entry is removed before the grid row so the two lists stay in step.
                Me.DocketSorter.RemoveByCasedocketID(e.ItemRemoved.ID)
                fgDockets.Rows.Remove(nRowIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' e.OldIndex and e.NewIndex are used directly as grid row numbers. HandleCaseDocketChanged
    ''' passes Rows.Fixed to ChangeCaseDocket when it triggers a move.
    ''' </summary>
    Private Sub HandleCaseDocketMoved(ByVal sender As Object, ByVal e As CaseDocketMovedEventArgs) Handles _docketSorter.CaseDocketMoved
        If fgDockets.IsDisposed = True OrElse fgDockets.Disposing = True Then
            Exit Sub
        End If
        fgDockets.Rows.Move(e.OldIndex, e.NewIndex)
    End Sub


    ''' <summary>
    ''' The changed property picks the cell to repaint: date or sequence number goes to column 2,
    ''' text to 3, the hide and highlight flags to the header column 0, and document count to the
    ''' icon column 1. Any other property leaves the index at -1, so nothing is redrawn. Events are
    ''' ignored entirely while _loading is set.
    ''' </summary>
    Private Sub HandleCaseDocketChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _case.ChildChanged
        If _loading = False AndAlso fgDockets.IsDisposed = False AndAlso fgDockets.Disposing = False Then
            If TypeOf e.Item Is cCaseDocket Then
                Dim nColumnIndex As Integer = -1
                Dim nMyRowIndex As Integer = Me.DocketSorter.IndexByCaseDocketID(e.Item.ID) + fgDockets.Rows.Fixed

                Select Case e.PropertyName
                    Case "DocketDate", "DocketSequenceNumber"
                        nColumnIndex = 2
                    Case "DocketText"
                        nColumnIndex = 3
                    Case "HideFromWeb", "Highlight", "HideCode"
                        nColumnIndex = 0
                    Case "DocumentCount" 'Had to add this so the icon would change from the camera to not
                        ' SetDocketIcon recomputes MyDocketIcon before RefreshRow calls ItemImage,
                        ' so the icon follows the new document count.
                        DirectCast(e.Item, cCaseDocket).SetDocketIcon()
                        nColumnIndex = 1
                End Select
                If nColumnIndex >= 0 AndAlso nMyRowIndex >= 0 Then
                    ' RefreshRow rewrites the whole row, and Invalidate plus Update then forces an
                    ' immediate repaint of the affected cell.
                    Me.RefreshRow(nMyRowIndex)
                    fgDockets.Invalidate(nMyRowIndex, nColumnIndex)
                    fgDockets.Update()
                End If

                'Re-sort the docket order if the DocketDate Changed or DocketSequenceNumber
                If nColumnIndex = 2 Then
                    ' Only a date or sequence change can move a docket. The sorter then raises
                    ' CaseDocketMoved, and the row that was just refreshed in place is moved to
                    ' its new position.
                    DocketSorter.ChangeCaseDocket(DirectCast(e.Item, cCaseDocket), fgDockets.Rows.Fixed)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The ID check means a docket gets its row once saving has given it a positive ID. The
    ''' duplicate guard in Add_Insert_Row stops a second row if both added and saved events arrive
    ''' for the same docket.
    ''' </summary>
    Private Sub HandleNewChildSaved(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _case.NewChildSaved
        If fgDockets.IsDisposed = True OrElse fgDockets.Disposing = True Then
            Exit Sub
        End If
        If TypeOf e.ItemAdded Is cCaseDocket AndAlso e.ItemAdded.ID > 0 Then
            Me.Add_Insert_Row(DirectCast(e.ItemAdded, cCaseDocket))
        End If
    End Sub

#End Region

#Region " Methods "


    Private Sub Add_Insert_Row(ByVal pCaseDocket As cCaseDocket)
        If fgDockets.IsDisposed = True OrElse fgDockets.Disposing = True Then
            Exit Sub
        End If
        ' Duplicate guard: a docket the sorter already tracks keeps its existing row.
        If DocketSorter.IndexByCaseDocketID(pCaseDocket.CaseDocketID) >= 0 Then
            'The Docket is already in the Sorter so we don't need to do anything.
            Exit Sub
        End If

        ' AddCaseDocket returns the insert position. An index inside the current row range inserts
        ' the row there; a negative index or one past the end appends it.
        Dim nRowIndex As Integer = DocketSorter.AddCaseDocket(pCaseDocket)
        Dim row As Row = Nothing
        If nRowIndex >= 0 AndAlso nRowIndex <= fgDockets.Rows.Count - 1 Then

            row = fgDockets.Rows.Insert(nRowIndex)
        Else
            row = fgDockets.Rows.Add()
        End If
        row.UserData = pCaseDocket

        RefreshRow(row.Index)
        If Not Globals.Settings.DisplayFCTCNumberInFirstColumn Then
            ' Inserting shifts every later row, so all counters are renumbered as
            ' CaseDockets.Count minus the grid row. For example, with 10 dockets, grid row 3 shows
            ' 7.
            For I As Integer = fgDockets.Rows.Fixed To fgDockets.Rows.Count - 1
                fgDockets.Rows(I).Item("Counter") = Me.CaseDockets.Count - I
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds _docketColors for the case's judge from the global highlight list. The list is sorted
    ''' by JudgeID and then JudgeDocketHighlightID so the judge's entries sit together, then walked
    ''' from the first to the last matching index. The first color for a docket code wins, and later
    ''' duplicates only log a warning that names the code and the row to fix. With no case, a
    ''' JudgeID of 0 or an unknown judge, the map stays empty.
    ''' </summary>
    Protected Sub InitDocketColors()
        _docketColors.Clear()

        If Not _case Is Nothing Then
            If _case.JudgeID > 0 Then
                Dim objJudge As cPartyJudge = CType(Globals.PartyJudges.GetByID(_case.JudgeID), cPartyJudge)

                If Not objJudge Is Nothing Then

                    ' This sort reorders the shared Globals list itself, so every other user of
                    ' that list sees the new order.
                    Globals.JudgeDocketHighlights.Sort("JudgeID,JudgeDocketHighlightID")
                    Dim nStartIndex As Integer = Globals.JudgeDocketHighlights.FindFirstIndexOf("JudgeID", objJudge.ID)
                    Dim nEndIndex As Integer = Globals.JudgeDocketHighlights.FindLastIndexOf("JudgeID", objJudge.ID)


                    If nStartIndex >= 0 AndAlso nEndIndex >= 0 Then
                        For nIndex As Integer = nStartIndex To nEndIndex
                            Dim objitem As cJudgeDocketHighlight = Globals.JudgeDocketHighlights.Items(nIndex)
                            If _docketColors.Contains(objitem.DocketCodeID) = False Then
                                _docketColors.Add(objitem.DocketCodeID, Color.FromArgb(objitem.HighlightArgb))
                            Else
                                Dim sCodeMessage As String = " (Unknown Docket)"
                                Dim objDocketCode As cDocketCode = Globals.DocketCodes(objitem.DocketCodeID)
                                If Not objDocketCode Is Nothing Then
                                    sCodeMessage = "Code: " & objDocketCode.DocketCode & " (" & objDocketCode.DocketText & ")"
                                End If
                                CourtGlobal.LogMessage("Duplication on Docket Highlighting Colors: Docket Code ID " & objitem.DocketCodeID.ToString & " [" & sCodeMessage & "] is duplicated for the Judge ID " & objJudge.ID.ToString & " [" & Globals.PartyJudges.GetDisplayNameForID(objJudge.ID) & "] check or remove tblJudgeDocketHighlights ID# " & CStr(objitem.ID), Nothing, TraceEventType.Warning, False)
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub SetupDisplay()
        ' Colors must be built before loading, because RefreshRow reads them for every row.
        InitDocketColors()
        If Not _case Is Nothing Then
            ' The collection is sorted by date and sequence before loading, but the grid's row
            ' order comes from the sorter.
            Me.CaseDockets.SortByDateSequence()
            LoadCaseDocketsIntoGrid()
        Else
            ClearData()
        End If

    End Sub


    Private Sub LoadCaseDocketsIntoGrid()

        ' The whole load is skipped while the collection is resequencing, so the grid keeps its
        ' old rows until the next load.
        If Not fgDockets.Disposing AndAlso Not fgDockets.IsDisposed AndAlso Not CaseDockets.ReSequencingAll AndAlso Not CaseDockets.ReSequencingDate Then
            _loading = True
            fgDockets.BeginInit()
            fgDockets.SuspendLayout()

            Me.ClearfgDockets()

            ' The created-stamp column is shown when the global setting is on or when the user's
            ' rights allow it.
            fgDockets.Cols("CreatedStamp").Visible = Globals.Settings.ShowCreatedInCaseDockets OrElse CurrentUser.Rights.OnlyCanAccess("ShowCreatedInCaseDockets")

            Dim row As Row = Nothing
            Dim docket As cCaseDocket = Nothing
            For I As Integer = 0 To Me.DocketSorter.Count - 1
                ' Each sorter item is used as a key into CaseDockets. The docket is stored in the
                ' row's UserData, where RefreshRow reads it.
                docket = CaseDockets(Me.DocketSorter.Item(I))
                row = fgDockets.Rows.Add()
                row.UserData = docket
                ' RefreshRow clears _loading when it exits, so the flag is not held for the whole
                ' loop.
                Me.RefreshRow(row.Index)
            Next

            fgDockets.ResumeLayout(True)
            fgDockets.EndInit()
            _loading = False

            If fgDockets.Rows.Count > 0 Then
                ' RefreshRow only changes row 0 if that row carries a docket in UserData.
                RefreshRow(0)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Detaches the docket from every data row, then truncates the grid to its fixed rows so the
    ''' headers survive. Any exception is swallowed.
    ''' </summary>
    Private Sub ClearfgDockets()
        Try
            If fgDockets.Disposing OrElse fgDockets.IsDisposed Then
                Exit Sub
            End If
            If fgDockets Is Nothing OrElse fgDockets.Rows Is Nothing Then
                Exit Sub
            End If
            Dim doc As cCaseDocket
            For I As Integer = fgDockets.Rows.Fixed To fgDockets.Rows.Count - 1
                doc = TryCast(fgDockets.Rows(I).UserData, cCaseDocket)
                fgDockets.Rows(I).UserData = Nothing
            Next
            fgDockets.Rows.Count = fgDockets.Rows.Fixed
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Out-of-range indexes and rows without a docket are ignored. _loading is set for the duration
    ''' so change events raised meanwhile are not handled.
    ''' </summary>
    Private Sub RefreshRow(ByVal i As Integer)
        _loading = True
        If i >= 0 AndAlso i <= fgDockets.Rows.Count - 1 Then
            Dim row As Row = fgDockets.Rows(i)
            Dim docket As cCaseDocket = TryCast(row.UserData, cCaseDocket)
            If Not docket Is Nothing Then
                Dim img As Image = Nothing
                Dim colordocket As Color
                With row

                    If Not Globals.Settings.DisplayFCTCNumberInFirstColumn Then
                        ' The counter counts down from the docket total; with 12 dockets, row 2
                        ' shows 10. When the setting is on, the column shows the docket's
                        ' CCISSequenceNumber instead.
                        .Item("Counter") = Me.CaseDockets.Count - i
                    Else
                        .Item("Counter") = docket.CCISSequenceNumber
                    End If


                    .Item("DocketDate") = docket.DocketDate.ToShortDateString

                    .Item("DocketText") = docket.DocketText.ToUpper

                    Try
                        ' Shows the user's login when the user is known, and otherwise the raw
                        ' user ID. The catch falls back to the ID form if the lookup throws.
                        If Globals.PartyUsers.Contains(docket.CreateByUserID) Then
                            .Item("CreatedStamp") = docket.CreateDate.ToShortDateString & " (" & Globals.PartyUsers(docket.CreateByUserID).UserLogin & ")"
                        Else
                            .Item("CreatedStamp") = docket.CreateDate.ToShortDateString & " (" & docket.CreateByUserID.ToString & ")"
                        End If
                    Catch ex As Exception

                        .Item("CreatedStamp") = docket.CreateDate.ToShortDateString & " (" & docket.CreateByUserID.ToString & ")"
                    End Try
                    If Not docket.DocketCodeObject Is Nothing Then
                        ' The row is hidden when the docket code names a right the current user
                        ' lacks, and a code with an empty RightName is always visible. A docket
                        ' without a code object keeps its previous visibility.
                        If docket.DocketCodeObject.RightName.Length > 0 AndAlso Not CourtGlobal.Database.CurrentUser.Rights.CanAccess(docket.DocketCodeObject.RightName) Then
                            .Visible = False
                        Else
                            .Visible = True
                        End If
                    End If
                End With


                img = ItemImage(docket)

                ' The old image is disposed after it is replaced, unless it is the same object,
                ' because ItemImage can build a new composite bitmap on each call.
                Dim oldImg As Image = fgDockets.GetCellImage(row.Index, 1)
                fgDockets.SetCellImage(row.Index, 1, img)
                If oldImg IsNot Nothing AndAlso oldImg IsNot img Then
                    oldImg.Dispose()
                End If
                ' The header style follows HideCode. Each branch also sets the shared
                ' SelectedRowHeader color, so that color tracks whichever row was refreshed last.
                ' AfterRowColChange refreshes the current row so the color matches the selected
                ' row.
                If docket.HideCode = eHideCode.Hidden Then
                    fgDockets.SetCellStyle(row.Index, 0, fgDockets.Styles("HiddenDocket"))
                    fgDockets.Styles.SelectedRowHeader.BackColor = Color.Red
                ElseIf docket.HideCode = eHideCode.HiddeImage Then
                    fgDockets.SetCellStyle(row.Index, 0, fgDockets.Styles("HiddenImage"))
                    fgDockets.Styles.SelectedRowHeader.BackColor = Color.Yellow
                ElseIf docket.HideCode = eHideCode.AlwaysShow Then
                    fgDockets.SetCellStyle(row.Index, 0, fgDockets.Styles("AlwaysShow"))
                    fgDockets.Styles.SelectedRowHeader.BackColor = Color.Blue
                ElseIf docket.HideCode = eHideCode.HideImagePartial Then
                    fgDockets.SetCellStyle(row.Index, 0, fgDockets.Styles("HiddenImagePartial"))
                    fgDockets.Styles.SelectedRowHeader.BackColor = Color.Orange
                ElseIf docket.HideCode = eHideCode.NotSet Then
                    fgDockets.SetCellStyle(row.Index, 0, "Fixed")
                    fgDockets.Styles.SelectedRowHeader.BackColor = Color.FromArgb(191, 219, 255)
                End If

                ' Applied after the HideCode styles, so a sealed docket's header style and color
                ' replace them.
                If docket.IsSealed Then
                    fgDockets.SetCellStyle(row.Index, 0, "SealedImage")
                    fgDockets.Styles.SelectedRowHeader.BackColor = Color.FromArgb(174, 83, 185)
                End If


                Me.fgDockets.Styles.SelectedRowHeader.ForeColor = Color.Black
                'change back color to docket code color
                colordocket = Color.Transparent
                ' Color precedence is the judge's color for the docket code first, then yellow for
                ' a highlighted docket. A row still yellow from an earlier highlight is reset to
                ' the normal back color. Transparent means the row style is left untouched.
                If _docketColors.Contains(docket.DocketCodeID) Then
                    colordocket = CType(_docketColors(docket.DocketCodeID), System.Drawing.Color)
                End If
                If colordocket = Color.Transparent Then
                    If docket.Highlight Then
                        colordocket = Color.Yellow
                    ElseIf Not row.Style Is Nothing AndAlso row.Style.BackColor = Color.Yellow Then
                        colordocket = fgDockets.Styles.Normal.BackColor
                    End If

                End If
                If colordocket <> Color.Transparent Then
                    row.StyleNew.BackColor = colordocket
                End If
            End If
        End If
        _loading = False

    End Sub

    ''' <summary>
    ''' Picks an icon from MyDocketIcon; any other icon value gives no image. When redaction is
    ''' required and there is an icon, it returns a double-width bitmap with the redaction icon
    ''' drawn to its right.
    ''' </summary>
    Private Function ItemImage(ByVal docket As cCaseDocket) As Image
        If docket Is Nothing Then Return Nothing
        Dim docketImg As Image = Nothing

        If fgDockets.Disposing OrElse fgDockets.IsDisposed Then
            Return docketImg
        End If

        Select Case docket.MyDocketIcon
            Case cCaseDocket.eIcon.CoopDocument
                docketImg = My.Resources.autodocket_Coop_16
            Case cCaseDocket.eIcon.CoopDocumentSubmitted
                docketImg = My.Resources.documentauto_Coop_16
            Case cCaseDocket.eIcon.pendingFinalDoc
                docketImg = My.Resources.Document_Coop_16
            Case cCaseDocket.eIcon.ErecordNoNeedToSubmit
                docketImg = My.Resources.RecordedDocument_Submitted_16
            Case cCaseDocket.eIcon.ErecordNeedsToBeSubmitted
                docketImg = My.Resources.RecordedDocument_16
            Case cCaseDocket.eIcon.PendingDocument
                docketImg = My.Resources.pending_final_doc_16
            Case Else
                docketImg = Nothing
        End Select

        If Globals.Settings.ERecordRequiresRedaction AndAlso Not docketImg Is Nothing Then
            Dim RedactType As Integer = 0
            ' RedactStatus 1 or 2 on the docket itself is used as is. Otherwise it is derived from
            ' the documents: all at 1 gives 1, all at 2 gives 2, and anything else gives 0 with no
            ' overlay. For example, three documents at status 1 give 1, while two at 1 and one at
            ' 2 give 0.
            If docket.RedactStatus = 2 Or docket.RedactStatus = 1 Then
                RedactType = docket.RedactStatus
            Else


                ' look at the child docs and see how many doc's are redacted. If we have one and only one, that indicates a partial redaction
                Dim DocumentCount As Integer = docket.DocumentCount
                Dim FullyRedacted = docket.Documents.Where(Function(x) x.RedactStatus = 1)
                Dim NotRedacted = docket.Documents.Where(Function(x) x.RedactStatus = 2)

                If FullyRedacted IsNot Nothing AndAlso FullyRedacted.Count > 0 AndAlso FullyRedacted.Count = DocumentCount Then
                    RedactType = 1
                ElseIf NotRedacted IsNot Nothing AndAlso NotRedacted.Count > 0 AndAlso NotRedacted.Count = DocumentCount Then
                    RedactType = 2
                End If

            End If

            If RedactType <> 0 Then

                Dim bmpFinal As Bitmap = Nothing
                Dim bmpRedact As Bitmap = Nothing
                Try

                    ' The canvas is twice the icon's width, so a 16-pixel icon gives 32 pixels.
                    ' Column 1 is widened to 35 so the composite fits.
                    bmpFinal = New Bitmap(docketImg.Width * 2, docketImg.Height)

                    If RedactType = 1 Then
                        bmpRedact = My.Resources.RedactedDocumentSubmitted_16
                    ElseIf RedactType = 2 Then
                        bmpRedact = My.Resources.RedactedDocument_16
                    End If
                    Using gr As Graphics = Graphics.FromImage(bmpFinal)

                        Dim r1 As Rectangle = New Rectangle(New Point(0, 0), New Size(docketImg.Width, docketImg.Height))

                        gr.DrawImage(docketImg, r1)

                        Dim r2 As Rectangle = New Rectangle(New Point(docketImg.Width, 0), New Size(bmpRedact.Width, bmpRedact.Height))

                        gr.DrawImage(bmpRedact, r2)

                    End Using

                    If bmpFinal IsNot Nothing Then
                        ' The plain icon is disposed once it has been drawn into bmpFinal. If an
                        ' exception occurs before this point, the plain icon is returned
                        ' unchanged.
                        docketImg.Dispose()
                        docketImg = Nothing
                        docketImg = bmpFinal
                    End If

                    fgDockets.Cols(1).Width = 35

                Catch ex As Exception

                Finally
                    ' The overlay is only drawn from, so it is always disposed, whether or not
                    ' compositing succeeded.
                    If bmpRedact IsNot Nothing Then
                        bmpRedact.Dispose()
                        bmpRedact = Nothing
                    End If

                End Try



            End If


        End If

        Return docketImg

    End Function

#End Region

#Region " Grid Events "

    Private Sub fgDockets_AfterRowColChange(ByVal sender As Object, ByVal e As RangeEventArgs) Handles fgDockets.AfterRowColChange
        ' Refreshing the newly current row reapplies its header colors to the shared
        ' SelectedRowHeader style.
        RefreshRow(fgDockets.Row)
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDockets.DoubleClick
        ' The grid is passed as sender, and the host decides what the event opens.
        RaiseEvent ShowCaseDocketsTab(sender, e)
    End Sub

#End Region


#Region " ClearData "

    ''' <summary>
    ''' Empties the grid rows and drops the case reference. Assigning the field directly bypasses
    ''' the CaseObject setter, so no reload runs.
    ''' </summary>
    Public Sub ClearData()
        Me.ClearfgDockets()
        _case = Nothing
    End Sub

#End Region


End Class
