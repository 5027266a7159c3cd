' Turns an entered income into a suggested monthly payment by multiplying it by the selected
' income time frame's key and a percentage, dividing by 100 and rounding to cents. Recalculation
' runs when the income or percent box validates, or when the time frame changes. A loading flag
' keeps the combo's change event from recalculating while the form loads. The caller reads the
' result through MonthlyPaymentAmount after OK.
Option Explicit On

Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion

Public Class frmCalcPaymentPlanAmount

    Private _MonthlyPaymentAmount As Decimal
    ''' <summary>
    ''' Is true only during Load, so that filling the combo does not start a calculation.
    ''' </summary>
    Private _Loading As Boolean = False

    Public Property MonthlyPaymentAmount() As Decimal
        Get
            Return _MonthlyPaymentAmount
        End Get
        Set(value As Decimal)
            _MonthlyPaymentAmount = value
        End Set
    End Property

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmCalcPaymentPlanAmount_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        _Loading = True

        txtPercent.Text = CourtGlobal.Settings.DefaultPercentOfMonthlyIncome.ToString
        Me.LoadIncomeTimeFrame()

        _Loading = False
    End Sub

    Private Sub txtMonthlyIncome_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtMonthlyIncome.Validating

        Me.CalculateMonthlyPaymentAmount()

    End Sub

    Private Sub txtPercent_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPercent.Validating

        ' A value outside 1 to 100 is reset to the configured default, and the amount is still
        ' recalculated with that default.
        If CDecFromObj(txtPercent.Text) < 1 OrElse CDecFromObj(txtPercent.Text) > 100 Then
            MessageBox.Show("Invalid percent entered.  Percent must be between 1 and 100.", "Invalid Percent", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPercent.Text = CourtGlobal.Settings.DefaultPercentOfMonthlyIncome.ToString
        End If

        Me.CalculateMonthlyPaymentAmount()

    End Sub

    Private Sub CalculateMonthlyPaymentAmount()

        Dim dDisposableIncome As Decimal = CDecFromObj(txtMonthlyIncome.Text)
        Dim Multiplier As Integer = 1

        txtMonthlyIncome.Text = dDisposableIncome.ToString("$#,##0.00")
        
        If cboIncomeTimeFrame.SelectedItem IsNot Nothing Then
            Multiplier = CIntFromObj(CType(cboIncomeTimeFrame.SelectedItem, cLookup).LookupKey)
            ' A key of 0 falls back to 1, so the income is treated as monthly.
            If Multiplier = 0 Then Multiplier = 1
        End If

        ' For example, an income of 2000, a multiplier of 1 and a percent of 10 give 2000 * 1 * 10
        ' / 100 = 200.00.
        Me.MonthlyPaymentAmount = Decimal.Round(((dDisposableIncome * Multiplier * CDecFromObj(txtPercent.Text)) / 100), 2)

        lblMonthlyPayment.Text = Me.MonthlyPaymentAmount.ToString("$#,##0.00")

    End Sub

    'Income Time Frame
    Private Sub LoadIncomeTimeFrame()

        Dim oLookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("IncomeTimeFrame", "", "")

        ' When no IncomeTimeFrame lookups exist, a single Monthly entry with key 1 is saved and
        ' then read back, so the combo has an item to show.
        If oLookups.Count = 0 Then
            Dim oLookup As cLookup = CourtGlobal.Globals.Lookups.CreateNew
            oLookup.Code = "1"
            oLookup.Description = "Monthly"
            oLookup.LookupGroup = "IncomeTimeFrame"
            oLookup.LookupKey = "1"
            oLookup.DisplayOrder = 1
            oLookup.Save()
            oLookups = CourtGlobal.Globals.Lookups.GetLookups("IncomeTimeFrame", "", "")
        End If

        cboIncomeTimeFrame.DataSource = oLookups
        ' The multiplier comes from LookupKey, not from this Code value.
        cboIncomeTimeFrame.ValueMember = "Code"
        cboIncomeTimeFrame.DisplayMember = "Description"

    End Sub

    Private Sub cboIncomeTimeFrame_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboIncomeTimeFrame.SelectedIndexChanged
        If Not _Loading Then Me.CalculateMonthlyPaymentAmount()
    End Sub
End Class
