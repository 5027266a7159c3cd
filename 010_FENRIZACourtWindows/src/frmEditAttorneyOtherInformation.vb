''' <summary>
''' Edits an attorney case party's other information, the appointed and deactivated dates, and
''' saves the case party on OK.
''' </summary>
Public Class frmEditAttorneyOtherInformation

    ''' <summary>
    ''' Must be set before the form loads, because Load fills both pickers from it.
    ''' </summary>
    Public Property CaseParty As cCaseParty

    Private Sub frmEditAttorneyOtherInformation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim lAppointedText As String = Globals.Settings.CasePartyAttorneyAppointedText
        ' The label takes the configured wording only when the setting is non-empty; otherwise its
        ' designer text stays.
        If Not String.IsNullOrEmpty(lAppointedText) Then lblAppointed.Text = lAppointedText & ":"
        If CaseParty Is Nothing Then Exit Sub
        If CaseParty.Party IsNot Nothing Then Me.Text = "Attorney Information: " & CaseParty.Party.DisplayName
        dtAppointed.Value = CaseParty.CreateDate
        dtDeactivated.Value = CaseParty.DeactivateDate
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' A Date.MinValue value counts as no appointed date entered.
        If dtAppointed.Value = Date.MinValue Then
            MessageBox.Show("Please enter the appointed date.", "Attorney Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' An unset deactivated date passes. A set one even a day before the appointed date is
        ' refused.
        If dtDeactivated.Value <> Date.MinValue AndAlso dtDeactivated.Value < dtAppointed.Value Then
            MessageBox.Show("The deactivated date cannot be before the appointed date.", "Attorney Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            CaseParty.CreateDate = dtAppointed.Value
            CaseParty.DeactivateDate = dtDeactivated.Value
            ' The dates are stored on the case party before Save runs, so after a failure it still
            ' holds them in memory while the dialog stays open.
            CaseParty.Save()
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ShowError(ex, "The attorney information could not be saved.")
        End Try
    End Sub

End Class
