' Shows scan batches in a grid, filtered by a batch-type combo and a queue-type combo. Choosing a
' batch type repopulates the queue combo. Choosing a queue builds an SQL predicate from the user's
' rights and loads two stored queries with it: "ScanBatchLoad" fills the cScanBatches collection
' and "ScanBatchLoadDT" fills a DataTable. LoadGrid then adds one grid row per DataTable row and
' ties each row to its batch through Row.UserData. Toolbar and grid actions (open, finalize,
' delete, move, change type, refresh) act on those batch objects and reload by rerunning the last
' SQL. The batch opened last is held WithEvents, so its row keeps updating while the batch details
' are shown elsewhere.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion
Imports C1.Win.C1FlexGrid

Public Class frmBatchScanMonitor


  ''' <summary>
  ''' True while the designer and SetupDisplay fill controls. The combo and checkbox handlers and
  ''' LoadQueueTypeComboBox do nothing while it is set, so initial population does not trigger
  ''' loads.
  ''' </summary>
  Private _loading As Boolean = False
  Private _okStyle As CellStyle = Nothing
  Private _updateStyle As CellStyle = Nothing
  ''' <summary>
  ''' -1 means no batch type is chosen, 0 means "ALL", and a positive value is a batch type ID. The
  ''' property setter rebuilds the queue combo only when the value actually changes.
  ''' </summary>
  Private _ScanBatchTypeID As Integer = -1
  ''' <summary>
  ''' Replaced wholesale by ClearScanBatches before each load. Grid rows point at its items through
  ''' UserData.
  ''' </summary>
  Private _ScanBatches As FENRIZA.Court.Business.cScanBatches = Nothing
  Private _QueueTypeKey As String = String.Empty

  ''' <summary>
  ''' WithEvents so the NewChildSaved and PropertyChanged handlers can write into this batch's grid
  ''' row. OpenBatch sets it; sorting and clearing reset it, because the stored row index would no
  ''' longer match.
  ''' </summary>
  Private WithEvents _OpenedBatch As FENRIZA.Court.Business.cScanBatch = Nothing
  ''' <summary>
  ''' Grid row of _OpenedBatch. The event handlers skip their updates while it is negative.
  ''' </summary>
  Private _OpenedBatchRowIndex As Integer = -1
  Private _LastSQL As String = String.Empty
  Private _LastSQLDT As String = String.Empty
  ''' <summary>
  ''' Source of the grid rows: LoadGrid adds exactly one row per DataRow, and a Nothing table leaves
  ''' the grid empty.
  ''' </summary>
  Private _DT As DataTable = Nothing
  ''' <summary>
  ''' Set when the grid starts autosizing a column. The double click on a column border that
  ''' triggers the autosize then does not also open a batch in fg_DoubleClick.
  ''' </summary>
  Private _beforeFlexGridAction As Boolean = False
  ''' <summary>
  ''' True only while OpenBatch runs CheckoutBatch. During that window fg_BeforeEdit refuses the
  ''' undo-checkout prompt on the CheckedOut column.
  ''' </summary>
  Private _openingBatch As Boolean = False


  ''' <summary>
  ''' Raised by OpenBatch after checkout, with the opened batch as sender; the receiver is expected
  ''' to show the batch.
  ''' </summary>
  Public Event ShowBatchDetails(sender As Object, e As EventArgs)
  ''' <summary>
  ''' Raised by the "newbatch" tool. This form does not create batches itself.
  ''' </summary>
  Public Event CreateNewBatch(sender As Object, e As EventArgs)

  Public Sub New()
    ' InitializeComponent runs under _loading, so any selection events the designer code raises
    ' are ignored; SetupDisplay then fills the batch-type combo.
    _loading = True
    InitializeComponent()
    _loading = False
    SetupDisplay()
  End Sub

#Region " Proprties "

#Region " Events that effect thr grid "

  ''' <summary>
  ''' Creator display names by user ID, filled lazily by UpdateRow and emptied when the form is
  ''' disposed.
  ''' </summary>
  Private colUsers As New SortedList(Of Integer, String)

  ''' <summary>
  ''' Keeps the opened batch's row current as children are saved. A new queue rewrites the Queue
  ''' cell with its queue type key, and a new case docket rewrites TotalDocuments with the batch's
  ''' current docket count.
  ''' </summary>
  Private Sub _OpenedBatch_NewChildSaved(sender As Object, e As ItemAddedEventArgs) Handles _OpenedBatch.NewChildSaved

    If Not Me.fg.IsDisposed AndAlso Not Me.fg.Disposing Then

      If TypeOf e.ItemAdded Is cScanBatchQueue Then
        Dim Queue As FENRIZA.Court.Business.cScanBatchQueue = TryCast(e.ItemAdded, FENRIZA.Court.Business.cScanBatchQueue)

        ' A negative index ends the whole handler here, so for a queue item the docket branch
        ' below is not reached either.
        If _OpenedBatchRowIndex < 0 Then
          Exit Sub
        End If
        Me.fg.Rows(_OpenedBatchRowIndex)(CInt(gCol.Queue)) = Queue.ParentScanBatchQueueType.ScanBatchQueueTypeKey
        Queue = Nothing
      End If

      If TypeOf e.ItemAdded Is FENRIZA.Court.Business.cCaseDocket Then

        ' The batch is looked up in the current collection by the docket's ScanBatchID. If the
        ' collection no longer holds it, nothing is written.
        Dim Batch As cScanBatch = ScanBatches.GetByScanBatchID(DirectCast(e.ItemAdded, cCaseDocket).ScanBatchID)
        If Batch IsNot Nothing Then
          If _OpenedBatchRowIndex >= 0 Then
            Me.fg.Rows(_OpenedBatchRowIndex)(CInt(gCol.TotalDocuments)) = Batch.CaseDockets.Count
            Batch = Nothing
          End If
        End If

      End If
    End If
  End Sub

  ''' <summary>
  ''' Maps property names raised by the opened batch to grid cells. The checkout pair is written
  ''' only when both values agree: both set gives the checkout text, both cleared gives an empty
  ''' cell. Because each property raises its own event, a half-updated pair leaves the cell alone
  ''' until the second event arrives. The finalize pair only ever sets the Complete cell; it never
  ''' clears it.
  ''' </summary>
  Private Sub _OpenedBatch_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _OpenedBatch.PropertyChanged

    If Not Me.fg.IsDisposed AndAlso Not Me.fg.Disposing Then
      Dim Batch As FENRIZA.Court.Business.cScanBatch = TryCast(sender, FENRIZA.Court.Business.cScanBatch)
      If Batch IsNot Nothing AndAlso _OpenedBatchRowIndex >= 0 Then

        Select Case e.PropertyName
          Case "CheckedOutByUserID", "CheckedOutDate"
            If Batch.CheckedOutByUserID > 0 AndAlso Batch.CheckedOutDate > Date.MinValue Then
              Me.fg.Rows(_OpenedBatchRowIndex)(CInt(gCol.CheckedOut)) = Batch.CheckedOutText()
            End If
            If Batch.CheckedOutByUserID = 0 AndAlso Batch.CheckedOutDate = Date.MinValue Then
              Me.fg.Rows(_OpenedBatchRowIndex)(CInt(gCol.CheckedOut)) = String.Empty
            End If
            ' Invalidate plus Update repaints the checkout cell at once instead of waiting for the
            ' next paint cycle.
            Me.fg.Invalidate(_OpenedBatchRowIndex, CInt(gCol.CheckedOut))
            Me.fg.Update()
          Case "BadImageCount"
            Me.fg.Rows(_OpenedBatchRowIndex)(CInt(gCol.BadImage)) = Batch.BadImageCount
          Case "FinalizeDate", "FinalizeByUserID"
            If Batch.FinalizeByUserID > 0 AndAlso Batch.FinalizeDate > Date.MinValue Then
              Me.fg.Rows(_OpenedBatchRowIndex)(CInt(gCol.Complete)) = Batch.CompleteText()
            End If
        End Select

      End If

    End If

  End Sub

#End Region

  ''' <summary>
  ''' Compares UserData by reference, so only rows tied to this exact instance match. The result is
  ''' an empty list when none do, and can hold several indices.
  ''' </summary>
  Private Function FindRow(pbatch As FENRIZA.Court.Business.cScanBatch) As List(Of Integer)
    Dim Rows As New List(Of Integer)()

    For Each Row As Row In Me.fg.Rows
      If TryCast(Row.UserData, FENRIZA.Court.Business.cScanBatch) Is pbatch Then
        Rows.Add(Row.Index)
      End If
    Next

    Return Rows
  End Function

  ''' <summary>
  ''' Reference identity, not ID equality: a reloaded copy of the same batch returns False. Also
  ''' returns False when no collection exists.
  ''' </summary>
  Public Function HasReferenceTo(pscanBatch As FENRIZA.Court.Business.cScanBatch) As Boolean
    If ScanBatches Is Nothing = False Then
      For Each b In ScanBatches
        If b Is pscanBatch Then
          Return True
        End If
      Next
    End If
    Return False
  End Function

  Private Property LastSQLDT As String
    Get
      Return _LastSQLDT
    End Get
    Set(value As String)
      _LastSQLDT = value
    End Set
  End Property


  Private Property LastSQL As String
    Get
      Return _LastSQL
    End Get
    Set(value As String)
      _LastSQL = value
      ' The refresh tool is shown only once there is SQL to rerun. SetupDisplay hides it at start.
      If _LastSQL.Length > 0 Then
        utmMain.Tools("refresh").SharedProps.Visible = True
      Else
        utmMain.Tools("refresh").SharedProps.Visible = False
      End If
    End Set
  End Property

  Private Property ScanBatchTypeID As Integer
    Get
      Return _ScanBatchTypeID
    End Get
    Set(value As Integer)
      If _ScanBatchTypeID <> value Then
        _ScanBatchTypeID = value
        LoadQueueTypeComboBox()
      End If
    End Set
  End Property

  Private Property QueueTypeKey As String
    Get
      Return _QueueTypeKey
    End Get
    Set(value As String)
      _QueueTypeKey = value
    End Set
  End Property


  Private ReadOnly Property ScanBatches As FENRIZA.Court.Business.cScanBatches
    Get
      Return _ScanBatches
    End Get
  End Property

#End Region

#Region " New really flexgrid stuff "

  ''' <summary>
  ''' Column indices of fg, starting at 0. Every cell access goes through CInt(gCol.X), so this
  ''' order must be the grid's column order. QueueID holds the queue type ID that OpenBatch reads
  ''' back.
  ''' </summary>
  Private Enum gCol
    BatchID = 0
    BatchType
    FileDate
    Queue
    Complete
    CheckedOut
    BadImage
    TotalDocuments
    Remaining
    CreatedBy
    Comment
    QueueID
  End Enum

  ''' <summary>
  ''' Only Comment edits get this far, because fg_BeforeEdit cancels edits in every other column.
  ''' The comment is written to the collection's instance, found by ID, and saved immediately. The
  ''' row range check skips the fixed header rows.
  ''' </summary>
  Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
    If Not Me.fg.IsDisposed AndAlso Not Me.fg.Disposing Then

      If e.Row >= Me.fg.Rows.Fixed AndAlso e.Row < Me.fg.Rows.Count Then
        If e.Col = CInt(gCol.Comment) Then
          Dim Batch As FENRIZA.Court.Business.cScanBatch = TryCast(Me.fg.Rows(e.Row).UserData, FENRIZA.Court.Business.cScanBatch)
          If Batch IsNot Nothing AndAlso ScanBatches.Contains(Batch.ID) = True Then
            ScanBatches(Batch.ID).Comments = CStrFromObj(Me.fg.Rows(e.Row)(e.Col))
            ScanBatches(Batch.ID).Save()
          End If
        End If
      End If

    End If
  End Sub

  Private Sub fg_BeforeAutosizeColumn(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeAutosizeColumn
    _beforeFlexGridAction = True
  End Sub
  ''' <summary>
  ''' Sorting moves rows, so the opened batch's stored index would point at the wrong row. Tracking
  ''' is dropped instead.
  ''' </summary>
  Private Sub fg_BeforeSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fg.BeforeSort
    _beforeFlexGridAction = False
    _OpenedBatch = Nothing
    _OpenedBatchRowIndex = -1
  End Sub

  ''' <summary>
  ''' Used as a click hook as well as an edit gate. A row without a batch, and every column except
  ''' Comment, is cancelled. The CheckedOut column never opens an editor; instead, after
  ''' confirmation and a rights check, it undoes the checkout and blanks the cell.
  ''' </summary>
  Private Sub fg_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit

    If Not Me.fg.IsDisposed AndAlso Not Me.fg.Disposing Then

      Dim Batch As FENRIZA.Court.Business.cScanBatch = TryCast(Me.fg.Rows(e.Row).UserData, FENRIZA.Court.Business.cScanBatch)
      If Batch Is Nothing Then
        e.Cancel = True
        Exit Sub
      End If

      Select Case e.Col
        Case CInt(gCol.Comment)
          'Grid is using user property comment for this
        Case CInt(gCol.CheckedOut)
          ' A MinValue date means the batch is not checked out, so there is nothing to undo.
          If Batch.CheckedOutDate = Date.MinValue OrElse _openingBatch = True Then
            e.Cancel = True
            Exit Sub
          Else
            If MessageBox.Show("Are you sure you wish undo the checkout on this batch?.", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

              If Not CheckRights(Batch.ToBaseItem(), "Uncheckout ScanBatch", "ScanBatchUndoCheckOut") Then
                e.Cancel = True
                Exit Sub
              End If

              ' The cell is blanked here directly, because this batch may not be _OpenedBatch,
              ' whose PropertyChanged handler would otherwise clear it.
              Batch.CheckInBatch(True)
              Me.fg.Rows(e.Row)(e.Col) = ""
              Me.fg.Invalidate(e.Row, e.Col)
              Me.fg.Update()

              e.Cancel = True
              Exit Sub
            Else
              e.Cancel = True
              Exit Sub
            End If
          End If

        Case Else
          e.Cancel = True
          Exit Sub
      End Select
    End If
  End Sub

  ''' <summary>
  ''' With the MoveBatch right, the first loop counts the selected rows and gathers their distinct
  ''' batch type codes. The move menu is enabled only for a single type, since its queues come from
  ''' one type: two CIV rows enable it, a CIV row plus a CR row disables it. Without the right, the
  ''' move tool is hidden and the second loop does the counting. Either way, "openbatch" is enabled
  ''' only for exactly one selected row.
  ''' </summary>
  Private Sub fg_AfterSelChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterSelChange

    If Not Me.fg.IsDisposed AndAlso Not Me.fg.Disposing Then

      Dim canCheck As BOOLEAN = True
      Dim selCount As Integer = 0

      If CourtGlobal.Database.CurrentUser.Rights.CanAccess("MoveBatch") = False Then
        Me.utmMain.Tools("movebatch").SharedProps.Visible = False
      Else
        canCheck = False
        Dim selBatchTypes As New List(Of String)
        For Each r As C1.Win.C1FlexGrid.Row In Me.fg.Rows
          If r.Selected = True Then
            selCount += 1
            If selBatchTypes.Contains(StringFromObject(r(CInt(gCol.BatchType)))) = False Then
              selBatchTypes.Add(StringFromObject(r(CInt(gCol.BatchType))))
            End If
          End If
        Next
        If selBatchTypes.Count = 1 Then
          Me.utmMain.Tools("movebatch").SharedProps.Enabled = True
          SetQueueTypesInMoveToDropDown(selBatchTypes(0))
        Else
          Me.utmMain.Tools("movebatch").SharedProps.Enabled = False
        End If
      End If

      If canCheck = True Then
        For Each r As C1.Win.C1FlexGrid.Row In Me.fg.Rows
          If r.Selected = True Then
            selCount += 1
          End If
        Next
      End If
      Me.utmMain.Tools("openbatch").SharedProps.Enabled = (selCount = 1)
    End If

  End Sub

#End Region

#Region " Toolbar and related events and funncion "

  Private Sub fg_DoubleClick(sender As Object, e As EventArgs) Handles fg.DoubleClick
    ' Swallows the double click that caused a column autosize, and rearms the flag for the next
    ' click.
    If _beforeFlexGridAction = True Then
      _beforeFlexGridAction = False
      Exit Sub
    End If
    If Not Me.fg.IsDisposed AndAlso Not Me.fg.Disposing Then
      ' These two columns act through fg_BeforeEdit, so a double click there must not also open
      ' the batch.
      If Me.fg.Col <> CInt(gCol.CheckedOut) AndAlso Me.fg.Col <> CInt(gCol.Comment) Then
        OpenBatch()
      End If
    End If
  End Sub

  ''' <summary>
  ''' The key has the form "{BatchTypeCode}_{Sequence}", built in
  ''' SetVisibiltyOrAddToolToMoveToDropDown. For example "CIV_2" resolves batch type CIV, then that
  ''' type's queue type with sequence 2. Each selected batch completes its active queue and opens
  ''' the target queue. The grid is reloaded once, and only if at least one batch moved.
  ''' </summary>
  Private Sub MoveSelectedBatches(pKey As String)
    Dim Parts() As String = Split(pKey, "_")
    Dim BatchType As FENRIZA.Court.Business.cScanBatchType = Globals.ScanBatchTypes.GetByScanBatchTypeCode(Parts(0))
    Dim QueueType As FENRIZA.Court.Business.cScanBatchQueueType = BatchType.ScanBatchQueueTypes.GetByScanBatchTypeIDSequence(BatchType.ScanBatchTypeID, CIntFromString(Parts(1)))
    Dim Batch As FENRIZA.Court.Business.cScanBatch = Nothing
    ' Server time, taken once, so every batch moved in this pass completes its queue with the same
    ' timestamp.
    Dim Now As DateTime = Database.GetCurrentDateTime()
    Dim changes As Boolean = False


    For i As Integer = Me.fg.Rows.Fixed To Me.fg.Rows.Count - 1
      If Me.fg.Rows(i).Selected = True Then
        Batch = TryCast(Me.fg.Rows(i).UserData, FENRIZA.Court.Business.cScanBatch)
        If Batch IsNot Nothing Then
          Batch.CompleteActiveQueue(Now)
          Batch.OpenQueue(QueueType, True)
          changes = True
        End If
      End If
    Next

    If changes = True Then
      LoadBatches(LastSQL, LastSQLDT)
    End If
  End Sub

  ''' <summary>
  ''' The submenu is emptied and refilled with one entry per queue type of this batch type that the
  ''' user has the right for. An empty code leaves the menu unchanged.
  ''' </summary>
  Private Sub SetQueueTypesInMoveToDropDown(pBatchTypeCode As String)
    If pBatchTypeCode.Length <> 0 Then
      Dim mv As Infragistics.Win.UltraWinToolbars.PopupMenuTool = DirectCast(Me.utmMain.Toolbars(0).Tools("movebatch"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
      mv.Tools.Clear()
      For Each q As FENRIZA.Court.Business.cScanBatchQueueType In Globals.ScanBatchTypes.GetByScanBatchTypeCode(pBatchTypeCode).ScanBatchQueueTypes
        If Database.CurrentUser.Rights.CanAccess(q.RightName) = True Then
          SetVisibiltyOrAddToolToMoveToDropDown(q)
        End If
      Next
    End If

  End Sub

  ''' <summary>
  ''' Button tools are created once per key at the toolbar-manager level and reused afterwards. Only
  ''' the submenu's membership changes. The "movebatch" category is what utmMain_ToolClick uses to
  ''' send a click to MoveSelectedBatches.
  ''' </summary>
  Private Sub SetVisibiltyOrAddToolToMoveToDropDown(pQueueType As FENRIZA.Court.Business.cScanBatchQueueType)

    Dim m As Infragistics.Win.UltraWinToolbars.PopupMenuTool = DirectCast(Me.utmMain.Toolbars(0).Tools("movebatch"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
    Dim t As Infragistics.Win.UltraWinToolbars.ButtonTool = Nothing
    Dim Key As String = String.Format("{0}_{1}", Globals.ScanBatchTypes(pQueueType.ScanBatchTypeID).ScanBatchTypeCode, pQueueType.Sequence)

    If Me.utmMain.Tools.Exists(Key) = False Then
      t = New Infragistics.Win.UltraWinToolbars.ButtonTool(Key)
      t.SharedProps.Caption = pQueueType.ScanBatchQueueTypeKey
      t.SharedProps.Category = "movebatch"
      Me.utmMain.Tools.Add(t)
    Else
      t = DirectCast(Me.utmMain.Tools(Key), Infragistics.Win.UltraWinToolbars.ButtonTool)
    End If

    If m.Tools.Contains(t) = False Then
      m.Tools.AddTool(t.Key)
    End If

  End Sub

  Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

    ' Checked before the Select, because move-tool keys such as "CIV_2" are data-driven and would
    ' not match any fixed key.
    If e.Tool.SharedProps.Category = "movebatch" Then
      MoveSelectedBatches(e.Tool.Key)
      Exit Sub
    End If

    ' Keys are lowercased before matching, so the designer keys can use any case.
    Select Case e.Tool.Key.ToLower
      Case "finalizebatch"
        FinalizeBatch()
      Case "openbatch"
        OpenBatch()
      Case "refresh"
        LoadBatches(LastSQL, LastSQLDT)
      Case "newbatch"
        RaiseEvent CreateNewBatch(Me, EventArgs.Empty)
      Case "deletebatch"
        DeleteBatch()
      Case "changebatchtype"
        ChangeBatchType()
    End Select

  End Sub


  ''' <summary>
  ''' Acts on the current row (fg.Row), not on the selection. It refuses any checked-out batch,
  ''' including one checked out by the current user, who is asked to check it in first.
  ''' </summary>
  Private Sub ChangeBatchType()
    If Me.fg.Row < Me.fg.Rows.Fixed OrElse Me.fg.Row > Me.fg.Rows.Count - 1 Then
      MessageBox.Show("Please select a batch!", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    Else
      Dim Batch As FENRIZA.Court.Business.cScanBatch = TryCast(Me.fg.Rows(Me.fg.Row).UserData, FENRIZA.Court.Business.cScanBatch)
      If Not Batch Is Nothing Then
        If Batch.IsCheckedOut = True Then
          If Batch.IsCheckedOutBy(Database.CurrentUser.PartyID) = False Then
            MessageBox.Show("This batch is currently checked out by another user.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
          Else
            MessageBox.Show("You currently have this batch checked out.  Please check it in.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
          End If
        End If

        Using f As New frmChangeBatchType()
          ' The dialog supplies both the new batch type and the new queue type; nothing changes
          ' and nothing reloads unless OK is returned.
          If f.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Batch.ChangeBatchType(f.NewBatchType, f.NewQueueType)
            LoadBatches(LastSQL, LastSQLDT)
          End If
        End Using

      Else
        MessageBox.Show("Could not locate this batch.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      End If
    End If
  End Sub

  Private Sub FinalizeBatch()
    If Me.fg.Row >= Me.fg.Rows.Fixed AndAlso Me.fg.Row <= Me.fg.Rows.Count - 1 Then
      Dim Batch As FENRIZA.Court.Business.cScanBatch = TryCast(Me.fg.Rows(Me.fg.Row).UserData, FENRIZA.Court.Business.cScanBatch)
      If Batch IsNot Nothing Then
        ' Refreshed from the database first, so the checkout and queue state tested below is
        ' current rather than what was loaded with the grid.
        Batch.Refresh()

        If Batch.IsCheckedOut = True AndAlso Batch.IsCheckedOutBy(Database.CurrentUser.PartyID) = False Then
          ' The stale checkout cell is corrected with the fresh text before telling the user who
          ' holds the batch.
          Me.fg.Rows(Me.fg.Row)(CInt(gCol.CheckedOut)) = Batch.CheckedOutText()
          Dim CheckedOutByUser As New FENRIZA.Court.Business.cParty(Database, Globals)
          CheckedOutByUser.Load(Batch.CheckedOutByUserID)
          MessageBox.Show(String.Format("This batch is currently checked out to {0} and cannot be fianlized,", CheckedOutByUser.UserLogin), "Cannot Finalize", MessageBoxButtons.OK, MessageBoxIcon.Information)
          CheckedOutByUser.Dispose()
          Exit Sub
        End If

        ' Finalizing is blocked when there is no active queue or the active queue type reports the
        ' batch not ready. A message is shown and the batch is left unchanged.
        If Batch.ActiveQueue Is Nothing OrElse Batch.IsReadyToFinalize(Batch.ActiveQueue.ParentScanBatchQueueType) = False Then
          Dim sb As New System.Text.StringBuilder()
          If Batch.ActiveQueue IsNot Nothing AndAlso Batch.IsReadyToFinalize(Batch.ActiveQueue.ParentScanBatchQueueType) = True Then
            If Batch.ActiveQueue.ParentScanBatchQueueType.FinalizeBatch = False Then
              sb.AppendFormat("This batch is in {0} queue which does not allow finalizing", Batch.ActiveQueue.ParentScanBatchQueueType.ScanBatchQueueTypeKey)
            ElseIf Batch.ActiveQueue.ParentScanBatchQueueType.CanAllow("FinalizeBatch") = False Then
              sb.Append("You do not have permission to finalize this batch.")
            End If
          Else
            sb.Append("This batch is not ready to finalize")
          End If
          MessageBox.Show(sb.ToString(), "Cannot Finalize", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End If
        ' After a successful finalize the list is reloaded from the last SQL, so the finalized
        ' batch drops out unless completed queues are being shown.
        Batch.FinalizeBatch()
        LoadBatches(LastSQL, LastSQLDT)
      End If
    End If
  End Sub

  ''' <summary>
  ''' The queue type comes from the row's hidden QueueID cell. Any failure in that lookup leaves
  ''' QueueType as Nothing and the multi-user flag False, which is treated as single-user. A batch
  ''' checked out by someone else opens only when its queue type is valid and allows several users.
  ''' </summary>
  Private Sub OpenBatch()
    If Me.fg.Row >= Me.fg.Rows.Fixed AndAlso Me.fg.Row <= Me.fg.Rows.Count - 1 Then
      Dim Batch As FENRIZA.Court.Business.cScanBatch = TryCast(Me.fg.Rows(Me.fg.Row).UserData, FENRIZA.Court.Business.cScanBatch)
      If Batch IsNot Nothing Then
        Batch.Refresh()

        Dim queueID As Integer = 0
        Dim QueueType As FENRIZA.Court.Business.cScanBatchQueueType = Nothing
        Dim AlloMultiUser As Boolean = False
        Try
          queueID = CInt(Me.fg.Rows(Me.fg.Row)(CInt(gCol.QueueID)))
          QueueType = Globals.ScanBatchQueueTypes(queueID)
          AlloMultiUser = QueueType.AllowMultiUser
        Catch

        End Try

        If Batch.IsCheckedOut = True AndAlso Batch.IsCheckedOutBy(Database.CurrentUser.PartyID) = False Then
          Me.fg.Rows(Me.fg.Row)(CInt(gCol.CheckedOut)) = Batch.CheckedOutText()
          Dim CheckedOutByUser As New FENRIZA.Court.Business.cParty(Database, Globals)
          CheckedOutByUser.Load(Batch.CheckedOutByUserID)
          If QueueType Is Nothing OrElse QueueType.ScanBatchQueueTypeID <= 0 OrElse AlloMultiUser = False Then
            MessageBox.Show(String.Format("This batch is currently checked out to {0} and cannot be opened,", CheckedOutByUser.UserLogin), "Cannot Open", MessageBoxButtons.OK, MessageBoxIcon.Information)
            CheckedOutByUser.Dispose()
            Exit Sub
          Else
            CheckedOutByUser.Dispose()
          End If
        End If

        ' Assigned before CheckoutBatch, so the PropertyChanged events raised by the checkout
        ' already update this row's CheckedOut cell.
        _OpenedBatch = Batch
        _OpenedBatchRowIndex = Me.fg.Row
        _openingBatch = True
        ' The multi-user flag is passed through, so a multi-user queue permits a checkout
        ' alongside the other user's.
        Batch.CheckoutBatch(AlloMultiUser)
        _openingBatch = False

        RaiseEvent ShowBatchDetails(_OpenedBatch, EventArgs.Empty)

      End If
    End If
  End Sub

  ''' <summary>
  ''' Guards run in this order: checked out by another user, already finalized, dockets already
  ''' assigned to cases, then confirmation. Because of AndAlso, the rights check runs only after the
  ''' user answers Yes.
  ''' </summary>
  Private Sub DeleteBatch()
    If Me.fg.Row >= Me.fg.Rows.Fixed AndAlso Me.fg.Row <= Me.fg.Rows.Count - 1 Then
      Dim Batch As FENRIZA.Court.Business.cScanBatch = TryCast(Me.fg.Rows(Me.fg.Row).UserData, FENRIZA.Court.Business.cScanBatch)
      If Batch IsNot Nothing Then
        Batch.Refresh()

        If Batch.IsCheckedOut = True AndAlso Batch.IsCheckedOutBy(Database.CurrentUser.PartyID) = False Then
          Dim CheckedOutByUser As New FENRIZA.Court.Business.cParty(Database, Globals)
          CheckedOutByUser.Load(Batch.CheckedOutByUserID)
          MessageBox.Show(String.Format("This batch is currently checked out to {0} and cannot be deleted,", CheckedOutByUser.UserLogin), "Cannot Delete Batch", MessageBoxButtons.OK, MessageBoxIcon.Information)
          CheckedOutByUser.Dispose()
          Exit Sub
        End If

        If Batch.FinalizeDate <> Date.MinValue Then
          MessageBox.Show("This batch has been finalized and cannot be deleted", "Cannot Delete Batch", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End If

        If Batch.CountOfCaseDocketsAssignedToCase() > 0 Then
          MessageBox.Show("This batch has docket entries already assigned to cases and cannot be deleted.", "Cannot Delete Batch", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End If


        If MessageBox.Show(String.Format("Are you sure you wish to delete batch {0}?", Batch.ScanBatchID), "Confirm Delete Batch", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes AndAlso CheckRightsIfExists(Batch, "Delete Batch", "DeleteBatch") Then

          ' The batch is checked out to this user before Delete, taken out of the in-memory
          ' collection, saved, and then the grid is rebuilt from the stored SQL.
          Batch.CheckoutBatch(False)
          Batch.Delete(False)

          ScanBatches.Remove(Batch)

          Batch.Save()
          LoadBatches(_LastSQL, _LastSQLDT)
        End If

        Batch = Nothing
      End If
    End If
  End Sub

#End Region

#Region " UI Logic "

  ''' <summary>
  ''' The Finally resets _loading even if filling the batch-type combo throws.
  ''' </summary>
  Private Sub SetupDisplay()
    Try
      _loading = True
      LoadBatchTypeComboBox()

      'Disable Refresh Button
      Me.utmMain.Tools("refresh").SharedProps.Visible = False
      _loading = False
    Finally
      _loading = False
    End Try
  End Sub

  ''' <summary>
  ''' "ALL" always comes first, followed by the batch type codes sorted by code and filtered by
  ''' right. If only "ALL" remains, the message tells apart "none configured" from "none permitted",
  ''' and the combo is emptied so nothing can be chosen.
  ''' </summary>
  Private Sub LoadBatchTypeComboBox()
    Me.cboBatchType.Items.Add("ALL")
    Globals.ScanBatchTypes.Sort("ScanBatchTypeCode")
    For Each bt As FENRIZA.Court.Business.cScanBatchType In Globals.ScanBatchTypes
      If Database.CurrentUser.Rights.CanAccess(bt.RightName) = True Then
        Me.cboBatchType.Items.Add(bt.ScanBatchTypeCode)
      End If
    Next
    If cboBatchType.Items.Count = 1 Then
      If Globals.ScanBatchTypes.Count = 0 Then
        MessageBox.Show("No Batch Types have been set up in tblScanBatchType.", "No Batch Types", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Else
        MessageBox.Show("You do not have access to any Batch Types.", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      cboBatchType.Items.Clear()
    End If

  End Sub

  ''' <summary>
  ''' The queue combo is cleared and then rebuilt. For 0 ("ALL") it gets "ALL" followed by the
  ''' queues of every batch type listed in the batch-type combo; otherwise it gets the queues of the
  ''' one chosen type.
  ''' </summary>
  Private Sub LoadQueueTypeComboBox()
    If Not _loading AndAlso Not Me.cboQueueType.IsDisposed AndAlso Not Me.cboQueueType.Disposing Then
      Me.cboQueueType.SelectedIndex = -1
      Me.cboQueueType.Items.Clear()

      Select Case ScanBatchTypeID
        Case 0
          Me.cboQueueType.Items.Add("ALL")

          For Each bt As String In Me.cboBatchType.Items

            If bt <> "ALL" Then
              AddBatchTypeTocboQueueType(Globals.ScanBatchTypes.GetByScanBatchTypeCode(bt.ToString).ScanBatchTypeID)
            End If

          Next

        Case Else
          AddBatchTypeTocboQueueType(ScanBatchTypeID)
      End Select

    End If
  End Sub

  ''' <summary>
  ''' Builds "ALL" plus the queue keys the user may access, in Sequence order. If only "ALL"
  ''' survives, a message is shown and nothing is added. Entries already in the combo are skipped,
  ''' so under "ALL" batch types a key shared by two types, and the leading "ALL", each appear once.
  ''' </summary>
  Private Sub AddBatchTypeTocboQueueType(pScanBatchTypeID As Integer)
    Dim n As New List(Of String)
    If Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes.Count > 0 Then
      n.Add("ALL")
      Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes.Sort("Sequence ASC")
      For Each bt As FENRIZA.Court.Business.cScanBatchQueueType In Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes
        If Database.CurrentUser.Rights.CanAccess(bt.RightName) = True Then
          n.Add(bt.ScanBatchQueueTypeKey)
        End If
      Next
      If n.Count = 1 Then
        MessageBox.Show("You do not have access to any queues for Batch Type " & Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchTypeDescription & ".", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Information)
        n.Clear()

      End If
    Else
      MessageBox.Show("There are no queues set up in tblScanBatchQueuetype for  Batch Type " & Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchTypeDescription & ".", "No Queues", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Exit Sub
    End If

    For Each s As String In n
      If Not Me.cboQueueType.Items.Contains(s) Then
        Me.cboQueueType.Items.Add(s)
      End If
    Next
    n.Clear()
    n = Nothing
  End Sub

  ''' <summary>
  ''' No selection maps to -1, "ALL" to 0, and any other entry to its batch type ID looked up by
  ''' code. The ScanBatchTypeID setter then rebuilds the queue combo.
  ''' </summary>
  Private Sub cboBatchType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBatchType.SelectedIndexChanged

    If Not _loading AndAlso Not Me.cboBatchType.IsDisposed AndAlso Not Me.cboBatchType.Disposing Then

      If Me.cboBatchType.SelectedItem Is Nothing Then
        ScanBatchTypeID = -1
        Exit Sub
      End If

      If StringFromObject(Me.cboBatchType.SelectedItem) = "ALL" Then
        ScanBatchTypeID = 0
        Exit Sub
      End If

      ScanBatchTypeID = Globals.ScanBatchTypes.GetByScanBatchTypeCode(StringFromObject(Me.cboBatchType.SelectedItem)).ScanBatchTypeID

    End If
  End Sub

  ''' <summary>
  ''' Always discards the current batches and DataTable first. Batches load only when a queue is
  ''' selected, and LoadGrid then runs either way, so an empty selection leaves an empty grid.
  ''' chkShowComplete_CheckedChanged calls this with Nothing arguments to force a rebuild.
  ''' </summary>
  Private Sub cboQueueType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboQueueType.SelectedIndexChanged

    If Not _loading AndAlso Not Me.cboQueueType.IsDisposed AndAlso Not Me.cboQueueType.Disposing Then
      ClearScanBatches()

      If Me.cboQueueType.SelectedIndex > -1 Then
        QueueTypeKey = StringFromObject(Me.cboQueueType.SelectedItem)
        LoadBatches()
      End If

      LoadGrid()

    End If

  End Sub

  Private Sub LoadBatches()
    ' Needs a batch type state of at least 0 ("ALL") and a chosen queue key; otherwise nothing is
    ' queried.
    If ScanBatchTypeID >= 0 AndAlso QueueTypeKey.Length <> 0 Then

      Dim q As FENRIZA.Court.Business.cQuery = Globals.Queries.GetQueryByKey("ScanBatchLoad")
      If q Is Nothing Then
        MessageBox.Show("The query 'ScanBatchLoad' has not been added to this database.", "Cannot Find Batches", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If
      Dim t As FENRIZA.Court.Business.cQuery = Globals.Queries.GetQueryByKey("ScanBatchLoadDT")
      If t Is Nothing Then
        MessageBox.Show("The query 'ScanBatchLoadDT' has not been added to this database.", "Cannot Find Batches", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If

      Dim sql As String = q.QueryText
      Dim sqlDT As String = t.QueryText
      q = Nothing

      ' The same predicate replaces "@Predicate" in both queries, so the DataTable rows and the
      ' loaded batch objects cover the same batches.
      Dim pred As String = GetPredicateByRights()

      ' Only the "WHERE" header came back, meaning no type and queue pair passed the rights
      ' checks. The SQL is not run and LastSQL keeps its previous value.
      If pred = "WHERE" & vbCrLf Then
        Dim s As New System.Text.StringBuilder()
        s.AppendFormat("The combination of BatchType {0} and QueueType {1} produces no results.{2}", If(ScanBatchTypeID = 0, "ALL", Globals.ScanBatchTypes(ScanBatchTypeID).ScanBatchTypeCode), QueueTypeKey, ControlChars.Lf)
        System.Windows.Forms.MessageBox.Show(s.ToString(), "No Results", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If

      ' Setting LastSQL through the property also makes the refresh tool visible.
      LastSQL = sql.Replace("@Predicate", pred)
      LastSQLDT = sqlDT.Replace("@Predicate", pred)
      _DT = Database.GetDataSet(LastSQLDT, False).Tables(0)

      _ScanBatches.Load(_LastSQL)
    End If
  End Sub

  ''' <summary>
  ''' Drops opened-batch tracking, disposes the old collection, creates a new empty one bound to
  ''' Database and Globals, and disposes the DataTable. Grid rows still reference the old batches
  ''' until LoadGrid runs ClearGrid.
  ''' </summary>
  Private Sub ClearScanBatches()
    _OpenedBatch = Nothing
    _OpenedBatchRowIndex = -1
    If _ScanBatches Is Nothing = False Then
      If _OpenedBatch IsNot Nothing Then
        For Each sb As FENRIZA.Court.Business.cScanBatch In _ScanBatches
          If sb Is _OpenedBatch = False Then
            sb.Dispose()
          End If
        Next

        _ScanBatches.Clear()
      End If
      _ScanBatches.Dispose()
    End If
    _ScanBatches = New FENRIZA.Court.Business.cScanBatches(Database, Globals)
    If _DT Is Nothing = False Then
      _DT.Dispose()
      _DT = Nothing
    End If
  End Sub

  ''' <summary>
  ''' Reruns stored SQL without rebuilding the predicate, so it reflects the filters in force when
  ''' that SQL was built.
  ''' </summary>
  Private Sub LoadBatches(pSQL As String, pSQLDT As String)
    ClearScanBatches()
    _DT = Database.GetDataSet(LastSQLDT, False).Tables(0)
    ScanBatches.Load(pSQL)
    LoadGrid()
  End Sub

  ''' <summary>
  ''' Produces "WHERE" followed by one parenthesised sub-predicate per batch type. Under "ALL",
  ''' types whose sub-predicate is empty are skipped and do not advance i, so "OR" only ever sits
  ''' between two clauses. For types 3 and 5 the result is "WHERE (…3…) OR (…5…)", each part on its
  ''' own line.
  ''' </summary>
  Private Function GetPredicateByRights() As String
    Dim s As New System.Text.StringBuilder()
    s.AppendLine("WHERE")
    Dim oline As String = String.Empty
    If ScanBatchTypeID = 0 Then
      Dim i As Integer = 0
      For Each o In Me.cboBatchType.Items
        If StringFromObject(o).Length > 0 AndAlso o.ToString <> "ALL" Then
          oline = GetSubPredicateForBatchTypeQueueType(Globals.ScanBatchTypes.GetByScanBatchTypeCode(o.ToString).ScanBatchTypeID, QueueTypeKey)
          If oline.Length > 0 Then
            If i > 0 Then
              s.AppendLine("  OR")
            End If
            s.Append("    (")
            s.Append(oline)
            s.AppendLine(")")
            i += 1
          End If
          oline = String.Empty
        End If
      Next
    Else
      oline = GetSubPredicateForBatchTypeQueueType(ScanBatchTypeID, QueueTypeKey)
      If oline.Length > 0 Then
        s.Append("    (")
        s.Append(oline)
        s.AppendLine(")")
      End If
    End If

    Return s.ToString()
  End Function

  ''' <summary>
  ''' For a single queue key it yields "sbt.ScanBatchTypeID = n AND sbq.ScanBatchQueueTypeID = m".
  ''' For "ALL" it gathers the IDs of the combo's queue keys that exist in this type and are
  ''' permitted: with type 3 and keys mapping to 11 and 12 it gives "sbt.ScanBatchTypeID = 3 AND
  ''' sbq.ScanBatchQueueTypeID IN (11,12)". Unless chkShowComplete is checked, completed queues are
  ''' excluded. It returns an empty string when nothing qualifies.
  ''' </summary>
  Private Function GetSubPredicateForBatchTypeQueueType(pScanBatchTypeID As Integer, pQueueTypeKey As String) As String
    Dim s As New System.Text.StringBuilder()

    If pQueueTypeKey = "ALL" Then
      Dim t As New System.Text.StringBuilder()
      For Each Q In cboQueueType.Items
        If StringFromObject(Q).Length > 0 AndAlso Q.ToString <> "ALL" Then
          If Globals.ScanBatchTypes(pScanBatchTypeID).QueueTypeExistsAndUserHasRights(Q.ToString()) Then
            ' The IIf puts a comma before every ID except the first, so "11" then "12" become
            ' "11,12".
            t.AppendFormat("{0}{1}", IIf(t.Length = 0, "", ","), Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes.GetByScanBatchQueueTypeKey(Q.ToString()).ScanBatchQueueTypeID)
          End If
        End If
      Next
      If t.Length > 0 Then
        s.AppendFormat("sbt.ScanBatchTypeID = {0} AND sbq.ScanBatchQueueTypeID IN ({1})", pScanBatchTypeID, t.ToString)
        If Me.chkShowComplete.Checked = False Then
          s.AppendFormat(" AND ISNULL(sbq.CompleteDate, '') = ''")
        End If
      End If
    Else
      If Globals.ScanBatchTypes(pScanBatchTypeID).QueueTypeExistsAndUserHasRights(pQueueTypeKey) Then
        s.AppendFormat("sbt.ScanBatchTypeID = {0} AND sbq.ScanBatchQueueTypeID = {1}", pScanBatchTypeID, Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes.GetByScanBatchQueueTypeKey(pQueueTypeKey).ScanBatchQueueTypeID)
        If Me.chkShowComplete.Checked = False Then
          s.AppendFormat(" AND ISNULL(sbq.CompleteDate, '') = ''")
        End If
      End If
    End If

    Return s.ToString()
  End Function

  ''' <summary>
  ''' Rows whose ScanBatchID is not in the collection get Nothing as UserData, so they cannot be
  ''' edited, opened or acted on. The Queue, Complete, QueueID and Remaining cells come from the
  ''' DataRow; UpdateRow fills the rest from the batch. Exiting early inside the Try still runs the
  ''' Finally, which restores the layout and the cursor.
  ''' </summary>
  Public Sub LoadGrid()
    If Not Me.fg.IsDisposed AndAlso Not Me.fg.Disposing Then
      Try
        System.Windows.Forms.Application.UseWaitCursor = True
        ' Lets the wait cursor appear before the grid work blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()

        Me.fg.SuspendLayout()
        ClearGrid()
        If _ScanBatches Is Nothing = True Then
          Exit Sub
        End If

        If _DT Is Nothing = True Then
          Exit Sub
        End If

        Dim Row As Row
        For Each rowb As DataRow In _DT.Rows

          Row = fg.Rows.Add()

          If ScanBatches.Contains(CIntFromObj(rowb("ScanBatchID"))) = True Then
            Row.UserData = ScanBatches(CIntFromObj(rowb("ScanBatchID")))
          Else
            Row.UserData = Nothing
          End If

          If Globals.ScanBatchQueueTypes(CIntFromObj(rowb("ScanBatchQueueTypeID"))) IsNot Nothing Then
            Row(CInt(gCol.Queue)) = String.Format("{0}", Globals.ScanBatchQueueTypes(CIntFromObj(rowb("ScanBatchQueueTypeID"))).ScanBatchQueueTypeKey)
          Else
            Row(CInt(gCol.Queue)) = ""
          End If

          Row(CInt(gCol.Complete)) = IIf(CDateFromObj(rowb("CompleteDate")) = Date.MinValue, "", CDateFromObj(rowb("CompleteDate")).ToShortDateString)
          Row(CInt(gCol.QueueID)) = CIntFromObj(rowb("ScanBatchQueueTypeID"))
          Row(CInt(gCol.Remaining)) = CIntFromObj(rowb("RemainingDockets"))

          UpdateRow(Row.Index)

        Next

        'You will only need to look at this as Multi User
        Me.fg.Cols(CInt(gCol.Remaining)).Visible = False
        ' Remaining is shown only when the selected queue key resolves to a queue type that allows
        ' several users. Otherwise it stays hidden.
        If Me.cboQueueType.SelectedItem IsNot Nothing Then
          Dim q = Globals.ScanBatchQueueTypes.GetByScanBatchQueueTypeKey(Me.cboQueueType.SelectedItem.ToString())
          If q IsNot Nothing Then
            Me.fg.Cols(CInt(gCol.Remaining)).Visible = q.AllowMultiUser
          End If
          q = Nothing
        End If

      Finally
        Me.fg.ResumeLayout()
        System.Windows.Forms.Application.UseWaitCursor = False
        System.Windows.Forms.Application.DoEvents()
      End Try
    End If

  End Sub

  ''' <summary>
  ''' Writes the batch-derived cells of one row. Rows without a batch keep only the cells LoadGrid
  ''' took from the DataTable.
  ''' </summary>
  Private Sub UpdateRow(pIndex As Integer)
    If pIndex >= 0 AndAlso pIndex <= Me.fg.Rows.Count - 1 Then

      Dim Batch As FENRIZA.Court.Business.cScanBatch = TryCast(Me.fg.Rows(pIndex).UserData, FENRIZA.Court.Business.cScanBatch)
      If Batch IsNot Nothing Then

        Dim UserDispStr = "{0} ({1})"

        If Batch IsNot Nothing Then

          With Me.fg.Rows(pIndex)

            'Batch Scan Id
            .Item(CInt(gCol.BatchID)) = Batch.ScanBatchID

            If Globals.ScanBatchTypes.Contains(Batch.ScanBatchTypeID) Then
              .Item(CInt(gCol.BatchType)) = Globals.ScanBatchTypes(Batch.ScanBatchTypeID).ScanBatchTypeCode
            Else
              .Item(CInt(gCol.BatchType)) = ""
            End If

            .Item(CInt(gCol.FileDate)) = Batch.FileDate
            .Item(CInt(gCol.CheckedOut)) = Batch.CheckedOutText()
            .Item(CInt(gCol.BadImage)) = Batch.BadImageCount
            .Item(CInt(gCol.TotalDocuments)) = Batch.CaseDockets.Count

            Try
              ' Creator name is cached in colUsers by user ID for the life of the form. The Catch
              ' falls back to the raw user ID.
              If colUsers.ContainsKey(Batch.CreateByUserID) = False Then
                If Globals.PartyUsers.Contains(Batch.CreateByUserID) Then
                  colUsers.Add(Batch.CreateByUserID, Globals.PartyUsers(Batch.CreateByUserID).DisplayName)
                Else
                  colUsers.Add(Batch.CreateByUserID, Batch.CreateByUserID.ToString())
                End If
              End If
              ' The creator cell reads "name (short date)", for example user 42 created on a given
              ' day gives "DisplayName (date)", or "42 (date)" when 42 is not in PartyUsers.
              .Item(CInt(gCol.CreatedBy)) = String.Format(UserDispStr, colUsers(Batch.CreateByUserID), Batch.CreateDate.ToShortDateString)
            Catch
              .Item(CInt(gCol.CreatedBy)) = String.Format(UserDispStr, Batch.CreateByUserID.ToString(), Batch.CreateDate.ToShortDateString)
            End Try

            .Item(CInt(gCol.Comment)) = Batch.Comments
          End With

        End If
      End If
      Batch = Nothing

    End If
  End Sub

  ''' <summary>
  ''' Detaches every row's batch reference first, then truncates the grid to just its fixed header
  ''' rows.
  ''' </summary>
  Private Sub ClearGrid()
    If Me.fg IsNot Nothing AndAlso Not Me.fg.IsDisposed AndAlso Not Me.fg.Disposing Then
      For Each r As Row In Me.fg.Rows
        r.UserData = Nothing
      Next

      Me.fg.Rows.Count = Me.fg.Rows.Fixed
    End If
  End Sub

#End Region

  Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
    ' Only as an MDI child: MdiParent is cast to frmMain, and the scanner icon is set on this
    ' form's tab when that tab is selected and has no image yet.
    If Me.Modal = False Then
      Dim tab = DirectCast(MdiParent, frmMain).utMDI.TabFromForm(Me)
      If tab IsNot Nothing Then
        If tab.IsSelected Then
          If tab.Settings.TabAppearance.Image Is Nothing Then
            tab.Settings.TabAppearance.Image = My.Resources.Scanner_24
          End If
        End If
      End If
    End If
  End Sub

#Region " New Handlers "

  Private Sub chkShowComplete_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkShowComplete.CheckedChanged
    If Not _loading AndAlso Not Me.chkShowComplete.IsDisposed AndAlso Not Me.chkShowComplete.Disposing Then
      If Not Me.fg.IsDisposed AndAlso Not Me.fg.Disposing Then
        ' Reruns the full queue-selection path, so the predicate is rebuilt with or without the
        ' completed-queue filter.
        cboQueueType_SelectedIndexChanged(Nothing, Nothing)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Empties the creator-name cache when the form goes away.
  ''' </summary>
  Private Sub frmBatchScanMonitor_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
    If colUsers IsNot Nothing Then
      colUsers.Clear()
      colUsers = Nothing
    End If
  End Sub


#End Region


End Class
