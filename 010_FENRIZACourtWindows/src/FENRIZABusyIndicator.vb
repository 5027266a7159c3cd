' A container control that, while IsBusy is true, shows a label centered horizontally at
' mid-height whose text cycles "Loading" plus dots and whose color flips on every timer tick;
' setting IsBusy false hides the label and stops the timer.
Imports System.ComponentModel

<Designer("System.Windows.Forms.Design.ParentControlDesigner,System.Design", GetType(System.ComponentModel.Design.IDesigner))> _
Public Class FENRIZABusyIndicator

    Private _isBusy As Boolean = False

    Public Property IsBusy() As Boolean
        Get
            Return _isBusy
        End Get
        Set(ByVal value As Boolean)
            _isBusy = value
            ' Runs on every assignment, even an unchanged value, so setting True again recenters
            ' the label.
            ToggleBusyState(value)
        End Set
    End Property

    Private Sub SetIndicatorLocation()

        BusyIndicatorLabel.BackColor = Color.Transparent
        ' Horizontally centered; the top edge sits at half the height, e.g. height 200 gives top
        ' 100.
        BusyIndicatorLabel.Location = New Point(CInt(Math.Ceiling((Me.Width - BusyIndicatorLabel.Width) * 0.5)), _
                                                CInt(Math.Ceiling(Me.Height * 0.5)))
    End Sub


    Private Sub ToggleBusyState(ByVal busy As Boolean)
        SetIndicatorLocation()
        BusyIndicatorLabel.Visible = busy

        If busy Then
            BusyIndicatorTimer.Start()
        Else
            BusyIndicatorTimer.Stop()
        End If
    End Sub

    Private Sub BusyIndicatorTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles BusyIndicatorTimer.Tick
        With BusyIndicatorLabel
            SetIndicatorLocation()

            ' Three dots resets to "Loading", so ticks show one, two, three dots, then none.
            If .Text.Count(Function(value) value = "."c) = 3 Then
                .Text = "Loading"
            Else
                .Text &= "."
            End If

            ' Any color other than the light blue becomes light blue on the next tick.
            If .ForeColor = Color.FromArgb(255, 191, 219, 255) Then
                .ForeColor = Color.Gray
            Else
                .ForeColor = Color.FromArgb(255, 191, 219, 255)
            End If

        End With
    End Sub

End Class
