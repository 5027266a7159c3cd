''' <summary>
''' Edits one notification type of the admin screen's tblNotificationType: what it is, the message
''' it sends (HTML, edited in frmHTMLEditor), whom to and how often, and where its report goes.
''' OK checks the entries and writes them through DataAccess, inserting a new record or updating
''' the row, whose grid values are then refreshed.
''' </summary>
Public Class frmEditNotificationType

    ''' <summary>
    ''' The order sets the row of each input in tlpFields. Each name is also the DataRow column that
    ''' is read and written, and the key in _inputs.
    ''' </summary>
    Private ReadOnly _fields() As String = {"NotificationType", "Description", "Subject", "Message", "SendToCasePartyTypes", "QueryID",
                                            "ReportID", "Frequency", "DailyFrequency", "Recurrence", "ExportShare", "PrinterName"}
    ''' <summary>
    ''' These fields may be blank, but when filled they must parse as whole numbers.
    ''' </summary>
    Private ReadOnly _numericFields() As String = {"NotificationType", "QueryID", "ReportID"}
    Private _inputs As New Dictionary(Of String, Control)
    Private _row As DataRow
    Private _id As Integer
    Private _newRecord As Boolean

    Public Sub New(ByVal psTable As String, ByVal piID As Integer, ByVal pdr As DataRow, ByVal pbNewRecord As Boolean)
        InitializeComponent()

        _row = pdr
        _id = piID
        ' A missing row also means a new record, so the update branch, which writes into _row,
        ' only runs with a row.
        _newRecord = pbNewRecord OrElse pdr Is Nothing
        Me.Text = If(_newRecord, "New Notification Type", "Edit Notification Type")

        tlpFields.RowCount = _fields.Length
        For i As Integer = 0 To _fields.Length - 1
            Dim name As String = _fields(i)
            Dim input As Control
            ' PrinterName gets a combo filled with the printers installed on this machine. Every
            ' other field gets a text box.
            If name = "PrinterName" Then
                Dim cbo As New ComboBox With {.Width = 300}
                For Each printer As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    cbo.Items.Add(printer)
                Next
                input = cbo
            Else
                ' Message is read-only here and changes only through btnMessage and frmHTMLEditor.
                input = New TextBox With {.Width = 300, .ReadOnly = (name = "Message")}
            End If
            ' Only fields that are columns of the row's table are prefilled; the rest start blank.
            If _row IsNot Nothing AndAlso _row.Table.Columns.Contains(name) Then input.Text = CStrFromObj(_row.Item(name))
            _inputs.Add(name, input)
            tlpFields.Controls.Add(New Label With {.Text = name & ":", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
            tlpFields.Controls.Add(input, 1, i)
        Next
        ' The Message button goes in the third column of the Message row.
        tlpFields.Controls.Add(btnMessage, 2, Array.IndexOf(_fields, "Message"))
    End Sub

    Private Sub btnMessage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMessage.Click
        Using editor As New frmHTMLEditor(_inputs("Message").Text)
            ' After Cancel the message text stays as it was.
            If editor.ShowDialog(Me) = DialogResult.OK Then _inputs("Message").Text = editor.msHTML
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If _inputs("Description").Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a description.", "Description Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
            _inputs("Description").Focus()
            Return
        End If
        For Each name As String In _numericFields
            Dim value As Integer
            ' A blank entry passes. Text such as "12a" is refused, and focus moves to that box.
            If _inputs(name).Text.Trim.Length > 0 AndAlso Not Integer.TryParse(_inputs(name).Text.Trim, value) Then
                MessageBox.Show(String.Format("{0} must be a whole number.", name), "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
                _inputs(name).Focus()
                Return
            End If
        Next

        ' Only Description is trimmed; the other texts are stored exactly as typed.
        Dim model As New NotificationTypeModel With {
            .NotificationTypeID = _id,
            .NotificationType = CIntFromObj(_inputs("NotificationType").Text),
            .Description = _inputs("Description").Text.Trim,
            .Subject = _inputs("Subject").Text,
            .Message = _inputs("Message").Text,
            .SendToCasePartyTypes = _inputs("SendToCasePartyTypes").Text,
            .QueryID = CIntFromObj(_inputs("QueryID").Text),
            .ReportID = CIntFromObj(_inputs("ReportID").Text),
            .Frequency = _inputs("Frequency").Text,
            .DailyFrequency = _inputs("DailyFrequency").Text,
            .Recurrence = _inputs("Recurrence").Text,
            .ExportShare = _inputs("ExportShare").Text,
            .PrinterName = _inputs("PrinterName").Text,
            .ModifyByUserID = CourtGlobal.CurrentUser.PartyID,
            .ModifyDate = Date.Now}
        Dim da As New DataAccess
        If _newRecord Then
            model.CreatedByUserID = model.ModifyByUserID
            model.CreateDate = model.ModifyDate
            ' Not run yet: the earliest date a datetime column takes (an unset Date is refused).
            model.LastRunDate = Data.SqlTypes.SqlDateTime.MinValue.Value
            da.InsertNotificationType(model)
        Else
            da.UpdateNotificationType(model)
            ' The grid's row shows the saved values; it has nothing left to save for them.
            Dim wasUnchanged As Boolean = (_row.RowState = DataRowState.Unchanged)
            For Each name As String In _fields
                If _row.Table.Columns.Contains(name) AndAlso Not _row.Table.Columns(name).ReadOnly Then
                    ' Read-only columns are skipped. Empty text becomes DBNull for non-string
                    ' columns, since an empty string cannot go into, for example, an Integer
                    ' column; string columns take the empty string.
                    _row.Item(name) = If(_inputs(name).Text.Length = 0 AndAlso _row.Table.Columns(name).DataType IsNot GetType(String), CObj(DBNull.Value), _inputs(name).Text)
                End If
            Next
            If wasUnchanged Then _row.AcceptChanges()
        End If
        ' A new record is inserted only through DataAccess, and no grid row is added here.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
