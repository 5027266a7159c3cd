''' <summary>
''' Modal dialog that asks for one date and returns it through SelectedDate and DialogResult. The
''' constructor caps the picker at the database's current date and time, replaces the "@" in the
''' label with the caller's name for the date, and preselects either the given date or that cap.
''' Callers can widen the allowed range with AllowFutureDates or MaxDate before showing the dialog.
''' OK and Cancel close it by setting DialogResult.
''' </summary>
Public Class frmGetDate
    Public Sub New(pDateName As String, pdate As Date)

        InitializeComponent()
        dtpDate.MaxDate = DataLayer.DataBase.GetCurrentDateTime
        lblDateType.Text = lblDateType.Text.Replace("@", pDateName)
        ' VB compares against the default Date (1/1/0001 midnight), so passing Nothing or that
        ' value preselects the cap instead.
        If (pdate <> Nothing) Then
            dtpDate.Value = pdate
        Else
            dtpDate.Value = dtpDate.MaxDate
        End If

        Me.dtpDate.Refresh()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim DateTest As Date = Nothing

        If Date.TryParse(dtpDate.Value.ToString, DateTest) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show(String.Format("{0} is not a valid date.", dtpDate.Value.ToString),
                                    "Invalid Date",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmGetDate_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        dtpDate.TextBox.Focus()
        dtpDate.TextBox.SelectAll()
    End Sub

    Private _AllowFutureDates As Boolean = False
    Public Property AllowFutureDates() As Boolean
        Get
            Return _AllowFutureDates
        End Get
        Set(ByVal value As Boolean)
            _AllowFutureDates = value
            ' Clearing the flag leaves MaxDate where it is and does not restore the database cap.
            If (_AllowFutureDates) Then
                dtpDate.MaxDate = New Date(9998, 12, 31)
            End If
        End Set
    End Property

    Public ReadOnly Property SelectedDate() As Date
        Get
            Return dtpDate.Value
        End Get
    End Property

    Public Property MaxDate() As Date
        Get
            Return dtpDate.MaxDate
        End Get
        Set(ByVal value As Date)
            dtpDate.MaxDate = value
        End Set
    End Property

End Class
