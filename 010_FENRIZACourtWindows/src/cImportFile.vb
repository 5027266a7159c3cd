''' <summary>
''' Imports a fixed-width, delimited or Excel file into the database table named by the query's
''' QueryKey, one INSERT per data row. The query's fields are kept sorted by QueryFieldID. SQLFields
''' lists the FieldQuestion of each field not marked "skip" as column names, and each reader must
''' build its values in that same order. ImportFile clears the table or checks whether this file
''' name was already imported. It then dispatches on ProgramControl and returns the number of rows
''' inserted, or the existing row count when the file is already present.
''' </summary>
Public Class cImportFile


#Region " Local Vars "

    Private _Query As Business.cQuery
    Private _FileName As String
    ''' <summary>
    ''' Cached column list built by SQLFields; it stays empty until first read.
    ''' </summary>
    Private _SQLFields As String = String.Empty

#End Region

#Region " Public Constructors "

    Public Sub New(ByRef Query As Business.cQuery, ByVal FileName As String)
        _Query = Query
        ' Sorting here fixes the field order that SQLFields and every reader rely on to keep
        ' columns and values aligned.
        _Query.QueryFields.Sort("QueryFieldID")
        _FileName = FileName
    End Sub

#End Region

#Region " Public Functions "

    ''' <summary>
    ''' FieldLocation is "start,length" with a 1-based start: "5,3" on "ABCDEFGHIJ" takes
    ''' Substring(4, 3) = "EFG", trimmed.
    ''' </summary>
    Public Shared Function FindFieldValue(ByVal FieldLocation As String, ByVal FileRecord As String) As String
        Dim result As String = String.Empty
        Dim words As String() = FieldLocation.Split(","c)

        Try
            ' A missing comma, a non-numeric part or a range past the end of the record raises
            ' inside the Try and leaves the result as the empty string.
            result = FileRecord.Substring(FENRIZALib.Conversion.CIntFromObj(words(0)) - 1, FENRIZALib.Conversion.CIntFromObj(words(1))).Trim
        Catch ex As Exception
            'The parsing would probably be due to an index out of range. 
            'This can be due to the falls in the record not being pulled in correctly.

        End Try

        Return result
    End Function

#End Region

#Region " Public Function & Property "

    ''' <summary>
    ''' Produces ",[Q1],[Q2]" from the FieldQuestion of non-skip fields (case-insensitive); callers
    ''' drop the leading comma with Substring(1). If every field is skip, the list stays empty, is
    ''' rebuilt on each read, and no rows are inserted.
    ''' </summary>
    Private ReadOnly Property SQLFields() As String
        Get
            If _SQLFields = String.Empty Then


                ''sort by field sort order

                _Query.QueryFields.Sort("QueryFieldID")


                For Each qf As Business.cQueryField In _Query.QueryFields
                    If String.Compare(qf.FieldQuestion, "skip", True) <> 0 Then
                        _SQLFields &= ",[" & qf.FieldQuestion & "]"
                    End If
                Next
            End If
            Return _SQLFields
        End Get
    End Property

    ''' <summary>
    ''' The return value counts rows inserted, except when the file name is already in the table, in
    ''' which case the existing row count is returned and nothing is imported.
    ''' </summary>
    Public Function ImportFile() As Integer

        Dim sql As String = String.Empty

        Dim ReturnValue As Integer = 0

        ' Truncation skips the duplicate-file check, so the same file can be reloaded into a
        ' cleared table.
        If _Query.TruncateOnImport Then
            sql = "TRUNCATE TABLE " & _Query.QueryKey
            CourtGlobal.Database.ExecuteNonQuery(sql)
        ElseIf _Query.QueryFields.GetByFieldName("FileName") IsNot Nothing Then
            ' The file name is quoted with doubled single quotes so an apostrophe in the path
            ' stays inside the SQL literal.
            sql = "SELECT COUNT(*) FROM " & _Query.QueryKey & " WHERE FileName='" & _FileName.Replace("'", "''") & "'"
            ReturnValue = CInt(CourtGlobal.Database.ExecuteScalar(sql))
            If ReturnValue > 0 Then
                Return ReturnValue
            End If
        End If


        ' The match is case-sensitive, so any other value, including "Fixed", is read as Excel.
        Select Case _Query.ProgramControl

            Case "fixed"
                ReturnValue = ImportFixedWidth()

            Case "delimited"
                ReturnValue = ImportDelimited()

            Case Else
                ReturnValue = ImportExcel()

        End Select

        Return ReturnValue


    End Function

    Private Function ImportExcel() As Integer

        Dim sql As String = String.Empty
        Dim SQLValues As String = String.Empty
        ' The first sorted field's FieldName is taken as the first spreadsheet column letter.
        Dim FirstColumnLetter As String = _Query.QueryFields.Items(0).FieldName
        Dim LateColumnLetter As String = String.Empty
        Dim ReturnValue As Integer = 0

        ''sort by field sort order
        _Query.QueryFields.Sort("QueryFieldID")

        '' determining last column letter
        For Each qf As Business.cQueryField In _Query.QueryFields
            ' The last column is the final field in a leading run of single uppercase letters A to
            ' Z; fields A, B, C, FileName give the range A to C.
            If qf.FieldName.Length = 1 AndAlso Char.ConvertToUtf32(qf.FieldName, 0) >= 65 AndAlso Char.ConvertToUtf32(qf.FieldName, 0) <= 90 Then
                LateColumnLetter = qf.FieldName
            Else
                Exit For
            End If
        Next


        ''create excel COM objects, open file and determine number of sheets
        Dim ApExcel As New Microsoft.Office.Interop.Excel.Application
        Dim ExcelPid As Integer = 0
        ' The Excel process id is taken from the application's window handle so cleanup can end
        ' only this instance; it stays 0 when there is no window.
        If ApExcel.Hwnd <> 0 Then NativeMethods.GetWindowThreadProcessId(New IntPtr(ApExcel.Hwnd), ExcelPid)
        Dim ApWorkBook As Microsoft.Office.Interop.Excel.Workbook = ApExcel.Workbooks.Open(_FileName)
        Dim EndOfFile As Boolean = False

        Try
        If ApWorkBook.Worksheets.Count > 0 Then
            Dim ApWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(ApWorkBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
            ' Excel rows are 1-based, so SkipRowCount 1 starts reading at row 2.
            Dim RowCounter As Integer = 1 + _Query.SkipRowCount
            Dim ColumnCounter As Integer = 0
            Dim MyReturnCellValues As Array = Nothing
            Dim MyReturnCellValuesAsString As String = Nothing

            While Not EndOfFile
                MyReturnCellValues = Nothing
                MyReturnCellValuesAsString = String.Empty

                '' Reading line of data from spreadsheet
                With ApWorkSheet.Range(FirstColumnLetter & RowCounter.ToString & ":" & LateColumnLetter & RowCounter.ToString)
                    ' Value2 of a multi-cell range is a 2-D array, and For Each walks its cells
                    ' left to right, matching field order.
                    MyReturnCellValues = .Cells.Value2
                    .Cells.Value = Reflection.Missing.Value
                End With

                ''to protect in case strings getting mixed up in the row
                '' checking first data element in case there are no elements to protect against NullReferenceException
                ColumnCounter = 0
                ' If any cell equals its field's FieldQuestion, the row is treated as a header,
                ' skipped, and the loop moves to the next row.
                For Each RowContent As String In MyReturnCellValues
                    If (RowContent IsNot Nothing) Then
                        If (RowContent.Trim = _Query.QueryFields.ElementAt(ColumnCounter).FieldQuestion) Then
                            RowCounter += 1
                            Continue While
                        Else
                            MyReturnCellValuesAsString &= RowContent.ToString.Trim
                        End If
                    End If
                    ColumnCounter += 1
                Next

                ' The first row whose cells are all empty ends the import, so rows after a blank
                ' gap are not read.
                EndOfFile = (MyReturnCellValuesAsString = String.Empty)

                ''get values from datatable and import to query table
                If Not EndOfFile Then
                    SQLValues = String.Empty
                    ColumnCounter = 0
                    For Each RowContent As String In MyReturnCellValues
                        ' Empty cells still add '' so the number of values stays equal to the
                        ' number of columns in the range not marked skip.
                        If String.Compare(_Query.QueryFields.ElementAt(ColumnCounter).FieldQuestion, "skip", True) = 0 Then
                        ElseIf RowContent Is Nothing Then
                            SQLValues &= ",''"
                        Else
                            SQLValues &= "," & "'" & RowContent.ToString.Trim.Replace("'", "''") & "'"
                        End If
                        ColumnCounter += 1
                    Next


                    ' FileName, ImportDate and ImportByUserID values are appended after the cell
                    ' values, so those fields must sort after the lettered fields to line up with
                    ' SQLFields; ImportDate uses the server's GetDate().
                    For Each qf As Business.cQueryField In _Query.QueryFields

                        Select Case qf.FieldName
                            Case "FileName"
                                SQLValues &= ",'" & _FileName.Replace("'", "''") & "'"
                            Case "ImportDate"
                                SQLValues &= ",GetDate()"
                            Case "ImportByUserID"
                                SQLValues &= "," & CourtGlobal.CurrentUser.PartyID.ToString
                        End Select

                    Next

                    ''sql statement
                    If SQLFields <> String.Empty AndAlso SQLValues <> String.Empty Then
                        ' Substring(1) removes the leading comma from both lists.
                        sql = "INSERT INTO " & _Query.QueryKey & "(" & SQLFields.Substring(1) & ") VALUES (" & SQLValues.Substring(1) & ")"
                        CourtGlobal.Database.ExecuteNonQuery(sql)
                        ReturnValue += 1
                    End If

                    ''increase counters
                    RowCounter += 1

                End If  ''If Not epmtyrow

            End While ''While Not EndOfFile

        End If ''ApWorkBook.Worksheets.Count

        Finally
        ' Close the workbook
        ApWorkBook.Close(False)

        'Cleanup
        If Not ApExcel Is Nothing Then

            ' Only the Excel process opened here is terminated, and only while it has no main window.
            Dim ApProcesses As Process() = Process.GetProcessesByName("Excel")

            'loop thru each process and terminate it
            For Each ApProcess As Process In ApProcesses

                ' ExcelPid 0 means no window handle was read, and then no process is ended.
                If ExcelPid > 0 AndAlso ApProcess.Id = ExcelPid AndAlso ApProcess.MainWindowHandle.ToInt32 = 0 Then
                    'kill the excel process
                    ApProcess.Kill()
                End If
            Next
        End If

        ApExcel = Nothing
        End Try

        ''report total number of rows imported
        Return ReturnValue

    End Function


    ''' <summary>
    ''' Each non-skip field's FieldName is "Name:start,length", for example "Case:1,10", and
    ''' FindFieldValue receives the "1,10" part; a FieldName without a colon fails here, outside
    ''' that method's Try.
    ''' </summary>
    Public Function ImportFixedWidth() As Integer

        Dim sql As String = String.Empty
        Dim SQLValues As String = String.Empty
        Dim TextLine As String = String.Empty
        Dim InsiteArray As String() 'The array will be of size 2 where index(0) is field name and index(1) is length or range

        Dim FieldValue As String = String.Empty
        Dim ColumnName As String = String.Empty
        Dim ReturnValue As Integer = 0
        Dim Rowcount As Integer = 0

        Using fs As New System.IO.StreamReader(_FileName)

            ' Rowcount counts every line read, so the first SkipRowCount lines are ignored.
            Do While Not fs.EndOfStream
                TextLine = fs.ReadLine
                If Rowcount >= _Query.SkipRowCount Then
                    SQLValues = String.Empty
                    For Each qf As Business.cQueryField In _Query.QueryFields
                        If String.Compare(qf.FieldQuestion, "skip", True) = 0 Then Continue For
                        InsiteArray = qf.FieldName.Split(":"c)


                        'get values from record
                        ColumnName = InsiteArray(0)
                        Select Case ColumnName
                            Case "FileName"
                                FieldValue = _FileName

                            Case "ImportDate"
                                ' Unlike the Excel path, the import date here is a
                                ' client-formatted string inserted as a quoted literal.
                                FieldValue = CourtGlobal.Database.GetCurrentDateTime.ToString

                            Case "ImportByUserID"
                                FieldValue = CourtGlobal.CurrentUser.PartyID.ToString

                            Case Else
                                FieldValue = FindFieldValue(InsiteArray(1), TextLine)

                        End Select

                        ' Every value, including the user id, is inserted as a quoted string with
                        ' single quotes doubled.
                        SQLValues &= ",'" & FieldValue.ToString.Replace("'", "''") & "'"

                    Next

                    'report total number of rows imported

                    If SQLFields <> String.Empty AndAlso SQLValues <> String.Empty Then
                        sql = "INSERT INTO " & _Query.QueryKey & "(" & SQLFields.Substring(1) & ") VALUES (" & SQLValues.Substring(1) & ")"
                        CourtGlobal.Database.ExecuteNonQuery(sql)
                        ReturnValue += 1
                    End If

                End If
                Rowcount += 1
            Loop

        End Using


        Return ReturnValue

    End Function

    Public Function ImportDelimited() As Integer

        Dim sql As String = String.Empty
        Dim SQLValues As String = String.Empty
        Dim TextLine As String = String.Empty
        Dim TextLineArray() As String
        Dim ColumnName As String = String.Empty
        Dim ColumnValue As String = String.Empty
        Dim ReturnValue As Integer = 0
        Dim Rowcount As Integer = 0

        Using fs As New System.IO.StreamReader(_FileName)

            Do While Not fs.EndOfStream

                ' Read in all the fields into an array.
                ' Get a record (line) from the file.
                TextLine = fs.ReadLine

                If Rowcount >= _Query.SkipRowCount Then

                    SQLValues = String.Empty

                    ''Previously the delimiter was being passed in the field name so now we need to
                    'define the the delimiter globally
                    Select Case _Query.DefaultDelimiter.ToLower
                        Case "tab"
                            TextLineArray = TextLine.Split(vbTab)
                        Case "pipe", "|"
                            TextLineArray = TextLine.Split("|"c)
                        Case Else
                            TextLineArray = TextLine.Split(_Query.DefaultDelimiter.ToCharArray)
                    End Select


                    Dim FieldCount As Integer = 0

                    ''sort by field sort order
                    _Query.QueryFields.Sort("QueryFieldID")

                    For Each qf As Business.cQueryField In _Query.QueryFields


                        If String.Compare(qf.FieldQuestion, "skip", True) <> 0 Then

                            'get values from record
                            ColumnName = qf.FieldName
                            Select Case ColumnName
                                Case "FileName"
                                    ColumnValue = _FileName

                                Case "ImportDate"
                                    ColumnValue = CourtGlobal.Database.GetCurrentDateTime.ToString

                                Case "ImportByUserID"
                                    ColumnValue = CourtGlobal.CurrentUser.PartyID.ToString

                                Case Else
                                    ' Lines with fewer parts than fields give empty strings for
                                    ' the missing trailing values.
                                    If FieldCount >= TextLineArray.Length Then
                                        ColumnValue = String.Empty
                                    Else
                                        ColumnValue = TextLineArray(FieldCount)
                                    End If

                            End Select

                            SQLValues &= ",'" & ColumnValue.ToString.Replace("'", "''") & "'"

                        End If

                        ' FieldCount advances for every field, including skip and the special
                        ' fields. With fields ID, skip, Name, ID reads part 0, part 1 is dropped,
                        ' and Name reads part 2.
                        FieldCount += 1

                    Next

                    'report total number of rows imported

                    If SQLFields <> String.Empty AndAlso SQLValues <> String.Empty Then
                        sql = "INSERT INTO " & _Query.QueryKey & "(" & SQLFields.Substring(1) & ") VALUES (" & SQLValues.Substring(1) & ")"
                        CourtGlobal.Database.ExecuteNonQuery(sql)
                        ReturnValue += 1
                    End If
                End If  'If Rowcount >= ThisCase.SkipRowCount
                Rowcount += 1

            Loop

        End Using


        Return ReturnValue

    End Function

#End Region

End Class
