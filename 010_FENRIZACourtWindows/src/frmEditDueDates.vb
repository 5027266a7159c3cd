' A dialog collects year, month, week and day amounts for changing payment plan due dates, and
' exposes them through read-only properties. Each text box is parsed when it loses focus, and its
' Tag decides which field stores the value. A radio button supplies the sign through Multiplier.
' OK closes with OK only when the user's rights check passes for the held payment plan.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class frmEditDueDates

    ''' <summary>
    ''' Used only for the rights check in btnOK_Click, and released when the form closes.
    ''' </summary>
    Private _paymentPlan As cPaymentPlan = Nothing
    Private _years As Integer = 0
    Private _months As Integer = 0
    Private _weeks As Integer = 0
    Private _days As Integer = 0

    Public Sub New(ByVal pPaymentPlan As cPaymentPlan)
        InitializeComponent()
        _paymentPlan = pPaymentPlan
    End Sub

    Public ReadOnly Property Multiplier() As Integer
        Get
            ' Any state other than radIncrease checked gives -1, so a stored 3 pairs with either
            ' +3 or -3.
            If radIncrease.Checked Then Return 1 Else Return -1
        End Get
    End Property

    Public ReadOnly Property Years() As Integer
        Get
            Return _years
        End Get
    End Property
    Public ReadOnly Property Months() As Integer
        Get
            Return _months
        End Get
    End Property
    Public ReadOnly Property Weeks() As Integer
        Get
            Return _weeks
        End Get
    End Property
    Public ReadOnly Property Days() As Integer
        Get
            Return _days
        End Get
    End Property

    Private Sub txtYear_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtYear.Validating, txtMonth.Validating, _
      txtWeek.Validating, txtDay.Validating
        Dim tb As TextBox = TryCast(sender, TextBox)

        If tb IsNot Nothing Then
            Dim i As Integer = 0
            ' Empty text passes and sets the stored amount to zero.
                If tb.Text.Length > 0 AndAlso Not Int32.TryParse(tb.Text, i) Then
                    MessageBox.Show(String.Format("{0} is not a valid integer.", tb.Text), "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tb.SelectAll()
                    tb.Focus()
                    e.Cancel = True
                    Return
                Else
                    ' Tag must be set, and matching is case-sensitive. A Tag that matches none of
                    ' the four strings changes no field.
                    Select Case tb.Tag.ToString
                        Case "year"
                            _years = i
                        Case "month"
                            _months = i
                        Case "week"
                            _weeks = i
                        Case "day"
                            _days = i
                    End Select

                End If

        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' On a failed check the dialog closes with Cancel, even when amounts were entered.
        If CheckRights(_paymentPlan.ToBaseItem, "Change Due Date on Schedule", "EditPaymentPlanScheduleDueDate") Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub frmEditDueDates_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _paymentPlan = Nothing
    End Sub
End Class
