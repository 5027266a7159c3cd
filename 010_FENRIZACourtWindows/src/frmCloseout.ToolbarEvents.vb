' Handles the closeout form's toolbar and control events. Changing the date, cashier or department
' reloads the closeouts through LoadCloseouts. The toolbar reconciles or unreconciles every loaded
' closeout at cashier or finance level, depending on mbSupervisorCloseout, and then reloads. Other
' handlers step through the closeout grid, run an export query and filter the payments grid by
' category, using that grid's Tag to hold the active filter. A timer makes the over/short label
' flash, and clicking the label shows the text stored in its Tag.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Partial Public Class frmCloseout
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Declarations"


#End Region

#Region " Events "

    Private Sub PayLocCourtTranslatedTextBox_ValueChanged() Handles PayLocCourtTranslatedTextBox.ValueChanged
        ' mbLoadingCloseouts keeps the form's own loading of values from being written back and
        ' saved as a user edit.
        If Not mbLoadingCloseouts Then
            _Closeout.PaymentLocation = CStrFromObj(PayLocCourtTranslatedTextBox.Value)
            _Closeout.Save()
        End If
    End Sub

    Private Sub pdbCloseoutDate_ValueChanged(sender As Object, e As EventArgs) Handles pdbCloseoutDate.ValueChanged
        ' The new date is stored before reloading, so LoadCloseouts can use it.
        Me.CloseoutDate = pdbCloseoutDate.Value
        LoadCloseouts()
    End Sub

    Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        ' Both sides are lowercased, so tool keys match regardless of case.
        Select Case e.Tool.Key.ToLower
            Case "btnRefresh".ToLower
                LoadCloseouts()
            Case "btnReconcileAllCloseouts".ToLower
                Dim closeout As cCloseout = Nothing
                Dim userCloseoutsReconciled As Boolean = False
                ' The loop walks the collection from the last index down to zero.
                For colIndex As Integer = _Closeouts.Count() - 1 To 0 Step -1
                    closeout = _Closeouts.Items(colIndex)
                    If mbSupervisorCloseout = True Then
                        If closeout.CashierReconciled = False Then
                            ' Once the user has agreed, later closeouts that lack cashier
                            ' reconciliation are reconciled without asking again. For example,
                            ' with three such closeouts, one Yes at the first one visited covers
                            ' all three.
                            If userCloseoutsReconciled Then
                                ' Reconcile(False) does the cashier-level reconcile that finance
                                ' reconciliation depends on.
                                closeout.Reconcile(False)
                                closeout.Save()
                            Else
                                If MessageBox.Show("Not all closeouts are user reconciled." & ControlChars.NewLine _
                                                   & "Closeouts cannot be finance reconciled until they are user reconciled." & ControlChars.NewLine _
                                                   & "Do you want to reconcile all user closeouts now?", "Reconcile User Closeouts?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    userCloseoutsReconciled = True
                                    closeout.Reconcile(False)
                                    closeout.Save()
                                Else
                                    MessageBox.Show("Reconcile finance closeout canceled.", "Reconcile Canceled", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' Leaves the handler without calling LoadCloseouts. Closeouts
                                    ' already handled earlier in the loop stay saved.
                                    Return
                                End If
                            End If
                        End If

                        If closeout.SupervisorReconciled = False Then
                            ' mbSupervisorCloseout is True on this path, so this is the
                            ' finance-level reconcile.
                            closeout.Reconcile(mbSupervisorCloseout)
                            closeout.Save()
                        End If
                        ' CloseDay(True) runs on every pass of the loop in supervisor mode, after
                        ' that closeout has been handled.
                        CloseDay(True)
                    Else
                        If closeout.CashierReconciled = False Then
                            closeout.Reconcile(mbSupervisorCloseout)
                            closeout.Save()
                        End If
                    End If
                Next
                LoadCloseouts()
            Case "btnUnreconcileAllCloseouts".ToLower
                ' Unreconciling is refused as a whole while the accounting day is closed, and
                ' nothing is changed.
                If _Closeouts.AccountingDate.Closed Then
                    MessageBox.Show("Closeouts cannot be unreconciled when the accounting day is closed.  Please open the accounting day before unreconciling closeouts.", "Accounting Day Closed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                Dim cashierReconciledCloseouts As Boolean = False
                Dim supervisorReconciledCloseouts As Boolean = False
                For Each closeout As cCloseout In _Closeouts
                    If mbSupervisorCloseout = True Then
                        If closeout.CashierReconciled = False Then
                            ' Despite its name, this flag records that some closeout lacked
                            ' cashier reconciliation. Those closeouts are skipped in supervisor
                            ' mode, and a message is shown after the loop.
                            cashierReconciledCloseouts = True
                            Continue For
                        End If

                        If closeout.SupervisorReconciled = True Then
                            closeout.Unreconcile(mbSupervisorCloseout)
                            closeout.Save()
                        End If
                    Else
                        If closeout.SupervisorReconciled = True Then
                            ' In cashier mode, closeouts that are already finance reconciled are
                            ' left untouched. The skip is reported after the loop.
                            supervisorReconciledCloseouts = True
                            Continue For
                        End If
                        If closeout.CashierReconciled = True Then
                            closeout.Unreconcile(mbSupervisorCloseout)
                            closeout.Save()
                        End If
                    End If
                Next

                If cashierReconciledCloseouts Then
                    MessageBox.Show("Closeouts that were not Cashier Reconciled could not be unreconciled.", "Could Not Unreconcile All Closeouts", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If supervisorReconciledCloseouts Then
                    MessageBox.Show("Closeouts that were Finance Reconciled could not be unreconciled.", "Could Not Unreconcile All Closeouts", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                LoadCloseouts()
            Case "btnPrintReports".ToLower
            Case "btnPrevious".ToLower
                ' Moves up one row but never above row 1.
                If fgCloseouts.Row >= 2 Then fgCloseouts.Select(fgCloseouts.Row - 1, 0)
            Case "btnNext".ToLower
                ' Moves down one row but never past index Rows.Count - 1. With five rows, a
                ' selection on row 4 stays there.
                If fgCloseouts.Row < fgCloseouts.Rows.Count - 1 Then fgCloseouts.Select(fgCloseouts.Row + 1, 0)
            Case "ifas export".ToLower
                Dim poQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("IFAS_AR_StartJob", "Export")
                ' If no query matches the key and type, the button does nothing and shows no
                ' message.
                If Not poQuery Is Nothing Then
                    ' The export runs only once the accounting date is closed.
                    If Me.Closeouts.AccountingDate.Closed Then
                        poQuery.RunQuery(Nothing, Nothing)
                    Else
                        MessageBox.Show("Please close the accounting date before attempting to generate the export files.", "Accounting Date not Closed!")
                    End If
                    poQuery = Nothing
                End If
        End Select
    End Sub

    Private Sub FilterPayment_Click(sender As Object, e As EventArgs) Handles btnCash.Click, btnCheck.Click, btnBond.Click, btnCredit.Click, btnOther.Click
        Dim tsender As PictureBox = DirectCast(sender, PictureBox)
        ' Each filter button's Tag holds the payment category it filters on. That value is
        ' compared with the payment type's PaymentCategory below.
        Dim tPaymentCategory As String = tsender.Tag.ToString

        ' The payments grid's Tag holds the active filter, and an empty string means no filter.
        ' Setting it here lets the ToString calls below work on first use.
        If fgTransactionPayments.Tag Is Nothing Then fgTransactionPayments.Tag = String.Empty

        ' Every button is reset to the plain icon and tooltip first, so at most one button shows
        ' the active-filter look afterwards.
        btnBond.Image = My.Resources.Filter_16
        btnCash.Image = My.Resources.Filter_16
        btnCheck.Image = My.Resources.Filter_16
        btnCredit.Image = My.Resources.Filter_16
        btnOther.Image = My.Resources.Filter_16
        ToolTip1.SetToolTip(btnCash, "Show Cash Payments Only")
        ToolTip1.SetToolTip(btnCheck, "Show Check Payments Only")
        ToolTip1.SetToolTip(btnBond, "Show Bond Payments Only")
        ToolTip1.SetToolTip(btnCredit, "Show Credit Payments Only")
        ToolTip1.SetToolTip(btnOther, "Show Other Payments Only")

        ' Clicking the button whose category is already active clears the filter.
        If fgTransactionPayments.Tag.ToString = tPaymentCategory Then
            fgTransactionPayments.Tag = String.Empty
            ugbTransactionPayments.Text = "Payments Received"

            'special case that we don't want to run the payment filter code on it either.
            If tsender.Name.ToLower = "btn" & tPaymentCategory.ToLower Then
            End If
        Else
            fgTransactionPayments.Tag = tPaymentCategory
            ugbTransactionPayments.Text = "Payments Received (Filter = " & tPaymentCategory & ")"
            tsender.Image = My.Resources.Filter_Blue_16
            ' Capitalises only the first letter of the category. For example, a Tag of CASH gives
            ' "Remove Filter on Cash Payments".
            ToolTip1.SetToolTip(tsender, "Remove Filter on " & tPaymentCategory.Substring(0, 1) & tPaymentCategory.Substring(1, tPaymentCategory.Length - 1).ToLower & " Payments")
        End If

        For Each tRow As C1.Win.C1FlexGrid.Row In fgTransactionPayments.Rows
            ' Rows that carry no payment object keep their current visibility.
            If tRow.UserData Is Nothing Then
            Else
                ' After a filter is cleared, the Tag is empty and every payment row is shown
                ' again.
                If fgTransactionPayments.Tag.ToString = String.Empty Then
                    tRow.Visible = True
                ElseIf DirectCast(tRow.UserData, cTransactionPayment).PaymentType.PaymentCategory = tPaymentCategory Then
                    tRow.Visible = True
                Else
                    ' The CREDIT filter also shows any payment whose category starts with CREDIT,
                    ' not only exact matches.
                    If tPaymentCategory = "CREDIT" AndAlso DirectCast(tRow.UserData, cTransactionPayment).PaymentType.PaymentCategory.StartsWith("CREDIT") Then
                        tRow.Visible = True
                    Else
                        tRow.Visible = False
                    End If
                End If
            End If
        Next

    End Sub

    Private Sub ccCashierBy_SelectedValueChanged(sender As Object, e As EventArgs) Handles ccCashierBy.SelectedValueChanged
        ' Any change of cashier reloads the closeouts.
        LoadCloseouts()
    End Sub

    Private Sub ccDepartment_SelectedValueChanged(sender As Object, e As EventArgs) Handles ccDepartment.SelectedValueChanged
        LoadCloseouts()
    End Sub

    Private Sub CaseOrCheckOverOrShorTimer_Tick(sender As Object, e As EventArgs) Handles CashOrCheckOverOrShorTimer.Tick
        With OverShortErrorLabel
            ' Each tick swaps the colour between red and black, so the label flashes. Any colour
            ' other than red becomes red.
            If .ForeColor = Color.Red Then
                .ForeColor = Color.Black
            Else
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub OverShortErrorLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OverShortErrorLabel.Click
        ' Convert.ToString gives an empty string when the Tag is Nothing, so the message box still
        ' opens.
        MessageBox.Show(Convert.ToString(OverShortErrorLabel.Tag), "Closeout Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

#End Region

End Class
