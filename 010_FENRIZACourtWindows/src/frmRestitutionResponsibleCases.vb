' Shows a dialog listing the other cases that share responsibility for a restitution, with each
' case's amount and outstanding balance for this restitution detail. On load, it fills a grid,
' storing each case's ID in the row's UserData. OK, or a double-click on a cell, opens the
' selected case through the main form and closes the dialog, while Cancel only closes it. A flag
' set by the grid's autosize and sort events lets DoubleClick tell header or edge double-clicks
' from cell ones.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZALib

Public Class frmRestitutionResponsibleCases
	Private _RestitutionDetail As cRestitutionDetail = Nothing
	Private _CaseID As Integer
	Private _beforeFlexGridAction As Boolean = False

	''' <summary>
	''' CaseID is the case the dialog was opened from, and LoadResponsibleCases leaves it out of the
	''' list.
	''' </summary>
	Public Sub New(ByRef RestitutionDetail As cRestitutionDetail, ByVal CaseID As Integer)
		MyBase.New()

		'This call is required by the designer.
		InitializeComponent()

		Me._RestitutionDetail = RestitutionDetail
		Me._CaseID = CaseID

	End Sub

	Private Sub LoadResponsibleCases()
		SetGridColors(Me.fgResponsibleAmounts, "")
		' Keeps only the header row, clearing any earlier data rows.
		Me.fgResponsibleAmounts.Rows.Count = 1

		Dim tmpRow As Row = Nothing
		For currentResponsibleCase = 0 To _RestitutionDetail.ParentRestitution.ResponsibleCases.Count - 1

			If _RestitutionDetail.ParentRestitution.ResponsibleCases.Item(currentResponsibleCase) <> _CaseID Then
				Using tmpCase As New cCase(Database, Globals)
					tmpCase.Load(_RestitutionDetail.ParentRestitution.ResponsibleCases.Item(currentResponsibleCase))

					' Only a loaded case with a positive CaseID gets a row.
					If tmpCase.CaseID > 0 Then
						tmpRow = Me.fgResponsibleAmounts.Rows.Add
						tmpRow.UserData = tmpCase.CaseID
						tmpRow.Item("CaseNumber") = tmpCase.CaseNumber.ToString
						tmpRow.Item("Defendant") = tmpCase.FirstDefendantName

						' With no matching fee, Amount and Balance stay blank. If several fees
						' match, the last one wins.
						For Each currentFee As cCaseFee In tmpCase.CaseFees
							If currentFee.RestitutionDetailID = Me._RestitutionDetail.RestitutionDetailID Then
								tmpRow.Item("Amount") = currentFee.RestitutionTotalFee
								tmpRow.Item("Balance") = currentFee.RestitutionAmountOutstanding
							End If
						Next
					End If
				End Using
			End If
		Next
	End Sub

	Private Sub OpenSelectedCase()
		' Row 0 is the header, so a value of 0 or less means no data row is selected.
		If Me.fgResponsibleAmounts.Row > 0 Then
			Dim CaseID As Integer = CIntFromObj(Me.fgResponsibleAmounts.Rows(Me.fgResponsibleAmounts.Row).UserData)

			If CaseID > 0 Then
				HandleToMainForm.OpenSingleCase(CaseID)
			End If
		End If

		' Closes even when no case was opened.
		Me.Close()
	End Sub

	Private Sub frmRestitutionResponsibleCases_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		LoadResponsibleCases()
	End Sub

	Private Sub fgResponsibleAmounts_BeforeAutosizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgResponsibleAmounts.BeforeAutosizeColumn
		Me._beforeFlexGridAction = True
	End Sub

	Private Sub fgResponsibleAmounts_BeforeSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgResponsibleAmounts.BeforeSort
		Me._beforeFlexGridAction = True
	End Sub

	Private Sub fgResponsibleAmounts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgResponsibleAmounts.DoubleClick
		' A double-click on a column edge or header raises BeforeAutosizeColumn or BeforeSort
		' first. This flag makes that DoubleClick skip opening a case, unless it landed on a cell.
		If Me._beforeFlexGridAction = True Then
			Me._beforeFlexGridAction = False
			' Tests the current mouse position, so a double-click that also landed on a cell still
			' opens the case.
			If Me.fgResponsibleAmounts.HitTest(Me.fgResponsibleAmounts.PointToClient(Control.MousePosition)).Type <> HitTestTypeEnum.Cell Then
				Exit Sub
			End If
		End If

		OpenSelectedCase()
	End Sub

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		OpenSelectedCase()
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	Private Sub fgResponsibleAmounts_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgResponsibleAmounts.StartEdit
		' Cancelling every edit keeps the grid read-only.
		e.Cancel = True
	End Sub
End Class
