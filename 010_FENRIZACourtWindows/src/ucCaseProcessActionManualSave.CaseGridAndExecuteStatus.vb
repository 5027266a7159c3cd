' Part of a user control for a manually saved case process action, covering the grid of cases
' attached to the action and its execute status. Cases are added through a modeless search form
' that is pre-filtered to the action's issued-to party. Selecting or removing a grid row reloads
' the charge display from the case object stored in that row. Changing the execute status from an
' existing value needs confirmation, and the shared _loadingExecuteStatus flag stops the reverted
' selection from re-entering the handler.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.CourtDataLayer
Imports FENRIZA.Court.CourtControls

Partial Public Class ucCaseProcessActionManualSave
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

#Region " Public and Private const "

    ''' <summary>
    ''' Column positions for the case grid, starting at 0.
    ''' </summary>
    Private Enum eCaseCol
        CaseNumber = 0
        DefendantName
    End Enum

    ''' <summary>
    ''' Column positions for the charge grid, starting at 0.
    ''' </summary>
    Private Enum eChargeCol
        CaseNumber = 0
        Related
        ChargeCount
        Statute
        Description
        BondAmount
        ReleaseOptions
        ExtraditionRadius
    End Enum
#End Region

    Private Sub CaseSearchButton_Click(sender As Object, e As EventArgs) Handles CaseSearchButton.Click

        Dim viewCaseForm As New frmSearchCase(Nothing)
        viewCaseForm.Owner = Me.ParentForm
        ' A type must be selected, must allow multiple cases and the action must have an issued-to
        ' party before the search opens.
        If CaseProcessAction.ProcessActionTypeID <= 0 Then
            MessageBox.Show("Please select a ""Process Action Type"" before adding cases to the active process.", "Process Action Type not Selected!", MessageBoxButtons.OK)
            Return
        End If
        If CaseProcessAction.ProcessActionType IsNot Nothing AndAlso Not CaseProcessAction.ProcessActionType.EnableMultiCase Then
            MessageBox.Show("Please select a valid ""Process Action Type"" before adding cases to the active process.", "Invalid Process Action Type Selected!", MessageBoxButtons.OK)
            Return
        End If

        If CaseProcessAction.IssuedToPartyID <= 0 Then
            MessageBox.Show("Please select an ""Issued To"" party before adding additional cases to the active process.", """Issued To"" Party not Selected!", MessageBoxButtons.OK)
            Return
        End If

        ' With an issued-to party, the search runs straight away on that party and keeps showing
        ' results even when only one case matches.
        If CaseProcessAction IsNot Nothing AndAlso CaseProcessAction.ParentCase IsNot Nothing AndAlso CaseProcessAction.IssuedToPartyID > 0 Then
            viewCaseForm.AutoSearch = True
            viewCaseForm.AutoSearchType = frmSearchCase.CaseSearchType.Party
            viewCaseForm.PartyPIN = CaseProcessAction.IssuedToPartyID
            viewCaseForm.ReturnOnOne = False
        End If
        ' Extended selection with an "Add" button lets several cases be picked at once; Show keeps
        ' the form modeless and Owner keeps it above the parent form.
        viewCaseForm.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
        viewCaseForm.btnOK.Text = "Add"
        viewCaseForm.btnCancel.Text = "Close"
        viewCaseForm.Show()

    End Sub

    Private Sub fgCases_AfterSelChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCases.AfterSelChange

        If fgCases.IsDisposed Then
            Return
        End If
        If fgCases.Row >= 0 AndAlso fgCases.Rows.Count > 0 Then
            Dim rowIndex As Integer = fgCases.Row
            Dim row As C1.Win.C1FlexGrid.Row = fgCases.Rows(rowIndex)
            ' The row's UserData holds the case, which decides which charges are displayed.
            If row.UserData IsNot Nothing Then
                Dim currentCase As cCase = TryCast(row.UserData, cCase)
                SetChargeInfoForCase(currentCase)
            End If
        End If

    End Sub

    Private Sub RemoveBtn_Click(sender As Object, e As EventArgs) Handles RemoveBtn.Click

        Dim rowToSelect As Integer
        Dim rowIndex As Integer = fgCases.Row
        ' Rows at index 0 or below are refused.
        If rowIndex <= 0 Then
            ShowErrorRemovingCaseMessage()
            Return
        End If
        Dim currentCase As cCase = TryCast(fgCases.Rows(rowIndex).UserData, cCase)
        Dim hasError As Boolean = False
        ' The action's own parent case and any case with process actions carrying this warrant
        ' number cannot be removed.
        If currentCase.CaseID = CaseProcessAction.ParentCase.CaseID Or CheckCaseForCPAsWithWarrantNumber(currentCase, CaseProcessAction.WarrantNumber) = True Then
            hasError = True
        End If
        If rowIndex <= 0 Then
            hasError = True
        Else
            ' The row above is selected after removal, e.g. removing row 3 selects row 2.
            rowToSelect = rowIndex - 1
        End If
        If hasError Then
            ShowErrorRemovingCaseMessage()
            Return
        End If
        If MessageBox.Show("Are you sure you want to remove Case " & currentCase.CaseNumber & " from the active process?", "Remove Case from Active Process?", MessageBoxButtons.YesNo) = DialogResult.No Then
            Return
        End If

        fgCases.RemoveItem(fgCases.Row)
        fgCases.Row = rowToSelect

        currentCase = TryCast(fgCases.Rows(rowToSelect).UserData, cCase)
        SetChargeInfoForCase(currentCase)

    End Sub

#Region " Execute Status "
    Private Sub luExecuteStatusCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles luExecuteStatusCode.SelectedIndexChanged

        ' Skipped while loading or while reverting a refused change, since setting SelectedValue
        ' raises this event again.
        If _loadingExecuteStatus OrElse Not BaseUCLoadComplete Then
            Exit Sub
        End If
        If Not String.IsNullOrEmpty(CaseProcessAction.ExecuteStatusCode) Then
            Dim lkup As cLookup = Globals.Lookups.GetByCode(CaseProcessAction.ExecuteStatusCode, "ExecuteStatus")
            ' Asks only when the picked code really differs from the stored one, compared without
            ' regard to case; the warning defaults to No.
            If lkup IsNot Nothing AndAlso String.Compare(lkup.Code, luExecuteStatusCode.SelectedValue, True) <> 0 Then
                If MessageBox.Show($"WARNING! You are about to change this warrant's status from ""{lkup.Description}"" to ""{luExecuteStatusCode.SelectedDescription}"". {Environment.NewLine + Environment.NewLine}Do you want to proceed?", "Change Case Process Action Status?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    CaseProcessAction.ExecuteStatusCode = luExecuteStatusCode.SelectedValue
                Else
                    _loadingExecuteStatus = True
                    luExecuteStatusCode.SelectedValue = CaseProcessAction.ExecuteStatusCode
                    _loadingExecuteStatus = False
                End If
            End If
        Else
            ' With no status stored yet, the picked value is taken without asking.
            CaseProcessAction.ExecuteStatusCode = luExecuteStatusCode.SelectedValue

        End If
        ' The label always shows the stored status, whether the change was accepted or reverted.
        tlblExecuteStatus.Value = CaseProcessAction.ExecuteStatusCode
    End Sub
#End Region

End Class
