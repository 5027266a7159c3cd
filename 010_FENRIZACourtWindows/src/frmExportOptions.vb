''' <summary>
''' Lets the user choose a file, column delimiter, text qualifier and whether to include row 0, then
''' writes the grid's visible rows to that file as delimited text. An optional query supplies
''' defaults at load and when the save dialog opens. If its comma-separated field list is not blank,
''' that list picks and orders the exported columns. OK runs the export, and the file stream is kept
''' in a field so a failed attempt can be closed before a retry.
''' </summary>
Public Class frmExportOptions
    Private _flexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Private _fs As IO.Stream = Nothing
    ''' <summary>
    ''' When Nothing, hard-coded defaults apply and every grid column from 1 onward is exported.
    ''' </summary>
    Private _query As Business.cQuery = Nothing

    Public Sub New(ByRef flexGrid As C1.Win.C1FlexGrid.C1FlexGrid, Optional ByRef Query As Business.cQuery = Nothing)

        InitializeComponent()
        Me._flexGrid = flexGrid
        _query = Query

    End Sub

    Private Sub frmExportOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not _query Is Nothing Then
            ' The query's delimiter matches either its symbol or its word, in any case. For
            ' example, "TAB" becomes "tab" and selects Tab {t}. Anything unrecognised falls back
            ' to the vertical bar.
            Select Case _query.DefaultDelimiter.ToLower
                Case ":", "colon"
                    cboColumnDelimiter.Text = "Colon {:}"
                Case ",", "comma"
                    cboColumnDelimiter.Text = "Comma {,}"
                Case ";", "semicolon"
                    cboColumnDelimiter.Text = "Semicolon {;}"
                Case "t", "tab"
                    cboColumnDelimiter.Text = "Tab {t}"
                Case Else
                    cboColumnDelimiter.Text = "Vertical Bar {|}"
            End Select

            If _query.DefaultTextQualifier.Trim.Length = 0 Then
                Me.txtTextQualifier.Text = "<none>"
            Else
                Me.txtTextQualifier.Text = _query.DefaultTextQualifier
            End If

        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dialog As New SaveFileDialog
        ' Each query default is used only when not blank; otherwise .txt defaults apply and the
        ' initial directory is left to the dialog.
        If Not _query Is Nothing AndAlso _query.DefaultExtension.Trim.Length > 0 Then
            dialog.DefaultExt = _query.DefaultExtension
        Else
            dialog.DefaultExt = "txt"
        End If

        If Not _query Is Nothing AndAlso _query.DefaultFilter.Trim.Length > 0 Then
            dialog.Filter = _query.DefaultFilter
        Else
            dialog.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        End If

        If Not _query Is Nothing AndAlso _query.DefaultDirectory.Trim.Length > 0 Then
            dialog.InitialDirectory = _query.DefaultDirectory
        End If

        dialog.OverwritePrompt = True
        dialog.RestoreDirectory = True
        dialog.SupportMultiDottedExtensions = True
        dialog.ValidateNames = True
        If dialog.ShowDialog = DialogResult.OK Then
            ' ExportList creates the file from this name, so a cancelled form leaves no file.
            Me.txtFileName.Text = dialog.FileName

        End If
        dialog = Nothing

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ExportList()
        Catch ex As Exception
            ' A file that could not be created or written is closed, and the dialog stays open so
            ' that OK can try again.
            If Not _fs Is Nothing Then _fs.Close()
            _fs = Nothing
            Application.UseWaitCursor = False
            MessageBox.Show(ex.Message, "Cannot Export List", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ExportList()
        If Me.txtFileName.Text = String.Empty Then
            MessageBox.Show("Please select an export file name.", "Cannot Export List", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Export List - Unable to print C1FlexGrid to File
        Application.UseWaitCursor = True
        Dim delimiter As String = String.Empty
        ' Maps the captions set at load back to characters; text matching no caption is used
        ' literally as the delimiter.
        Select Case cboColumnDelimiter.Text
            Case "Colon {:}"
                delimiter = ":"
            Case "Comma {,}"
                delimiter = ","
            Case "Semicolon {;}"
                delimiter = ";"
            Case "Tab {t}"
                delimiter = ControlChars.Tab
            Case "Vertical Bar {|}"
                delimiter = "|"
            Case Else
                delimiter = cboColumnDelimiter.Text
        End Select

        Dim qualifier As String = Me.txtTextQualifier.Text
        If qualifier = "<none>" Then
            qualifier = String.Empty
        End If

        Dim rowStart As Integer = 0
        ' Row 0 is written only when column names are requested; otherwise the export starts at
        ' row 1.
        If chkColumnNames.Checked = False Then
            rowStart = 1
        End If

        If _fs Is Nothing Then
            ' FileMode.Create replaces any existing file of that name.
            _fs = New IO.FileStream(Me.txtFileName.Text, IO.FileMode.Create)
        End If
        If Not _fs Is Nothing Then
            Dim wr As New System.IO.StreamWriter(_fs)
            Dim index As Integer = 0
            Dim dataFields() As String
            For row As Integer = rowStart To _flexGrid.Rows.Count - 1
                ' Hidden rows are left out of the file.
                If _flexGrid.Rows(row).Visible Then
                    If _query Is Nothing OrElse _query.ExportFieldNames.Trim.Length = 0 Then
                        ' With no field list, columns are written in grid order, column 0 is
                        ' skipped, and only the last column omits the delimiter.
                        For column As Integer = 1 To _flexGrid.Cols.Count - 1
                            wr.Write(qualifier & _flexGrid.GetDataDisplay(row, column) & qualifier & IIf(column = _flexGrid.Cols.Count - 1, "", delimiter).ToString)
                        Next
                        wr.WriteLine()
                    Else
                        dataFields = _query.ExportFieldNames.Split(",".ToCharArray)
                        Dim iCount As Integer = 0
                        For Each sFieldName As String In dataFields
                            ' iCount counts every list entry, including blank or unmatched ones.
                            ' For "A,,B", B is third of three and ends the line bare, giving A|B.
                            ' An unmatched last name instead leaves the previous field's delimiter
                            ' trailing.
                            iCount += 1
                            If sFieldName.Trim.Length > 0 Then
                                If _flexGrid.Cols.Contains(sFieldName) Then
                                    index = _flexGrid.Cols(sFieldName).Index
                                    wr.Write(qualifier & _flexGrid.GetDataDisplay(row, index) & qualifier & IIf(iCount = dataFields.Count, "", delimiter).ToString)
                                End If
                            End If
                        Next
                        wr.WriteLine()
                    End If

                End If
            Next
            ' Closing the writer flushes its buffer and also closes the underlying file stream.
            wr.Close()
        End If
        Application.UseWaitCursor = False
        ' Only a written file closes the dialog as OK; a refused empty file name leaves it open.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub


End Class
