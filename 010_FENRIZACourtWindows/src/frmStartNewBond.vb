' Asks for a booking number and a bond number. OK or Enter trims both into the read-only
' properties and sets the result to OK, or to Cancel when both are blank, so callers check
' DialogResult first.
Imports System.ComponentModel

Public Class frmStartNewBond

    Private _BookingNumber As String = String.Empty
    Private _BondNumber As String = String.Empty

    Public ReadOnly Property BookingNumber() As String
        Get
            Return _BookingNumber
        End Get
    End Property

    Public ReadOnly Property BondNumber() As String
        Get
            Return _BondNumber
        End Get
    End Property

    Private Sub frmStartNewBond_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            ' Enter acts like OK here, and marking it handled stops further processing of the key.
            Case Keys.Enter
                CloseForm()
                e.Handled = True
        End Select
    End Sub

    Private Sub CloseForm()
        _BookingNumber = txtBookingNumber.Text.Trim
        _BondNumber = txtBondNumber.Text.Trim

        ' Only both blank cancels; a bond number alone is enough for OK.
        If (_BondNumber.Length = 0) AndAlso (_BookingNumber.Length = 0) Then
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        CloseForm()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
