' Helper routines for grid screens. They fill grid cell styles with drop-down choices taken from
' field-default definitions, export grid rows to an Excel workbook, and save the stored PDFs that
' grid rows point to into a chosen folder. They also expand "{{...}}" template tokens against a
' case or item, create controls by class name through reflection, find the default printer, and
' build lookup forms from field defaults. ExportGridImages names its files through Parse, and
' Parse routes every token through ParsePhrase and the shared _parser instance. The one-argument
' InitLookupForm resolves a global collection and then hands off to the full overload.
Option Strict Off
Option Explicit On

Imports System
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.IO
Imports System.Data
Imports System.ComponentModel
Imports System.Text
Imports System.Collections.Specialized
Imports System.Drawing.Printing
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports FENRIZALib.Conversion
Imports FENRIZALib.[Shared]
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Module CourtGlobal

    ''' <summary>
    ''' Fills cs from fd, trying these sources in order: a query descriptor, an inline key/display
    ''' list, a literal ComboList, and finally the lookup group. A query descriptor is a leading "-"
    ''' or "#" followed by "table|keyExpr|displayExpr|tail", and it needs at least four
    ''' pipe-separated parts. For example, "#tblX|Name|Name|WHERE Active=1" runs "SELECT DISTINCT
    ''' Name FROM tblX WHERE Active=1 ORDER BY Name".
    ''' </summary>
    Public Sub SetCellStyleComboItemsForFieldDefault(ByRef fd As cFieldDefault, ByRef cs As C1.Win.C1FlexGrid.CellStyle)

        If fd.ComboListValue <> String.Empty Then
            ' "#" produces a plain ComboList of values, while "-" produces a key-to-display
            ' DataMap.
            If fd.ComboListValue.Substring(0, 1) = "-" OrElse fd.ComboListValue.Substring(0, 1) = "#" Then
                Dim parts() As String = Split(fd.ComboListValue.Substring(1), "|")
                ' The ORDER BY uses the expression before any " AS " alias, so "FullName AS Name"
                ' sorts by FullName.
                Dim col As String = parts(2)
                If parts(2).Contains(" AS ") Then
                    col = parts(2).Substring(0, parts(2).IndexOf(" AS "))
                End If
                Dim dtOptions As DataTable = Nothing
                ' When the key and display expressions are the same, a single DISTINCT column is
                ' selected, so repeated values appear only once.
                If parts(1) = parts(2) Then
                    dtOptions = Database.GetDataSet("SELECT DISTINCT " & parts(1) & " FROM " & parts(0) & " " & parts(3) & " ORDER BY " & col, True).Tables(0)
                Else
                    dtOptions = Database.GetDataSet("SELECT " & parts(1) & "," & parts(2) & " FROM " & parts(0) & " " & parts(3) & " ORDER BY " & col, True).Tables(0)
                End If
                ' Each value is prefixed with "|", so three rows a, b and c give "|a|b|c". Only
                ' column 0 of the result is used.
                If fd.ComboListValue.Substring(0, 1) = "#" Then
                    Dim result As StringBuilder = New StringBuilder
                    For Each r As DataRow In dtOptions.Rows
                        result.Append("|")
                        result.Append(r.Item(0))
                    Next
                    cs.ComboList = result.ToString
                Else
                    ' The display column is looked up in the result table by name, so an aliased
                    ' expression must be referred to by its alias. The offset of 4 skips " AS ".
                    Dim displayCols(0) As String
                    If parts(2).Contains(" AS ") Then
                        displayCols(0) = parts(2).Substring(parts(2).IndexOf(" AS ") + 4, parts(2).Length - parts(2).IndexOf(" AS ") - 4)
                    Else
                        displayCols(0) = parts(2)
                    End If
                    Dim keyVal As String = parts(1)
                    ' A key written as a CONVERT expression is replaced by the first text that
                    ' GetTextWithin finds between "," and ")". This gives the column name that the
                    ' map uses as its key field.
                    If keyVal.ToLower.Contains("convert") Then
                        keyVal = StringUtils.GetTextWithin(keyVal, ",", ")")(0).Trim
                    End If
                    Dim combo As C1.Win.C1FlexGrid.MultiColumnDictionary = New C1.Win.C1FlexGrid.MultiColumnDictionary(dtOptions, keyVal, displayCols, 0)
                    cs.DataMap = combo
                End If
            ElseIf fd.ComboListValue.Contains(";") Then
                ' The inline form is "key;display|key;display", for example "1;Yes|0;No". Every
                ' key must convert to Int16 through CShort, and every entry must contain a ";".
                Dim valList() As String = Split(fd.ComboListValue, "|")
                Dim dt As DataTable = New DataTable
                dt.Columns.Add("KeyValue", Type.GetType("System.Int16"))
                dt.Columns.Add("DisplayValue", Type.GetType("System.String"))
                For i As Integer = 0 To UBound(valList)
                    Dim valPair() As String = Split(valList(i), ";")
                    With dt.Rows.Add
                        .Item("KeyValue") = CShort(valPair(0))
                        .Item("DisplayValue") = valPair(1)
                    End With
                Next

                Dim displayCols(0) As String
                displayCols(0) = "DisplayValue"
                Dim combo As C1.Win.C1FlexGrid.MultiColumnDictionary = New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, "KeyValue", displayCols, 0)
                cs.DataMap = combo
            Else
                ' Any other text is used unchanged as the cell's ComboList.
                cs.ComboList = fd.ComboListValue
            End If
        End If

        ' The lookup group is used only when nothing has yet given cs a ComboList or DataMap,
        ' whether the branches above or an earlier setup of the same style.
        If String.IsNullOrWhiteSpace(cs.ComboList) AndAlso cs.DataMap Is Nothing AndAlso (Not String.IsNullOrWhiteSpace(fd.LookupGroup)) Then
            Dim col As List(Of cLookup) = Globals.Lookups.GetComboList(fd.LookupGroup)
            Dim combo As ListDictionary = New ListDictionary
            For Each l As cLookup In col
                If Not String.IsNullOrWhiteSpace(l.Code) Then
                    ' Codes are converted to the field's data type, so map keys have the same type
                    ' as the cell values they match. Blank codes are added unconverted. A repeated
                    ' code makes ListDictionary.Add throw.
                    combo.Add(Convert.ChangeType(l.Code, fd.GetFieldTypeDataType), l.Description)
                Else
                    combo.Add(l.Code, l.Description)
                End If
            Next
            cs.DataMap = combo
        End If
    End Sub

    ''' <summary>
    ''' Writes every grid column except column 0 into the first worksheet of a workbook, then saves
    ''' it. Returns the number of grid rows written, or 0 when no file name is chosen. Excel is
    ''' started late-bound through CreateObject and is always quit in the Finally block.
    ''' </summary>
    Public Function ExportGridToExcel(ByVal flexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal query As cQuery) As Integer
        Dim xlApp As Excel.Application = CreateObject("Excel.Application")
        Dim xlWorkBook As Excel.Workbook = Nothing
        Dim cntr As Integer = 0
        Try

        ' DefaultDirectory holds a template workbook when it ends in .xlsx or .xls. If the
        ' template cannot be opened, a blank workbook is used instead.
        If query.DefaultDirectory.EndsWith(".xlsx") OrElse query.DefaultDirectory.EndsWith(".xls") Then
            Try
                xlWorkBook = xlApp.Workbooks.Open(query.DefaultDirectory)
            Catch ex As Exception
                xlWorkBook = xlApp.Workbooks.Add()
            End Try
        Else
            xlWorkBook = xlApp.Workbooks.Add()
        End If

        If xlWorkBook.Worksheets.Count > 0 Then
            Dim xlWorkSheet1 As Excel.Worksheet = DirectCast(xlWorkBook.Worksheets(1), Excel.Worksheet)
            ' With "skipheader", grid row 0 is not written. Excel rows start at 1, so rowCntr adds
            ' 1 only when no offset is in force. Example: with no skip, grid row 0 goes to Excel
            ' row 1. With SkipRowCount 3 and no "skipheader", rowCntr is 0 and grid row 0 lands in
            ' Excel row 3.
            Dim colsOnly As Boolean = (query.ProgramControl.ToLower = "skipheader")
            Dim rowCntr As Integer = If(colsOnly OrElse query.SkipRowCount <> 0, 0, 1)
            For i As Integer = If(colsOnly, 1, 0) To flexGrid.Rows.Count - 1
                For j As Integer = 1 To flexGrid.Cols.Count - 1
                    ' Grid column j maps straight to Excel column j, so column 0 of the grid is
                    ' never exported.
                    xlWorkSheet1.Cells(i + query.SkipRowCount + rowCntr, j) = CStrFromObj(flexGrid(i, j))
                Next
                ' The count includes the header row whenever that row is written.
                cntr = cntr + 1
            Next
        End If

        Dim fileName As String = String.Empty
        ' A value containing "." is taken as the full output path. Any "MMddyy" in it becomes the
        ' current date in that six-digit form, so no dialog is shown.
        If query.DefaultProcessedDirectory.Length > 0 AndAlso query.DefaultProcessedDirectory.Contains(".") Then
            fileName = query.DefaultProcessedDirectory.Replace("MMddyy", Date.Now.ToString("MMddyy"))
        Else
            Dim sfd As New SaveFileDialog()
            If query IsNot Nothing AndAlso query.DefaultExtension.Trim.Length > 0 Then
                sfd.DefaultExt = query.DefaultExtension
            Else
                sfd.DefaultExt = "xlsx"
            End If
            If query IsNot Nothing AndAlso query.DefaultFilter.Trim.Length > 0 Then
                sfd.Filter = query.DefaultFilter
            Else
                sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            End If
            If query IsNot Nothing AndAlso query.DefaultDirectory.Trim.Length > 0 Then
                sfd.InitialDirectory = query.DefaultDirectory
            End If
            sfd.OverwritePrompt = True
            sfd.RestoreDirectory = True
            sfd.SupportMultiDottedExtensions = True
            sfd.ValidateNames = True
            ' If the dialog is cancelled, fileName stays empty and the workbook is not saved.
            If sfd.ShowDialog = DialogResult.OK Then
                fileName = sfd.FileName
            End If
            sfd = Nothing
        End If
        If fileName.Trim.Length > 0 Then
            xlWorkBook.SaveAs(fileName)
            xlWorkBook.Close(fileName)
        Else
            ' Returns 0 when nothing was saved, even though rows were written to the unsaved
            ' workbook.
            cntr = 0
        End If

        Finally
            If xlApp IsNot Nothing Then
                ' Quit runs in Finally, so the Excel instance is shut down whether the export
                ' succeeds or throws.
                xlApp.Quit()
            End If
        End Try
        xlApp = Nothing
        Return cntr
    End Function

    ''' <summary>
    ''' Asks for a target folder, then writes each row's stored PDF there. The file name comes from
    ''' an "exportfilename" column, or else the default naming convention, or else
    ''' "&lt;CaseDocketID&gt;.pdf". Returns the number of files written, and 0 if the folder dialog
    ''' is cancelled.
    ''' </summary>
    Public Function ExportGridImages(ByVal flexGrid As C1.Win.C1FlexGrid.C1FlexGrid,
                                     ByVal query As cQuery) As Integer
        Dim cntr As Integer = 0
        Dim exportFilenameCol As Integer = -1
        Dim docTableName As String = String.Empty
        Dim sourceTableIDCol As Integer = 0
        Dim fileName As String = String.Empty
        Dim docDir As String = String.Empty

        Dim tCase As cCase = New cCase(Database, Globals)

        Dim fbd As New FolderBrowserDialog
        If fbd.ShowDialog() = DialogResult.OK Then
            docDir = fbd.SelectedPath
        End If
        fbd = Nothing
        If docDir = String.Empty Then
            Return cntr
        End If

        ' Header cells are compared in lower case. A header containing a space names the source
        ' table: "Motion ID" gives "tblmotion", and that column holds each row's source ID. If
        ' several headers contain a space, the last one wins.
        For i As Integer = 1 To flexGrid.Cols.Count - 1
            If CStrFromObj(flexGrid(0, i)).ToLower = "exportfilename" Then
                exportFilenameCol = i
            End If

            If CStrFromObj(flexGrid(0, i)).ToLower.Contains(" ") Then
                Dim splitCol() As String = CStrFromObj(flexGrid(0, i)).ToLower.Split(" "c)
                docTableName = "tbl" & splitCol(0)
                sourceTableIDCol = i
            End If
        Next
        ' The case is loaded once from row 1 and used when naming every row's file.
        If flexGrid.Cols.Contains("CaseID") Then
            Dim CaseID As Integer = CIntFromObj(flexGrid(1, "CaseID"))
            tCase.Load(CaseID)
        End If
        Dim tDocumentIsOurs As Boolean = False
        For r As Integer = 1 To flexGrid.Rows.Count - 1
            Dim d As cDocuments = New cDocuments(Database, Globals)
            Dim b() As Byte = Nothing
            ' Rows need CaseDocketID and source-ID values. The docket found for each row feeds
            ' both the naming convention and the fallback name.
            Dim tCaseDocket As cCaseDocket = tCase.CaseDockets.GetByCaseDocketID(CIntFromObj(flexGrid(r, "CaseDocketID")))
            d.LoadBySourceTableIDSourceTableName(CIntFromObj(flexGrid(r, sourceTableIDCol)), docTableName)
            b = d.GetPDF()
            ' Rows with no stored PDF are skipped and not counted.
            If b IsNot Nothing Then
                If exportFilenameCol < 0 Then
                    ' tDocumentIsOurs receives Parse's error flag. When the naming convention
                    ' fails to parse, the name is cleared and falls back to "<CaseDocketID>.pdf".
                    fileName = Parse(Settings.DefaultExportFileNamingConvention, tCase, tCaseDocket, tDocumentIsOurs)
                    If tDocumentIsOurs Then
                        fileName = String.Empty
                    End If
                Else
                    fileName = CStrFromObj(flexGrid(r, exportFilenameCol))
                End If
                If fileName = String.Empty Then
                    fileName = tCaseDocket.CaseDocketID.ToString & ".pdf"
                End If
                ' A name without an extension gets ".pdf", so "Order 12" becomes "Order 12.pdf".
                If Path.GetExtension(fileName) = "" Then
                    fileName += ".pdf"
                End If

                cntr = cntr + 1
                If fileName.Trim.Length > 0 Then
                    ' File.WriteAllBytes replaces any existing file of the same name in the
                    ' folder.
                    File.WriteAllBytes(Path.Combine(docDir, fileName), b)
                Else
                    cntr = 0
                End If
            End If
        Next

        Return cntr
    End Function

    ''' <summary>
    ''' Finds the first "}}" and pairs it with the last "{{" before it, so nested tokens are
    ''' resolved innermost first. For "{{A{{B}}}}", "{{B}}" is replaced and the method recurses on
    ''' the new text. A token containing "ParentCase." is evaluated against pCase with that prefix
    ''' removed; other tokens are evaluated against pItem. Every "}}" must be preceded by a "{{".
    ''' </summary>
    Public Function Parse(ByVal pTextToParse As String, ByVal pCase As cCase, ByVal pItem As FENRIZABaseClassItem, ByRef bError As Boolean) As String
        bError = False
        Dim tStart As Integer = -1
        Dim tEnd As Integer = -1
        Dim tParseCode As String = String.Empty
        Dim tParsedCode As String = String.Empty

        For i As Integer = 0 To pTextToParse.Length - 2
            If String.Compare(pTextToParse.Substring(i, 2), "{{") = 0 Then
                tStart = i
            End If
            If String.Compare(pTextToParse.Substring(i, 2), "}}") = 0 Then
                tEnd = i
                tParseCode = pTextToParse.Substring(tStart, tEnd - tStart + 2)
                If tParseCode.Contains("ParentCase.") Then
                    tParsedCode = ParsePhrase(tParseCode.Replace("ParentCase.", ""), pCase, bError, _parser)
                Else
                    tParsedCode = ParsePhrase(tParseCode, pItem, bError, _parser)
                End If
                ' Parsing stops at the first failing token and returns the parser's output for
                ' that token. bError stays set so the caller can detect the failure.
                If bError Then
                    Return tParsedCode
                End If
                pTextToParse = pTextToParse.Remove(tStart, tEnd - tStart + 2)
                ' When the token ended the text, the removal leaves nothing at tStart, so the
                ' result is appended instead of inserted.
                If pTextToParse.Length - 1 >= tStart Then
                    pTextToParse = pTextToParse.Insert(tStart, tParsedCode)
                Else
                    pTextToParse &= tParsedCode
                End If
                ' Starts the scan again on the rewritten text, so the recursion goes one level
                ' deeper for each token.
                Return Parse(pTextToParse, pCase, pItem, bError)
            End If
        Next
        ' Once no token remains, the whole resolved text goes through the parser one final time,
        ' with the same "ParentCase." routing.
        If pTextToParse.Contains("ParentCase.") Then
            Return ParsePhrase(pTextToParse.Replace("ParentCase.", ""), pCase, bError, _parser)
        Else
            Return ParsePhrase(pTextToParse, pItem, bError, _parser)
        End If
    End Function

    ''' <summary>
    ''' Loads the shared parser with the phrase and the owner object, runs it, and then clears both
    ''' so no object reference is kept. Because the parser instance is shared, it serves only one
    ''' phrase at a time.
    ''' </summary>
    Public Function ParsePhrase(ByVal pPhraseToParse As String, ByVal pObjectToParse As Object, ByRef berror As Boolean, ByVal pParser As FENRIZAParser) As String
        berror = False
        pParser.Text = pPhraseToParse
        pParser.OwnerObject = pObjectToParse
        ParsePhrase = pParser.Run(berror, True)
        pParser.OwnerObject = Nothing
        pParser.Text = String.Empty
    End Function

    ''' <summary>
    ''' Creates a class from this assembly's FENRIZA.Court.Windows namespace by name, ignoring
    ''' case, through a public constructor that takes the item. Controls are given psName as their
    ''' Name. Failures are rethrown as ArgumentException for psName.
    ''' </summary>
    Public Function CreateUserControlByName(ByVal psName As String, ByRef pBaseItem As SharedRemoting.FENRIZABaseClassItem) As Object
        Dim tUCRet As Object = Nothing
        ' The runtime type of pBaseItem decides which public constructor CreateInstance picks.
        Dim objArgs() As Object = {pBaseItem}
        Try
            Dim tTypeName As String = TryCast(pBaseItem, Object).GetType.FullName
            tUCRet = My.Application.GetType.Assembly.CreateInstance("FENRIZA.Court.Windows." & psName, True, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public, Nothing, objArgs, Globalization.CultureInfo.CurrentCulture, Nothing)
            ' Only instances that are Windows Forms controls are given psName as their Name.
            If TypeOf (tUCRet) Is System.Windows.Forms.Control Then
                CType(tUCRet, System.Windows.Forms.Control).Name = psName
            End If

        Catch ex As Exception
            Throw New ArgumentException("Could not create UC class """ & psName & """ by Name : " & ex.Message, "psName", ex)
        End Try
        Return tUCRet
    End Function

    ''' <summary>
    ''' Same lookup as the item overload, but the constructor receives the collection, and no Name
    ''' is set on the result.
    ''' </summary>
    Public Function CreateUserControlByName(ByVal psName As String, ByRef pBaseCollection As IPTGBaseClassCollection) As Object
        Dim tUCRet As Object = Nothing
        Dim objArgs() As Object = {pBaseCollection}
        Try
            tUCRet = My.Application.GetType.Assembly.CreateInstance("FENRIZA.Court.Windows." & psName, True, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public, Nothing, objArgs, Globalization.CultureInfo.CurrentCulture, Nothing)
        Catch ex As Exception
            Throw New ArgumentException("Could not create UC class """ & psName & """ by Name : " & ex.Message, "psName", ex)
        End Try
        Return tUCRet
    End Function

    ''' <summary>
    ''' A new PrintDocument starts with the system default printer's settings. Its printer name is
    ''' returned only if it appears among the installed printers. On any error the message is shown
    ''' and an empty string is returned.
    ''' </summary>
    Public Function GetDefaultPrinter() As String
        Dim result As String = String.Empty
        Try
            Dim defaultPrinter As String = String.Empty
            Using pd As New PrintDocument()
                For Each printer As String In PrinterSettings.InstalledPrinters
                    If pd.DefaultPageSettings.PrinterSettings.PrinterName = printer Then
                        result = printer
                        Exit For
                    End If
                Next
            End Using
        Catch w32Ex As Win32Exception
            ShowError(w32Ex)
        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns Nothing, after logging a warning, when LookupValueField or LookupTable is blank; the
    ''' warning names whichever are missing. It also returns Nothing when LookupColumns is blank or
    ''' building the form throws. Otherwise the column layout is read from the LookupColumns XML and
    ''' the lookup form is bound to pSourceData.
    ''' </summary>
    Public Function InitLookupForm(ByVal pFieldDefault As cFieldDefault, ByVal pSourceData As Object, Optional ByVal pCourtCode As String = "") As FENRIZA.DradaNo.frmLookup
        Dim ret As FENRIZA.DradaNo.frmLookup = Nothing
        Dim cols As DradaNo.FENRIZAColumnCollection = Nothing
        Dim vField As DradaNo.FENRIZAColumnInfo
        Dim fldName As String = String.Empty
        Dim addField As Boolean
        Dim cntr As Integer = 1
        Dim lookupMessage = String.Empty
        Dim addValueFields = ""
        If pFieldDefault.LookupValueField.Trim = "" Then
            addValueFields &= "LookupValueField"
        End If
        If pFieldDefault.LookupTable.Trim = "" Then
            If addValueFields.Length > 0 Then
                addValueFields &= ", "
            End If
            addValueFields &= "LookupTable"
        End If
        If addValueFields <> "" Then
            Globals.LogMessage("On LaunchLookup Field Default for: " & pFieldDefault.FieldTableName & "." & pFieldDefault.FieldName & " has missing " & addValueFields & "!", Nothing, TraceEventType.Warning, False)
            Return Nothing
        End If
        Try
            If pFieldDefault.LookupColumns.Trim <> "" Then
                cols = DeserializeXMLToObject(pFieldDefault.LookupColumns, GetType(DradaNo.FENRIZAColumnCollection))     'Deserialize columns for control
                ' Runs for cntr 1 to 3, covering the value, display and description fields. Any of
                ' these fields that is missing from the layout is added as a hidden column that is
                ' not offered for searching, so the form still has the data. Names are compared
                ' trimmed and case-insensitively, so a layout with " partyid " satisfies a value
                ' field of "PartyID".
                While cntr < 4
                    addField = True
                    Select Case cntr
                        Case 1
                            fldName = pFieldDefault.LookupValueField()
                        Case 2
                            fldName = pFieldDefault.LookupDisplayField()
                        Case Else
                            fldName = pFieldDefault.LookupDescriptionField()
                    End Select
                    If fldName.Trim.Length > 0 Then
                        For Each c As DradaNo.FENRIZAColumnInfo In cols
                            If c.DataField.Trim.ToLower = fldName.Trim.ToLower Then
                                addField = False
                                Exit For
                            End If
                        Next
                        If addField Then
                            vField = New DradaNo.FENRIZAColumnInfo(fldName)
                            vField.ShowOnSearch = False
                            vField.Hidden = True
                            cols.Add(vField)
                        End If
                    End If
                    cntr += 1
                End While
                If pFieldDefault.LookupCaption.Trim <> "" Then
                    cols.FormCaption = pFieldDefault.LookupCaption
                End If
                ' The sort field is assigned even when LookupSortOrder is blank.
                cols.DefaultSortField = pFieldDefault.LookupSortOrder
                Dim lk As DradaNo.frmLookup = New DradaNo.frmLookup("", Nothing)
                lk.DataSource = pSourceData
                lk.ShowSearch = True
                lk.LookupControl.GridColumns = cols
                lk.LookupControl.ValueFieldName = pFieldDefault.LookupValueField
                Return lk
            End If

        Catch ex As Exception
            Globals.LogMessage("Could not View Lookup for " & pFieldDefault.FieldTableName & "." & pFieldDefault.FieldName & ": " & ex.Message, ex, TraceEventType.Warning, False)
            Return Nothing
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Resolves the source collection from LookupTable. LookupGroup is passed as the group only for
    ''' "tblParty". If no global collection matches, a warning is logged and Nothing is returned;
    ''' otherwise the work is handed to the full overload.
    ''' </summary>
    Public Function InitLookupForm(ByVal pFieldDefault As cFieldDefault) As FENRIZA.DradaNo.frmLookup
        Dim tCollection As IPTGBaseClassCollection
        Dim tGroup As String = ""
        If pFieldDefault.LookupTable = "tblParty" Then
            tGroup = pFieldDefault.LookupGroup
        End If
        tCollection = Globals.GetGlobalFromTableName(pFieldDefault.LookupTable, tGroup, "", "")
        If tCollection Is Nothing Then
            LogMessage("Could not Init Lookup Form since the field Default for " & pFieldDefault.FieldTableName & "." & pFieldDefault.FieldName & " is """ & pFieldDefault.LookupTable & """ and no corresponding Global Could be Found.  You may need to pass the collection object manually or ensure that the proper settings for the field default exist .", Nothing, TraceEventType.Warning, False)
            Return Nothing
        Else
            Return InitLookupForm(pFieldDefault, tCollection, "")
        End If
    End Function

End Module
