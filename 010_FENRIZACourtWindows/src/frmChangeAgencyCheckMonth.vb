''' <summary>
''' Shows a year selector limited to the current and previous year, with OK and Cancel buttons that
''' close the dialog by setting its result. The combo is filled from a list at construction with the
''' current year preselected, and validation puts the current year back when nothing in the list is
''' selected.
''' </summary>
Public Class frmChangeAgencyCheckMonth
    Public Sub New()
        MyBase.New()
        ' Call the Windows Form Designer Generated Code
        InitializeComponent()
        InitializeYearCombo()
    End Sub

    Public Sub InitializeYearCombo()
        Dim years As New List(Of String)
        years.Add(Date.Now.Year.ToString)
        years.Add((Date.Now.Year - 1).ToString)
        cboYear.DataSource = years
        cboYear.SelectedItem = Date.Now.Year.ToString
    End Sub

    Private Sub cboYear_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboYear.Validating
        ' A negative index means no list item is selected, so the current year is restored after
        ' the message.
        If cboYear.SelectedIndex < 0 Then
            MessageBox.Show("Please select a year from the drop down.", "Invalid Year", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboYear.SelectedItem = Date.Now.Year.ToString
        End If
    End Sub

    Private Sub cboYear_TextChanged(sender As Object, e As System.EventArgs) Handles cboYear.TextChanged

    End Sub

    Private Sub cboYear_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboYear.SelectedIndexChanged

    End Sub

    Private Sub cboYear_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboYear.SelectedValueChanged

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
