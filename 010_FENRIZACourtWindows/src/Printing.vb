' Resolves which printer to use for each kind of output and runs court reports to screen, printer,
' file or stream. Printer choices are kept per type in user settings named "<Type>Printer" and
' "<Type>PrinterRawPaperSize". When a setting is blank, a PrintDialog asks for a printer. Check
' and Label choices are saved, and the five-argument dialog also caches its page options in shared
' fields for the session. The interactive Print overloads build an IReport from a cQuery with
' bReport.CreateReport and fill it with a case's report objects and items. The core Print sub then
' runs the report and, based on the query's AutoFinalize flag and the save header's state, decides
' whether to preview, print or finalize it. The headless overloads export a case report to a
' stream or byte array, with judge-signature and finalize options, and PrintCheck posts, prints
' and archives a bank check.
Imports FENRIZA.Court.Windows.CourtGlobal
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.[Shared]
Imports FENRIZALib.Conversion
Imports System.Text
Imports System.IO
Imports System.Collections.Generic

Public NotInheritable Class Printing
    ''' <summary>
    ''' The private constructor stops the class from being instantiated, so every member is used
    ''' through the class name as a Shared member.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Member names are used as text. Enum.GetName builds setting keys such as "CheckPrinter" and
    ''' "CheckPrinterRawPaperSize", and the core Print parses a query's Printer string back with
    ''' Enum.Parse. Renaming a member therefore changes which setting is read and which query
    ''' printer names parse.
    ''' </summary>
    Public Enum Printers
        Label = 0
        Form = 1
        Check = 2
        Report = 3
    End Enum

    ''' <summary>
    ''' The stream-returning Print overload passes this value unchanged to IReport.RunReport;
    ''' nothing in this class branches on it.
    ''' </summary>
    Public Enum JudgeSignatureConditions
        Skip = 0
        AddJudgeSignature = 1
        AddJudgeDefaultSignature = 2
        RemoveJudgeSignature = 3
    End Enum

    ''' <summary>
    ''' Decides whether the stream-returning Print finalizes after export. Skip never finalizes and
    ''' Force always does. SignaturesComplete finalizes only when the report has a save header whose
    ''' QuerySaves set is complete.
    ''' </summary>
    Public Enum FinalizeConditions
        Skip = 0
        Force = 1
        SignaturesComplete = 2
    End Enum

    ''' <summary>
    ''' This is the session cache for the five-argument SetPrinter. Once _bPromptToPrint is True,
    ''' the dialog is skipped and the other five fields supply the printer, copies, collate flag and
    ''' page range. ClearPrintVariables resets all of them.
    ''' </summary>
    Public Shared _bPromptToPrint As Boolean = False
    Public Shared _Copies As Short = 0
    Public Shared _Collate As Boolean = False
    Public Shared _FromPage As Integer = 0
    Public Shared _ToPage As Integer = 0
    Public Shared _PrinterName As String = String.Empty

    ''' <summary>
    ''' Forgets the stored printer choices. It blanks the four printer settings, deletes the user
    ''' preferences whose element name contains "printer" after its first character, then clears the
    ''' cached tblUserPreference globals.
    ''' </summary>
    Public Shared Sub ClearPrinters()

        ' Matches are gathered into a separate list before any Delete call, so no deletion happens
        ' while Globals.UserPreferences is being enumerated.
        Dim lsPrinterPrefs As New List(Of cUserPreference)

        For Each printPref As cUserPreference In Globals.UserPreferences
            If printPref.ElementName.ToLower.IndexOf("printer") > 0 Then lsPrinterPrefs.Add(printPref)
        Next

        ' With these settings blank, GetPrinterName and GetPrinterInfo fall through to the printer
        ' dialog on their next use. The *PrinterRawPaperSize settings are left as they are.
        My.Settings.CheckPrinter = ""
        My.Settings.LabelPrinter = ""
        My.Settings.FormPrinter = ""
        My.Settings.ReportPrinter = ""

        For x As Integer = lsPrinterPrefs.Count - 1 To 0 Step -1
            lsPrinterPrefs(x).Delete(True)
        Next

        Globals.ClearGlobals("tblUserPreference")

    End Sub

    ''' <summary>
    ''' Returns the saved printer for the type. When the setting is blank or only whitespace, it
    ''' returns the result of the one-copy SetPrinter dialog instead, which is empty if the user
    ''' cancels and nothing was saved. copies is written only when that dialog is shown and
    ''' confirmed.
    ''' </summary>
    Public Shared Function GetPrinterName(ByVal printerType As Printers, Optional ByRef copies As Short = 1) As String

        Dim sPrinterName As String

        Dim sPrinterType As String = [Enum].GetName(GetType(Printers), printerType)
        Dim sPrinter As String = CStr(FieldByName(My.Settings, sPrinterType & "Printer"))
        If sPrinter.Trim = "" Then
            sPrinterName = SetPrinter(printerType, copies)
        Else
            sPrinterName = sPrinter
        End If
        Return sPrinterName

    End Function


    ''' <summary>
    ''' Gets a printer for the passed printer type then copies retrieves details otherwise
    ''' </summary>
    Public Shared Function GetPrinterInfo(ByVal printerType As Printers, ByRef pCopies As Short, ByRef pCollate As Boolean, ByRef pFromPage As Integer, ByRef pToPage As Integer) As String

        Dim sPrinterName As String

        Dim sPrinterType As String = [Enum].GetName(GetType(Printers), printerType)
        Dim sPrinter As String = CStr(FieldByName(My.Settings, sPrinterType & "Printer"))
        ' Only the dialog path writes the ByRef outputs; with a saved printer they keep their
        ' incoming values. The dialog used here is the session-cached SetPrinter, so after one
        ' confirmation later calls reuse the first choice without asking.
        If sPrinter.Trim = "" Then
            sPrinterName = SetPrinter(printerType, pCopies, pCollate, pFromPage, pToPage)
        Else
            sPrinterName = sPrinter
        End If
        Return sPrinterName

    End Function

    ''' <summary>
    ''' The report's properties are passed to ByRef parameters. VB copies the dialog's copies,
    ''' collate and page range values back into pcReport after the call.
    ''' </summary>
    Public Shared Function GetPrinterInfo(ByVal printerType As Printers, ByVal pcReport As IReport) As String

        Dim sPrinterName As String
        Dim sPrinterType As String = [Enum].GetName(GetType(Printers), printerType)
        Dim sPrinter As String = CStr(FieldByName(My.Settings, sPrinterType & "Printer"))
        If sPrinter.Trim = "" Then
            ' With a saved printer this branch is skipped, so the report's copies, collate flag
            ' and page range keep whatever values they already had.
            sPrinterName = SetPrinter(printerType, pcReport.NumberCopies, pcReport.Collate, pcReport.FromPage, pcReport.ToPage)
        Else
            sPrinterName = sPrinter
        End If
        Return sPrinterName

    End Function

    ''' <summary>
    ''' Prints one copy of the query keyed "CaseLabel" for the case on the label printer. It
    ''' silently does nothing when no label printer is saved or chosen, or when no query has that
    ''' key.
    ''' </summary>
    Public Shared Sub PrintCaseLabel(ByVal pcCase As cCase)

        Dim sPrinterName As String
        sPrinterName = GetPrinterName(Printers.Label)
        If String.Compare(sPrinterName, String.Empty, True) = 0 Then Return
        Dim qCaseLabel As cQuery = Globals.Queries.GetQueryByKey("CaseLabel")
        If Not qCaseLabel Is Nothing Then
            frmMain.PrintReport(qCaseLabel.QueryID, pcCase, Nothing, sPrinterName, 1)
        End If

    End Sub

    ''' <summary>
    ''' Loads each item's values into the query's fields, builds a report and exports it as PDF into
    ''' the ByRef stream. Export errors are logged, not thrown. The return value only reports
    ''' whether stream is non-Nothing afterwards, so it also reflects a stream the caller passed in.
    ''' </summary>
    Public Shared Function PrintToFile(ByVal pcQuery As cQuery, ByVal items As FENRIZABaseClassItem(), ByRef stream As System.IO.Stream) As Boolean

        For Each aItem As FENRIZABaseClassItem In items
            pcQuery.LoadQueryFieldsFromItem(aItem, "", True)
        Next

        ' The Using block disposes the report after the export; the exported stream is handed back
        ' through the ByRef parameter and left for the caller.
        Using cReport As IReport = bReport.CreateReport(pcQuery)
            If cReport.IsReady Then
                Try
                    stream = cReport.ExportToStream(IReport.ExportFormatType.PortableDocFormat)
                Catch ex As Exception
                    LogMessage(ex.Message, ex, Diagnostics.TraceEventType.Error, False)
                End Try
            End If
        End Using

        Return Not stream Is Nothing

    End Function

    ''' <summary>
    ''' Exports the query's report to a temporary file in the requested format and returns that
    ''' path. The path is built and returned even when the report is not ready and nothing gets
    ''' written to it.
    ''' </summary>
    Public Shared Function PrintPreview(ByVal pcQuery As cQuery, ByVal items As FENRIZABaseClassItem(), ByVal fileFormat As IReport.ExportFormatType) As String

        For Each aItem As FENRIZABaseClassItem In items
            pcQuery.LoadQueryFieldsFromItem(aItem, "", True)
        Next

        ' A field whose FieldDefault is "LoggedInUserPartyID" loads the logged-in party into the
        ' query's fields; any other default is ignored here.
        For Each cQueryFld As cQueryField In pcQuery.QueryFields
            If cQueryFld.FieldDefault <> String.Empty Then
                Select Case cQueryFld.FieldDefault
                    Case "LoggedInUserPartyID"
                        pcQuery.LoadQueryFieldsFromItem(Globals.LoggedInParty.ToBaseItem, "", True)
                End Select
            End If
        Next

        ' Fields not bound to an object field get a placeholder by type so the report has values
        ' to run with. Numeric types get 0, strings get "", and dates get the database's current
        ' date-time. Other types keep their value but are still marked as set.
        For Each cQueryFld As cQueryField In pcQuery.QueryFields
            If String.Compare(cQueryFld.ObjectFieldName, String.Empty, True) = 0 Then
                Select Case cQueryFld.FieldType.ToLower
                    Case "int", "int16", "int32", "int64", "integer", "decimal", "long", "double"
                        cQueryFld.FieldValue = 0
                    Case "string"
                        cQueryFld.FieldValue = ""
                    Case "datetime", "date"
                        cQueryFld.FieldValue = DataLayer.DataBase.GetCurrentDateTime
                    Case Else

                End Select
                cQueryFld.FieldValueSet = True
            End If
        Next

        Dim sReportTempFileName As String = String.Empty
        ' GetTempFileName creates an empty file, and the export path is that name with an
        ' extension appended. For example, tmp5.tmp becomes tmp5.tmp.pdf for PDF; either HTML
        ' format gets .html, Word gets .doc, and anything else gets .txt.
        Dim tempFile As String = System.IO.Path.GetTempFileName
        Dim tempFileNameTemplate As String = "{0}.{1}"

        Select Case fileFormat
            Case IReport.ExportFormatType.HTML40, IReport.ExportFormatType.HTML32
                sReportTempFileName = String.Format(tempFileNameTemplate, tempFile, "html")
            Case IReport.ExportFormatType.PortableDocFormat
                sReportTempFileName = String.Format(tempFileNameTemplate, tempFile, "pdf")
            Case IReport.ExportFormatType.WordForWindows
                sReportTempFileName = String.Format(tempFileNameTemplate, tempFile, "doc")
            Case Else
                sReportTempFileName = String.Format(tempFileNameTemplate, tempFile, "txt")
        End Select
        Try
            ' The empty file GetTempFileName created is removed because only the extended name is
            ' used; a failed delete is ignored.
            System.IO.File.Delete(tempFile)
        Catch ioe As Exception
        End Try

        Using cReport As IReport = bReport.CreateReport(pcQuery)
            If cReport.IsReady Then cReport.ExportToDisk(fileFormat, sReportTempFileName)
        End Using

        Return sReportTempFileName

    End Function

    ''' <summary>
    ''' Convenience overload with no items, case, event or destination object and one copy. A
    ''' non-empty printer name makes the main overload switch off the form dialog and print without
    ''' one.
    ''' </summary>
    Public Shared Sub Print(ByVal pQuery As cQuery, ByVal pPrinterName As String)

        Print(pQuery, Nothing, Nothing, Nothing, Nothing, pPrinterName, 1, True)

    End Sub

    ''' <summary>
    ''' Builds a report from the query, aimed at pDestinationObject when one is given, fills it with
    ''' the case's report objects and the items, and hands it to the core Print sub. The returned
    ''' header is whatever the core sub writes back through its ByRef parameter. That is the
    ''' report's QuerySaveHeader once RunReport finishes without a cancel; otherwise it is the fresh
    ''' header created here.
    ''' </summary>
    Public Shared Function Print(ByVal pQuery As cQuery, ByVal Items As FENRIZABaseClassItem(), ByVal pCase As cCase, Optional ByVal pEvent As cEvent = Nothing,
        Optional ByVal pDestinationObject As FENRIZABaseClassItem = Nothing, Optional ByVal PrinterName As String = "", Optional ByVal NumberCopies As Short = 1,
        Optional ByVal showFormDialog As Boolean = True, Optional ByVal printWithoutDialog As Boolean = False,
        Optional ByVal capturePDFStream As Boolean = False, Optional ByVal capturePDFEventHandler As cReport.PDFStreamCapturedEventHandler = Nothing) As cQuerySaveHeader

        Dim tReport As IReport
        Dim tQuerySaveHeader As New cQuerySaveHeader(Globals.Database, Globals)
        If Not pDestinationObject Is Nothing Then
            tReport = bReport.CreateReport(pQuery, pDestinationObject, Nothing, Nothing)
        Else
            tReport = bReport.CreateReport(pQuery)
        End If
        ' PDF stream capture, the case objects and the first pass over Items apply only when the
        ' factory returned a cReport. Other report types receive items only through the loop after
        ' CheckForMissingClassItems.
        If TypeOf tReport Is cReport Then
            If capturePDFStream = True Then
                TryCast(tReport, cReport).CapturePDFStream = capturePDFStream
                TryCast(tReport, cReport).AddCapturePDFHandler(capturePDFEventHandler)
            End If


            If Not pCase Is Nothing Then
                Dim objects As SortedDictionary(Of String, FENRIZABaseClassItem) = pCase.ReportObjects
                For Each key As [String] In objects.Keys
                    ' Keys beginning with an underscore are added without a name; every other key
                    ' is passed as the item's name in the report.
                    If key.StartsWith("_") Then
                        tReport.AddBaseItem(objects(key), False)
                    Else
                        tReport.AddBaseItem(objects(key), key, False, True)
                    End If
                Next
                objects.Clear()
            End If
            If Not Items Is Nothing Then
                For Each aBaseItem As FENRIZABaseClassItem In Items
                    If Not tReport.ReportObjects.Contains(aBaseItem) Then
                        tReport.AddBaseItem(aBaseItem, False)
                    End If
                Next
            End If
        End If
        ' An explicit printer name overrides both dialog flags. showFormDialog goes off and
        ' printWithoutDialog goes on, so the core Print sends printable output straight to that
        ' printer.
        If PrinterName.Length > 0 Then
            tReport.PrinterName = PrinterName
            showFormDialog = False
            printWithoutDialog = True
        End If
        ' NumberCopies is set after PrinterName so both are on the report before the core Print
        ' resolves printers. The core Print only asks for a printer when PrinterName is still
        ' blank.
        tReport.NumberCopies = NumberCopies

        'The following function will add pieces of the case and appropriate items in the case to the report and the report's ordered objects collection
        CheckForMissingClassItems(tReport, Items, pCase)

        ' Items was passed ByRef above, so a Nothing array is now empty. For Word reports, any
        ' items the user picked for missing required fields have also been appended. This loop
        ' adds them, skipping items the report already holds.
        If Not Items Is Nothing Then
            For Each item As FENRIZABaseClassItem In Items
                If Not tReport.ReportObjects.Contains(item) Then
                    tReport.AddBaseItem(item, False)
                End If
            Next
        End If

        ' The core Print runs, shows or prints, and may finalize the report. It disposes the
        ' report unless it is a Word report or a non-modal screen window has taken it over.
        Print(tReport, pCase, pEvent, showFormDialog, tQuerySaveHeader, printWithoutDialog)

        Return tQuerySaveHeader

    End Function

    ''' <summary>
    ''' Overload of print that uses a byte array and memory stream
    ''' to avoid disposal of a Local Memory stream
    ''' </summary>
    Public Shared Function Print(mCourtDataLayer As FENRIZA.Court.Business.CourtDataLayer,
                mGlobals As cGlobal,
                mSettings As cSettings,
                ByVal connString As String,
                ByVal settingsGroup As String,
                ByVal queryID As Integer,
                ByVal caseID As Integer,
                ByVal loggedInPartyID As Integer,
                Optional ByVal overrideJudgePartyID As Integer = 0,
                Optional ByVal judgeSignatureCondition As Printing.JudgeSignatureConditions = JudgeSignatureConditions.Skip,
                Optional ByVal finalizeCondition As Printing.FinalizeConditions = FinalizeConditions.Skip,
                Optional ByVal paramValues As Dictionary(Of Integer, String) = Nothing,
                Optional ByVal exportFormat As IReport.ExportFormatType = IReport.ExportFormatType.PortableDocFormat) As Byte()
        ' Headless entry point. It points the shared data layer at the passed objects, loads the
        ' query and case, renders through the stream overload and returns the exported bytes.
        Dim reportByte As Byte() = Nothing

        ' These shared assignments make Globals, Database and the Queries collection used below,
        ' and by the stream overload, resolve to the passed data layer. They must come first
        ' because the settings, connection and user info are then loaded through it.
        CourtGlobal.DataLayer = mCourtDataLayer
        FENRIZA.Court.Business.CourtDataLayer.GlobalsShared = mGlobals

        CourtGlobal.DataLayer.SettingsGroup = settingsGroup
        CourtGlobal.DataLayer.Globals.Load(settingsGroup, False)
        CourtGlobal.DataLayer.Globals.Settings = mSettings
        CourtGlobal.DataLayer.SetDatabase(connString, 0)
        CourtGlobal.DataLayer.Security.GetUserInfo(loggedInPartyID, True)
        ' An unknown query ID yields Nothing, which skips the ProgramControl check; the stream
        ' overload then rejects it with "The query id is not valid."
        Dim queryToUse As cQuery = Globals.Queries.GetByQueryID(queryID)
        Dim caseToUse As New cCase(CourtGlobal.Database, CourtGlobal.Globals)

        caseToUse.Load(caseID)
        If Not queryToUse Is Nothing Then
            ' Only queries whose ProgramControl equals "case", ignoring letter case, are accepted;
            ' any other value throws before the case report is rendered.
            If queryToUse.ProgramControl.ToLower.Equals("case") = False Then
                Throw New ArgumentException(String.Format("The query's programcontrol field {0} is not supported.", queryToUse.ProgramControl))
            End If
        End If

        ' The returned Stream is converted to a MemoryStream. ToArray copies the whole buffer
        ' regardless of position, and the Using block disposes the stream once its bytes are
        ' copied out.
        Using ms As IO.MemoryStream = Print(caseToUse, Nothing, queryToUse, Nothing, overrideJudgePartyID, judgeSignatureCondition, finalizeCondition, paramValues, exportFormat)
            ms.Seek(0, IO.SeekOrigin.Begin)
            reportByte = ms.ToArray()
        End Using

        ' The shared data layer and globals are set back to Nothing after a successful render, so
        ' state from this request is not left in place.
        CourtGlobal.DataLayer = Nothing
        FENRIZA.Court.Business.CourtDataLayer.GlobalsShared = Nothing

        Return reportByte
    End Function

    ''' <summary>
    ''' Renders a case-based query without UI and returns the exported stream. The override judge
    ''' party is loaded first when its ID is above 0. Then the query must have a positive ID, the
    ''' case a positive ID, and the query must not be a Word form, each failure throwing
    ''' ArgumentException in that order. The report bypasses case read-only checks and receives the
    ''' case's report objects, the case itself and any items. It is run with the judge party,
    ''' parameter values and signature condition, refilled, exported and optionally finalized. The
    ''' report is disposed in Finally with errors swallowed, and the stream is still returned.
    ''' </summary>
    Public Shared Function Print(objCase As cCase, objEvent As cEvent, objQuery As cQuery, Optional items As FENRIZABaseClassItem() = Nothing,
                Optional ByVal overrideJudgePartyID As Integer = 0,
                Optional ByVal judgeSignatureCondition As Printing.JudgeSignatureConditions = JudgeSignatureConditions.Skip,
                Optional ByVal finalizeCondition As Printing.FinalizeConditions = FinalizeConditions.Skip,
                Optional ByVal paramValues As Dictionary(Of Integer, String) = Nothing,
                Optional ByVal exportFormat As IReport.ExportFormatType = IReport.ExportFormatType.PortableDocFormat) As System.IO.Stream

        Dim overrideDefaultJudgeParty As cParty = Nothing
        If overrideJudgePartyID > 0 Then
            overrideDefaultJudgeParty = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
            overrideDefaultJudgeParty.Load(overrideJudgePartyID)
        End If

        ' A missing dictionary is replaced with an empty one so RunReport always receives a
        ' non-Nothing parameter set.
        If paramValues Is Nothing Then
            paramValues = New Dictionary(Of Integer, String)
        End If

        If objQuery Is Nothing OrElse objQuery.QueryID <= 0 Then
            Throw New ArgumentException("The query id is not valid.")
        End If

        If objCase Is Nothing OrElse objCase.CaseID <= 0 Then
            Throw New ArgumentException("The case id is not valid.")
        End If

        If objQuery.WordForm Then
            Throw New ArgumentException("The query is flagged as a word form which is not supported.")
        End If

        Dim report As IReport = Nothing
        report = bReport.CreateReport(objQuery)
        Dim stream As System.IO.Stream = Nothing
        Try
        report.BypassCaseReadOnly = True

        Printing.AddCaseReportObjects(report, objCase)
        report.AddBaseItem(objCase.ToBaseItem, False)

        If items Is Nothing = False Then
            For Each item As FENRIZABaseClassItem In items
                report.AddBaseItem(item, False)
            Next
        End If

        report.RunReport(objCase, objEvent, overrideDefaultJudgeParty, paramValues, judgeSignatureCondition)
        report.RefillReport(Nothing)
        stream = report.ExportToStream(exportFormat)

        ' Export happens before finalizing, so the stream reflects the report as run. Finalizing
        ' is reached only after a successful export, because any exception skips it.
        If finalizeCondition = FinalizeConditions.Force OrElse
            (finalizeCondition = FinalizeConditions.SignaturesComplete AndAlso Not report.QuerySaveHeader Is Nothing AndAlso
             Not report.QuerySaveHeader.QuerySaves Is Nothing AndAlso report.QuerySaveHeader.QuerySaves.IsComplete) Then
            report.FinalizeReport(True, True, False)
        End If

        Finally
            Try
                report.Dispose()
            Catch ex As Exception
            End Try
        End Try

        Return stream
    End Function

    ''' <summary>
    ''' The following function will add pieces of the case and appropriate items in the case to the report and the report's ordered objects collection
    ''' </summary>
    Private Shared Sub AddCaseReportObjects(objReport As IReport, objCase As cCase)
        ' Does nothing if either argument is Nothing. It follows the same key rule as the main
        ' Print: underscore keys are added unnamed, other keys are added under their key. The
        ' dictionary is cleared once all entries have been added.
        If objReport IsNot Nothing AndAlso objCase IsNot Nothing Then
            Dim objects As SortedDictionary(Of String, FENRIZABaseClassItem) = objCase.ReportObjects()
            For Each key As String In objects.Keys
                If key.StartsWith("_") Then
                    objReport.AddBaseItem(objects(key), False)
                Else
                    objReport.AddBaseItem(objects(key), key, False, True)
                End If
            Next
            objects.Clear()
        End If
    End Sub

    ''' <summary>
    ''' The following function will add pieces of the case and appropriate items in the case to the report and the report's ordered objects collection
    ''' </summary>
    Private Shared Sub CheckForMissingClassItems(tReport As IReport, ByRef Items() As FENRIZABaseClassItem, pCase As cCase)
        ' Replaces a Nothing array with an empty one so that both HandleMissingItems and the
        ' caller's later loop can iterate it. Only Word reports get the interactive lookup of
        ' missing required items.
        If Items Is Nothing Then
            Dim arrItems As New List(Of FENRIZABaseClassItem)
            Items = arrItems.ToArray
        End If
        If TypeOf (tReport) Is cWordReport Then
            HandleMissingItems(tReport.Query, Items, pCase)
        End If
    End Sub

    ''' <summary>
    ''' For each required query field, checks that Items holds an object of that field's class. If
    ''' it does not, it looks for a matching collection, first on the case and then on the other
    ''' items. The user picks one entry in frmSelectItem, and the entry is appended to the ByRef
    ''' array.
    ''' </summary>
    Public Shared Sub HandleMissingItems(query As cQuery, ByRef Items() As FENRIZABaseClassItem, pCase As cCase)
        Dim hasItem As Boolean = False
        Dim Name As String = String.Empty
        For Each field As cQueryField In query.QueryFields
            If field.Required Then
                ' hasItem and Name are reset for every required field, so a match found for one
                ' field never carries over to the next.
                hasItem = False
                Name = field.FieldObject 'added because query object cases do not end in s
                ' Keeps only the text after the last dot. For example, "Court.Business.cCharge"
                ' becomes "cCharge", which is then compared with item type names ignoring case.
                If Name.IndexOf(".") > -1 Then
                    Name = Name.Substring(Name.LastIndexOf(".") + 1)
                End If

                For Each ccItem As FENRIZABaseClassItem In Items
                    If ccItem.GetType.Name.ToLower = Name.ToLower Then
                        hasItem = True
                        Exit For
                    End If
                Next
                ' A required case field never prompts; the case itself is supplied through pCase
                ' rather than through Items.
                If Name.ToLower = "ccase" Then hasItem = True
                If Not hasItem Then
                    Dim missingItem As IPTGBaseClassCollection = Nothing
                    Try
                        ' First guess at the collection property: drop the first character and add
                        ' "s", so cCharge becomes Charges. Any failure, such as no such property,
                        ' leaves missingItem as Nothing.
                        missingItem = CallByName(pCase, Name.Substring(1) & "s", CallType.Get).ToIPTGBaseCollection
                    Catch
                    End Try
                    If missingItem Is Nothing Then
                        Try
                            ' Second guess, for names ending in "y": cParty becomes Party, then
                            ' Part, then Parties. TrimEnd removes every trailing y, not just one.
                            missingItem = CallByName(pCase, Name.Substring(1).TrimEnd("y".ToCharArray) & "ies", CallType.Get).ToIPTGBaseCollection
                        Catch
                        End Try
                    End If

                    If missingItem Is Nothing Then

                        ' The case is skipped here, and the first item that exposes either plural
                        ' property supplies the collection.
                        For Each tItem As FENRIZABaseClassItem In Items
                            If Not TypeOf (tItem) Is cCase Then
                                Try
                                    missingItem = CallByName(tItem, Name.Substring(1) & "s", CallType.Get).ToIPTGBaseCollection
                                Catch
                                End Try
                                If missingItem Is Nothing Then
                                    Try
                                        missingItem = CallByName(tItem, Name.Substring(1).TrimEnd("y".ToCharArray) & "ies", CallType.Get).ToIPTGBaseCollection
                                    Catch
                                    End Try
                                End If
                            End If
                            If Not missingItem Is Nothing Then Exit For
                        Next
                    End If

                    Dim selItem As FENRIZABaseClassItem = Nothing
                    ' The selection form is shown even when no collection was found, in which case
                    ' it receives Nothing. The wait cursor is switched off for the dialog and
                    ' switched back on only when the user confirms.
                    Dim selectItem As New frmSelectItem(missingItem, query.Description, False)
                    Application.UseWaitCursor = False
                    If selectItem.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        Application.UseWaitCursor = True
                        selItem = selectItem.Selection
                        'Since we can't get the item it is doubtful we can assign it
                        'it will have to do with AddItem, but we don't have a column.
                        ReDim Preserve Items(Items.Length)
                        ' ReDim Preserve with upper bound Items.Length grows the array by one, so
                        ' 2 items become indices 0 to 2. The selection's base item fills the new
                        ' last slot.
                        Items(Items.Length - 1) = selItem.ToBaseItem
                    End If
                    selectItem.Dispose()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the report for the case and event, then decides between showing and printing it. For a
    ''' ready report, an AutoFinalize query goes to printing unless its save header requires a
    ''' signature, in which case it is shown. A query without AutoFinalize is printed only when its
    ''' header is already Finalized or no header exists; otherwise it is shown. A report that is not
    ''' ready is neither shown nor printed. The outer Finally always resets the wait cursor.
    ''' </summary>
    Public Shared Sub Print(pcReport As IReport, pCase As cCase, Optional pEvent As cEvent = Nothing, Optional ByVal showDialogForm As Boolean = True, Optional ByRef querySaveHeader As cQuerySaveHeader = Nothing, Optional printWithoutDialog As Boolean = False)
        System.Windows.Forms.Application.UseWaitCursor = True

        Try

            Dim printerName As String = String.Empty
            ' printerName starts as the query's printer when that is "Label" or "Check" in any
            ' letter case, and "Form" otherwise. It later decides whether a saved raw paper size
            ' is applied.
            If String.Equals(pcReport.Query.Printer, "Label", StringComparison.CurrentCultureIgnoreCase) OrElse _
                String.Equals(pcReport.Query.Printer, "Check", StringComparison.CurrentCultureIgnoreCase) Then
                printerName = pcReport.Query.Printer
            Else
                printerName = "Form"
            End If

            Dim bDisposeReport As Boolean = True

            If (TypeOf pcReport Is cWordReport) Then
                bDisposeReport = False
            End If
            pcReport.RunReport(pCase, pEvent)

            'If user cancelled during RunReport then return
            If pcReport.UserCancelledDuringRunReport Then
                pcReport.Dispose()
                Return
            End If
            Dim bIsReady As Boolean = False
            Dim bAutoFinalize As Boolean = False
            If pcReport.IsReady Then
                If pcReport.Query.AutoFinalize Then
                    If Not pcReport.QuerySaveHeader Is Nothing Then
                        If pcReport.QuerySaveHeader.QuerySaves.RequiresSignature Then
                            bIsReady = True
                        Else
                            bAutoFinalize = True
                        End If
                    Else
                        bAutoFinalize = True
                    End If
                Else
                    If Not pcReport.QuerySaveHeader Is Nothing Then
                        If pcReport.QuerySaveHeader.eFinalizeStatus = enumFinalizeStatus.Finalized Then
                            bAutoFinalize = True
                        Else
                            bIsReady = True
                        End If
                    Else
                        'This can be the case if nothing actually prints and no querysaveheader is created
                        'When we then try to get it later through myReport_ReportFilled we then fail to find the query saveheader
                        bAutoFinalize = True
                    End If
                End If
            End If

            If pcReport.UserCancelledDuringRunReport = True Then
                pcReport.Dispose()
                pcReport = Nothing
                Return
            End If

            ' The header is written back before any display or printing, so the caller receives it
            ' even if a later step throws.
            querySaveHeader = pcReport.QuerySaveHeader

            Try

                If bIsReady Then
                    'for screen printing already handled by icr
                    If showDialogForm = True Then
                        ' For "screen" output, in-court printing shows a modal preview and leaves
                        ' the report to the Finally below. Otherwise a non-modal window takes
                        ' ownership, so bDisposeReport is cleared.
                        If String.Compare(pcReport.PrinterName, "screen", True) = 0 Then
                            'this lets a non-signed conformation sheet to be displayed in report mode
                            'for review before printing
                            If Globals.InCourtPrinting Then
                                DisplayReportModal(pcReport)
                            Else
                                bDisposeReport = False
                                DisplayReportScreen(pcReport)
                            End If
                        Else
                            DisplayReportModal(pcReport)
                        End If
                    End If
                End If


                If bAutoFinalize Then

                    ' Printing needs either the dialog flag or printWithoutDialog. With both
                    ' False, an auto-finalize report is not output at all and can only be
                    ' finalized further down.
                    If showDialogForm OrElse printWithoutDialog Then
                        'Notice the option to handle form printing by passing pcReport
                        If pcReport.PrinterName.Trim.Length = 0 Then
                            ' Printer resolution when the report has no printer yet. A query with
                            ' no printer uses the Form setting or the dialog. A Check or Label
                            ' query uses its saved setting or the dialog, and any other name goes
                            ' to the dialog. "screen" is kept as the printer name.
                            If pcReport.Query.Printer = String.Empty Then
                                pcReport.PrinterName = Printing.GetPrinterInfo(Printers.Form, pcReport)
                            Else
                                printerName = pcReport.Query.Printer
                                If String.Compare(printerName, "screen", True) <> 0 Then
                                    ' Enum.Parse without an ignore-case flag is case-sensitive and
                                    ' throws for names outside Printers; the inner Catch then logs
                                    ' the error and shows "Printing Document Error".
                                    Dim ePrinter As Printing.Printers = System.Enum.Parse(GetType(Printing.Printers), printerName)
                                    If ePrinter = Printers.Check OrElse ePrinter = Printers.Label Then
                                        pcReport.PrinterName = Printing.GetPrinterInfo(ePrinter, pcReport)
                                    End If
                                    ' Form and Report printers, and Check or Label lookups that
                                    ' came back empty, all fall through to the dialog here.
                                    If pcReport.PrinterName = "" Then
                                        pcReport.PrinterName = Printing.SetPrinter(System.Enum.Parse(GetType(Printing.Printers), printerName), pcReport.NumberCopies, pcReport.Collate, pcReport.FromPage, pcReport.ToPage)
                                    End If
                                Else
                                    pcReport.PrinterName = printerName
                                End If
                            End If
                            If pcReport.PrinterName.ToLower <> "screen" Then
                                If pcReport.PrinterName.Length > 0 Then
                                    pcReport.PrintOptions.PrinterName = pcReport.PrinterName
                                End If
                            End If
                        End If

                        Dim bProceed As Boolean = True
                        Try
                            If String.Compare(pcReport.PrinterName, "screen", True) <> 0 Then
                                If pcReport.PrinterName.Length > 0 Then
                                    ' A saved raw paper size is applied only for Label and Check
                                    ' printing, converted to the Crystal Reports PaperSize enum.
                                    ' Problems while setting it are logged as warnings and
                                    ' printing still goes ahead.
                                    If String.Compare(printerName, "label", True) = 0 OrElse String.Compare(printerName, "check", True) = 0 Then
                                        pcReport.PrintOptions.PrinterName = pcReport.PrinterName
                                        Try
                                            Dim paperSize As Integer = CIntFromObj(FieldByName(My.Settings, printerName + "PrinterRawPaperSize"))
                                            If paperSize > 0 Then
                                                pcReport.PrintOptions.PaperSize = CType(paperSize, CrystalDecisions.Shared.PaperSize)
                                            End If
                                        Catch ex As Exception
                                            LogMessage("Issue setting PrinterName to """ + pcReport.PrinterName + """ on " + printerName + " print: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
                                        End Try
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                            ' A failure outside the paper-size block stops printing. bProceed set
                            ' to False routes the report to on-screen display below instead.
                            LogMessage("Failure Printing " & pcReport.PrinterName & " -  - " & ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
                            DisplayCourtException("Printing Error", "Check your printer settings and try again.")
                            bProceed = False
                        End Try
                        ' An empty printer name, such as after a cancelled dialog, means the
                        ' report is neither printed nor shown.
                        If pcReport.PrinterName.Length > 0 Then
                            If bProceed AndAlso String.Compare(pcReport.PrinterName, "screen", True) <> 0 Then
                                pcReport.PrintReport()
                            Else
                                ' This branch handles screen output or a blocked print. In-court
                                ' printing shows a modal preview only when showDialogForm is set.
                                ' Otherwise a non-modal window takes the report, so it is not
                                ' disposed here.
                                If Not Globals Is Nothing AndAlso Globals.InCourtPrinting Then
                                    If showDialogForm = True Then
                                        DisplayReportModal(pcReport)
                                    End If
                                Else
                                    bDisposeReport = False
                                    DisplayReportScreen(pcReport)
                                End If
                            End If
                        End If
                    End If
                End If

                ' Whichever branch ran, an AutoFinalize query whose fields are all set and whose
                ' QuerySaves are complete is finalized here.
                If Not pcReport.Query Is Nothing AndAlso pcReport.Query.AutoFinalize AndAlso pcReport.Query.QueryFields.FieldsAreSet Then
                    If Not pcReport.QuerySaveHeader Is Nothing AndAlso pcReport.QuerySaveHeader.QuerySaves.IsComplete Then
                        pcReport.FinalizeReport(False, False, False)
                    End If
                End If

            Catch ex As Exception

                ' The log entry names each report object together with the query's ID and key.
                ' After logging, the Finally still disposes the report when bDisposeReport is set.
                Dim sb As New StringBuilder
                For Each ri As FENRIZABaseClassItem In pcReport.ReportObjects
                    sb.AppendLine(GetObjectName(ri))
                Next
                Dim queryID As String = String.Empty
                Dim querykey As String = String.Empty
                If Not pcReport Is Nothing AndAlso Not pcReport.Query Is Nothing Then
                    queryID = pcReport.Query.ID
                    querykey = pcReport.Query.QueryKey
                End If
                LogMessage("Printing Error on Printing a Query " & queryID & " - " & querykey & " using " & sb.ToString & " : " & ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
                DisplayCourtException("Printing Document Error", "Error in report.")
                Application.UseWaitCursor = False
                Return
            Finally
                'This case prevents from prompting to close an instance of a word form document that is going to be used on demand later
                If bDisposeReport Then
                    pcReport.Dispose()
                End If
            End Try

        Catch ex As Exception
            ' Errors outside the inner block, such as those thrown by RunReport or by the header
            ' checks, are reported through ShowError.
            ShowError(ex, "")
        Finally
            Application.UseWaitCursor = False
        End Try

    End Sub

    ''' <summary>
    ''' Non-modal MDI child window. The form disposes the report; the title names its first
    ''' report object, if any (a query printed to "screen" on its own fields has none).
    ''' </summary>
    Private Shared Sub DisplayReportScreen(preport As IReport)
        ' Word forms are shown by the Word report itself instead of through frmReport.
        If TypeOf preport Is cWordReport Then
            DirectCast(preport, cWordReport).DisplayWordform()
        Else
            Dim frmR As New frmReport(preport) With {
                .DisposeReport = True,
                .MdiParent = CourtGlobal.HandleToMainForm,
                .Text = preport.Query.Description & vbCrLf & preport.ReportObjects.FirstOrDefault()?.ToString
            }
            frmR.DisplayReport()
            frmR.Show()
        End If
    End Sub

    ''' <summary>
    ''' Shows the report in a modal frmReport. The form is disposed when the dialog closes, and
    ''' disposing the report is left to the calling Print. The title reads the first report object,
    ''' so the report is expected to hold at least one.
    ''' </summary>
    Private Shared Sub DisplayReportModal(preport As IReport)
        If TypeOf preport Is cWordReport Then
            DirectCast(preport, cWordReport).DisplayWordform()
        Else
            Using frmR As New frmReport(preport)
                frmR.Text = preport.Query.Description & vbCrLf & preport.ReportObjects(0).ToString
                frmR.DisplayReport()
                frmR.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Returns the saved printer name for display, or "not set" when the setting is blank. It never
    ''' opens a dialog.
    ''' </summary>
    Public Shared Function GetPrinterNameForDisplay(ByVal printerType As Printers) As String

        Dim sPrinterName As String

        Dim sPrinterType As String = [Enum].GetName(GetType(Printers), printerType)
        Dim sPrinter As String = CStr(FieldByName(My.Settings, sPrinterType & "Printer"))
        If sPrinter.Trim = "" Then
            sPrinterName = "not set"
        Else
            sPrinterName = sPrinter
        End If
        Return sPrinterName

    End Function

    ''' <summary>
    ''' Shows a PrintDialog preselected with the saved printer and, if that printer still offers it,
    ''' the saved paper size. On OK it returns the chosen printer and copies, and writes Check and
    ''' Label choices (printer and paper RawKind) to settings, logging any save failure. On cancel
    ''' it returns the saved name, possibly empty, and leaves copies unchanged.
    ''' </summary>
    Public Shared Function SetPrinter(ByVal printerType As Printers, Optional ByRef copies As Short = 1) As String

        Dim sPrinterName As String = String.Empty
        Dim sPrinterType As String = [Enum].GetName(GetType(Printers), printerType)
        Dim sPrinter As String = CStr(FieldByName(My.Settings, sPrinterType & "Printer"))
        Dim sPaperSizeKey As String = sPrinterType & "PrinterRawPaperSize"

        If sPrinter.Length > 0 Then
            sPrinterName = sPrinter
        End If

        Using prtDialog As New PrintDialog
            If sPrinter.Length > 0 Then
                prtDialog.PrinterSettings.PrinterName = sPrinter
                If Not FieldExists(GetType(My.MySettings), sPaperSizeKey) Then
                    ' RawPaperSize setting has not yet been introduced in this installation.  Leave the PaperSize desired at the system default.
                Else
                    ' RawPaperSize setting exists; look for that matching paper size key within this printer's available paper sizes
                    Dim RawPaperSize As Integer = CIntFromObj(FieldByName(My.Settings, sPaperSizeKey))
                    If RawPaperSize > 0 Then
                        ' Ensure the printer currently has this available
                        Dim iIndex As Integer = -1
                        ' Matches by RawKind, the numeric paper id. A saved 5 selects the first
                        ' offered size whose RawKind is 5; no match keeps the system default.
                        For ctr As Integer = 0 To prtDialog.PrinterSettings.PaperSizes.Count - 1 Step 1
                            If prtDialog.PrinterSettings.PaperSizes.Item(ctr).RawKind = RawPaperSize Then
                                iIndex = ctr
                                Exit For
                            End If
                        Next
                        If iIndex >= 0 Then
                            'Looks good; default matching paper size
                            prtDialog.PrinterSettings.DefaultPageSettings.PaperSize = prtDialog.PrinterSettings.PaperSizes.Item(iIndex)
                        Else
                            ' Apparently no longer available; leave the PaperSize desired at the system default.
                        End If
                    End If
                End If
            End If

            If prtDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                sPrinterName = prtDialog.PrinterSettings.PrinterName
                copies = prtDialog.PrinterSettings.Copies
                Dim sPrinterDesc As String = String.Format("{0} printer", sPrinterType)
                If printerType = Printers.Check OrElse printerType = Printers.Label Then
                    ' Persisting the choice lets later GetPrinterName and GetPrinterInfo calls for
                    ' Check and Label skip the dialog. Form and Report choices are not saved by
                    ' this method.
                    FieldByName(My.Settings, sPrinterType & "Printer") = sPrinterName
                    FieldByName(My.Settings, sPrinterType & "PrinterRawPaperSize") = prtDialog.PrinterSettings.DefaultPageSettings.PaperSize.RawKind
                    Try
                        My.Settings.Save()
                    Catch ex As Exception
                        LogMessage("Unable to save user app settings while choosing printer: " & ex.Message, ex, TraceEventType.Warning, False)
                    End Try
                End If
            Else
                sPrinterName = sPrinter
            End If
        End Using
        Return sPrinterName

    End Function

    ''' <summary>
    ''' Same as the other SetPrinter, plus page options and the session cache.
    ''' </summary>
    Public Shared Function SetPrinter(ByVal printerType As Printers, ByRef pCopies As Short, ByRef pCollate As Boolean, ByRef pFromPage As Integer, ByRef pToPage As Integer) As String

        Dim sPrinterName As String = String.Empty
        Dim sPrinterType As String = [Enum].GetName(GetType(Printers), printerType)
        Dim sPrinter As String = CStr(FieldByName(My.Settings, sPrinterType & "Printer"))
        Dim sPaperSizeKey As String = sPrinterType & "PrinterRawPaperSize"

        If sPrinter.Length > 0 Then
            sPrinterName = sPrinter
        End If

        Using prtDialog As New PrintDialog
            If sPrinter.Length > 0 Then
                prtDialog.PrinterSettings.PrinterName = sPrinter
                If Not FieldExists(GetType(My.MySettings), sPaperSizeKey) Then
                    ' RawPaperSize setting has not yet been introduced in this installation.  Leave the PaperSize desired at the system default.
                Else
                    ' RawPaperSize setting exists; look for that matching paper size key within this printer's available paper sizes
                    Dim RawPaperSize As Integer = CIntFromObj(FieldByName(My.Settings, sPaperSizeKey))
                    If RawPaperSize > 0 Then
                        ' Ensure the printer currently has this available
                        Dim iIndex As Integer = -1
                        For ctr As Integer = 0 To prtDialog.PrinterSettings.PaperSizes.Count - 1 Step 1
                            If prtDialog.PrinterSettings.PaperSizes.Item(ctr).RawKind = RawPaperSize Then
                                iIndex = ctr
                                Exit For
                            End If
                        Next
                        If iIndex >= 0 Then
                            'Looks good; default matching paper size
                            prtDialog.PrinterSettings.DefaultPageSettings.PaperSize = prtDialog.PrinterSettings.PaperSizes.Item(iIndex)
                        Else
                            ' Apparently no longer available; leave the PaperSize desired at the system default.
                        End If
                    End If
                End If
            End If

            ' AllowSomePages enables the page-range choice in the dialog, and its FromPage and
            ' ToPage are what gets returned.
            prtDialog.AllowSomePages = True
            ' After the first confirmed dialog, _bPromptToPrint stays True, so OrElse skips
            ' ShowDialog and the cached values are returned until ClearPrintVariables runs. A
            ' cancel leaves the cache untouched and returns the saved name.
            If _bPromptToPrint OrElse prtDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                _bPromptToPrint = True
                ' The cache is filled only while _PrinterName is empty, so the first confirmed
                ' choice is used for the rest of the session.
                If _PrinterName = String.Empty Then
                    sPrinterName = prtDialog.PrinterSettings.PrinterName
                    pCopies = prtDialog.PrinterSettings.Copies
                    pCollate = prtDialog.PrinterSettings.Collate
                    pFromPage = prtDialog.PrinterSettings.FromPage
                    pToPage = prtDialog.PrinterSettings.ToPage
                    _PrinterName = sPrinterName
                    _Copies = pCopies
                    _Collate = pCollate
                    _FromPage = pFromPage
                    _ToPage = pToPage
                Else
                    sPrinterName = _PrinterName
                    pCopies = _Copies
                    pCollate = _Collate
                    pFromPage = _FromPage
                    pToPage = _ToPage
                End If
                Dim sPrinterDesc As String = String.Format("{0} printer", sPrinterType)
                ' When the dialog was skipped, the paper size saved here is the dialog's preset:
                ' the saved size if the printer still offers it, otherwise the printer default.
                If printerType = Printers.Check Or printerType = Printers.Label Then
                    FieldByName(My.Settings, sPrinterType & "Printer") = sPrinterName
                    FieldByName(My.Settings, sPrinterType & "PrinterRawPaperSize") = prtDialog.PrinterSettings.DefaultPageSettings.PaperSize.RawKind
                    Try
                        My.Settings.Save()
                    Catch ex As Exception
                        LogMessage("Unable to save user app settings while choosing printer: " & ex.Message, ex, TraceEventType.Warning, False)
                    End Try
                End If
            Else
                sPrinterName = sPrinter
            End If
        End Using
        Return sPrinterName

    End Function
    ''' <summary>
    '''     A method to clear the properties associated with the printing ability,
    '''     so that a new selected printer info can be selected.
    ''' </summary>
    Public Shared Sub ClearPrintVariables()
        ' Resetting _bPromptToPrint brings back the dialog on the next five-argument SetPrinter
        ' call. Assigning Nothing to the numeric fields sets them to 0.
        _bPromptToPrint = False
        _PrinterName = String.Empty
        _Copies = Nothing
        _Collate = False
        _FromPage = Nothing
        _ToPage = Nothing
    End Sub

    ''' <summary>
    ''' Posts the check, flags its first detail's docket for registry submission, prints the check
    ''' with the query whose ID was passed to PostCheck, and archives a PDF copy. The result is the
    ''' posting outcome. Print errors are logged and shown but still return True, while a blank
    ''' check printer returns False after the check is already posted.
    ''' </summary>
    Public Shared Function PrintCheck(check As cCheck) As Boolean
        Dim bResult As Boolean
        Dim queryID As Integer
        Dim checkPostOK As Boolean = True
        Dim checkPrintOK As Boolean = True
        Dim printedCheck As System.IO.Stream = Nothing

        checkPostOK = cCheck.PostCheck(check, queryID)

        If checkPostOK Then
            Using checkDocket As New cCaseDocket(DataLayer.DataBase, DataLayer.Globals)
                ' Only the first check detail's docket is considered, and only when its
                ' CaseDocketID is positive and the load finds it.
                If check.CheckDetails.ElementAt(0).CaseDocketID > 0 Then
                    checkDocket.Load(check.CheckDetails.ElementAt(0).CaseDocketID)
                    'Mark the charge for registry submission
                    If checkDocket.CaseDocketID > 0 Then
                        checkDocket.RegistryFlagEnum = eRegistryFlag.Add
                        checkDocket.Save()
                    End If
                End If
            End Using
            printedCheck = Nothing
            Using aQuery As cQuery = Globals.Queries(queryID)
                aQuery.LoadQueryFieldsFromItem(check.ToBaseItem, "CheckID", True)
                Using aReport As IReport = bReport.CreateReport(aQuery)
                    If aReport.IsReady Then
                        Dim prName As String
                        ' GetPrinterName may open the dialog when no check printer is saved; a
                        ' blank result returns False here, and the Using blocks dispose the report
                        ' and query.
                        prName = GetPrinterName(Printers.Check)
                        If prName.Trim = "" Then
                            Return False
                        End If
                        Try
                            aReport.PrintOptions.PrinterName = prName
                            Dim paperSize As Integer = 0
                            paperSize = CIntFromObj(My.Settings.CheckPrinterRawPaperSize)
                            If paperSize > 0 Then
                                aReport.PrintOptions.PaperSize = CType(paperSize, CrystalDecisions.Shared.PaperSize)
                            End If
                        Catch ex As Exception
                            LogMessage("Issue setting PrinterName to """ + prName + """ on Bank Check print: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
                        End Try
                        Try
                            aReport.NumberCopies = 1
                            aReport.Collate = True
                            aReport.FromPage = 0
                            aReport.ToPage = 0
                            aReport.PrintReport()
                        Catch ex As Exception
                            checkPrintOK = False
                            LogMessage("Printing Error on Printing a Check for CheckID " & check.ID.ToString & " : " & ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
                            DisplayCourtException("Printing Error", "Check your printer settings and try again.")
                        End Try
                        'for audit purposes only use the check stream in byte array
                        If Not (aQuery.QueryKey.Contains("Check")) Then
                            printedCheck = aReport.ExportToStream(IReport.ExportFormatType.PortableDocFormat)
                        End If
                    End If
                End Using
            End Using

            ' Archiving needs both a successful print and an exported stream; a failed print
            ' leaves the check without an archived copy.
            If checkPrintOK AndAlso Not printedCheck Is Nothing Then
                ' The archived PDF is stored as a cDocument linked to tblCheck and the check ID,
                ' with extension pdf and sequence 1. It is saved once before and once after its
                ' fields and image are set.
                Using tmpDoc As New cDocument(Database, Globals)
                    tmpDoc.Save()
                    tmpDoc.SourceTableName = "tblCheck"
                    tmpDoc.SourceTableID = check.CheckID
                    tmpDoc.DocumentExtension = "pdf"
                    tmpDoc.DocumentSequence = 1
                    tmpDoc.SaveImage(printedCheck, True, 0, True, "", True, True)
                    tmpDoc.Save()
                End Using
            End If

            ' When a PDF was produced but the check's first document collection is still empty, a
            ' check image is created asynchronously.
            If Not printedCheck Is Nothing AndAlso check.Documents(0).Count = 0 Then
                check.CreateCheckImageASync()
            End If

            ' The exported stream is disposed here whether or not it was archived.
            If Not printedCheck Is Nothing Then printedCheck.Dispose()

        End If
        bResult = checkPostOK
        Return bResult

    End Function
End Class
