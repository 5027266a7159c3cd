''' <summary>
''' Adds or edits one of a case's compliances in a ucCompliance. OK saves it through the control,
''' which refuses and keeps the dialog open when required fields are missing; Cancel puts back
''' what the compliance held before the edit, with any follow-up compliance and dockets it made.
''' </summary>
Public Class frmAddEditCompliance

    Public Sub New(ByVal compliance As cCaseCompliance, ByVal pcase As cCase)
        InitializeComponent()

        ucEdit = New ucCompliance(compliance, pcase) With {.Dock = DockStyle.Fill}
        ' The case's dockets before the edit, so a cancel can delete those the edit added.
        ucEdit.PreEditCaseDocketIdList = (From d As cCaseDocket In pcase.CaseDockets Select d.CaseDocketID).ToList
        Me.Controls.Add(ucEdit)
        ucEdit.BringToFront()
        Me.Text = If(compliance.CaseComplianceID > 0, "Edit Compliance", "Add Compliance")
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If ucEdit.SaveItem() Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub frmAddEditCompliance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.DialogResult <> DialogResult.OK AndAlso Not Me.ReadOnly Then ucEdit.CancelComplianceEdit()
    End Sub

    Private Sub frmAddEditCompliance_ReadOnlyChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReadOnlyChanged
        btnOK.Enabled = Not Me.ReadOnly
    End Sub

End Class
