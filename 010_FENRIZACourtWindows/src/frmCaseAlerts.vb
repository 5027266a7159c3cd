''' <summary>
''' Shows a case's alerts in a ucCaseAlerts, where they are added, edited and closed; the control
''' saves each change itself, so the dialog only closes.
''' </summary>
Public Class frmCaseAlerts

    Public Sub New(ByVal pcase As cCase)
        InitializeComponent()

        ucAlerts = New ucCaseAlerts(pcase) With {.Dock = DockStyle.Fill}
        Me.Controls.Add(ucAlerts)
        ucAlerts.BringToFront()
        If pcase IsNot Nothing Then Me.Text = String.Format("Case Alerts - {0}", pcase.CaseNumber)
    End Sub

    Private Sub frmCaseAlerts_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ucAlerts.DisposeControl()
    End Sub

End Class
