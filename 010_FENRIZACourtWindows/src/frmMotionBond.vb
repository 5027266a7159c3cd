''' <summary>
''' Shows a dialog that asks for an amount against a case bond, entered either in dollars or as a
''' percentage of the bond. The bond is passed to the constructor and kept in Casebond.
''' ValidateAnswer parses the text box and turns a percentage into dollars using BondAmount. It
''' stores the result in Amount only when that result does not exceed BondAmountPaid. OK closes the
''' dialog only after validation passes, so callers should read Amount only after an OK result.
''' </summary>
Public Class frmMotionBond

    Sub New(ByVal pcasebond As FENRIZA.Court.Business.cCaseBond)
        InitializeComponent()

        Me.Casebond = pcasebond
    End Sub

    Public Property Casebond As Business.cCaseBond

    Public Property Amount As Decimal

    Public Function ValidateAnswer() As Boolean
        Dim samount As String = txtAmount.Text.Trim
        Dim bReturn As Boolean
        Dim dNumber As Decimal = 0

        ' When the text cannot be parsed, the warning wording follows the selected mode and Amount
        ' is left unchanged.
        If Decimal.TryParse(samount, dNumber) = False Then
            If radDollarAmount.Checked Then
                MessageBox.Show(String.Format("Please enter a valid amount between 0 and {0}.",
                                              Format(Me.Casebond.BondAmountPaid, "N")),
                                "Invalid Dollar Amount",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Please enter a valid percentage between 0 and 100.",
                                "Invalid Percentage",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            End If


            bReturn = False
        Else


            If radPercentage.Checked Then
                ' The percentage is taken of BondAmount but later checked against BondAmountPaid.
                ' For example, 10 on a 2,500.00 bond gives 250.00, and Abs turns -10 into the same
                ' 250.00.
                dNumber = Math.Abs(Math.Round(Me.Casebond.BondAmount * (dNumber / 100), 2))
            Else
                dNumber = Math.Abs(dNumber)
            End If

            ' An amount equal to BondAmountPaid passes; only a larger one is rejected.
            If dNumber > Me.Casebond.BondAmountPaid Then
                MessageBox.Show(String.Format("{0} is more than has been paid on the bond ({1}).",
                                              Format(dNumber, "N"),
                                              Format(Me.Casebond.BondAmountPaid, "N")),
                                "Invalid Amount",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
                bReturn = False
            Else
                Me.Amount = dNumber
                bReturn = True
            End If

        End If


        Return bReturn

    End Function

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' A failed validation leaves DialogResult unset, so the dialog stays open for another try.
        If ValidateAnswer() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub radDollarAmount_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radDollarAmount.CheckedChanged
        ' Each radio handler keeps just one unit label visible.
        Me.lblDollar.Visible = radDollarAmount.Checked
        Me.lblPercent.Visible = Not radDollarAmount.Checked
    End Sub

    Private Sub radPercentage_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radPercentage.CheckedChanged
        Me.lblDollar.Visible = Not radPercentage.Checked
        Me.lblPercent.Visible = radPercentage.Checked
    End Sub
End Class
