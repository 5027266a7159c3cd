''' <summary>
''' Shows a case's judge assignment history in a grid and lets a user with the right edit the assign
''' and unassign dates, reasons and comments of the chosen entry. Load fills the grid's data source
''' from the history collection for the case ID captured by the constructor. Activating a row looks
''' up the matching history object by its ID, and then copies that object's fields into the detail
''' editors. The edit button toggles a shared _ReadOnly flag: unlocking needs a confirmed override
''' dialog, and locking again saves. Changing rows or double-clicking while editing saves the
''' current entry first.
''' </summary>
Public Class ucCaseJudgeHistory
    ''' <summary>
    ''' Taken from the case in the constructor; Load uses it to fetch the history, so showing
    ''' another case needs a new instance.
    ''' </summary>
    Private _targetCaseID As Integer = 0
    ''' <summary>
    ''' Filled in Load; BeforeRowActivate turns grid rows back into objects through its GetByID, so
    ''' rows can only be resolved after Load has run.
    ''' </summary>
    Private _currentCaseJudgeAssignementHistoryCollection As Business.cCaseJudgeAssignmentHistorys = Nothing
    ''' <summary>
    ''' Set in BeforeRowActivate, read by AfterRowActivate to fill the editors and by PerformSave as
    ''' the object to save; while it is Nothing, saving does nothing.
    ''' </summary>
    Public Property SelectedHistory As Business.cCaseJudgeAssignmentHistory = Nothing

    ''' <summary>
    ''' Only the case ID is kept for loading; the grid stays empty until the Load event.
    ''' </summary>
    Public Sub New(tCase As Business.cCase)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        _targetCaseID = tCase.CaseID
        _ClassObject = tCase

    End Sub

    ''' <summary>
    ''' Writes all six editor values back onto the selected entry and persists it; Convert.ToString
    ''' turns a Nothing reason into an empty string.
    ''' </summary>
    Private Sub PerformSave()
        If SelectedHistory IsNot Nothing Then
            SelectedHistory.AssignedDate = AssignFenrizaDateBox.Value
            SelectedHistory.AssignedReason = Convert.ToString(AssignReasonFenrizaTranslatedTextBox.Value)
            SelectedHistory.AssignedComment = AssignCommentTextBox.Text
            SelectedHistory.UnassignedDate = UnassignFenrizaDateBox.Value
            SelectedHistory.UnassignedReason = Convert.ToString(UnassignReasonFenrizaTranslatedTextBox.Value)
            SelectedHistory.UnassignedComment = UnassignCommentTextBox.Text
            SelectedHistory.Save()
        End If
    End Sub

    Private Sub ucCaseJudgeHistory_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Viewing needs no right, but the edit button works only for users granted this one.
        AllowEditButton.Enabled = CourtGlobal.Database.CurrentUser.Rights.CanAccess("EditCaseJudgeAssignmentHistory")

        _currentCaseJudgeAssignementHistoryCollection = Business.cCaseJudgeAssignmentHistorys.ForCase(_targetCaseID)
        Dim rowValues As Object() = Nothing
        For Each tHistory As Business.cCaseJudgeAssignmentHistory In _currentCaseJudgeAssignementHistoryCollection
            ' The array order must match the grid data source columns: index 2 assigned date, 3
            ' unassigned date, 5 modify date.
            rowValues = {tHistory.CaseJudgeAssignmentHistoryID, tHistory.JudgeDisplayName, tHistory.AssignedDate, tHistory.UnassignedDate, tHistory.ModifiedByDisplayName, tHistory.ModifyDate}
            ' A date equal to Nothing is blanked in the row so the cell shows empty instead of a
            ' default date.
            If tHistory.AssignedDate = Nothing Then
                rowValues(2) = Nothing
            End If
            If tHistory.UnassignedDate = Nothing Then
                rowValues(3) = Nothing
            End If
            If tHistory.ModifyDate = Nothing Then
                rowValues(5) = Nothing
            End If
            JudgeHistoryUltraDataSource.Rows.Add(rowValues)
        Next
    End Sub

    Private Sub AllowEditButton_Click(sender As Object, e As EventArgs) Handles AllowEditButton.Click
        ' Unlocking needs the override dialog to return OK; a cancel exits before the flag flips,
        ' so the editors stay locked. Locking again saves first.
        If _ReadOnly = True Then
            Using tOverride As New frmOverride(_selectedHistory, "You are about to modify the history of the judges for this case.  Are you sure?")
                If tOverride.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        Else
            PerformSave()
        End If
        ' Only these six editors follow the flag; the judge controls are never unlocked.
        _ReadOnly = Not _ReadOnly
        AssignFenrizaDateBox.ReadOnly = _ReadOnly
        AssignReasonFenrizaTranslatedTextBox.ReadOnly = _ReadOnly
        AssignCommentTextBox.ReadOnly = _ReadOnly
        UnassignFenrizaDateBox.ReadOnly = _ReadOnly
        UnassignReasonFenrizaTranslatedTextBox.ReadOnly = _ReadOnly
        UnassignCommentTextBox.ReadOnly = _ReadOnly
    End Sub

    Private Sub JudgeHistoryUltraGrid_DoubleClickRow(sender As Object, e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles JudgeHistoryUltraGrid.DoubleClickRow
        ' Double-click shows or hides the detail panel; in edit mode it also saves, but editing
        ' stays on.
        MainSplitContainer.Panel2Collapsed = Not MainSplitContainer.Panel2Collapsed
        If _ReadOnly = False Then
            PerformSave()
        End If
    End Sub

    Private Sub JudgeHistoryUltraGrid_BeforeRowActivate(sender As Object, e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles JudgeHistoryUltraGrid.BeforeRowActivate
        ' Before the selection moves, pending edits are saved and the button handler returns the
        ' editors to read-only.
        If _ReadOnly = False Then
            PerformSave()
            AllowEditButton_Click(Nothing, Nothing)
        End If
        ' Falls back to the first data source row when no row is given but rows exist.
        If e.Row Is Nothing AndAlso JudgeHistoryUltraDataSource.Rows.Count > 0 Then
            SelectedHistory = _currentCaseJudgeAssignementHistoryCollection.GetByID(FENRIZALib.Conversion.CIntFromObj(JudgeHistoryUltraDataSource.Rows(0).Item("CaseJudgeAssignmentHistoryID")))
        Else
            ' The row's ID cell is converted to an integer to find the matching object in the
            ' collection.
            SelectedHistory = _currentCaseJudgeAssignementHistoryCollection.GetByID(FENRIZALib.Conversion.CIntFromObj(e.Row.Cells("CaseJudgeAssignmentHistoryID").Value))
        End If
    End Sub

    Private Sub JudgeHistoryUltraGrid_AfterRowActivate(sender As Object, e As EventArgs) Handles JudgeHistoryUltraGrid.AfterRowActivate
        If SelectedHistory IsNot Nothing Then
            ' Both judge controls get the judge ID, and PerformSave never reads them back, so an
            ' entry's judge cannot be changed here.
            JudgeFenrizaTranslatedTextBox.Value = SelectedHistory.JudgeID
            JudgeNameFenrizaTranslatedLabel.Value = SelectedHistory.JudgeID
            AssignFenrizaDateBox.Value = SelectedHistory.AssignedDate
            AssignReasonFenrizaTranslatedTextBox.Value = SelectedHistory.AssignedReason
            AssignCommentTextBox.Text = SelectedHistory.AssignedComment
            UnassignFenrizaDateBox.Value = SelectedHistory.UnassignedDate
            UnassignReasonFenrizaTranslatedTextBox.Value = SelectedHistory.UnassignedReason
            UnassignCommentTextBox.Text = SelectedHistory.UnassignedComment
        End If
    End Sub

End Class
