Public Class frmDefaultLocation

	Private Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub
	Public Sub New(ByVal location As String)

		' This call is required by the Windows Form Designer.
		Me.New()

		' Add any initialization after the InitializeComponent() call.
		Me._location = location
	End Sub

	Private _location As String = String.Empty
	Public ReadOnly Property DefaultLocation() As String
		Get
			Return _location
		End Get
	End Property

	Private Sub frmDefaultLocation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Binding selects the first location, so with no incoming location OK returns the
		' first entry's description.
		cboToLocation.DataSource = CourtGlobal.Globals.CaseFileLocations
		If _location.Length > 0 Then
			' FindStringExact returns -1 when no description matches, which leaves nothing
			' selected, and OK then returns an empty string.
			cboToLocation.SelectedIndex = cboToLocation.FindStringExact(_location)
		End If
	End Sub

	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		Me._location = cboToLocation.Text
		DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub
End Class
