''' <summary>
''' Hosts an editor control that displays the settings object given through FenrizaAppSettingsClass,
''' and can offer a button that opens frmInsertGenerator for the database selected in that control.
''' Load reads both properties only once, so callers must set them before showing the form.
''' </summary>
Public Class frmFENRIZAAppSettingsEditor

    Private _FENRIZAAppsettingsClass As FENRIZALib.FENRIZAAppSettings = Nothing
    Private _ShowGenerateButton As Boolean = False

	Public Property FenrizaAppSettingsClass() As FENRIZALib.FENRIZAAppSettings
		Get
			Return _FENRIZAAppsettingsClass
		End Get
		Set(ByVal value As FENRIZALib.FENRIZAAppSettings)
			_FENRIZAAppsettingsClass = value
		End Set
	End Property

	Public Property ShowGenerateButton() As Boolean
		Get
			Return _ShowGenerateButton
		End Get
		Set(ByVal value As Boolean)
			_ShowGenerateButton = value
		End Set
	End Property

	Private Sub frmFENRIZAAppSettingsEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		CtlEditFENRIZAAppSettings1.Display(_FENRIZAAppsettingsClass)
        btnInsertGenerator.Visible = _ShowGenerateButton

    End Sub

	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		' OK and Cancel both only close the form and do nothing else here.
		Me.Close()
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	Private Sub btnInsertGenerator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertGenerator.Click
		' The database is read from the editor control at click time, and Using disposes the
		' dialog once it closes.
		Using frmI As New frmInsertGenerator(CtlEditFENRIZAAppSettings1.SelectedDatabase)
			frmI.ShowDialog()
		End Using
	End Sub
End Class
