' A user control that shows the judge assignment history of one case in a flex grid, with one
' history per row and the history object kept in that row's UserData. Setting CaseObject saves any
' previous case, and then LoadFG disposes the old history collection, fetches the new one and
' fills each row through RefreshRow. Edits to the assigned and unassigned date columns share one
' date editor. StartEdit checks rights and seeds the editor, and AfterEdit copies its value back,
' saves the history and redraws the row. The toolbar's delete button removes the selected history
' after a rights check and a confirmation.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid

Public Class ucCaseJudgeHistory2
#Region "Declares"
    ''' <summary>
    ''' The current case. Assigning a new one through CaseObject saves the old one first.
    ''' </summary>
    Private _case As cCase
    ''' <summary>
    ''' The histories loaded for the current case. This control disposes them on each reload and
    ''' when it is disposed.
    ''' </summary>
    Private _histories As cCaseJudgeAssignmentHistorys
    ''' <summary>
    ''' One date editor serves both date columns. StartEdit writes into it and AfterEdit reads from
    ''' it, so those two events work as a pair for the same cell.
    ''' </summary>
    Private DateEditor As New FENRIZA.GalsaLix.CourtDateBox

    ''' <summary>
    ''' Column positions used both with fg.Cols and when writing row cells.
    ''' </summary>
    Private Enum eCol
        Judge = 0
        Assigned = 1
        Unassigned = 2
        ModifyBy = 3
        ModifyDate = 4
    End Enum
#End Region

#Region "Construction"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not Me.DesignMode Then
            ' Editors are attached only at run time, not in the designer.
            SetupEditors()
        End If
    End Sub
#End Region

#Region "Properties"
    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As cCase)
            ' On the first assignment _case is Nothing, so nothing is saved.
            If _case IsNot Nothing Then
                _case.Save()
            End If
            _case = Value
            ' The grid is reloaded even when Value is Nothing, which leaves only the fixed rows.
            LoadFG()
        End Set
    End Property
#End Region
#Region "General"
    Private Sub SetupEditors()
        fg.Cols(eCol.Assigned).Editor = DateEditor
        fg.Cols(eCol.Unassigned).Editor = DateEditor
    End Sub
#End Region

#Region "Judge History"
    ''' <summary>
    ''' checks to see if the user has rights to modify things
    ''' </summary>
    ''' <param name="item">this is a judge assignment history item</param>
    ''' <returns>returns true if they do, false if they don't</returns>
    Private Function CheckRights(ByVal item As FENRIZABaseClassItem) As Boolean
        ' Rights are checked per item against a named right. DeleteItem uses the result to skip
        ' deletion, and StartEdit uses it to cancel the edit.
        Return CourtGlobal.CheckRights(item, "Edit Judge History", "EditCaseJudgeAssignmentHistory")
    End Function

    ''' <summary>
    ''' Delete the currently selected history
    ''' </summary>
    Private Sub DeleteItem()
        ' fg.Row is -1 when nothing is selected, and header rows also count as out of range here.
        If IndexOutOfRange(fg.Row) Then
            MessageBox.Show("Please select an assignment history", "No History Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim history As cCaseJudgeAssignmentHistory = TryCast(fg.Rows(fg.Row).UserData, cCaseJudgeAssignmentHistory)
        If history Is Nothing Then
            MessageBox.Show("Please select an assignment history", "No History Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If CheckRights(history) = False Then
            'do nothing
        Else
            'allow the deletion
            If MessageBox.Show("Are you sure you want to delete this history?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The record is deleted first, then the row's reference is cleared before the row
                ' itself is removed.
                history.Delete(True)
                fg.Rows(fg.Row).UserData = Nothing
                fg.Rows.Remove(fg.Row)
            End If
        End If

    End Sub

#End Region

#Region "Grid Functions"
    ''' <summary>
    ''' Determine whether the control is closing or in process of closing
    ''' </summary>
    Private Function Bugoff() As Boolean
        ' This guards every grid access, so handlers that run while the control is being disposed
        ' do nothing.
        Return (fg Is Nothing OrElse fg.IsDisposed OrElse fg.Disposing)
    End Function

    Private Function IndexOutOfRange(index As Integer) As Boolean
        ' Valid rows run from fg.Rows.Fixed up to Count - 1. For example, with 1 fixed row and a
        ' Count of 4, only indexes 1 to 3 pass.
        Return Bugoff() OrElse index < fg.Rows.Fixed OrElse index >= fg.Rows.Count
    End Function

    Private Sub ClearFG()
        If Bugoff() Then Exit Sub

        For Each r As Row In fg.Rows
            'release the item stored in each row before removing the row
            r.UserData = Nothing
        Next

        ' Setting Count back to Fixed removes all data rows and keeps the header rows.
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub LoadFG()
        If Bugoff() Then Exit Sub

        ' The grid is cleared before the collection is disposed, so no row still refers to an item
        ' of the old collection.
        ClearFG()
        If _histories IsNot Nothing Then
            _histories.Dispose()
            _histories = Nothing
        End If
        If CaseObject IsNot Nothing Then
            ' Rows are added in the order the collection enumerates its items.
            _histories = cCaseJudgeAssignmentHistorys.ForCase(CaseObject.CaseID)
            Dim row As Row = Nothing
            For Each history As cCaseJudgeAssignmentHistory In _histories
                row = fg.Rows.Add()
                row.UserData = history
                RefreshRow(row.Index)
            Next
        End If

        'set the row to -1
        fg.Row = -1

        'make sure the first row is always selected 
        'this needs to be done AFTER row = -1
        If fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = fg.Rows.Fixed
        End If
    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        If IndexOutOfRange(index) Then Exit Sub

        Dim row As Row = fg.Rows(index)
        If row IsNot Nothing Then
            Dim history As cCaseJudgeAssignmentHistory = TryCast(row.UserData, cCaseJudgeAssignmentHistory)
            If history IsNot Nothing Then
                row.Item(eCol.Judge) = history.JudgeDisplayName

                ' Date.MinValue marks an unset date and is shown as an empty cell. The same rule
                ' applies to the other dates below.
                If history.AssignedDate > Date.MinValue Then
                    row(eCol.Assigned) = history.AssignedDate
                Else
                    row(eCol.Assigned) = Nothing
                End If

                If history.UnassignedDate > Date.MinValue Then
                    row(eCol.Unassigned) = history.UnassignedDate
                Else
                    row(eCol.Unassigned) = Nothing
                End If

                ' A user id of 0 or less means there is no modifier, which is shown as an empty
                ' string.
                If history.ModifyByUserID > 0 Then
                    row(eCol.ModifyBy) = history.ModifiedByDisplayName
                Else
                    row(eCol.ModifyBy) = ""
                End If

                If history.ModifyDate > Date.MinValue Then
                    row(eCol.ModifyDate) = history.ModifyDate
                Else
                    row(eCol.ModifyDate) = Nothing
                End If
            End If
            history = Nothing
        End If
        row = Nothing
    End Sub

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If IndexOutOfRange(e.Row) Then Exit Sub

        Dim history As cCaseJudgeAssignmentHistory = TryCast(fg.Rows(e.Row).UserData, cCaseJudgeAssignmentHistory)
        If history Is Nothing Then
            Exit Sub
        Else
            Select Case e.Col
                Case eCol.Assigned
                    ' The new date comes from the shared editor that StartEdit seeded, not from
                    ' the grid cell.
                    history.AssignedDate = DateEditor.Value
                Case eCol.Unassigned
                    history.UnassignedDate = DateEditor.Value
            End Select

            ' Save runs for any column that finishes an edit, but StartEdit only lets the two date
            ' columns reach this point.
            history.Save()
            ' The row is redrawn from the saved history so the grid matches the object.
            RefreshRow(e.Row)
        End If
    End Sub

    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        If IndexOutOfRange(e.Row) Then Exit Sub

        Dim history As cCaseJudgeAssignmentHistory = TryCast(fg.Rows(e.Row).UserData, cCaseJudgeAssignmentHistory)
        If history Is Nothing Then
            Exit Sub
        Else
            If CheckRights(history) = False Then
                e.Cancel = True
                Exit Sub
            End If

            Select Case e.Col
                Case eCol.Assigned
                    ' An unset date opens the editor at the database's current time instead of at
                    ' Date.MinValue.
                    If history.AssignedDate > Date.MinValue Then
                        DateEditor.Value = history.AssignedDate
                    Else
                        DateEditor.Value = Globals.Database.GetCurrentDateTime
                    End If
                Case eCol.Unassigned
                    If history.UnassignedDate > Date.MinValue Then
                        DateEditor.Value = history.UnassignedDate
                    Else
                        DateEditor.Value = Globals.Database.GetCurrentDateTime
                    End If
                Case Else
                    ' The judge and modify columns are kept read-only by cancelling their edits.
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub ucCaseJudgeHistory2_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The rows are released first, then the collection is disposed and the case reference
        ' dropped. Unlike the CaseObject setter, this does not save the case.
        If Not Bugoff() Then ClearFG()

        If _histories IsNot Nothing Then
            _histories.Dispose()
            _histories = Nothing
        End If

        _case = Nothing
    End Sub
#End Region

#Region "Event List"
    Private Sub utmMain_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        ' Toolbar items are matched by name, and only the delete button is handled.
        If e.ClickedItem.Name = btnDelete.Name Then
            DeleteItem()
        End If
    End Sub
#End Region
End Class
