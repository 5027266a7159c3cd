''' <summary>
''' Asks which stored scan setting to use for the scanner that has setting files: each file
''' "&lt;scanner&gt;*.txt" of the program's folder holds one setting line that Scan reads.
''' </summary>
Public Class frmScanUI
    Inherits System.Windows.Forms.Form

    Private ReadOnly lstSettings As New ListBox With {.Dock = DockStyle.Fill}
    Private ReadOnly _scannerName As String

    Public Sub New(ByVal scannerName As String)
        _scannerName = scannerName
        Text = "Scan Settings - " & scannerName
        StartPosition = FormStartPosition.CenterParent
        Dim btnOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}
        Controls.AddRange(New Control() {lstSettings, btnOk, btnCancel})
        AcceptButton = btnOk
        CancelButton = btnCancel
        For Each f As String In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, scannerName & "*.txt")
            lstSettings.Items.Add(IO.Path.GetFileName(f))
        Next
        If lstSettings.Items.Count > 0 Then lstSettings.SelectedIndex = 0
    End Sub

    ''' <summary>The setting file chosen, or the scanner's default setting file when none is.</summary>
    Public ReadOnly Property CurrentScannerSettingPath() As String
        Get
            If lstSettings.SelectedItem Is Nothing Then Return ScannerSettingPath(_scannerName, AppDomain.CurrentDomain.BaseDirectory)
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, lstSettings.SelectedItem.ToString())
        End Get
    End Property

    ''' <summary>The default setting file of a scanner: "&lt;scanner&gt;.txt" in the folder given.</summary>
    Public Shared Function ScannerSettingPath(ByVal scannerName As String, ByVal folder As String) As String
        Return IO.Path.Combine(folder, scannerName & ".txt")
    End Function
End Class
