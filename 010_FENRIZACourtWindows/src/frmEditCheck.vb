' Dialog for editing a check's payee name and mailing address. The constructor copies the check's
' values into the form, Save writes the text boxes back and calls Save on the check, and Cancel
' closes without writing anything.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Public Class frmEditCheck

    Private _check As cCheck

    Public Sub New(ByVal check As cCheck)
        InitializeComponent()
        _check = check
        ' A check number of zero or less shows as blank instead of a number.
        lblCheckNumber.Text = If(_check.CheckNumber > 0, _check.CheckNumber.ToString, "")
        lblStatus.Text = _check.Status.ToString().ToUpper()
        txtAddress1.Text = _check.Address1
        txtAddress2.Text = _check.Address2
        txtCity.Text = _check.City
        txtState.Text = _check.State
        txtZip.Text = _check.Zip
        txtCheckName.Text = _check.CheckName

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Values go back to the check only here, so closing by Cancel leaves it unchanged.
        _check.Address1 = txtAddress1.Text
        _check.Address2 = txtAddress2.Text
        _check.City = txtCity.Text
        _check.State = txtState.Text
        _check.Zip = txtZip.Text
        _check.CheckName = txtCheckName.Text

        _check.Save()

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZip.Leave
        ' Runs when focus leaves the zip box and hands the zip, city and state boxes to the shared
        ' helper.
        CourtControlsGlobals.AutoAssignZipCode(txtZip, txtCity, txtState)
    End Sub
End Class
