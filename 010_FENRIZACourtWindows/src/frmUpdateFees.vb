''' <summary>
''' Updates a case's fees: whether each is assessed, its total and its due date. OK checks the
''' totals against what was paid and waived (a paid or waived fee's total is locked, as on the
''' Fees grid), recalculates what is outstanding and saves the fees
''' that changed.
''' </summary>
Public Class frmUpdateFees

    ''' <summary>
    ''' Fees of the case being edited; each row's Tag refers to one of them.
    ''' </summary>
    Private ReadOnly _caseFees As cCaseFees

    Public Sub New(ByVal pCaseFees As cCaseFees)
        InitializeComponent()
        _caseFees = pCaseFees
        ' Deleted fees get no row, so they are neither shown nor saved.
        For Each lFee As cCaseFee In _caseFees.Where(Function(f) Not f.IsDeleted)
            ' Without a linked Fee record, the row falls back to the raw FeeID.
            Dim lDescription As String = If(lFee.Fee Is Nothing, lFee.FeeID.ToString, lFee.Fee.FeeCode & " - " & lFee.Fee.FeeDescription)
            ' Total is written as "0.00" with no currency sign so it can be edited and read back
            ' by Decimal.TryParse; the paid, waived and outstanding columns are display-only
            ' currency.
            Dim lIndex As Integer = dgvFees.Rows.Add(lDescription, lFee.Assessed, lFee.TotalFee.ToString("0.00"), lFee.AmountPaid.ToString("C"), lFee.WaivedAmount.ToString("C"),
                                                     lFee.AmountOutstanding.ToString("C"), If(lFee.DueDate = Date.MinValue, "", lFee.DueDate.ToShortDateString))
            dgvFees.Rows(lIndex).Tag = lFee
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Commits a cell still in edit so its typed value is read below.
        dgvFees.EndEdit()
        ' Every row is validated and its parsed values stored before any fee is changed, so one
        ' bad row leaves all fees untouched.
        Dim lTotals As New Dictionary(Of DataGridViewRow, Decimal)
        Dim lDueDates As New Dictionary(Of DataGridViewRow, Date)
        For Each lRow As DataGridViewRow In dgvFees.Rows
            Dim lFee As cCaseFee = CType(lRow.Tag, cCaseFee)
            Dim lTotal As Decimal
            ' Blank or non-numeric text fails. Example: paid 30 and waived 20 make 50, so an
            ' entered 40 is rejected while 50 or more passes.
            If Not Decimal.TryParse(CStr(lRow.Cells(colTotal.Index).Value), lTotal) OrElse lTotal < lFee.AmountPaid + lFee.WaivedAmount Then
                MessageBox.Show(String.Format("The total of {0} must be an amount no less than what was paid and waived ({1:C}).", lRow.Cells(colFee.Index).Value, lFee.AmountPaid + lFee.WaivedAmount),
                                "Update Fees", MessageBoxButtons.OK, MessageBoxIcon.Information)
                dgvFees.CurrentCell = lRow.Cells(colTotal.Index)
                Exit Sub
            End If
            ' As on the Fees grid's Total Fee cell: after any payment or waiver the total is locked, drawdown fees aside.
            If lTotal <> lFee.TotalFee AndAlso (lFee.AmountPaid > 0 OrElse lFee.WaivedAmount > 0) AndAlso Not lFee.DrawdownFee Then
                ' Puts the original total back in the cell before stopping.
                lRow.Cells(colTotal.Index).Value = lFee.TotalFee.ToString("0.00")
                MessageBox.Show("Total fee cannot be changed after a payment has been applied or has been waived.", "Cannot Edit Total Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dgvFees.CurrentCell = lRow.Cells(colTotal.Index)
                Exit Sub
            End If
            Dim lDueText As String = CStr(lRow.Cells(colDueDate.Index).Value)
            ' A blank due date stays Date.MinValue, the value the constructor shows as an empty
            ' cell.
            Dim lDue As Date = Date.MinValue
            If Not String.IsNullOrWhiteSpace(lDueText) AndAlso Not Date.TryParse(lDueText, lDue) Then
                MessageBox.Show(String.Format("The due date of {0} is not a date.", lRow.Cells(colFee.Index).Value), "Update Fees", MessageBoxButtons.OK, MessageBoxIcon.Information)
                dgvFees.CurrentCell = lRow.Cells(colDueDate.Index)
                Exit Sub
            End If
            lTotals(lRow) = lTotal
            ' Only the date part is kept; any time of day is dropped.
            lDueDates(lRow) = lDue.Date
        Next
        Try
            For Each lRow As DataGridViewRow In dgvFees.Rows
                Dim lFee As cCaseFee = CType(lRow.Tag, cCaseFee)
                lFee.Assessed = CBool(lRow.Cells(colAssessed.Index).Value)
                lFee.TotalFee = lTotals(lRow)
                lFee.DueDate = lDueDates(lRow)
                ' Outstanding is recalculated from the new assessed flag, total and due date; only
                ' fees that then report IsDirty are saved.
                lFee.Recalculate()
                If lFee.IsDirty Then lFee.Save()
            Next
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ' On failure the dialog stays open with its values.
            ShowError(ex, "The fees could not be updated.")
        End Try
    End Sub

End Class
