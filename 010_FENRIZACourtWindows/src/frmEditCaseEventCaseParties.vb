' Shows a case event's judge, start date and time, event type and room above an embedded grid of
' the event's case parties; OK tells the grid to save its participants before closing, while
' Cancel closes without saving.
Imports FENRIZA.Court.Business

Public Class frmEditCaseEventCaseParties

  Private WithEvents _ucCaseEventCasePartiesGrid As ucCaseEventCasePartiesGrid

  Public Sub New(ByVal caseEvent As cCaseEvent, ByVal caseParties As cCaseParties)

    ' This call is required by the designer.
    InitializeComponent()

    ' populate header data
    tbJudgeName.Text = caseEvent.ParentEvent.JudgeName
    ' Joins the short date and short time of the start with a space, both in the current culture's
    ' format.
    tbEventDate.Text = String.Format("{0} {1}", caseEvent.CaseStartDateTime.ToShortDateString, caseEvent.CaseStartDateTime.ToShortTimeString)
    tbEventType.Text = caseEvent.CaseEventTypeCode
    tbRoom.Text = caseEvent.ParentEvent.CourtRoomCode

    ' The grid gets the same event and party list and fills the main panel.
    _ucCaseEventCasePartiesGrid = New ucCaseEventCasePartiesGrid(caseEvent, caseParties)
    _ucCaseEventCasePartiesGrid.Dock = DockStyle.Fill
    pnlMain.Controls.Add(_ucCaseEventCasePartiesGrid)

  End Sub

  Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
    If _ucCaseEventCasePartiesGrid IsNot Nothing Then
      ' Saving happens only here, so edits made in the grid are lost on Cancel.
      _ucCaseEventCasePartiesGrid.SaveParticipants()
    End If

    Me.Close()
  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.Close()
  End Sub

  Private Sub frmEditCaseEventCaseParties_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    If _ucCaseEventCasePartiesGrid IsNot Nothing Then
      _ucCaseEventCasePartiesGrid.Dispose()
    End If
  End Sub
End Class
