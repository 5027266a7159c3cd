' Calculates a payoff amount from a principal, a percentage rate, a start date, a payoff date and
' an interest type chosen from the names of cCaseFee.eInterestType. SetupDisplay fills the
' controls with defaults from the global settings and the database date while mbLoading is set, so
' the Validating handler skips its checks during that fill. Each time the principal or rate box is
' validated, the per-diem label is refreshed. The Calculate button passes the parsed inputs to
' cCaseFee.CalculateInterest and shows principal plus interest.
Imports System.ComponentModel

Public Class frmPayoffCalculator

    ' Declare the form level variables
    Private _interesttypes() As String = Nothing
    ''' <summary>
    ''' True only while SetupDisplay runs; TextBox_Validating checks it so that default values do
    ''' not trigger the input messages.
    ''' </summary>
    Private mbLoading As Boolean = False


#Region " Constructors "
    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SetupDisplay()
    End Sub
#End Region

#Region " Private Methods "
    Private Sub SetupDisplay(Optional ByVal pCase As Business.cCase = Nothing)
        Try
            ' Because the flag is cleared in Finally, it cannot stay True if a settings or
            ' database call throws.
            mbLoading = True

            ' Populate the form
            _interesttypes = System.Enum.GetNames(GetType(Business.cCaseFee.eInterestType))

            ' Populate the interest type combobox
            cboInterestType.DataSource = _interesttypes
            txtPrincipal.Text = "0"


            ' The setting holds a fraction but is shown as a percentage, so 0.05 becomes "5.00%"
            ' under the "N" format. Calculate and ComputePerDiem strip the sign and divide by 100
            ' to get the fraction back.
            txtInterestRate.Text = Format(CType(CourtGlobal.Globals.Settings, Business.cBaseSettings).PaymentPlanInterestRate * 100, "N") & "%"
            dtpStartDate.Value = CourtGlobal.Database.GetCurrentDateTime.Date
            ' With both dates equal the day count is zero, so the payoff equals the principal
            ' until a date is changed.
            dtpPayoffDate.Value = dtpStartDate.Value

            ' Set the default interest type to Simple
            cboInterestType.SelectedText = "Simple"

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            mbLoading = False
        End Try

    End Sub

    Private Sub Calculate()
        Try
            Dim principal As Decimal = 0
            Dim InterestRate As Decimal = 0
            Dim StartDate As Date = Nothing
            Dim PayoffDate As Date = Nothing
            Dim Payoff As Decimal = 0

            ' Get the amounts
            Decimal.TryParse(txtPrincipal.Text, principal)

            ' Get the rate
            If Decimal.TryParse(txtInterestRate.Text.Replace("%", "").Trim, InterestRate) Then
                InterestRate = InterestRate / 100D
            End If

            ' Get the dates
            StartDate = dtpStartDate.Value.Date
            PayoffDate = dtpPayoffDate.Value.Date

            ' A payoff date before the start is treated as zero days, so the day count never goes
            ' negative.
            If PayoffDate < StartDate Then PayoffDate = StartDate

            ' Compute the Days in arrears
            Dim DaysInArrears As Integer = FENRIZALib.Conversion.CIntFromObj(DateDiff(DateInterval.Day, StartDate, PayoffDate))

            ' Compute the Payoff
            Payoff = principal + Business.cCaseFee.CalculateInterest(principal, InterestRate, DaysInArrears, _
                     CType([Enum].Parse(GetType(Business.cCaseFee.eInterestType), cboInterestType.SelectedValue.ToString), Business.cCaseFee.eInterestType))

            ' The combo box is bound to the enum names, so SelectedValue is a name string that
            ' Enum.Parse turns back into the eInterestType passed to CalculateInterest.
            lblPayoff.Text = Format(Payoff, "N")

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling validation for text that is not a decimal, or is negative, keeps focus in the
    ''' box. The per-diem label is recomputed afterwards in every case, even while loading.
    ''' </summary>
    Private Sub TextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInterestRate.Validating, txtPrincipal.Validating
        If Not mbLoading Then

            Dim tb As TextBox = TryCast(sender, TextBox)
            Dim txtDecimal As Decimal = 0

            If tb IsNot Nothing Then
                If Not Decimal.TryParse(tb.Text.Replace("%", ""), txtDecimal) Then
                    e.Cancel = True
                    MessageBox.Show( _
                      String.Format("Please input a valid decimal for {0}", tb.Name.Replace("txt", "")), _
                      "Invalid Amount", _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Information)
                    tb.Focus()
                Else
                    If txtDecimal < 0 Then
                        MessageBox.Show( _
                          "Please choose a decimal greater than zero.", _
                          "Invalid Amount", _
                          MessageBoxButtons.OK, _
                          MessageBoxIcon.Information)
                        e.Cancel = True
                        tb.Focus()
                    End If
                End If
            End If
            tb = Nothing
        End If
        ComputePerDiem()

    End Sub

    ''' <summary>
    ''' Per-diem is the daily interest over a 365-day year: principal 1000 at "5%" gives 0.05 × 1000
    ''' / 365 = 0.136986 after rounding to six places. If either box is blank, the label is cleared
    ''' instead.
    ''' </summary>
    Private Sub ComputePerDiem()

        Dim Rate As Decimal = 0
        Dim Principal As Decimal = 0
        Dim PerDiem As Decimal = 0

        If (txtPrincipal.Text.Trim.Length > 0 AndAlso txtInterestRate.Text.Trim.Length > 0) Then
            Decimal.TryParse(txtPrincipal.Text, Principal)
            ' Get the rate
            If Decimal.TryParse(txtInterestRate.Text.Replace("%", "").Trim, Rate) Then
                Rate = Rate / 100D
            End If

            ' Get the PerDiem
            PerDiem = (Rate * Principal) / 365
            PerDiem = Math.Round(PerDiem, 6)

            lblPerDiem.Text = PerDiem.ToString()
        Else
            lblPerDiem.Text = String.Empty
        End If

    End Sub

#End Region

#Region " Event Handlers "

    Private Sub btnCalculate_Click( _
      ByVal sender As Object, _
      ByVal e As System.EventArgs) Handles btnCalculate.Click

        Calculate()
    End Sub
#End Region

End Class
