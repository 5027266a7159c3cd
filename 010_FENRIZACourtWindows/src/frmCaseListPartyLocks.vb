''' <summary>
''' Lists the cases of a case list that other parties hold, and releases the ticked ones by
''' deleting their tracker rows, so the current user may take them.
''' </summary>
Public Class frmCaseListPartyLocks

    Public Sub New(ByVal locks As IEnumerable(Of cCaseListPartyTracker))
        InitializeComponent()

        For Each lock As cCaseListPartyTracker In locks.ToList
            Dim item As New ListViewItem(New String() {lock.CaseNumber, lock.PartyLogin}) With {.Tag = lock, .Checked = True}
            lvLocks.Items.Add(item)
        Next
    End Sub

    Private Sub btnRelease_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRelease.Click
        If lvLocks.CheckedItems.Count = 0 Then
            MessageBox.Show("Please tick the cases to release.", "No Cases Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        For Each item As ListViewItem In lvLocks.CheckedItems
            DirectCast(item.Tag, cCaseListPartyTracker).Delete(False)
        Next
        CourtGlobal.Globals.CaseListPartyTracker.Save()
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
