' Hosts a bond management control that fills the form's base panel. The constructor wires the
' Activated, FormClosing and Load handlers, and Disposed unhooks them. Load builds the control
' over a new cCaseBonds from the shared Database and Globals. Closing detaches the control, saves
' it and disposes it. Activation sets the MDI tab icon and clears the wait cursor.
Imports System.Windows.Forms
Imports FENRIZA.CourtDataLayer
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabbedMdi
Imports FENRIZA.Court.Business

Public Class frmNewBondEntry
	''' <summary>
	''' Created in Load and released in FormClosing; it stays Nothing if Load fails before
	''' assignment, so closing then skips saving.
	''' </summary>
	Private _ucBondManagement As ucBondManagement = Nothing

	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		Call Me.AddControlHandlers()

	End Sub
	Private Sub AddControlHandlers()
		AddHandler Activated, AddressOf frmNewBondEntry_Activated
		AddHandler FormClosing, AddressOf frmNewBondEntry_FormClosing
		AddHandler Load, AddressOf frmNewBondEntry_Load
	End Sub
	Private Sub RemoveControlHandlers()
		RemoveHandler Activated, AddressOf frmNewBondEntry_Activated
		RemoveHandler FormClosing, AddressOf frmNewBondEntry_FormClosing
		RemoveHandler Load, AddressOf frmNewBondEntry_Load
	End Sub

	Private Sub frmNewBondEntry_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
		Call RemoveControlHandlers()
	End Sub
	Private Sub frmNewBondEntry_Activated(sender As Object, e As EventArgs)
		If (Me.MdiParent IsNot Nothing) Then
			Dim activeMDI As MdiTab = DirectCast(Me.MdiParent, frmMain).utMDI.TabFromForm(Me)
			' Sets the bond icon only when the tab has none, so an image already assigned is kept. Under
			' Mono the form is activated before its tab exists.
			If activeMDI IsNot Nothing AndAlso activeMDI.Settings.TabAppearance.Image Is Nothing Then
				activeMDI.Settings.TabAppearance.Image = My.Resources.Bond_24
			End If
			' Clears the application-wide wait cursor, but only when the form is hosted in an MDI
			' parent.
			System.Windows.Forms.Application.UseWaitCursor = False
		End If
	End Sub
	Private Sub frmNewBondEntry_FormClosing(sender As Object, e As FormClosingEventArgs)
		' Removes the control from the panel before it is saved and disposed below.
		Me.pnlBase.Controls.Clear()
		If (_ucBondManagement IsNot Nothing) Then
			Call _ucBondManagement.SaveAsNecessary()
			Call _ucBondManagement.Save()
			_ucBondManagement.Dispose()
			_ucBondManagement = Nothing
		End If
	End Sub

	Private Sub frmNewBondEntry_Load(sender As Object, e As EventArgs)

		Try
			' Painting stays frozen and layout suspended while the control is added, so the panel
			' redraws once when both are restored.
			FreezePainting(Me.pnlBase, True)
			Me.pnlBase.SuspendLayout()

			_ucBondManagement = New ucBondManagement(New cCaseBonds(Database, Globals))
			With _ucBondManagement
				.Name = "ucBondManagement"
				.Dock = DockStyle.Fill
				Me.pnlBase.Controls.Add(_ucBondManagement)
				.BringToFront()
			End With

			Me.pnlBase.ResumeLayout()
			FreezePainting(Me.pnlBase, False)
		Catch ex As Exception
			ShowError(ex, "")
			FreezePainting(Me.pnlBase, False)
		End Try
	End Sub

End Class
