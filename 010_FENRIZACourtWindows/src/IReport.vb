''' <summary>
''' Contract for a disposable report, so implementers must also provide Dispose; the nested
''' ExportFormatType starts at NoFormat = 0 and numbers the rest 1 through 8. Callers set the page
''' range, copies, collation and printer, and attach data through AddBaseItem or the optional
''' DataTable of FillReport and RefillReport. They run the report per case and event with RunReport,
''' whose longer overload adds a judge override, Integer-keyed query field values and a signature
''' condition. Output leaves through ExportToDisk, ExportToStream, PrintToPrinter or PrintReport.
''' FinalizeReport takes its first flag ByRef, so an implementation can change the caller's
''' variable.
''' </summary>
Public Interface IReport
    Inherits IDisposable

    Enum ExportFormatType As Integer
        NoFormat = 0
        CrystalReport 'Export Format is part of Crystal Report
        RichText      'Export Format is part of Crystal Report
        WordForWindows     'Export Format is part of Crystal Report - in theory
        Excel         'Export Format is part of Crystal Report
        PortableDocFormat  'Export Format is part of Crystal Report
        HTML32        'Export Format is part of Crystal Report
        HTML40        'Export Format is part of Crystal Report
        ExcelRecord   'Export Format is part of Crystal Report
    End Enum

    Property AlreadyPrintedInPrintingFunction As Boolean
    Property FromPage As Integer
    Property ToPage As Integer
    Property NumberCopies As Short
    Property PrinterName As String
    Property DestinationObject As FENRIZA.SharedRemoting.FENRIZABaseClassItem
    Property QuerySaveHeader As FENRIZA.Court.Business.cQuerySaveHeader
    Property ReportObjects As List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
    Property ClearQueryFields As Boolean
    Property DisposeDestinationObject As Boolean
    Property BypassCaseReadOnly As Boolean
    Sub ExportToDisk(ByVal format As IReport.ExportFormatType, ByVal fileName As String)
    Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
    Event DataSourceSet(ByVal dt As System.Data.DataTable)
    Event QueryAutoDocketFinalized(ByVal sender As IReport, ByVal e As System.EventArgs)
    Event FinalizeStatusChanged(ByVal sender As IReport, ByVal e As System.EventArgs)
    Event FailedToSetDataSource(ByVal sender As IReport, ByVal e As System.EventArgs)
    Property Collate As Boolean
    Function AddBaseItem(ByVal pBaseItem As SharedRemoting.FENRIZABaseClassItem, Optional ByVal bDisposeWhenDone As Boolean = False) As Boolean
    Function AddBaseItem(ByVal pBaseItem As SharedRemoting.FENRIZABaseClassItem, ByVal pFieldName As String, Optional ByVal bDisposeWhenDone As Boolean = False, Optional ByVal pbSignatureRequired As Boolean = True) As Boolean
    Function FillReport(Optional ByVal pDT As DataTable = Nothing) As Boolean
    Function RefillReport(Optional ByVal pDT As DataTable = Nothing) As Boolean
    ReadOnly Property Query As Business.cQuery
    ReadOnly Property IsReadyToExecute As Boolean
    ReadOnly Property IsReady As Boolean
    ReadOnly Property QueryInfo As String
    Function FinalizeReport(ByRef pbFinalizeIncompleteSignatures As Boolean, Optional ByVal autofinalize As Boolean = False, Optional ByVal bSuppressFinalizeStatusCPA As Boolean = False) As Boolean
    Function ExportToStream(ByVal format As ExportFormatType) As System.IO.Stream
    Sub ManageQuerySaves(ByVal pCase As Business.cCase, pEvent As Business.cEvent)
    Sub RunReport(ByVal pCase As Business.cCase, ByVal pEvent As Business.cEvent)
    Sub RunReport(ByVal pCase As Business.cCase, ByVal pEvent As Business.cEvent, ByVal overrideJudgeParty As Business.cParty, ByVal queryFieldValues As Dictionary(Of Integer, String), ByVal judgeSignatureCondition As Printing.JudgeSignatureConditions)
    Sub SetDestinationObject(ByVal pCase As FENRIZA.Court.Business.cCase)
    Sub LoadQueryFieldsAsNecessary(pCase As Business.cCase, Optional ByRef pcQuery As FENRIZA.Court.Business.cQuery = Nothing)
    Sub SetQuerySaveHeaderCaseIDEventID(ByVal pCase As Business.cCase, pEvent As Business.cEvent)
    Sub SetNonRequiredItemsFromQueryFields()
    Sub PrintReport()
    Sub PrintReport(ByVal multirunindex As Integer)
    ReadOnly Property PrintOptions As Object
    Property UserCancelledDuringRunReport As Boolean
    ReadOnly Property MultiReportObject As cMultiReport
    ReadOnly Property Finalizing As Boolean
    Sub ApplySignature(ByVal querySaveId As Integer)

End Interface
