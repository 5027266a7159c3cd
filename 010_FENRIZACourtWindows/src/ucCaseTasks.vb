' Shows a case's tasks in a grid, one row per task, with an editor control for the selected task
' docked in Panel2 and toolbar buttons to add, delete or hide completed tasks. SetupDisplay
' rebuilds every row from the task collection, storing each task in the row's UserData, and
' RefreshRow fills and shows or hides that row. Moving to another row saves the previously
' selected task before the editor switches to the new one. Events from the case and from the
' selected task keep the grid current. The hide-complete choice is stored as a user preference and
' read back when the control is built.
Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucCaseTasks : Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Values are used directly as grid column indexes in RefreshRow, so their order must match the
    ''' column layout applied for "tblCaseTask"; Fixed (0) holds the row number.
    ''' </summary>
    Private Enum eCol
        Fixed
        Type
        StartDate
        DueDate
        AssignedTo
        Complete
        CompleteDate
        CompleteParty
        Waived
        Amount
    End Enum

    Private WithEvents _case As cCase
    Private _ucCaseTask As ucCaseTask
    ''' <summary>
    ''' Set while rows are rebuilt so the row-change handler ignores the selection moves made during
    ''' the rebuild.
    ''' </summary>
    Private _loading As Boolean
    ''' <summary>
    ''' The task shown in the editor; its PropertyChanged event refreshes the current grid row.
    ''' </summary>
    Private WithEvents _selectedTask As cCaseTask
    Private _showtime As Boolean = False
    Private _hideComplete As Boolean = False

    Public Sub New(ByRef pcCaseTasks As cCaseTasks)
        MyBase.New(pcCaseTasks.ToIPTGBaseCollection)

        ' This call is required by the designer.
        InitializeComponent()

        ' InitializeComponent must run first because SetupDisplay uses the grid, and the
        ' preference must be loaded before rows are built so completed tasks are hidden on first
        ' display.
        _case = CaseTasks.ParentCase
        LoadHideComplete()
        SetupDisplay()

    End Sub

    Public Sub New(ByRef pcCase As cCase)
        MyBase.New(pcCase.CaseTasks.ToIPTGBaseCollection)

        ' This call is required by the designer.
        InitializeComponent()

        _case = pcCase
        LoadHideComplete()
        SetupDisplay()
    End Sub
    Public Property CaseTasks() As cCaseTasks
        Get
            Return _ClassObject
        End Get
        Set(ByVal value As cCaseTasks)
            _ClassObject = value
        End Set
    End Property

    Public ReadOnly Property CaseFile() As cCase
        Get
            Return CaseTasks.ParentCase
        End Get
    End Property

    ''' <summary>
    ''' Passing dbRefresh reloads the collection and each task from the database before the rows are
    ''' filled.
    ''' </summary>
    Private Sub SetupDisplay(Optional ByVal dbRefresh As Boolean = False)
        Dim rw As C1.Win.C1FlexGrid.Row
        Dim ct As cCaseTask
        Dim ci As Integer

        If fg.Disposing OrElse fg.IsDisposed Then Return

        _loading = True
        SetupGridColumns()

        ' Refresh grid.
        ci = fg.Row
        ' Keeps only the single header row; the previous row index was captured just before so it
        ' can be restored afterwards.
        fg.Rows.Count = 1

        ' Refresh collection dependant on request from the control caller.
        If dbRefresh Then CaseTasks.Refresh()

        SetHideCompleteButton()

        For lng As Integer = 0 To CaseTasks.Count - 1
            ct = CaseTasks.Items(lng)
            rw = fg.Rows.Add

            rw.UserData = ct

            ' Setup display in grid.
            RefreshRow(rw.Index, dbRefresh)
        Next

        ' Cleared while loading is still set so this reset is ignored by the row-change handler;
        ' the selection made below is made after the flag drops, so the editor gets loaded.
        fg.Row = -1
        _loading = False

        If CaseTasks.Count > 0 Then
            ' Example: with one header row and four tasks, Rows.Count is 5, so a previous row of 3
            ' is restored if still visible, while row 4 falls through to the backward search.
            If ci >= 1 AndAlso ci < (fg.Rows.Count - 1) AndAlso fg.Rows(ci).Visible Then
                fg.Row = ci
            Else
                ' Start at the end and work to the beginning making the previous visible.
                For lng As Integer = fg.Rows.Count - 1 To 0 Step -1
                    If lng >= fg.Rows.Fixed Then
                        If fg.Rows(lng).Visible Then
                            fg.Row = lng
                            Exit For
                        End If
                    Else
                        ' Reached only once the search passes into the header rows without finding
                        ' a visible task, for example when every task is complete and hidden,
                        ' leaving nothing selected.
                        fg.Row = -1
                    End If
                Next
            End If
        Else
            ' With no tasks, the editor is disposed and removed so it does not keep showing a task
            ' that is gone.
            If _ucCaseTask IsNot Nothing Then _ucCaseTask.Dispose()
            _ucCaseTask = Nothing
            If Panel2.Controls.Count > 0 Then Panel2.Controls.Clear()
        End If
    End Sub

    Public Sub SetHideCompleteButton()
        If btnHideComplete Is Nothing Then Return

        ' The text names what a click will do: when completed tasks are hidden it offers to show
        ' them.
        btnHideComplete.Checked = _hideComplete

        If _hideComplete Then
            btnHideComplete.Text = "Show Complete"
        Else
            btnHideComplete.Text = "Hide Complete"
        End If

        ' This lets the button repaint before the grid is rebuilt.
        If btnHideComplete.Owner IsNot Nothing Then btnHideComplete.Owner.Refresh()
    End Sub

    Private Sub SetupGridColumns()
        CourtGlobal.UpdateGridWithFieldDefaults(fg, "tblCaseTask")
    End Sub

    Private Sub HandleHideComplete()
        ' The flag flips before the button check, so it changes even if the rebuild and save are
        ' skipped.
        _hideComplete = Not _hideComplete

        If btnHideComplete Is Nothing Then Return

        SetupDisplay()
        SaveHideComplete()
    End Sub

    Private Sub RefreshRow(ByVal i As Integer, Optional ByVal dbRefresh As Boolean = False)
        Dim rw As C1.Win.C1FlexGrid.Row = Nothing
        Dim bds As cCaseTask = Nothing
        Dim strT As String = String.Empty

        ' Row 0 is the header, so only indexes 1 to the last row are filled; out-of-range indexes,
        ' including -1 when nothing is selected, do nothing.
        If i > 0 AndAlso i <= fg.Rows.Count - 1 Then
            rw = fg.Rows(i)
        End If

        If rw IsNot Nothing AndAlso rw.UserData IsNot Nothing Then
            bds = rw.UserData
            If bds IsNot Nothing Then
                If dbRefresh Then bds.Refresh()

                If bds.TaskTypeID > 0 Then strT = CourtGlobal.Globals.TaskTypes.GetByID(bds.TaskTypeID).TaskTypeDescription

                rw.Item(eCol.Fixed) = i.ToString
                rw.Item(eCol.Type) = strT
                ' Date.MinValue means no date; those cells are left empty instead of showing that
                ' value.
                If bds.StartDate = Date.MinValue Then
                    rw.Item(eCol.StartDate) = Nothing
                Else
                    rw.Item(eCol.StartDate) = bds.StartDate
                End If

                If bds.DueDate = Date.MinValue Then
                    rw.Item(eCol.DueDate) = Nothing
                Else
                    rw.Item(eCol.DueDate) = bds.DueDate
                End If

                If bds.AssignedToPartyID <> 0 Then
                    ' Each assigned task loads its party separately, one load per row.
                    Using objParty As New cParty(Nothing, Nothing)
                        objParty.Load(bds.AssignedToPartyID)
                        rw.Item(eCol.AssignedTo) = objParty.DisplayName
                    End Using
                Else
                    rw.Item(eCol.AssignedTo) = ""
                End If

                rw.Item(eCol.Complete) = bds.Complete

                If bds.CompleteDate = Date.MinValue Then
                    rw.Item(eCol.CompleteDate) = Nothing
                Else
                    rw.Item(eCol.CompleteDate) = bds.CompleteDate
                End If

                rw.Item(eCol.Waived) = bds.Waived
                rw.Item(eCol.Amount) = bds.Amount

                ' Hiding depends on the completion date, not the Complete flag, so a task marked
                ' complete with no date stays visible.
                If _hideComplete AndAlso bds.CompleteDate > Date.MinValue Then
                    rw.Visible = False
                Else
                    rw.Visible = True
                End If

                If bds.CompleteByUserID = 0 Then
                    rw.Item(eCol.CompleteParty) = ""
                Else
                    ' The completer is looked up among the cached user parties; an id not found
                    ' there shows "UNKNOWN".
                    Dim p As cParty = CourtGlobal.Globals.PartyUsers.Where(Function(x) x.PartyID = bds.CompleteByUserID).FirstOrDefault
                    If p IsNot Nothing Then
                        rw.Item(eCol.CompleteParty) = p.DisplayName
                    Else
                        rw.Item(eCol.CompleteParty) = "UNKNOWN"
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub LoadTask()
        ' The editor is created once and then retargeted to each newly selected task.
        If _ucCaseTask Is Nothing Then
            _ucCaseTask = New ucCaseTask(_selectedTask)
            _ucCaseTask.Dock = DockStyle.Fill
            Panel2.Controls.Add(_ucCaseTask)
        Else
            _ucCaseTask.CaseTask = _selectedTask
        End If
    End Sub

    Private Function Bugoff() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function

    ''' <summary>
    ''' Also reports out of range when the grid is disposed or being disposed, so event handlers
    ''' stop there.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Bugoff() OrElse _
                index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1
    End Function

#Region " GRID EVENT CODE "
    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        If _loading Then Return

        ' Moving into the header or past the last row clears the selection without saving the
        ' previous task.
        If IndexOutOfRange(e.NewRange.r1) Then
            _selectedTask = Nothing
            Return
        End If

        ' The outgoing task is saved before the editor is pointed at the new one, so edits are not
        ' lost when the row changes.
        If _selectedTask IsNot Nothing Then _selectedTask.Save()        ' SAVE BEFORE CHANGING

        _selectedTask = TryCast(TryCast(fg.Rows(e.NewRange.r1), C1.Win.C1FlexGrid.Row).UserData, cCaseTask)
        LoadTask()        'show- load selected task

    End Sub

    Private Sub fg_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterSelChange

    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        ' A read-only control ignores all three buttons, including the hide-complete toggle.
        If [ReadOnly] Then Return

        Select Case e.ClickedItem.Name
            Case btnAdd.Name
                AddTask()
            Case btnDelete.Name
                DeleteTask()
            Case btnHideComplete.Name
                HandleHideComplete()
        End Select
    End Sub

#End Region

    Private Sub AddTask()
        'Add Task
        Dim bds As cCaseTask
        ' The current task is saved and its row redrawn so the grid shows its edits before the new
        ' task is made.
        If _selectedTask IsNot Nothing Then
            _selectedTask.Save() 'save before adding a new one
            RefreshRow(fg.Row)
        End If

        bds = CaseTasks.CreateNew
        bds.CaseID = CaseFile.CaseID
        ' The new task starts with no due date, matching the empty-cell rule used in RefreshRow.
        bds.DueDate = Date.MinValue
        bds.Save()

        ' Selects the last grid row and focuses the editor; any error from either step is ignored.
        If fg.Rows.Count > 1 Then
            Try
                fg.Select(fg.Rows.Count - 1, 0)  'select the row just added
                _ucCaseTask.Focus()  'put the focus on the first field
            Catch ex As Exception
                'who cares if select or focus fails  (in error cases)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the task currently in the editor, not necessarily a grid selection, after the user
    ''' confirms, then rebuilds the grid.
    ''' </summary>
    Private Sub DeleteTask()
        'Delete 
        If _ucCaseTask IsNot Nothing AndAlso _ucCaseTask.CaseTask IsNot Nothing AndAlso _
                MessageBox.Show("Are you sure you want to delete this case task?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            'delete the selected task
            _ucCaseTask.CaseTask.Delete(True)
            SetupDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Only a case is handled: the control is rebound to that case's task collection and rebuilt
    ''' with a database reload.
    ''' </summary>
    Public Overrides Sub RefreshControl(scase As SharedRemoting.FENRIZABaseClassItem)
        If TypeOf (scase) Is cCase Then
            Dim m As cCase = scase
            _case = m
            If m Is Nothing Then
                ClearControl()
            Else
                _ClassObject = m.CaseTasks
                SetupDisplay(True)
            End If

            MyBase.RefreshControl(m)
        End If
    End Sub

    Public Sub ClearControl()
        ClearGrid()

        If _ucCaseTask IsNot Nothing Then _ucCaseTask.Dispose()
        _ucCaseTask = Nothing
        If Panel2.Controls.Count > 0 Then Panel2.Controls.Clear()
    End Sub

    Private Sub ClearGrid()
        ' Row references to tasks are dropped before the rows are removed, leaving only the header
        ' rows.
        For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
            r.UserData = Nothing
        Next

        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub SaveHideComplete()
        Dim up As cUserPreference

        up = CourtGlobal.Globals.UserPreferences.GetByElementName("CaseTask_HideComplete")
        ' A missing preference is created for the current user; the value is stored as "1" for
        ' hide and "0" for show.
        If up Is Nothing Then
            up = CourtGlobal.Globals.UserPreferences.Add
            up.UserID = CourtGlobal.Database.CurrentUser.PartyID
            up.ElementName = "CaseTask_HideComplete"
        End If
        up.ElementData = If(_hideComplete, "1", "0")
        up.Save()
    End Sub

    Private Sub LoadHideComplete()
        Dim up As cUserPreference

        up = CourtGlobal.Globals.UserPreferences.GetByElementName("CaseTask_HideComplete")
        If up IsNot Nothing Then
            ' Any stored value other than "1" means completed tasks are shown.
            _hideComplete = (up.ElementData = "1")
        Else
            _hideComplete = False
        End If

        SetHideCompleteButton()
    End Sub

    Private Sub ucCaseTasks_Enter(sender As Object, e As EventArgs) Handles Me.Enter
    End Sub

    ''' <summary>
    ''' A removed task triggers a rebuild from the collection as it stands, without a database
    ''' reload.
    ''' </summary>
    Public Sub HandleItemRemoved(sender As Object, e As SharedRemoting.ItemRemovedEventArgs) Handles _case.ChildRemoved
        'This will refresh if a case task is removed.
        If TypeOf e.ItemRemoved Is cCaseTask Then
            'yes, a task was removed
            SetupDisplay()
        End If
    End Sub

    ''' <summary>
    ''' A newly saved task triggers a rebuild with a database reload so the new task gets a row.
    ''' </summary>
    Private Sub _case_NewChildSaved(sender As Object, e As SharedRemoting.ItemAddedEventArgs) Handles _case.NewChildSaved
        If TypeOf e.ItemAdded Is cCaseTask Then
            'Yes, a new task was saved, refresh
            SetupDisplay(True)
        End If
    End Sub


    ''' <summary>
    ''' Redraws the grid's current row as the task is edited; this relies on the current row being
    ''' the selected task's row.
    ''' </summary>
    Private Sub _selectedTask_PropertyChanged(sender As Object, e As ComponentModel.PropertyChangedEventArgs) Handles _selectedTask.PropertyChanged
        RefreshRow(fg.Row)  'refresh the grid item
    End Sub

End Class
