' Lets the user choose scanner settings for one named data source and stores them as a single
' pipe-separated line in an .ini file named after that source, in a ScannerSettings folder under
' the application's base directory. On load, a default file is written first if none exists, so
' LoadSettings always has a line to read and spread over the controls. OK joins the current
' control values in the same field order and overwrites the file before closing with OK, while
' Cancel closes without writing. The shared path helper builds the same file name for callers that
' have no form instance.
Imports System.IO

Public Class frmScanUI
#Region " Variables "
    Dim BaseDirectory As String = AppDomain.CurrentDomain.BaseDirectory

    Dim DataSourceName As String = String.Empty
#End Region

#Region " Constructor "
    Sub New(ByVal pDataSourceName As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.DataSourceName = pDataSourceName
        Me.Text = Me.DataSourceName
    End Sub
#End Region

#Region " Properties "
    Public ReadOnly Property CurrentScannerSettingPath() As String
        Get
            ' No separator is inserted after the base directory, so the path relies on it ending
            ' in one, and the source name is used unchanged as the file name.
            CurrentScannerSettingPath = String.Format("{0}ScannerSettings\{1}.ini", BaseDirectory, Me.DataSourceName)
        End Get
    End Property
#End Region

#Region " Form Events "
    Private Sub frmScanUI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Writing defaults first means LoadSettings does not meet a missing file on the first
            ' run for a source.
            If Not File.Exists(Me.CurrentScannerSettingPath) Then
                DefaultSettings()
            End If

            LoadSettings()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveScannerSettings(CreateSettingString())
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tbBrightness_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrightness.ValueChanged
        lblBrightnessValue.Text = tbBrightness.Value.ToString
    End Sub

    Private Sub tbContrast_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbContrast.ValueChanged
        lblContrastValue.Text = tbContrast.Value.ToString
    End Sub
#End Region


#Region " Methods "
    Private Sub LoadSettings()
        Dim sSettings As String = String.Empty

        Using sr As New StreamReader(Me.CurrentScannerSettingPath)
            sSettings = sr.ReadLine
        End Using

        Dim splitStrings() As String = Split(sSettings, "|")

        ' Fields are matched by position: mode, page size, dots per inch, brightness, contrast,
        ' scan side. A shorter line fills only the first fields, and any extra fields are ignored.
        For i As Integer = 0 To splitStrings.Length - 1
            Select Case i
                Case 0
                    cboMode.SelectedItem = splitStrings(i)
                Case 1
                    cboPageSize.SelectedItem = splitStrings(i)
                Case 2
                    cboDotsPerInch.SelectedItem = splitStrings(i)
                Case 3
                    ' The trackbar value is passed ByRef, so VB writes the result back after the
                    ' call. When the text is not a number, TryParse's 0 is written back.
                    Integer.TryParse(splitStrings(i), tbBrightness.Value)
                Case 4
                    Integer.TryParse(splitStrings(i), tbContrast.Value)
                Case 5
                    cboScanSide.SelectedItem = splitStrings(i)
            End Select
        Next

        Array.Clear(splitStrings, 0, splitStrings.Length)
        Array.Resize(splitStrings, 0)

        splitStrings = Nothing
    End Sub

    Private Sub DefaultSettings()
        ' This field order must match the order that LoadSettings reads and CreateSettingString
        ' writes.
        Dim sString As String = String.Format("{0}|{1}|{2}|{3}|{4}|{5}", "Black and White", "Letter", "300", "128", "4", "Simplex")

        SaveScannerSettings(sString)
    End Sub

    Private Sub SaveScannerSettings(ByVal sString As String)
        If File.Exists(Me.CurrentScannerSettingPath) Then
            ' The file is deleted and written anew, so it holds only the line passed in.
            File.Delete(Me.CurrentScannerSettingPath)
        End If

        FENRIZA.Court.Business.cGlobal.MakeDirectories(Me.CurrentScannerSettingPath)

        Using sw As New StreamWriter(Me.CurrentScannerSettingPath)
            sw.WriteLine(sString)
        End Using
    End Sub

    Private Function CreateSettingString() As String
        CreateSettingString = String.Empty

        Dim li As New List(Of String)
        li.Add(cboMode.SelectedItem.ToString)
        li.Add(cboPageSize.SelectedItem.ToString)
        li.Add(cboDotsPerInch.SelectedItem.ToString)
        li.Add(tbBrightness.Value.ToString)
        li.Add(tbContrast.Value.ToString)
        li.Add(cboScanSide.SelectedItem.ToString)

        ' For the defaults, this gives "Black and White|Letter|300|128|4|Simplex".
        CreateSettingString = Join(li.ToArray, "|")
        li.Clear()
    End Function

    ''' <summary>
    ''' Returns the same path as CurrentScannerSettingPath when given the data source name and the
    ''' application base directory.
    ''' </summary>
    Public Shared Function ScannerSettingPath(ByVal pSource As String, ByVal basepath As String) As String
        ScannerSettingPath = String.Format("{0}ScannerSettings\{1}.ini", basepath, pSource)
    End Function
#End Region

End Class
