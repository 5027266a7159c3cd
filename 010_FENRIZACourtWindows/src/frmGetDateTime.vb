''' <summary>
''' Asks for a date and a time, captioned with what the date is for ("File", "Start Time").
''' Dates after today are refused unless AllowFutureDates is set.
''' </summary>
Public Class frmGetDateTime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Date and time are picked separately, and SelectedDate joins them.
    ''' </summary>
    Friend WithEvents dtpDate As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(110, 12), .Width = 120}
    Friend WithEvents dtpTime As New DateTimePicker With {.Format = DateTimePickerFormat.Time, .ShowUpDown = True, .Location = New Point(110, 42), .Width = 120}
    Private WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(74, 80)}
    Private WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(155, 80)}

    Public Property AllowFutureDates As Boolean = False

    Public Sub New(ByVal psCaption As String, ByVal pdDefault As Date)
        Me.Text = String.Format("Select {0} Date", psCaption)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(245, 115)
        ' Enter clicks btnOK, so the future-date check runs just as it does for a mouse click.
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
        Me.Controls.AddRange(New Control() {New Label With {.Text = psCaption & " Date:", .Location = New Point(10, 15), .AutoSize = True},
                                           New Label With {.Text = psCaption & " Time:", .Location = New Point(10, 45), .AutoSize = True},
                                           dtpDate, dtpTime, btnOK, btnCancel})
        ' An unset default becomes the current date and time.
        If pdDefault = Date.MinValue Then pdDefault = Date.Now
        dtpDate.Value = pdDefault.Date
        ' The time picker gets the full value, but only its time of day is used later.
        dtpTime.Value = pdDefault
    End Sub

    ''' <summary>
    ''' The chosen date with the chosen time of day.
    ''' </summary>
    Public ReadOnly Property SelectedDate As Date
        Get
            ' For example, a date picker on the 3rd and a time picker at 14:30 on any day give the
            ' 3rd at 14:30.
            Return dtpDate.Value.Date.Add(dtpTime.Value.TimeOfDay)
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Only the date part is compared, so a later time today is still accepted.
        If Not AllowFutureDates AndAlso dtpDate.Value.Date > Date.Today Then
            MessageBox.Show("The date may not be in the future.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The button has already set the result to OK; resetting it to None cancels the close
            ' and keeps the dialog open.
            Me.DialogResult = DialogResult.None
        End If
    End Sub

End Class
