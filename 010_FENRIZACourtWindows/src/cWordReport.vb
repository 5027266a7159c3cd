' Drives Word through COM to turn a .dot template into a filled court form: a copy of the template
' is opened, its tables and form fields are filled from the report objects and query field values,
' and Word is shown to the user. RunReport gathers the report objects and query values, then loads
' the document. ManageQuerySaves and SetDestinationObject tie the run to a draft or reused query
' save header, its stored document and, for docketing queries, an auto docket. When the user saves
' in Word, DocumentBeforeSave can convert the document to PDF/A and docket it through
' DocketWordDoc, and _initialSave keeps the class's own saves out of that path. FinalizeReport
' stores the finished document, marks the header finalized and can advance a linked case process
' action.
Imports FENRIZA.Shared
Imports FENRIZA.Shared.Functions
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.IO
Imports FENRIZA.Court.Reporting
Imports Microsoft.Office.Interop.Word

Partial Public Class cWordReport
    Inherits Control
    Implements IReport

#Region " Variables "

    ''' <summary>
    ''' Shared by every instance, and each constructor overwrites it, so the most recently
    ''' constructed report decides which globals ValueToGet and all instances read.
    ''' </summary>
    Public Shared Globals As cGlobal = Nothing

    ''' <summary>
    ''' WithEvents lets _app_DocumentBeforeSave receive the save events of whichever Word instance
    ''' is currently assigned here; reassigning the field rewires the handler to the new instance.
    ''' </summary>
    Private WithEvents _app As Application
    ''' <summary>
    ''' The document opened in _app. Load, ApplySignature and the print methods set it, and
    ''' FillSingleValue inserts signature pictures into it.
    ''' </summary>
    Private WithEvents _doc As Document
    Private objMissing As Object = System.Reflection.Missing.Value
    ''' <summary>
    ''' Set once in the constructor from the default report path plus the query key. Load copies
    ''' this template over TempPath before opening it.
    ''' </summary>
    Private _reportPath As String = String.Empty
    ''' <summary>
    ''' Empty until RunReport assigns a fresh name from GetTemporaryFilePath, so Load must not run
    ''' before RunReport.
    ''' </summary>
    Private _tempPath As String = String.Empty
    Private _query As cQuery
    Private _case As cCase
    Private _DestinationObject As FENRIZABaseClassItem = Nothing
    ''' <summary>
    ''' WithEvents, so HandleBaseItemChanged follows whatever header the QuerySaveHeader property is
    ''' set to.
    ''' </summary>
    Private WithEvents _QuerySaveHeader As cQuerySaveHeader = Nothing
    Private _UserCancelledDuringRunReport As Boolean
    Private bDisposeDestinationObject As Boolean
    Private bBypassCaseReadOnly As Boolean = False
    Private _docketed As Boolean = False
    Private _Ready As Boolean = False
    Private _ClearQueryFields As Boolean = True
    Private ReportObjectsDispose As New List(Of Boolean)
    Private _reportObjects As List(Of FENRIZABaseClassItem)
    ''' <summary>
    ''' The copy count and the page range below are passed unchanged to PrintToPrinter by
    ''' PrintReport.
    ''' </summary>
    Private _NumberCopies As Int16 = 1
    Private _PrinterName As String = String.Empty
    Private _Collate As Boolean = True
    ''' <summary>
    ''' The page range is only applied when both FromPage and ToPage are above zero; a value of 0
    ''' prints the whole document.
    ''' </summary>
    Private _FromPage As Integer = 0
    Private _ToPage As Integer = 0
    ''' <summary>
    ''' Written only through the property setter, which always stores False.
    ''' </summary>
    Private _AlreadyPrintedInPrintingFunction As Boolean = False
    ''' <summary>
    ''' Holds the ReportPrintOptions built in the constructor. PrinterName and Dispose cast it back
    ''' to that type.
    ''' </summary>
    Private _PrintOptions As Object
    ''' <summary>
    ''' Bound to DocketWordDoc. DocketWordDoc hands this same delegate to Me.Invoke to run itself
    ''' again on the control's thread.
    ''' </summary>
    Private _delThreadSaver As ThreadStaticOuchDelegate = Nothing
    Private _activeProcess As cCaseProcessAction = Nothing
    Private _multiReport As cMultiReport = Nothing
    ''' <summary>
    ''' While True, _app_DocumentBeforeSave treats a save as the template being written into the
    ''' document and does not docket it. Load and DisplayWordform clear it after their first SaveAs,
    ''' and FinalizeReport sets it around its own saves.
    ''' </summary>
    Private _initialSave As Boolean = True
    ''' <summary>
    ''' Guard against re-entry into FinalizeReport. It is reset in that method's Finally block.
    ''' </summary>
    Private _finalizing As Boolean = False
    ''' <summary>
    ''' Per-run documents and Word instances for multi-print runs, created lazily by the properties
    ''' below.
    ''' </summary>
    Private _docs As List(Of Document)
    Private _apps As List(Of Application)

#End Region

#Region " Multi-print "

    ''' <summary>
    ''' Index 0 is filled with Nothing when the list is created, so a run number from 1 to RunCount
    ''' can be used directly as the index, as FillReport(Integer) does.
    ''' </summary>
    Private ReadOnly Property MultiPrintDocs As List(Of Document)
        Get
            If _docs Is Nothing Then
                _docs = New List(Of Document)
                _docs.Add(Nothing)
            End If
            Return _docs
        End Get
    End Property
    ''' <summary>
    ''' Uses the same 1-based layout as MultiPrintDocs, with Nothing at index 0.
    ''' </summary>
    Private ReadOnly Property MultiPrintApps As List(Of Application)
        Get
            If _apps Is Nothing Then
                _apps = New List(Of Application)
                _apps.Add(Nothing)
            End If
            Return _apps
        End Get
    End Property
    ''' <summary>
    ''' Built on first use from Query and the QuerySaveHeader present at that moment. Assigning a
    ''' different header later does not rebuild it.
    ''' </summary>
    Public ReadOnly Property MultiReportObject As cMultiReport Implements IReport.MultiReportObject
        Get
            If _multiReport Is Nothing Then
                _multiReport = New cMultiReport(Me.Query, Me.QuerySaveHeader)
            End If
            Return _multiReport
        End Get
    End Property

#End Region

#Region " Printing "

    ''' <summary>
    ''' Starts its own Word Application in the constructor, separate from the report's _app.
    ''' PrinterName reads and writes that instance, while the paper settings act on the report's
    ''' current document. The report's Dispose quits this instance.
    ''' </summary>
    Public Class ReportPrintOptions
        Public Sub New(ByVal report As cWordReport)
            Me.Parent = report
            Me._app = New Application
        End Sub

        Private Parent As cWordReport
        ''' <summary>
        ''' Friend so the outer class's Dispose can quit this Word instance and clear the field.
        ''' </summary>
        Friend _app As Application

#Region " Printer Name "

        ''' <summary>
        ''' Get and Set pass straight through to ActivePrinter on this class's own Word instance,
        ''' not on the instance that shows the report.
        ''' </summary>
        Public Property PrinterName() As String
            Get
                Return _app.ActivePrinter
            End Get
            Set(ByVal value As String)
                _app.ActivePrinter = value
            End Set
        End Property

#End Region
        ''' <summary>
        ''' Reads and writes Parent.WordDocument, so it needs a document to be open. Before Load or
        ''' after the print methods clear _doc, the access fails.
        ''' </summary>
        Public Property PaperOrientation() As Integer
            Get
                Return Convert.ToInt32(Parent.WordDocument.PageSetup.Orientation)
            End Get
            Set(ByVal value As Integer)
                Parent.WordDocument.PageSetup.Orientation = value
            End Set
        End Property
        ''' <summary>
        ''' Like PaperOrientation, this works on the parent's open document and converts Word's
        ''' paper size to and from Int16.
        ''' </summary>
        Public Property PaperSize() As Int16
            Get
                Return Convert.ToInt16(Parent.WordDocument.PageSetup.PaperSize)
            End Get
            Set(ByVal value As Int16)
                Parent.WordDocument.PageSetup.PaperSize = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Parses a form field's name and help text into the field-default identifier and a {{...}}
    ''' parse key. It reads the shared Globals, so a report must have been constructed first.
    ''' </summary>
    Public Class ValueToGet
        Public Indentity As Integer
        Public FieldDefault As cFieldDefault
        Public Key As String

        Public Sub New(ByVal wordField As FormField)
            Dim fieldName As String = String.Empty
            Dim helpText As String = String.Empty
            ' Every "Field" in the name is removed and the text before the first underscore
            ' becomes the identifier. For example, "Field12_3" becomes "12_3", then "12", so
            ' Indentity is 12. A name with no underscore makes Substring throw.
            fieldName = wordField.Name.Replace("Field", "")
            fieldName = fieldName.Substring(0, fieldName.IndexOf("_"))
            Indentity = Convert.ToInt32(fieldName)
            FieldDefault = cWordReport.Globals.FieldDefaults_GetByFieldIdentifier(Indentity)
            ' When the help text is empty, the status text is used instead. FillSingleValue falls
            ' back to the field result instead of the status text.
            If wordField.HelpText.Length = 0 Then
                helpText = wordField.StatusText
            Else
                helpText = wordField.HelpText
            End If
            ' With more than three dot-separated parts, only the last segment is kept.
            ' "Case.A.B.C" gives "{{C}}", while "Case.FirstDefendant.Name" (three parts) keeps
            ' everything after the first dot, giving "{{FirstDefendant.Name}}". Text with no dot
            ' gives IndexOf -1 + 1 = 0, so the whole text is wrapped.
            If helpText.Split(".".ToCharArray).Length > 3 Then
                Key = "{{" & helpText.Substring(helpText.LastIndexOf(Convert.ToChar(".")) + 1) & "}}"
            Else
                Key = "{{" & helpText.Substring(helpText.IndexOf(Convert.ToChar(".")) + 1) & "}}"
            End If
        End Sub
    End Class

    Public Property UserCancelledDuringRunReport As Boolean Implements IReport.UserCancelledDuringRunReport
        Get
            Return _UserCancelledDuringRunReport
        End Get
        Set(ByVal value As Boolean)
            _UserCancelledDuringRunReport = value
        End Set
    End Property

    Public Property DisposeDestinationObject As Boolean Implements IReport.DisposeDestinationObject
        Get
            Return bDisposeDestinationObject
        End Get
        Set(ByVal value As Boolean)
            bDisposeDestinationObject = value
        End Set
    End Property

    Public Property BypassCaseReadOnly As Boolean Implements IReport.BypassCaseReadOnly
        Get
            Return bBypassCaseReadOnly
        End Get
        Set(ByVal value As Boolean)
            bBypassCaseReadOnly = value
        End Set
    End Property

    Public ReadOnly Property PrintOptions As Object Implements IReport.PrintOptions
        Get
            Return _PrintOptions
        End Get
    End Property

    Public Property DestinationObject As FENRIZABaseClassItem Implements IReport.DestinationObject
        Get
            Return _DestinationObject
        End Get
        Set(ByVal value As FENRIZABaseClassItem)
            _DestinationObject = value
        End Set
    End Property

    ''' <summary>
    ''' Setting a header replaces the current query field values with the values from the header's
    ''' saved query saves, when a query exists. Setting Nothing only clears the field.
    ''' </summary>
    Public Property QuerySaveHeader As cQuerySaveHeader Implements IReport.QuerySaveHeader
        Get
            Return _QuerySaveHeader
        End Get
        Set(value As cQuerySaveHeader)
            _QuerySaveHeader = value
            If QuerySaveHeader Is Nothing Then
            Else
                If Not Query Is Nothing Then
                    Query.QueryFields.LoadQueryFieldsFromQuerySaves(QuerySaveHeader.QuerySaves)
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property TempPath As String
        Get
            Return _tempPath
        End Get
    End Property
    Public ReadOnly Property Query As cQuery Implements IReport.Query
        Get
            Return _query
        End Get
    End Property
    Private ReadOnly Property WordApp As Application
        Get
            Return _app
        End Get
    End Property
    Private ReadOnly Property WordDocument As Document
        Get
            Return _doc
        End Get
    End Property
    Public ReadOnly Property ReportPath As String
        Get
            Return Me._reportPath
        End Get
    End Property

    Public ReadOnly Property CaseObject As cCase
        Get
            Return Me._case
        End Get
    End Property
    ''' <summary>
    ''' Created empty on first read, so callers never receive Nothing from the getter.
    ''' </summary>
    Public Property ReportObjects As List(Of FENRIZABaseClassItem) Implements IReport.ReportObjects
        Get
            If _reportObjects Is Nothing Then
                _reportObjects = New List(Of FENRIZABaseClassItem)
            End If
            Return _reportObjects
        End Get
        Set(ByVal value As List(Of FENRIZABaseClassItem))
            ' The previous list is cleared before it is replaced. Any other holder of that same
            ' list instance sees it emptied too.
            If _reportObjects Is Nothing Then
            Else
                _reportObjects.Clear()
                _reportObjects = Nothing
            End If
            _reportObjects = value
        End Set
    End Property
    ''' <summary>
    ''' Because the setter ignores its value, this getter only ever returns False. FinalizeReport's
    ''' test of this flag therefore does not stop it from printing.
    ''' </summary>
    Public Property AlreadyPrintedInPrintingFunction As Boolean Implements IReport.AlreadyPrintedInPrintingFunction
        Get
            Return _AlreadyPrintedInPrintingFunction
        End Get
        Set(value As Boolean)
            'Property set so we can intercept the value that are being pass in
            'because of compatibility with word and crystal reports running on different threads.
            _AlreadyPrintedInPrintingFunction = False
        End Set
    End Property
    Public Property ClearQueryFields As Boolean Implements IReport.ClearQueryFields
        Get
            Return _ClearQueryFields
        End Get
        Set(ByVal value As Boolean)
            _ClearQueryFields = value
        End Set
    End Property
    Public Property Collate As Boolean Implements IReport.Collate
        Get
            Return _Collate
        End Get
        Set(ByVal value As Boolean)
            _Collate = value
        End Set
    End Property
    Public Property FromPage As Integer Implements IReport.FromPage
        Get
            Return _FromPage
        End Get
        Set(ByVal value As Integer)
            _FromPage = value
        End Set
    End Property
    Public Property ToPage As Integer Implements IReport.ToPage
        Get
            Return _ToPage
        End Get
        Set(ByVal value As Integer)
            _ToPage = value
        End Set
    End Property
    Public ReadOnly Property IsReady As Boolean Implements IReport.IsReady
        Get
            Return _Ready
        End Get
    End Property
    ''' <summary>
    ''' Mirrors IsReady and adds no further checks.
    ''' </summary>
    Public ReadOnly Property IsReadyToExecute As Boolean Implements IReport.IsReadyToExecute
        Get
            Return IsReady
        End Get
    End Property
    Public Property NumberCopies As Int16 Implements IReport.NumberCopies
        Get
            Return _NumberCopies
        End Get
        Set(ByVal value As Int16)
            _NumberCopies = value
        End Set
    End Property
    ''' <summary>
    ''' Delegates to ReportPrintOptions, so the printer is set on the options' own Word instance.
    ''' The cast fails if PrintOptions holds anything else.
    ''' </summary>
    Public Property PrinterName() As String Implements IReport.PrinterName
        Get
            Return CType(PrintOptions, ReportPrintOptions).PrinterName
        End Get
        Set(ByVal value As String)
            CType(PrintOptions, ReportPrintOptions).PrinterName = value
        End Set
    End Property
    ''' <summary>
    ''' Produces "(No Query!)" without a query, or for example "QueryID# 5 (" followed by the
    ''' query's ToString and ")".
    ''' </summary>
    Public ReadOnly Property QueryInfo() As String Implements IReport.QueryInfo
        Get
            Dim ret As String
            If _query Is Nothing Then
                ret = "(No Query!)"
            Else
                ret = "QueryID# " & _query.ID & " (" & _query.ToString & ")"
            End If
            Return ret
        End Get
    End Property
#End Region

#Region " New Methods "
    ''' <summary>
    ''' Constructs a report for a query. The report is added as a child control of the main form so
    ''' that the InvokeRequired and Invoke calls in DocketWordDoc have a window thread to marshal
    ''' to.
    ''' </summary>
    Public Sub New(ByVal pcQuery As cQuery, Optional ByVal icpGlobal As cGlobal = Nothing)
        If icpGlobal Is Nothing Then
            ' The shared Globals is overwritten here, which affects every existing instance as
            ' well.
            Globals = CourtGlobal.Globals
        Else
            Globals = icpGlobal
        End If

        _delThreadSaver = New ThreadStaticOuchDelegate(AddressOf DocketWordDoc)

        Dim mainForm As System.Windows.Forms.Control = DirectCast(CourtGlobal.HandleToMainForm, System.Windows.Forms.Control)
        mainForm.Controls.Add(Me)
        _query = pcQuery
        ' Plain concatenation, so DefaultReportPath must end with a separator. For example,
        ' "C:\Reports\" plus key "ORDER" gives "C:\Reports\ORDER.dot".
        _reportPath = Globals.Settings.DefaultReportPath & pcQuery.QueryKey & ".dot"
        ' Creating ReportPrintOptions starts a separate Word process immediately. It is quit only
        ' by Dispose.
        Me._PrintOptions = New ReportPrintOptions(Me)
        ' The Aspose license is applied here so that the PDF conversion in DocketWordDoc runs
        ' licensed.
        Dim license As New Aspose.Words.License
        license.SetLicense("Aspose.Words.lic")
    End Sub

    ''' <summary>
    ''' Same setup as the other constructor, plus a destination object and the case process action
    ''' that DocketWordDoc passes on when docketing.
    ''' </summary>
    Public Sub New(ByVal pcQuery As cQuery, ByVal pDestinationObject As FENRIZABaseClassItem, Optional activeProcess As cCaseProcessAction = Nothing, Optional ByVal icpGlobal As cGlobal = Nothing)
        If icpGlobal Is Nothing Then
            Globals = CourtGlobal.Globals
        Else
            Globals = icpGlobal
        End If

        _delThreadSaver = New ThreadStaticOuchDelegate(AddressOf DocketWordDoc)

        Dim mainForm As System.Windows.Forms.Control = DirectCast(CourtGlobal.HandleToMainForm, System.Windows.Forms.Control)
        mainForm.Controls.Add(Me)
        _query = pcQuery
        _reportPath = Globals.Settings.DefaultReportPath & pcQuery.QueryKey & ".dot"
        _reportPath = Globals.Settings.DefaultReportPath & pcQuery.QueryKey & ".dot"
        _DestinationObject = pDestinationObject
        Me._PrintOptions = New ReportPrintOptions(Me)
        ' Kept so that _delThreadSaver can pass it to DocketWordDoc when a save in Word triggers
        ' docketing.
        _activeProcess = activeProcess
        Dim license As New Aspose.Words.License
        license.SetLicense("Aspose.Words.lic")
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Opens a fresh copy of the template in a new Word instance, fills it, optionally protects it,
    ''' saves it as TempPath and shows Word. The template copy overwrites any file already at
    ''' TempPath. If any step fails, Word is quit without saving and the exception is rethrown,
    ''' while the copied file stays on disk.
    ''' </summary>
    Private Sub Load()
        File.Copy(Me.ReportPath, Me.TempPath, True)
        Try
            _app = New Application
            _doc = Me.WordApp.Documents.Open(Me.TempPath)
            ' The DataTable cast selects the FillReport overload that fills WordDocument. Without
            ' it, the call could bind to the Integer overload used for multi-print runs.
            FillReport(CType(Nothing, System.Data.DataTable))
            If Not Me.Query.WordAllowEditing Then
                Try
                    ' Lets the user edit only form fields, and the True argument keeps the values
                    ' just filled in. A failure to protect is ignored so the document still opens.
                    Me.WordDocument.Protect(WdProtectionType.wdAllowOnlyFormFields, True, String.Empty, False, False)
                Catch e As Exception
                End Try
            End If
            ' _initialSave is still True here, so this save does not reach the docketing branch of
            ' _app_DocumentBeforeSave.
            Me.WordDocument.SaveAs(Me.TempPath)
            _initialSave = False
            Me.WordDocument.Activate()
            Me.WordApp.Visible = True
            Me.WordApp.Activate()
            ' For Word reporting version "14.0", the Normal template is marked as saved so Word
            ' does not prompt to save it when it closes.
            If Me.WordApp.Version = "14.0" Then
                Me.WordApp.NormalTemplate.Saved = True
            End If
        Catch e As Exception
            ' Quits without saving changes and clears both references, so a later call does not
            ' reuse a broken instance.
            If Not _app Is Nothing Then
                _app.Quit(False)
                _app = Nothing
                _doc = Nothing
            End If
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills one multi-print run. Repeat tables come first, then every form field of that run's
    ''' document in MultiPrintDocs.
    ''' </summary>
    Private Sub FillReport(ByVal multiprintrunnumber As Integer)
        FillRepeatTables(multiprintrunnumber)
        For Each ff As FormField In Me.MultiPrintDocs(multiprintrunnumber).FormFields
            FillSingleValue(ff)
        Next
    End Sub

    ''' <summary>
    ''' The display steps that end Load, for a document that was filled by other means. The SaveAs
    ''' here ends the initial-save phase, so later saves by the user can trigger docketing.
    ''' </summary>
    Public Sub DisplayWordform()
        Me.WordDocument.SaveAs(Me.TempPath)
        _initialSave = False
        Me.WordDocument.Activate()
        Me.WordApp.Visible = True
        Me.WordApp.Activate()
        If Me.WordApp.Version = "14.0" Then
            Me.WordApp.NormalTemplate.Saved = True
        End If
    End Sub

    ''' <summary>
    ''' GetTempFileName creates an empty .tmp file. Its name is reused with ".doc", for example
    ''' "...\tmpA1B2.tmp" becomes "...\tmpA1B2.doc", and the .tmp is deleted, so the returned .doc
    ''' path does not exist yet.
    ''' </summary>
    Private Function GetTemporaryFilePath() As String
        Dim oFile As String = IO.Path.GetTempFileName()
        Dim oDoc As String = oFile.Replace(".tmp", ".doc")
        Try
            IO.File.Delete(oFile)
        Catch ex2 As Exception
        End Try
        Return oDoc
    End Function

    ''' <summary>
    ''' This method MUST manage the query saves.
    ''' 1) Get the query and list of query fields
    ''' 2) Load initial values
    ''' 3) manage signatures
    ''' </summary>
    ''' <param name="pCase"></param>
    ''' <remarks></remarks>
    Public Sub RunReport(ByVal pCase As cCase, pEvent As cEvent) Implements IReport.RunReport
        ' Each run gets a new temporary document name. Load later copies the template to it.
        _tempPath = Me.GetTemporaryFilePath

        ' The event is added on every call, even if it is already present. The case is added only
        ' once.
        If Not pEvent Is Nothing Then
            Me.ReportObjects.Add(pEvent)
        End If

        If Not pCase Is Nothing Then
            If Not Me.ReportObjects.Contains(pCase) Then
                Me.ReportObjects.Add(pCase)
            End If
        End If

        ' The ReportObjects getter never returns Nothing, so in practice the exception fires when
        ' no case, no event and no items added earlier are present.
        If (Me.ReportObjects Is Nothing) OrElse (Me.ReportObjects.Count = 0) Then
            Throw New Exception("Report Objects Missing")
        Else
            Dim item As FENRIZABaseClassItem
            ' The first object whose table is tblCase (case-insensitive) becomes CaseObject. If
            ' there is none, _case keeps its earlier value.
            For Each item In Me.ReportObjects
                If String.Compare(item.GetTableName, "tblCase", True) = 0 Then
                    _case = CType(item, cCase)
                    Exit For
                End If
            Next

            If Not Query Is Nothing Then
                Dim ptBI As FENRIZABaseClassItem
                For Each ptBI In Me.ReportObjects
                    ' Query field values are loaded from every report object before the party
                    ' lookups in LoadQueryFieldsAsNecessary, which only fill fields that still
                    ' have no source object.
                    Query.LoadQueryFieldsFromItem(ptBI, "", True)
                Next
            End If

            Me.LoadQueryFieldsAsNecessary(pCase)

            ' The multi-select items are chosen before RunCount is read. A positive count loads
            ' one document per run, numbered from 1; otherwise one document is loaded.
            SetMultiSelectData()
            If MultiReportObject.RunCount > 0 Then
                For x As Integer = 1 To MultiReportObject.RunCount
                    Load(x)
                Next
            Else
                Load()
            End If
        End If

    End Sub

    ''' <summary>
    ''' This overload always throws. Word form reports only support the prompting RunReport.
    ''' </summary>
    Public Sub RunReport(ByVal pCase As cCase, ByVal pEvent As cEvent, ByVal overrideJudgeParty As cParty, ByVal queryFieldValues As Dictionary(Of Integer, String), ByVal judgeSignatureCondition As Printing.JudgeSignatureConditions) Implements IReport.RunReport
        Throw New NotImplementedException("The RunReport method that bypasses prompting user for query field input is not implemented for word form reports")
    End Sub

    ''' <summary>
    ''' Does nothing for Word form reports.
    ''' </summary>
    Public Sub SetNonRequiredItemsFromQueryFields() Implements IReport.SetNonRequiredItemsFromQueryFields
    End Sub

    ''' <summary>
    ''' Does nothing for Word form reports; ManageQuerySaves sets CaseID and EventID instead.
    ''' </summary>
    Public Sub SetQuerySaveHeaderCaseIDEventID(pCase As cCase, pEvent As cEvent) Implements IReport.SetQuerySaveHeaderCaseIDEventID
    End Sub

    ''' <summary>
    ''' Does nothing unless a destination object is set. It reuses the newest non-finalized header
    ''' for the destination and query, or creates a saved draft header. A document record is created
    ''' unless a reusable header was found. A new draft gets one query save per query field; a
    ''' reused header has its saved values loaded back into the query fields.
    ''' </summary>
    Public Sub ManageQuerySaves(ByVal pCase As cCase, ByVal pEvent As cEvent) Implements IReport.ManageQuerySaves
        If Not DestinationObject Is Nothing Then
            Dim reusableHeaderFound As Boolean = False
            Dim draftHeaderCreated As Boolean = False

            ' Only searches when no header is assigned yet. A header assigned before the call
            ' leaves reusableHeaderFound False, so a new document record is still attached to it
            ' below.
            If Me.QuerySaveHeader Is Nothing Then
                Dim querySaveHeaders1 As New cQuerySaveHeaders(Globals.Database, Globals)
                querySaveHeaders1.LoadBySourceTableNameSourceTableIDQueryID(Me.DestinationObject.GetTableName, Me.DestinationObject.ID, Me.Query.QueryID)
                If querySaveHeaders1.Count() > 0 Then
                    ' Sorted newest first. Only the first non-finalized header is considered,
                    ' because of the Exit For below.
                    querySaveHeaders1.Sort("QuerySaveHeaderID DESC")
                    For Each qsh As cQuerySaveHeader In querySaveHeaders1
                        If qsh.eFinalizeStatus <> enumFinalizeStatus.Finalized Then
                            Dim bFoundSelf As Boolean = False
                            If Not pCase Is Nothing Then
                                ' The case's own copy of the header is preferred over the one just
                                ' loaded, so later changes go through the object the case already
                                ' holds.
                                If pCase.QuerySaveHeaders.Contains(qsh.QuerySaveHeaderID) Then
                                    Me.QuerySaveHeader = pCase.QuerySaveHeaders(qsh.QuerySaveHeaderID)
                                    ' reusableHeaderFound marks that an
                                    ' existing non-finalized header was reused, so no new
                                    ' document is created below.
                                    reusableHeaderFound = True
                                    bFoundSelf = True
                                End If
                            End If

                            If Not bFoundSelf Then
                                Me.QuerySaveHeader = qsh
                                'We are going to need a new query save header because the
                                'query save header object is going to alter.
                                'Normally an object should get rid of its QuerySaveHeader as soon as it is finalized because
                                'The finalized one is on the object itself
                                reusableHeaderFound = True
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If


            If Me.QuerySaveHeader Is Nothing Then
                draftHeaderCreated = True
                ' Without a case, the header is standalone. With a case, it comes from the case's
                ' collection. In both cases it is saved as a draft right away so it has an ID.
                If pCase Is Nothing Then
                    Me.QuerySaveHeader = New cQuerySaveHeader(Globals.Database, Globals)
                Else
                    Me.QuerySaveHeader = pCase.QuerySaveHeaders.CreateNew
                End If
                With Me.QuerySaveHeader
                    .SourceTableName = Me.DestinationObject.GetTableName
                    .SourceTableID = Me.DestinationObject.ID
                    .QueryID = Me.Query.QueryID
                    .eFinalizeStatus = enumFinalizeStatus.Draft
                    .Save()
                End With
            End If

            If Not reusableHeaderFound Then
                Dim docs As New cDocuments(Globals.Database, Globals)
                docs.LoadBySourceTableIDSourceTableName(Me.DestinationObject.ID, Me.DestinationObject.GetTableName)
                ' Update Imaged Document Count, so that it can be displayed correctly in Docket Collection
                If TypeOf (Me.DestinationObject) Is cCaseDocket Then
                    ' The docket's DocumentCount is set to -1 here and to 1 in FinalizeReport.
                    CType(Me.DestinationObject, cCaseDocket).DocumentCount = -1
                    Me.DestinationObject.Save()
                End If
                With Me.QuerySaveHeader
                    ' The document is saved first to obtain a DocumentID, which the header then
                    ' stores and saves.
                    Dim doc As New cDocument(Globals.Database, Globals)
                    Me.QuerySaveHeader.Document = doc
                    docs.Add(Me.QuerySaveHeader.Document)
                    With Me.QuerySaveHeader.Document
                        .SourceTableName = Me.DestinationObject.GetTableName
                        .SourceTableID = Me.DestinationObject.ID
                        .DocumentExtension = "DOC"
                        .DocumentSequence = 0
                        .DocumentSequence = docs.GetNextDocSequence
                        ' PageSequence is taken from the collection's count for the document
                        ' sequence just assigned.
                        .PageSequence = docs.Count(.DocumentSequence)
                        .Save()
                    End With
                    .DocumentID = Me.QuerySaveHeader.Document.DocumentID
                    .Save()
                    ' Taken out of the temporary collection before that collection is disposed;
                    ' the header keeps its own reference.
                    docs.Remove(Me.QuerySaveHeader.Document.ID)
                    docs.Dispose()
                End With
            End If
            ' Adding the header as a report object lets form fields whose help text starts with
            ' the header's type resolve against it.
            If Not Me.ReportObjects.Contains(Me.QuerySaveHeader.ToBaseItem) Then Me.ReportObjects.Add(Me.QuerySaveHeader.ToBaseItem)
            If draftHeaderCreated Then
                ' Runs only for a newly created draft. Each query field gets one query save that
                ' records the source table and ID, and for sourced fields also the entered value.
                For Each qf As cQueryField In Me.Query.QueryFields
                    Dim qs As cQuerySave = Me.QuerySaveHeader.QuerySaves.CreateNew
                    qs.QueryID = Me.Query.QueryID
                    qs.QueryFieldID = qf.QueryFieldID
                    If qf.SourceObject Is Nothing Then
                        ' A field defaulting to the logged-in user that has no source gets that
                        ' user's party added to the report objects. Its query save is still
                        ' attributed to the destination object in the Else branch below.
                        If qf.FieldDefault = "LoggedInUserPartyID" Then
                            Dim oParty As New cParty(Globals.Database, Globals)
                            oParty.Load(Globals.Database.CurrentUser.PartyID)
                            If Not Me.ReportObjects.Contains(oParty) Then Me.ReportObjects.Add(oParty)
                        End If
                    End If
                    If Not qf.SourceObject Is Nothing Then
                        Dim sourceObjectIndex As Integer = Me.ReportObjects.IndexOf(qf.SourceObject)
                        'Set the query save object's source table name and ID
                        qs.SourceTableName = qf.SourceObject.GetTableName
                        qs.SourceTableID = qf.SourceObject.ID

                        'Set the value entered by the user (ID of selected party/event/case object, date, or whatever)
                        Select Case qf.FieldType.ToLower
                            Case "signature"
                                qs.Save()
                                If TypeOf (qf.SourceObject) Is cParty Then
                                    ' For clerk (CLK) and system (SYS) parties, the party's own
                                    ' stored signature is used when one exists. Otherwise the
                                    ' required/not-required rule below applies. Other party types
                                    ' get no signature image at all.
                                    Select Case CType(qf.SourceObject, cParty).PrimaryPartyType
                                        Case "CLK", "SYS"
                                            Dim signatureImage As System.Drawing.Image = CType(qf.SourceObject, cParty).GetSignature
                                            If (signatureImage Is Nothing) Then
                                                ' The same rule is used in each signature branch. A
                                                ' required signature gets the default placeholder
                                                ' and DateTime.MinValue as its signed date, meaning
                                                ' it is not signed yet. An optional one gets the
                                                ' blank image and the current date-time.
                                                If qf.SignatureRequired Then
                                                    qs.ImportSignature(CourtGlobal.GetDefaultSignature(qf.FieldDefault))
                                                    qs.SignedDate = DateTime.MinValue
                                                Else
                                                    qs.ImportSignature(My.Resources.party_signature_blank)
                                                    qs.SignedDate = Globals.Database.GetCurrentDateTime
                                                End If
                                            Else
                                                qs.ImportSignature(signatureImage)
                                                ' Only here is the time stripped from the signed
                                                ' date. The other branches store the full current
                                                ' date-time.
                                                qs.SignedDate = Globals.Database.GetCurrentDateTime.Date
                                                signatureImage.Dispose()
                                            End If
                                        ' Judges never use their stored signature at this point;
                                        ' they always get the placeholder or the blank image.
                                        Case "JDG"
                                            If qf.SignatureRequired Then
                                                qs.ImportSignature(CourtGlobal.GetDefaultSignature(qf.FieldDefault))
                                                qs.SignedDate = DateTime.MinValue
                                            Else
                                                qs.ImportSignature(My.Resources.party_signature_blank)
                                                qs.SignedDate = Globals.Database.GetCurrentDateTime
                                            End If
                                    End Select
                                Else
                                    If qf.SignatureRequired Then
                                        ' Non-party sources choose the default signature by field
                                        ' name. "DEFATT" is tested first, so a name containing
                                        ' both markers uses the defendant attorney's default.
                                        If qf.FieldName.ToUpper.Contains("DEFATT") Then
                                            qs.ImportSignature(CourtGlobal.GetDefaultSignature("DEFATT"))
                                        ElseIf qf.FieldName.ToUpper.Contains("PLTFATT") Then
                                            qs.ImportSignature(CourtGlobal.GetDefaultSignature("PLTFATT"))
                                        Else
                                            qs.ImportSignature(CourtGlobal.GetDefaultSignature(qf.FieldDefault))
                                        End If
                                        qs.SignedDate = DateTime.MinValue
                                    Else
                                        qs.ImportSignature(My.Resources.party_signature_blank)
                                        qs.SignedDate = Globals.Database.GetCurrentDateTime
                                    End If
                                End If
                                ' For signature fields, the entered value is the ID of the source
                                ' object, not an image or a date.
                                qs.EnteredValue = qf.SourceObject.ID.ToString
                            Case "datetime"
                                ' Dates are stored as short date strings in the current culture.
                                qs.EnteredValue = FENRIZALib.Conversion.CDateFromObj(qf.FieldValue).ToShortDateString
                            Case Else
                                If Not qf.FieldValue Is Nothing Then
                                    qs.EnteredValue = qf.FieldValue.ToString
                                Else
                                    qs.EnteredValue = String.Empty
                                End If
                        End Select
                    Else
                        'Set the query save object's source table name and ID
                        qs.SourceTableName = Me.DestinationObject.GetTableName
                        qs.SourceTableID = Me.DestinationObject.ID
                    End If
                    qs.Save()
                    qs = Nothing
                Next
                ' The case, event and clerk are written only for a new draft. A reused header
                ' keeps its earlier values.
                If Not Me.CaseObject Is Nothing Then
                    Me.QuerySaveHeader.CaseID = Me.CaseObject.CaseID
                End If
                If Not pEvent Is Nothing Then
                    Me.QuerySaveHeader.EventID = pEvent.ID
                End If
                Me.QuerySaveHeader.ClerkPartyID = Globals.LoggedInParty.PartyID
                Me.QuerySaveHeader.Save()
            Else
                ' For a reused header, its saved values overwrite the query field values loaded
                ' earlier in RunReport.
                Me.Query.QueryFields.LoadQueryFieldsFromQuerySaves(Me.QuerySaveHeader.QuerySaves)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks the top-level tables of the main document. CheckTable recurses into nested ones.
    ''' </summary>
    Private Sub FillRepeatTables()
        For Each tbl As Table In Me.WordDocument.Tables
            CheckTable(tbl)
        Next
    End Sub

    ''' <summary>
    ''' Same walk as the parameterless overload, over the multi-print run's document instead of the
    ''' main document.
    ''' </summary>
    Private Sub FillRepeatTables(ByVal multiprintrunnumber As Integer)
        For Each tbl As Table In Me.MultiPrintDocs(multiprintrunnumber).Tables
            CheckTable(tbl)
        Next
    End Sub

    ''' <summary>
    ''' Recurses through nested tables and fills only leaf tables, those without nested tables. The
    ''' markers are tested in this order: "&lt;RL&gt;" in a table of exactly one row, then
    ''' "&lt;R&gt;", then a "&lt;SELECT(name)SELECT&gt;" marker bound to a multi-print query field.
    ''' Any exception is swallowed, so a failing table is left as it is.
    ''' </summary>
    Private Sub CheckTable(ByVal table As Table)
        Dim icount As Integer
        If table.Tables.Count > 0 Then
            icount = table.Tables.Count
            For ii As Integer = 1 To icount
                CheckTable(table.Tables(ii))
            Next
        Else
            Try
                If table.Range.Rows.Count = 1 AndAlso table.Range.Rows(1).Range.Text.ToUpper.Contains("<RL>") Then
                    FillList(table.Rows(1))
                ElseIf table.Range.Text.ToUpper.Contains("<R>") AndAlso table.Range.Rows.Count > 0 Then
                    FillTable(table, Nothing)
                ElseIf table.Range.Text.ToUpper.Contains("<SELECT(") AndAlso table.Range.Rows.Count > 0 Then
                    ' The marker must open the table text. For "<SELECT(Charges)SELECT>…", the
                    ' empty entry before the marker is dropped and "Charges" is cut out. If text
                    ' precedes the marker, element 0 is that text, LastIndexOf returns -1,
                    ' Substring throws, and the table stays unfilled. The marker test ignores
                    ' case, but this split does not.
                    Dim fieldName As String = table.Range.Text.Split(New String() {"<SELECT("}, StringSplitOptions.RemoveEmptyEntries)(0)
                    fieldName = fieldName.Substring(0, fieldName.LastIndexOf(")SELECT>"))
                    Dim currentField As cQueryField = Me.MultiReportObject.Query.QueryFields.FirstOrDefault(Function(x As cQueryField) x.FieldName = fieldName)
                    ' Filled only when the named field exists in the multi-report's query, has a
                    ' positive ID and has an entry in MultiPrintAllList.
                    If currentField IsNot Nothing AndAlso currentField.QueryFieldID > 0 AndAlso Me.MultiReportObject.MultiPrintAllList.ContainsKey(currentField.QueryFieldID) Then
                        FillTable(table, Me.MultiReportObject.MultiPrintAllList.Item(currentField.QueryFieldID))
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Takes the first dot-separated segment of the help text (status text when help text is empty)
    ''' as a business class name. For example, "CaseCharge.Amount" gives
    ''' FENRIZA.Court.Business.cCaseCharge. The result keeps only items whose runtime type is
    ''' exactly that type, so subclasses are excluded.
    ''' </summary>
    Private Function GetItemCollectionFromReportObjects(ByVal wdfield As FormField, ByVal items As IEnumerable(Of FENRIZABaseClassItem)) As IEnumerable(Of FENRIZABaseClassItem)
        Dim objectField() As String
        Dim sClassName As String = String.Empty
        Dim objType As Type = Nothing
        Dim field As String = String.Empty
        If wdfield.HelpText.Length = 0 Then
            field = wdfield.StatusText
        Else
            field = wdfield.HelpText
        End If
        objectField = field.Split(".".ToCharArray)
        sClassName = String.Format("FENRIZA.Court.Business.c{0}", objectField(0))
        objType = cGlobal.GetTypeByFullName(sClassName)
        Return items.Where(Function(x As FENRIZABaseClassItem) x.GetType.Equals(objType))
    End Function

    ''' <summary>
    ''' Finds the child collection a form field refers to. With more than three segments, it follows
    ''' the property named in segment 2 on a matching report object and takes its child collection
    ''' of the type named in segment 3. Otherwise it takes the case's child collection of the
    ''' field's type. Returns Nothing when the first segment is blank.
    ''' </summary>
    Private Function GetItemCollection(ByVal wdField As FormField) As IPTGBaseClassCollection
        Dim bCanReturn As Boolean = True
        Dim field As String = String.Empty
        Dim objectField() As String
        Dim objectType As Type = Nothing
        Dim pc As IPTGBaseClassCollection = Nothing
        Dim list As List(Of IPTGBaseClassCollection)
        Dim sClassName As String = String.Empty

        If wdField.HelpText.Length = 0 Then
            field = wdField.StatusText
        Else
            field = wdField.HelpText
        End If
        objectField = field.Split(".".ToCharArray)
        If objectField(0).Trim.Length > 0 Then
            sClassName = String.Format("FENRIZA.Court.Business.c{0}", objectField(0))
            objectType = cGlobal.GetTypeByFullName(sClassName)
            For Each bi As FENRIZABaseClassItem In Me.ReportObjects
                If Not bi Is Nothing AndAlso String.Compare(bi.GetType.FullName, sClassName, True) = 0 Then
                    ' Example: "Case.FirstDefendant.CaseCharges.Amount" reads FirstDefendant on
                    ' the matching cCase, and TrimEnd turns "CaseCharges" into "CaseCharge".
                    ' TrimEnd removes every trailing "s", so a segment such as "Addresses" becomes
                    ' "Addresse".
                    If objectField.Length > 3 Then
                        Dim ptbci As FENRIZABaseClassItem = DirectCast(bi.FieldByName(objectField(1)), FENRIZABaseClassItem)
                        objectType = cGlobal.GetTypeByFullName("FENRIZA.Court.Business.c" + objectField(2).TrimEnd("s".ToCharArray))
                        list = ptbci.GetChildCollection(objectType, True)
                        If Not list Is Nothing AndAlso list.Count > 0 Then
                            pc = list(0)
                            Exit For
                        End If
                    Else
                        objectType = cGlobal.GetTypeByFullName(sClassName)
                        Try
                            ' Errors from the case lookup are ignored here. If nothing was found,
                            ' the same lookup is tried again after the loop without that
                            ' protection.
                            list = Me.CaseObject.GetChildCollection(objectType, True)
                            If Not list Is Nothing AndAlso list.Count > 0 Then
                                pc = list(0)
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Next

            ' The count of the case's matching collection is read and its value discarded.
            Select Case objectType.Name.ToLower
                Case "ccasecharge"
                    Me.CaseObject.CaseCharges.Count()
                Case "ccasebond"
                    Me.CaseObject.CaseBonds.Count()
                Case "ccasefee"
                    Me.CaseObject.CaseFees.Count()
                Case "ccaseparty"
                    Me.CaseObject.CaseParties.Count()
                Case "ccasecompliance"
                    Me.CaseObject.CaseCompliances.Count()
                Case "ccaseevent"
                    Me.CaseObject.CaseEvents.Count()
            End Select

            ' Falls back to the case's own child collection when no report object supplied one.
            ' This throws if no case is set.
            If pc Is Nothing Then
                list = Me.CaseObject.GetChildCollection(objectType, True)
                If Not list Is Nothing AndAlso list.Count > 0 Then
                    pc = list(0)
                End If
            End If
        End If

        Return pc
    End Function

    ''' <summary>
    ''' Skips filling and returns True when the header already has a stored document path and no
    ''' Word document is open. Otherwise it fills the main document's tables and form fields and
    ''' returns the default value, False.
    ''' </summary>
    Private Function FillReport(Optional ByVal pDT As System.Data.DataTable = Nothing) As Boolean Implements IReport.FillReport
        If Not Me.QuerySaveHeader Is Nothing AndAlso Not Me.QuerySaveHeader.Document Is Nothing AndAlso Me.QuerySaveHeader.Document.DocumentPath.Length > 0 AndAlso Me.WordDocument Is Nothing Then
            FillReport = True
        Else
            FillRepeatTables()
            For Each ff As FormField In Me.WordDocument.FormFields
                FillSingleValue(ff)
            Next
        End If
    End Function

    Private Sub SetMultiSelectData()
        MultiReportObject.SelectItems()
    End Sub

    ''' <summary>
    ''' Fills one form field. A name such as "Field12_x" gives field-default 12, and names without
    ''' an underscore are left alone. The help text, or when empty the field's current result, names
    ''' a source type and a property path. "_Globals" reads from the logged-in party; any other
    ''' prefix reads from report objects of the matching type. Signature values become pictures,
    ''' other values are formatted text, and a field left unfilled gets five spaces.
    ''' </summary>
    Private Sub FillSingleValue(ByRef field As FormField)
        Dim helptext As String
        Dim ixQueryFieldID As Integer = 0
        Dim fieldDefault As cFieldDefault = Nothing
        Dim selectedFieldValue As Object = Nothing
        Dim key As String
        Dim field1 As String = String.Empty
        Dim filled As Boolean = False
        Dim objectType As String = String.Empty

        objectType = field.Name.Replace("Field", "")

        If objectType.Contains("_") Then
            'the field help tex would be in the form return .{ParmKey} for example: return {{DefParFirst}}
            objectType = objectType.Substring(0, objectType.IndexOf("_"))
            ixQueryFieldID = Convert.ToInt32(objectType)

            fieldDefault = Globals.FieldDefaults_GetByFieldIdentifier(ixQueryFieldID)
            If fieldDefault Is Nothing Then
            Else
                If field.HelpText.Length = 0 Then
                    helptext = field.Result
                Else
                    helptext = field.HelpText
                End If
                Dim fieldParts As String()
                Dim dot As Char = System.Convert.ToChar(".")
                fieldParts = helptext.Split(".".ToCharArray)
                objectType = String.Format("FENRIZA.Court.Business.c{0}", fieldParts(0))
                ' Example: help text "CaseParty.Party.FullName" gives objectType
                ' "FENRIZA.Court.Business.cCaseParty" and key "{{Party.FullName}}".
                key = "{{" + helptext.Substring(helptext.IndexOf(dot) + 1) + "}}"

                Select Case fieldParts(0).ToLower
                    Case "_globals"
                        ' Example: "_Globals.LoggedInParty.FullName" gives key
                        ' "{{LoggedInParty.FullName}}", and the Replace turns it into
                        ' "{{FullName}}", parsed against the logged-in party. The Contains test
                        ' ignores case, but the Replace is case-sensitive.
                        If key.ToLower.Contains("loggedinparty") Then
                            key = key.Replace("LoggedInParty.", "")
                            If String.Compare(fieldDefault.FieldName, "SignatureFile", StringComparison.OrdinalIgnoreCase) = 0 Then
                                'HACK: Global party is not reading the signature proper
                                selectedFieldValue = Globals.LoggedInParty.Signature
                            Else
                                selectedFieldValue = Me.Parse(Globals.LoggedInParty, key)
                            End If

                        End If
                        ' The image is written to a temporary file, inserted as an inline picture
                        ' over the field's range at 50 percent scale with the field name as
                        ' alternative text, and then the file and the form field are deleted.
                        If String.Compare(fieldDefault.FieldName, "SignatureFile", StringComparison.OrdinalIgnoreCase) = 0 Then
                            field.Result = ""
                            If Not selectedFieldValue Is Nothing Then
                                Dim Signature As String = IO.Path.GetTempFileName
                                DirectCast(selectedFieldValue, System.Drawing.Image).Save(Signature)
                                Dim shape As InlineShape = _doc.InlineShapes.AddPicture(Signature, , True, field.Range)
                                shape.ScaleWidth = 50
                                shape.ScaleHeight = 50
                                shape.AlternativeText = fieldDefault.FieldName
                                Try
                                    IO.File.Delete(Signature)
                                Catch ex3 As Exception
                                End Try
                                field.Delete()
                                filled = True
                            End If
                        ElseIf Not selectedFieldValue Is Nothing Then
                            ' With a format, integer, decimal and datetime values are converted
                            ' and formatted. Other types, or no format at all, use ToString. A
                            ' value that cannot be converted makes CInt, CDec or CDate throw.
                            If fieldDefault.FieldFormat.Length > 0 Then
                                Select Case fieldDefault.FieldType.ToLower
                                    Case "integer"
                                        field.Result = CInt(selectedFieldValue).ToString(fieldDefault.FieldFormat)
                                        filled = True
                                    Case "decimal"
                                        field.Result = CDec(selectedFieldValue).ToString(fieldDefault.FieldFormat)
                                        filled = True
                                    Case "datetime"
                                        field.Result = CDate(selectedFieldValue).ToString(fieldDefault.FieldFormat)
                                        filled = True
                                    Case Else
                                        field.Result = selectedFieldValue.ToString
                                        filled = True
                                End Select
                            Else
                                field.Result = selectedFieldValue.ToString
                                filled = True
                            End If
                        End If
                    Case Else
                        ' Every report object of the matching type is processed. For text fields,
                        ' a later match overwrites the result written by an earlier one.
                        For Each oFENRIZABaseClassItem As FENRIZABaseClassItem In Me.ReportObjects
                            If Not oFENRIZABaseClassItem Is Nothing AndAlso String.Compare(oFENRIZABaseClassItem.GetType.FullName, objectType, True) = 0 Then
                                ' Keys ending in "SignatureFile" are parsed as "Signature", so
                                ' Parse returns the image rather than the file property.
                                selectedFieldValue = Me.Parse(oFENRIZABaseClassItem, key.Replace("SignatureFile", "Signature"))
                                If String.Compare(fieldDefault.FieldName, "SignatureFile", StringComparison.OrdinalIgnoreCase) = 0 Then
                                    If selectedFieldValue IsNot Nothing Then
                                        Dim Signature As String = IO.Path.GetTempFileName
                                        DirectCast(selectedFieldValue, System.Drawing.Image).Save(Signature)
                                        Dim shape As InlineShape = _doc.InlineShapes.AddPicture(Signature, , True, field.Range)
                                        shape.ScaleWidth = 50
                                        shape.ScaleHeight = 50
                                        shape.AlternativeText = fieldDefault.FieldName
                                        Try
                                            IO.File.Delete(Signature)
                                        Catch ex3 As Exception

                                        End Try
                                        field.Delete()
                                        filled = True
                                    End If
                                Else

                                    If fieldDefault.FieldFormat.Length > 0 Then
                                        Select Case fieldDefault.FieldType.ToLower
                                            Case "integer"
                                                field.Result = CInt(selectedFieldValue).ToString(fieldDefault.FieldFormat)
                                                filled = True
                                            Case "decimal"
                                                field.Result = CDec(selectedFieldValue).ToString(fieldDefault.FieldFormat)
                                                filled = True
                                            Case "datetime"
                                                ' A DateTime.MinValue date leaves the field
                                                ' untouched but still counts as filled, so it does
                                                ' not get the five-space blank below. Dates on or
                                                ' before 1901-01-01 print as that date in the field
                                                ' format; for example, 1900-05-01 with format
                                                ' "MM/dd/yyyy" gives "01/01/1901".
                                                If CDate(selectedFieldValue) > Date.MinValue Then
                                                    field.Result = If(Convert.ToDateTime(selectedFieldValue) <= New Date(1901, 1, 1), New Date(1901, 1, 1).ToString(fieldDefault.FieldFormat), CDate(selectedFieldValue).ToString(fieldDefault.FieldFormat))
                                                    filled = True
                                                Else
                                                    filled = True
                                                End If
                                            Case Else
                                                ' Without a format, a datetime at or before
                                                ' 1901-01-01 prints as the literal "1/1/1901". Every
                                                ' other value uses ToString.
                                                field.Result = If(fieldDefault.FieldType.ToLower <> "datetime" OrElse Convert.ToDateTime(selectedFieldValue) > New Date(1901, 1, 1), selectedFieldValue.ToString, "1/1/1901")
                                                filled = True
                                        End Select
                                    Else
                                        field.Result = If(fieldDefault.FieldType.ToLower <> "datetime" OrElse Convert.ToDateTime(selectedFieldValue) > New Date(1901, 1, 1), selectedFieldValue.ToString, "1/1/1901")
                                        filled = True
                                    End If
                                End If
                            End If
                        Next
                End Select

                ' Five spaces keep the form field visibly blank instead of showing template text.
                ' A failure while writing them is ignored.
                If Not filled AndAlso selectedFieldValue Is Nothing Then
                    selectedFieldValue = "     "
                    Try
                        If Not field Is Nothing Then
                            field.Result = selectedFieldValue.ToString
                        End If
                    Catch ex2 As Exception
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reopens the stored document in a new Word instance and replaces the form field that matches
    ''' the query save's party role with that query save's signature image. The document is then
    ''' stored back and the temporary file deleted. A querySaveId of 0 does nothing.
    ''' </summary>
    Public Sub ApplySignature(ByVal querySaveId As Integer) Implements IReport.ApplySignature
        If querySaveId = 0 Then
            Return
        End If
        Dim fieldName As String = String.Empty
        _app = New Application
        Dim tempFile As String = GetTemporaryFilePath()
        Me.QuerySaveHeader.Document.WriteBlobToFilePath(tempFile)
        _doc = Me.WordApp.Documents.Open(tempFile)
        ' Because _app is WithEvents, the Save below raises _app_DocumentBeforeSave. Unless
        ' _initialSave is True, the handler may docket or prompt at that point.
        _doc.Protect(-1)
        _doc.Save()

        Try
            Dim signatureFile As String = String.Empty
            Using qs As New cQuerySave(Nothing, Nothing)
                qs.Load(querySaveId)
                Using qf As New cQueryField(Nothing, Nothing)
                    qf.Load(qs.QueryFieldID)
                    If String.Compare(qf.FieldType, "signature", True, Globalization.CultureInfo.CurrentUICulture) = 0 Then
                        Dim partyId As Integer = 0
                        ' A tblParty source gives the party ID directly. A tblCaseParty source is
                        ' resolved through the case's parties, so CaseObject must be set.
                        If String.Compare(qs.SourceTableName, "tblParty", True, Globalization.CultureInfo.CurrentUICulture) = 0 Then
                            partyId = qs.SourceTableID
                        ElseIf String.Compare(qs.SourceTableName, "tblCaseParty", True, Globalization.CultureInfo.CurrentUICulture) = 0 Then
                            partyId = Me.CaseObject.CaseParties(qs.SourceTableID).PartyID
                        End If
                        If partyId > 0 Then
                            ' Select Case takes the first role that matches in this order:
                            ' defendant, plaintiff, judge, defendant attorney, plaintiff attorney,
                            ' officer. A party holding several roles therefore gets the first one.
                            Select Case partyId
                                Case Me.CaseObject.FirstDefendantID
                                    signatureFile = "Case.FirstDefendant.SignatureFile"
                                Case Me.CaseObject.FirstPlaintiffID
                                    signatureFile = "Case.FirstPlaintiff.SignatureFile"
                                Case Me.CaseObject.JudgeID
                                    signatureFile = "Case.Judge.SignatureFile"
                                Case Me.CaseObject.DefendantAttorneyID
                                    signatureFile = "Case.DefendantAttorney.SignatureFile"
                                Case Me.CaseObject.PlaintiffAttorneyID
                                    signatureFile = "Case.PlaintiffAttorney.SignatureFile"
                                Case Me.CaseObject.OfficerID
                                    signatureFile = "Case.Officer.SignatureFile"
                            End Select

                            Dim helptext As String = String.Empty
                            For Each ff As FormField In Me.WordDocument.FormFields
                                If ff.HelpText.Length = 0 Then
                                    helptext = ff.Result
                                Else
                                    helptext = ff.HelpText
                                End If
                                ' Matching ignores case. Only the first matching field is
                                ' replaced, because of the Exit For below. If saving the image
                                ' fails, the search moves on to the next field.
                                If String.Compare(helptext, signatureFile, True, Globalization.CultureInfo.CurrentUICulture) = 0 Then
                                    ff.Result = ""
                                    fieldName = IO.Path.GetTempFileName
                                    Try
                                        qs.GetSignatureImage.Save(fieldName, System.Drawing.Imaging.ImageFormat.Bmp)
                                    Catch ex2 As Exception
                                        Continue For
                                    End Try
                                    With _doc.InlineShapes.AddPicture(fieldName, , True, ff.Range)
                                        .AlternativeText = signatureFile
                                        .ScaleWidth = 50
                                        .ScaleHeight = 50
                                    End With
                                    Try
                                        IO.File.Delete(fieldName)
                                    Catch ex4 As Exception
                                    End Try
                                    ff.Delete()
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End Using
            End Using
            If _app.Version = "14.0" Then
                _app.NormalTemplate.Saved = True
            End If
            ' Quitting with True saves changes. Clearing _app afterwards stops the Finally block
            ' from quitting a second time.
            _app.Quit(True)
            _app = Nothing
        Finally
            ' Runs on every path. After a failure, the file holds whatever was last saved, which
            ' at minimum is the save made right after opening.
            Me.QuerySaveHeader.Document.SaveImage(tempFile, True, True)
            Try
                If tempFile.Length > 0 AndAlso IO.File.Exists(tempFile) Then
                    IO.File.Delete(tempFile)
                End If
            Catch ex3 As Exception
            End Try
            ' Only reached with a live instance when the Try block failed before quitting; in that
            ' case Word is quit without saving.
            If Not _app Is Nothing Then
                If _app.Version = "14.0" Then
                    _app.NormalTemplate.Saved = True
                End If
                _app.Quit(False)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Evaluates a parse key against an object with FENRIZAParser. A parser failure gives "". For
    ''' keys mentioning Signature, the text is turned into an image, first from its ASCII bytes and
    ''' then from Base64, and the result is Nothing when both fail. For any other key, a Nothing
    ''' result becomes "".
    ''' </summary>
    Public Function Parse(ByVal ptTargetObject As Object, ByVal valueToGet As String) As Object
        If ptTargetObject Is Nothing Then
            Throw New ArgumentNullException("ptTargetObject", "Null Target Object Passed to Docket Text Parser on Word Form")
        End If
        Dim bExtractMergeFields As Boolean = False
        Dim getValue As Object
        Using lsFENRIZAParser As New FENRIZALib.FENRIZAParser(False, False)
            lsFENRIZAParser.Text = valueToGet
            lsFENRIZAParser.OwnerObject = ptTargetObject
            Try
                getValue = lsFENRIZAParser.Run(bExtractMergeFields, True)
            Catch ex1 As Exception
                getValue = "" 'If the FENRIZAParser fails, just set the value to nothing.
            End Try
            If valueToGet.EndsWith("SignatureFile", StringComparison.OrdinalIgnoreCase) OrElse valueToGet.Contains("Signature") Then
                Try
                    Dim encoding As System.Text.Encoding = New System.Text.ASCIIEncoding()
                    ' When getValue is Nothing, ToString throws here and again in the Base64
                    ' attempt, so the result ends as Nothing through both catches.
                    Dim imgBytes As Byte() = encoding.GetBytes(getValue.ToString)
                    Dim newImage As System.Drawing.Image = System.Drawing.Image.FromStream(New MemoryStream(imgBytes))
                    getValue = newImage
                Catch ex3 As Exception
                    Try
                        getValue = System.Drawing.Image.FromStream(New MemoryStream(System.Convert.FromBase64String(getValue.ToString)))
                    Catch ex4 As Exception
                        getValue = Nothing
                    End Try
                End Try
            Else
                If getValue Is Nothing Then
                    getValue = ""
                End If
            End If
        End Using
        Return getValue
    End Function

#End Region

#Region " Shared Methods "

    ''' <summary>
    ''' Sets CaseObject and finds or creates the object the report will be filed under. With no
    ''' header yet and a docketing query, it looks for the case's auto docket and its newest
    ''' non-finalized header, or else creates a new auto docket when the case is writable. With a
    ''' header, it resolves the header's source row, from the case or by loading a new instance.
    ''' </summary>
    Public Sub SetDestinationObject(ByVal pCase As cCase) Implements IReport.SetDestinationObject
        _case = pCase
        Dim sClassName As Type = Nothing
        Dim bFoundDocketSource As Boolean = False
        If Me.QuerySaveHeader Is Nothing Then
            If Me.DestinationObject Is Nothing AndAlso _query.DocketCodeID > 0 Then
                'The query is on a docket but we do not have a destination object
                Dim sourceObject As FENRIZABaseClassItem = Nothing
                ' Only the first query field flagged as an auto-docket source is used. If none is
                ' flagged, sourceObject stays Nothing and creating a new docket below fails at
                ' sourceObject.ID.
                For Each qf As cQueryField In _query.QueryFields
                    If qf.AutoDocketSource Then
                        sourceObject = qf.SourceObject
                        Exit For
                    End If
                Next

                If Not pCase Is Nothing Then
                    ' bCaseWritable gates every docket write below.
                    Dim bCaseWritable As Boolean = Not pCase.IsReadOnly
                    'The case exists so find the docket
                    Dim bFoundReusableHeader As Boolean = False
                    Dim querySaveHeaders1 As New cQuerySaveHeaders(Globals.Database, Globals)
                    Dim cd As cCaseDocket = pCase.CaseDockets.FindAutoDocket(sourceObject, _query.DocketCodeID)
                    If Not cd Is Nothing Then
                        querySaveHeaders1.LoadBySourceTableNameSourceTableIDQueryID(cd.GetTableName, cd.ID, _query.QueryID)
                        ' Newest first, and only the first non-finalized header is taken,
                        ' preferring the case's own copy of it.
                        querySaveHeaders1.Sort("ID DESC")
                        For Each qsh As cQuerySaveHeader In querySaveHeaders1
                            If qsh.eFinalizeStatus <> enumFinalizeStatus.Finalized Then
                                Dim bFoundSelf As Boolean = False
                                If Not pCase Is Nothing Then
                                    If pCase.QuerySaveHeaders.Contains(qsh.QuerySaveHeaderID) Then
                                        Me.QuerySaveHeader = pCase.QuerySaveHeaders(qsh.QuerySaveHeaderID)
                                        bFoundReusableHeader = True
                                        bFoundSelf = True
                                        Exit For
                                    End If
                                End If
                                If Not bFoundSelf Then
                                    Me.QuerySaveHeader = qsh
                                    bFoundReusableHeader = True
                                End If
                                Exit For
                            Else
                                'Do nothing because there are no draft query saves present
                            End If
                        Next
                    End If
                    If bFoundReusableHeader Then
                        ' Taken out of the temporary collection before that collection is disposed
                        ' further down.
                        querySaveHeaders1.Remove(Me.QuerySaveHeader)
                        ' The table name maps to a class name: "tblCaseDocket" becomes
                        ' FENRIZA.Court.Business.cCaseDocket. Every "tbl" in the name is
                        ' replaced.
                        sClassName = cGlobal.GetTypeByFullName(String.Format("FENRIZA.Court.Business.{0}", Me.QuerySaveHeader.SourceTableName.Replace("tbl", "c")))
                        Me.DestinationObject = pCase.GetChild(sClassName, Me.QuerySaveHeader.SourceTableID, True)
                        ' When the row is not among the case's children, a new instance is built
                        ' by reflection with the database and global class as constructor
                        ' arguments and loaded by ID. The flag marks that this instance is the
                        ' report's to dispose.
                        If Me.DestinationObject Is Nothing Then
                            bDisposeDestinationObject = True
                            Dim oParams As New List(Of Object)


                            oParams.Add(_query._DB)
                            oParams.Add(_query.GlobalClass)
                            Me.DestinationObject = CType(cGlobal.CreateInstance(sClassName, oParams.ToArray), FENRIZABaseClassItem)
                            Me.DestinationObject.Load(Me.QuerySaveHeader.SourceTableID)
                            oParams.Clear()
                        End If
                        If _query.AutoDocketImage Then
                            If bCaseWritable Then
                                ' Expects the destination to be a cCaseDocket. For any other type
                                ' TryCast gives Nothing and the next line throws.
                                _query.QueryAutoDocket = TryCast(Me.DestinationObject, cCaseDocket)
                                _query.QueryAutoDocket.DocumentCount = -1
                                _query.QueryAutoDocket.Save()
                            End If
                        End If
                    End If
                    querySaveHeaders1.Dispose()
                    ' Reached when no reusable header was found, whether or not the docket exists.
                    ' A new auto docket is created only for a writable case.
                    If (Me.QuerySaveHeader Is Nothing) Then
                        'Can not find the docket, so create a docket if we are allowed to
                        If bCaseWritable Then
                            'Add the AutoDocket
                            _query.QueryAutoDocket = pCase.CaseDockets.CreateNew
                            Dim docketDocketCode As cDocketCode = pCase.GlobalClass.DocketCodes(_query.DocketCodeID)
                            With _query.QueryAutoDocket
                                .SourceTableID = sourceObject.ID
                                .SourceTableName = sourceObject.GetTableName
                                .DocketCodeID = _query.DocketCodeID
                                ' A reference number is assigned only when the court type allows
                                ' it and the docket code exists in the global list with its own
                                ' flag set.
                                If pCase.CourtType.AssignReferenceNumbers Then
                                    If (Globals.DocketCodes.Contains(_query.DocketCodeID)) AndAlso (DirectCast(Globals.DocketCodes(.DocketCodeID), cDocketCode).AssignReferenceNumbers) Then
                                        .AssignReferenceNumber = True
                                    End If
                                End If
                                Dim parsedvalue As String = docketDocketCode.Parse(sourceObject)
                                'Letting in the log info what was parsed from the message to provide some debugging information
                                .DocketText = parsedvalue
                                ' Parse errors are logged as warnings, but the docket is still
                                ' saved with whatever text was produced.
                                If docketDocketCode.Parser.ErrorCount > 0 Then
                                    pCase.GlobalClass.LogMessage("AutoDocket from " & sourceObject.GetType.Name & " (" & sourceObject.ToString & ") had " & docketDocketCode.Parser.ErrorCount & " error(s) - " & .DocketText & " from Docket Code: " & docketDocketCode.DocketCode & "(ID: " & docketDocketCode.ID & ") Original Docket Text: """ & docketDocketCode.DocketText & """", Nothing, TraceEventType.Warning, False)
                                End If
                                Dim docketDate As Date = Nothing
                                If docketDocketCode.DocketDateDefault <> "" Then
                                    Dim errorMessage As String = docketDocketCode.ParseDate(sourceObject, docketDate)
                                    'Letting in the log info what was parsed from the message to provide some debugging information
                                    If errorMessage.Length > 0 AndAlso errorMessage.Trim <> "1/1/0001 12:00:00 AM" Then
                                        pCase.GlobalClass.LogMessage("AutoDocket DateParsing from " & sourceObject.GetType.Name & " (" & sourceObject.ToString & ") had " & docketDocketCode.Parser.ErrorCount & " error(s) - " & errorMessage & " from Docket Code: " & docketDocketCode.DocketCode & "(ID: " & docketDocketCode.ID & ")", Nothing, TraceEventType.Warning, False)
                                    End If
                                End If
                                ' Comparing with Nothing tests for the default date, so an empty
                                ' or failed date falls back to today's date from the database,
                                ' with the time removed.
                                If docketDate = Nothing Then
                                    docketDate = pCase._DB.GetCurrentDateTime.Date
                                End If
                                .DocketDate = docketDate
                                .Save()
                                If docketDocketCode.PromptDialogue.Trim.Length > 0 Then
                                    MessageBox.Show(docketDocketCode.PromptDialogue, "Benchmark")
                                End If
                            End With
                            ' The new docket becomes the destination only when the query images to
                            ' the docket. Otherwise DestinationObject stays Nothing.
                            If _query.AutoDocketImage Then
                                Me.DestinationObject = _query.QueryAutoDocket
                            End If
                        End If
                    End If
                End If
            End If
        Else
            If Not pCase Is Nothing Then
                sClassName = cGlobal.GetTypeByFullName(String.Format("FENRIZA.Court.Business.{0}", Me.QuerySaveHeader.SourceTableName.Replace("tbl", "c")))
                Dim objectName As String = sClassName.Name
                Me.DestinationObject = pCase.GetChild(sClassName, Me.QuerySaveHeader.SourceTableID, True)
            End If
            ' Also reached without a case. Then sClassName is never resolved and is passed to
            ' CreateInstance as Nothing.
            If Me.DestinationObject Is Nothing Then
                bDisposeDestinationObject = True
                Dim oParams As New List(Of Object)


                oParams.Add(_query._DB)
                oParams.Add(_query.GlobalClass)
                Me.DestinationObject = CType(cGlobal.CreateInstance(sClassName, oParams.ToArray), FENRIZABaseClassItem)
                Me.DestinationObject.Load(Me.QuerySaveHeader.SourceTableID)
                oParams.Clear()
            End If
            sClassName = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Adds the item once (List.Contains uses Equals) and loads query field values from it. Returns
    ''' False only when there is no query, though the item is added either way.
    ''' </summary>
    Public Function AddBaseItem(ByVal pBaseItem As FENRIZABaseClassItem, Optional ByVal bDisposeWhenDone As Boolean = False) As Boolean Implements IReport.AddBaseItem
        If Not Me.ReportObjects.Contains(pBaseItem) Then
            Me.ReportObjects.Add(pBaseItem)
        End If
        If Not Me.Query Is Nothing Then
            Me.Query.LoadQueryFieldsFromItem(pBaseItem, "", True)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Like the first overload, but passes the field name and the signature-required flag on to the
    ''' query.
    ''' </summary>
    Public Function AddBaseItem(ByVal pBaseItem As FENRIZABaseClassItem, ByVal pFieldName As String, Optional ByVal bDisposeWhenDone As Boolean = False, Optional ByVal pbSignatureRequired As Boolean = True) As Boolean Implements IReport.AddBaseItem
        If Not Me.ReportObjects.Contains(pBaseItem) Then
            Me.ReportObjects.Add(pBaseItem)
        End If
        'removed try catch block so that errors will bubble up to user
        If Not Me.Query Is Nothing Then
            Me.Query.LoadQueryFieldsFromItem(pBaseItem, pFieldName, pbSignatureRequired)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Like the first overload, but targets one query field by its ID.
    ''' </summary>
    Public Function AddBaseItem(ByVal pBaseItem As FENRIZABaseClassItem, ByVal pqfID As Integer) As Boolean
        If Not Me.ReportObjects.Contains(pBaseItem) Then
            Me.ReportObjects.Add(pBaseItem)
        End If
        'removed try catch block so that errors will bubble up to user
        If Not Me.Query Is Nothing Then
            Me.Query.LoadQueryFieldsFromItem(pBaseItem, pqfID)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Forwards only a FinalizeStatus change on the current header as FinalizeStatusChanged; every
    ''' other property name is ignored.
    ''' </summary>
    Public Sub HandleBaseItemChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _QuerySaveHeader.PropertyChanged
        Select Case e.PropertyName
            Case "FinalizeStatus"
                RaiseEvent FinalizeStatusChanged(Me, EventArgs.Empty)
        End Select
    End Sub
#End Region

#Region " Events "
    Public Event DataSourceSet As IReport.DataSourceSetEventHandler Implements IReport.DataSourceSet
    Public Event FailedToSetDataSource As IReport.FailedToSetDataSourceEventHandler Implements IReport.FailedToSetDataSource
    Public Event FinalizeStatusChanged As IReport.FinalizeStatusChangedEventHandler Implements IReport.FinalizeStatusChanged
    Public Event QueryAutoDocketFinalized As IReport.QueryAutoDocketFinalizedEventHandler Implements IReport.QueryAutoDocketFinalized
#End Region

#Region " Finalize "

    Public ReadOnly Property Finalizing As Boolean Implements IReport.Finalizing
        Get
            Return _finalizing
        End Get
    End Property

    ''' <summary>
    ''' Stores the open document as the header's finalized document, marks the header finalized and
    ''' can advance and print a linked case process action. It then quits Word and returns True. It
    ''' returns False when already finalizing or when there is no header, and True at once for an
    ''' already finalized header without touching Word.
    ''' </summary>
    Public Function FinalizeReport(ByRef pbFinalizeIncompleteSignatures As Boolean, Optional ByVal autofinalize As Boolean = False, Optional ByVal bSuppressFinalizeStatusCPA As Boolean = False) As Boolean Implements IReport.FinalizeReport
        If Me.Finalizing Then Return False
        Dim error1 As String = String.Empty
        Try
            _finalizing = True
            If QuerySaveHeader Is Nothing Then
                Return False
            End If

            If Me.QuerySaveHeader.eFinalizeStatus = enumFinalizeStatus.Finalized Then
                Return True
            Else
                'Set the Document Extension to DOCF before saving because it won't save 
                'unless the query save cancel save returns true 
                'when Query.DocketDocumentExtension = "DOCF" (believe this is only for update OPF)
                With Me.QuerySaveHeader.Document
                    .DocumentExtension = "DOCF"
                End With
                ' True so that this save of the open document is not treated as a user save to
                ' docket.
                _initialSave = True
                Me.WordDocument.Save()
                Dim pat As cProcessActionType
                Dim saveDoc As String = Me.GetTemporaryFilePath
                ' The Word file is copied to a separate temporary path and the copy is stored,
                ' after which the copy is deleted.
                File.Copy(Me.WordDocument.FullName, saveDoc)
                Me.QuerySaveHeader.Document.SaveImage(saveDoc, True, False)
                If TypeOf (Me.DestinationObject) Is cCaseDocket Then
                    RaiseEvent QueryAutoDocketFinalized(Me, EventArgs.Empty)
                End If
                Me.QuerySaveHeader.Document.Save()
                _initialSave = False

                'Save the Document to get its ID (Primary Key)
                With Me.QuerySaveHeader.Document
                    .Save()
                End With
                Try
                    File.Delete(saveDoc)
                Catch ex2 As Exception
                End Try
                ' Sets the docket's DocumentCount to 1: the destination's when it is a docket,
                ' otherwise the docket that owns the document's parent collection.
                If Not Me.DestinationObject Is Nothing AndAlso TypeOf (Me.DestinationObject) Is cCaseDocket Then
                    CType(Me.DestinationObject, cCaseDocket).DocumentCount = 1
                    Me.DestinationObject.Save()
                ElseIf Not Me.QuerySaveHeader.Document Is Nothing AndAlso Not Me.QuerySaveHeader.Document.ParentCollection Is Nothing AndAlso Not Me.QuerySaveHeader.Document.ParentCollection.ParentItem Is Nothing Then
                    Dim docd As cCaseDocket = TryCast(Me.QuerySaveHeader.Document.ParentCollection.ParentItem, cCaseDocket)
                    If Not docd Is Nothing Then
                        docd.DocumentCount = 1
                        docd.Save()
                    End If
                End If
                With Me.QuerySaveHeader
                    .eFinalizeStatus = enumFinalizeStatus.Finalized
                    .FinalizeByUserID = Globals.Database.CurrentUser.PartyID
                    .FinalizeDate = Globals.Database.GetCurrentDateTime()
                    .QuerySaves.FinalizeQuerySaves()
                    .Save()
                End With

                'Finalize a CPA when finalizing docket
                'Find CPA screen to execute.
                pat = Globals.ProcessActionTypes.GetByProcessActionTypeCode(Query.QueryKey)
                If Not pat Is Nothing Then
                    'Found Document Query for CPA
                    Dim cpa As cCaseProcessAction = Nothing
                    Dim qf As cQueryField = Nothing
                    Dim ooc As cCase = Nothing
                    Dim bOCisTempOpened As Boolean = False
                    ' Runs only when the type has a finalize status and the query has a case
                    ' process action field. That field's value is the action ID, and its case is
                    ' opened temporarily when it is not already open.
                    If pat.FinalizeStatus.Length > 0 AndAlso Query.QueryFields.ContainsQueryFieldOfFieldObjectType(GetType(cCaseProcessAction)) Then
                        qf = Query.QueryFields.GetQueryFieldByFieldObjectType(GetType(cCaseProcessAction))
                        Dim caseid As Integer = cCaseProcessAction.CaseIDByCaseProcessActionID(FENRIZALib.Conversion.CIntFromObj(qf.FieldValue))
                        If Globals.OpenCases.Contains(caseid) Then
                            ooc = CType(Globals.OpenCases.Item(caseid), cGlobal.OpenCaseInfo).CaseObject
                        Else
                            ooc = Globals.OpenGlobalCase(caseid)
                            bOCisTempOpened = True
                        End If
                        cpa = ooc.CaseProcessActions(FENRIZALib.Conversion.CIntFromObj(qf.FieldValue))
                        Dim sFinalizeStatus As String = pat.FinalizeStatus
                        ' A court-type-specific finalize status code, when defined, overrides the
                        ' type's default.
                        If Not cpa Is Nothing AndAlso Not cpa.ParentCase Is Nothing AndAlso Not Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(cpa.ParentCase.CourtTypeID, cpa.ProcessActionTypeID) Is Nothing AndAlso CType(Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(cpa.ParentCase.CourtTypeID, cpa.ProcessActionTypeID), cCourtTypeProcessActionType).FinalizeStatusCode <> String.Empty Then
                            sFinalizeStatus = CType(Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(cpa.ParentCase.CourtTypeID, cpa.ProcessActionTypeID), cCourtTypeProcessActionType).FinalizeStatusCode
                        End If
                        ' The status and execute date change only when the status differs, but the
                        ' action is saved either way.
                        If cpa.ExecuteStatusCode <> sFinalizeStatus Then
                            cpa.ExecuteStatusCode = sFinalizeStatus
                            cpa.ExecuteDate = Globals.Database.GetCurrentDateTime()
                        End If
                        cpa.Save()
                    End If
                    ' Printing goes through PrintReport, which may already quit this Word
                    ' instance.
                    If Not cpa Is Nothing AndAlso pat.PrintOnFinalize AndAlso Not Me.AlreadyPrintedInPrintingFunction Then
                        Me.PrinterName = Printing.GetPrinterInfo(Printing.Printers.Form, Me)
                        Me.PrintReport()
                    End If
                    cpa = Nothing
                    pat = Nothing
                    ' Only a case this method opened is closed again; a case that was already open
                    ' stays open.
                    If Not ooc Is Nothing AndAlso bOCisTempOpened Then
                        Globals.CloseGlobalCase(ooc, False)
                    Else
                        ooc = Nothing
                    End If
                End If

            End If
            ' Word may already have been quit by printing, so errors from Version or Quit are
            ' ignored and _app is cleared in every case.
            Try
                If _app.Version = "14.0" Then
                    _app.NormalTemplate.Saved = True
                End If
                _app.Quit(False)
            Catch ex1 As Exception
            Finally
                _app = Nothing
            End Try
            Return True

        Catch ex As Exception
            Throw
        Finally
            ' Runs on every exit, including the early Return statements, so the re-entry guard
            ' never stays set.
            _finalizing = False
        End Try
    End Function

#End Region

#Region " Events "

    ''' <summary>
    ''' Fills query fields that name an object type but have no source object yet. cParty fields get
    ''' the logged-in user or the case's judge. cCaseParty fields get the case party chosen by
    ''' field-name markers. Subreport fields load their subquery and are resolved recursively.
    ''' Fields with a source already, or with no object type, only take the subreport path.
    ''' </summary>
    Public Sub LoadQueryFieldsAsNecessary(ByVal pCase As cCase, Optional ByRef pcQuery As cQuery = Nothing) Implements IReport.LoadQueryFieldsAsNecessary
        If Not Query Is Nothing Then
            Dim lcQuery As cQuery = Query
            If Not pcQuery Is Nothing Then lcQuery = pcQuery
            Dim sString As String = String.Empty
            Dim cUser As cParty = Nothing
            Dim cpParty As cCaseParty = Nothing
            Dim iiTempID As Integer = 1
            For Each cqf As cQueryField In lcQuery.QueryFields
                If cqf.FieldObject.Length > 0 AndAlso cqf.SourceObject Is Nothing Then
                    ' A cParty field needs a case unless it defaults to the logged-in user. Any
                    ' other default loads the case's judge.
                    If String.Compare(cqf.FieldObject, "FENRIZA.Court.Business.cParty", True) = 0 AndAlso (pCase IsNot Nothing OrElse String.Compare(cqf.FieldDefault, "loggedinuserpartyid", True) = 0) Then
                        'Check Fields
                        If String.Compare(cqf.FieldDefault, "loggedinuserpartyid", True) = 0 Then
                            'Set to logged in Party
                            cUser = New cParty(Globals.Database, Globals)
                            cUser.Load(Globals.Database.CurrentUser.PartyID)
                        Else
                            cUser = New cParty(Globals.Database, Globals)
                            cUser.Load(pCase.JudgeID)
                        End If
                        'Add the baseitem to be filled into the Word Document
                        AddBaseItem(cUser.ToBaseItem, cqf.FieldName, True, True)
                    ElseIf String.Compare(cqf.FieldObject, "FENRIZA.Court.Business.cCaseParty", True) = 0 AndAlso pCase IsNot Nothing Then
                        ' Markers are tested in this order: DEFATT, PLTFATT, DEF, PLTF, PG, VICT,
                        ' WIT. Because "DEFATT" contains "DEF", the attorney tests must come
                        ' first; for example, "DEFATTSIG" takes the attorney branch and "DEFNAME"
                        ' takes the defendant branch.
                        If cqf.FieldName.ToUpper.Contains("DEFATT") Then
                            '"Judge Table" parties fix
                            cpParty = pCase.CaseParties.GetByPartyIDCasePartyType(pCase.DefendantAttorneyID, "ATT")
                            ' With no attorney on the case, a placeholder ATT case party with IDs
                            ' -1, -2 and so on stands in, with no signature required. The counter
                            ' restarts at 1 on each call, including recursive ones.
                            If cpParty Is Nothing Then
                                Dim file As cCaseParty = New cCaseParty(Globals.Database, Globals)
                                file.SuppressDirty = True
                                file.ID = (-1 * iiTempID)
                                file.CasePartyType = "ATT"
                                iiTempID += 1
                                Me.AddBaseItem(file, cqf.FieldName, True, False)
                            Else
                                ' An attorney with subtype "1" has the field's signature
                                ' requirement turned off before it is added.
                                If String.Compare(cpParty.CasePartySubType, "1", True) = 0 Then
                                    cqf.SignatureRequired = False
                                    Me.AddBaseItem(cpParty, cqf.FieldName, False, False)
                                Else
                                    Me.AddBaseItem(cpParty, cqf.FieldName, False, True)
                                End If
                            End If
                        ElseIf cqf.FieldName.ToUpper.Contains("PLTFATT") Then
                            '"Judge Table" parties fix
                            cpParty = pCase.CaseParties.GetByPartyIDCasePartyType(pCase.PlaintiffAttorneyID, "ATT")
                            If cpParty Is Nothing Then
                                Dim file As cCaseParty = New cCaseParty(Globals.Database, Globals)
                                file.SuppressDirty = True
                                file.ID = (-1 * iiTempID)
                                file.CasePartyType = "ATT"
                                iiTempID += 1
                                Me.AddBaseItem(file, cqf.FieldName, True, False)
                            Else
                                If String.Compare(cpParty.CasePartySubType, "1", True) = 0 Then
                                    cqf.SignatureRequired = False
                                    Me.AddBaseItem(cpParty, cqf.FieldName, False, False)
                                Else
                                    Me.AddBaseItem(cpParty, cqf.FieldName, False, True)
                                End If
                            End If
                        ElseIf cqf.FieldName.ToUpper.Contains("DEF") Then
                            cpParty = pCase.CaseParties.GetByPartyIDCasePartyType(pCase.FirstDefendantID, "DEF")
                            If Not cpParty Is Nothing Then
                                Me.AddBaseItem(cpParty.ToBaseItem, cqf.FieldName, False, True)
                            End If
                        ElseIf cqf.FieldName.ToUpper.Contains("PLTF") Then
                            cpParty = pCase.CaseParties.GetByPartyIDCasePartyType(pCase.FirstPlaintiffID, "PLTF")
                            If Not cpParty Is Nothing Then
                                Me.AddBaseItem(cpParty.ToBaseItem, cqf.FieldName, False, True)
                            End If
                        ElseIf cqf.FieldName.ToUpper.Contains("PG") Then
                            cpParty = pCase.CaseParties.GetByCasePartyType("PG")
                            If Not cpParty Is Nothing Then
                                Me.AddBaseItem(cpParty.ToBaseItem, cqf.FieldName, False, True)
                            End If
                        ElseIf cqf.FieldName.ToUpper.Contains("VICT") Then
                            cpParty = pCase.CaseParties.GetByCasePartyType("VICT")
                            If Not cpParty Is Nothing Then
                                Me.AddBaseItem(cpParty.ToBaseItem, cqf.FieldName, False, True)
                            End If
                        ElseIf cqf.FieldName.ToUpper.Contains("WIT") Then
                            cpParty = pCase.CaseParties.GetByCasePartyType("WIT")
                            If Not cpParty Is Nothing Then
                                Me.AddBaseItem(cpParty.ToBaseItem, cqf.FieldName, False, True)
                            End If
                        End If
                    End If
                Else
                    ' The subquery is found by the field name with query type "Subreport". After
                    ' it has been resolved recursively, every field of the current query copies
                    ' its value and type into the subquery field of the same name.
                    If cqf.FieldType.ToLower = "subreport" Then
                        Dim subQuery As cQuery = Globals.Queries.GetByQueryKeyQueryType(cqf.FieldName, "Subreport")
                        If Not subQuery Is Nothing Then
                            LoadQueryFieldsAsNecessary(pCase, subQuery)
                            For Each subqueryField As cQueryField In lcQuery.QueryFields
                                Dim mainQueryField As cQueryField = subQuery.QueryFields.GetByFieldName(subqueryField.FieldName)
                                If Not mainQueryField Is Nothing Then
                                    mainQueryField.FieldValue = subqueryField.FieldValue
                                    mainQueryField.FieldType = subqueryField.FieldType
                                End If
                            Next
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Prints each multi-print run in turn when multi-print is enabled, otherwise the single
    ''' document with the stored copies, collation and page range. The assignment on the first line
    ''' stores False, as the property setter does for any value.
    ''' </summary>
    Public Sub PrintReport() Implements IReport.PrintReport
        Me.AlreadyPrintedInPrintingFunction = True 'Added Block because print was happening twice in word report
        If Me.MultiReportObject.Enabled Then
            For x As Integer = 1 To Me.MultiReportObject.RunCount
                Me.PrintReport(x)
            Next
        Else
            Me.PrintToPrinter(Me.NumberCopies, Me.Collate, Me.FromPage, Me.ToPage)
        End If
    End Sub

    ''' <summary>
    ''' Opens the stored document in a new Word instance when none is open, prints, and quits Word
    ''' without saving. _doc is cleared, but _app still refers to the quit instance.
    ''' </summary>
    Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer) Implements IReport.PrintToPrinter
        If WordDocument Is Nothing Then
            Dim tempFile As String = GetTemporaryFilePath()
            Me.QuerySaveHeader.Document.WriteBlobToFilePath(tempFile)
            _app = New Microsoft.Office.Interop.Word.Application
            _doc = Me.WordApp.Documents.Open(tempFile)
        End If
        ' Both bounds must be positive. For example, 2 and 5 print pages "2-5", while 0 and 5
        ' print the whole document.
        If startPageN > 0 AndAlso endPageN > 0 Then
            Me.WordDocument.PrintOut(Range:=WdPrintOutRange.wdPrintRangeOfPages, Pages:=String.Format("{0}-{1}", startPageN, endPageN), Copies:=nCopies, Collate:=collated)
        Else
            Me.WordDocument.PrintOut(Copies:=nCopies, Collate:=collated)
        End If
        ' Word prints in the background by default, so the pause before Quit gives the job time to
        ' leave Word.
        System.Threading.Thread.Sleep(3000)
        Me.AlreadyPrintedInPrintingFunction = False
        If Me.WordApp.Version = "14.0" Then
            Me.WordApp.NormalTemplate.Saved = True
        End If
        Me.WordApp.Quit(False)
        Me._doc = Nothing
    End Sub

    ''' <summary>
    ''' Same as PrintToPrinter but leaves Word and the document open, so the multi-print runs can
    ''' refill and print the same document again.
    ''' </summary>
    Public Sub PrintToPrinterNoQuit(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
        If WordDocument Is Nothing Then
            Dim tempFile As String = GetTemporaryFilePath()
            Me.QuerySaveHeader.Document.WriteBlobToFilePath(tempFile)
            _app = New Microsoft.Office.Interop.Word.Application
            _doc = Me.WordApp.Documents.Open(tempFile)
        End If
        If startPageN > 0 AndAlso endPageN > 0 Then
            Me.WordDocument.PrintOut(Range:=WdPrintOutRange.wdPrintRangeOfPages, Pages:=String.Format("{0}-{1}", startPageN, endPageN), Copies:=nCopies, Collate:=collated)
        Else
            Me.WordDocument.PrintOut(Copies:=nCopies, Collate:=collated)
        End If
        System.Threading.Thread.Sleep(3000)
        Me.AlreadyPrintedInPrintingFunction = False
    End Sub


    ''' <summary>
    ''' Not supported for Word reports; always returns False.
    ''' </summary>
    Public Function RefillReport(Optional ByVal pDT As System.Data.DataTable = Nothing) As Boolean Implements IReport.RefillReport
        Return False
    End Function

    ''' <summary>
    ''' Not supported for Word reports; always returns Nothing.
    ''' </summary>
    Public Function ExportToStream(ByVal format As IReport.ExportFormatType) As IO.Stream Implements IReport.ExportToStream
        Return Nothing
    End Function

    ''' <summary>
    ''' Not supported for Word reports; does nothing.
    ''' </summary>
    Public Sub ExportToDisk(ByVal format As IReport.ExportFormatType, ByVal fileName As String) Implements IReport.ExportToDisk
    End Sub

#End Region

#Region " DeleGates "

    ''' <summary>
    ''' Converts the saved Word document to PDF with Aspose, then to PDF/A, and dockets it against
    ''' the current case with the query's docket code and description. Off the control's thread it
    ''' re-invokes itself through _delThreadSaver with the _activeProcess field. That branch does
    ''' not pass on the result, so it returns False.
    ''' </summary>
    Private Function DocketWordDoc(ByVal WordDoc As Microsoft.Office.Interop.Word.Document, Optional ByVal activeProcess As cCaseProcessAction = Nothing) As Boolean
        If Me.InvokeRequired Then
            'Get away from Word Thread (Shouldn't be needed if Aspose is used, 
            'but there were some errors with Word shutting down, typically when switching branches to VSS or loading a new 
            'database somehow messing up setting the thread AppartmentState to STA if the new database
            'has no SmartTouch users and so CourtGlobal gets set to Isolated mode (at the 'very end' of 'Filling the Global Arrays')
            Me.Invoke(_delThreadSaver, WordDoc, _activeProcess)
        Else
            Try
                ' A protected document is unprotected with an empty password before saving.
                ' Failures are ignored.
                If WordDoc.ProtectionType <> WdProtectionType.wdNoProtection Then
                    WordDoc.Unprotect(String.Empty)
                End If
            Catch ex As Exception
            End Try
            WordDoc.Save()
            Dim docHandle As String = WordDoc.FullName
            Dim imageValue() As Byte
            ' FileShare.ReadWrite lets the file be read while Word still holds it open.
            Using fs As New IO.FileStream(docHandle, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                ' A VB array bound of 16384 gives 16385 bytes, which is the chunk size used for
                ' each read until Read returns 0.
                Dim imageData(16384) As Byte
                Dim readByte As Integer = fs.Read(imageData, 0, imageData.Length)
                Using ms As New MemoryStream()
                    While readByte > 0
                        ms.Write(imageData, 0, readByte)
                        readByte = fs.Read(imageData, 0, imageData.Length)
                    End While
                    ms.Position = 0
                    Dim wDoc As Aspose.Words.Document = New Aspose.Words.Document(ms)
                    Using pdfMS As New System.IO.MemoryStream()
                        wDoc.Save(pdfMS, Aspose.Words.SaveFormat.Pdf)
                        imageValue = pdfMS.ToArray
                    End Using
                End Using
            End Using
            imageValue = FENRIZA.Shared.ImageManipulation.PDFHelper.PDFToPDFA(imageValue, True, False)
            Dim docketText As String = String.Empty
            Dim caseID As Integer
            Dim docketCodeID As Integer
            ' Without a case or a query, the case ID and docket code ID stay 0 and the docket text
            ' stays empty.
            If Not Me.CaseObject Is Nothing Then caseID = Me.CaseObject.ID
            If Not Me.Query Is Nothing Then
                docketCodeID = Me.Query.DocketCodeID
                docketText = Me.Query.Description
            End If

            If cDocketReport.DocketWordReport(imageValue, caseID, docketCodeID, docketText, activeProcess) Then
                ' DefaultDesktopOnly shows the box on the active desktop, so it appears even while
                ' Word has focus.
                MessageBox.Show("Document saved to docket. Please close Word Application", "Save Complete", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                Me._docketed = True
                Return True
            Else
                Return False
            End If
        End If
    End Function

#End Region

#Region " IDisposable Support "
    ''' <summary>
    ''' Releases the options' Word instance through Dispose(True) and skips finalization.
    ''' </summary>
    Public Overloads Sub Dispose()
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Quits the Word instance that ReportPrintOptions started for the printer.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit disposal quits that instance. The report's own _app is not touched
        ' here.
        Dim lOptions As ReportPrintOptions = TryCast(Me._PrintOptions, ReportPrintOptions)
        If disposing AndAlso lOptions IsNot Nothing AndAlso lOptions._app IsNot Nothing Then
            lOptions._app.Quit(False)
            lOptions._app = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region
    ''' <summary>
    ''' Runs for every save in the report's current Word instance. After the initial save, a query
    ''' with a docket code is docketed without asking; otherwise the user is asked. Cancel and
    ''' SaveAsUI are left unchanged, so Word's own save still goes ahead after docketing.
    ''' </summary>
    Private Sub _app_DocumentBeforeSave(ByVal WordDoc As Document, ByRef SaveAsUI As Boolean, ByRef Cancel As Boolean) Handles _app.DocumentBeforeSave
        If _initialSave Then
            'This is the iniitial save writing the change from the original template to each document
        Else
            Dim isDocket As Boolean = False
            If Me.Query IsNot Nothing AndAlso Me.Query.DocketCodeID > 0 Then
                isDocket = True
            Else
                isDocket = MessageBox.Show("Would you like to docket this Document?", "Add Document to Docket?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            End If
            If isDocket Then
                ' Calling the delegate directly runs DocketWordDoc on this thread, and that method
                ' marshals itself to the control's thread when needed.
                _delThreadSaver.Invoke(WordDoc, _activeProcess)
                ' After docketing, the docket code's prompt text is shown when it has any. The
                ' lookup uses the query's docket code, even when the user chose to docket a query
                ' that has none.
                If Globals.DocketCodes.Item(Query.DocketCodeID) IsNot Nothing Then
                    If CType(Globals.DocketCodes.Item(Query.DocketCodeID), cDocketCode).PromptDialogue.Trim.Length > 0 Then
                        MessageBox.Show(CType(Globals.DocketCodes.Item(Query.DocketCodeID), cDocketCode).PromptDialogue, "Benchmark")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the printing of a multiple report based on the instance of a multi-report.
    ''' </summary>
    ''' <param name="multiruncount">The number of instances of the report to be run in a multirun.</param>
    ''' <remarks></remarks>
    Public Sub PrintReport(ByVal multiruncount As Integer) Implements IReport.PrintReport
        ' For each multi-print field picked for this run, the query field it maps to through
        ' MultiPrintQueryFieldID has its old source removed from the report objects and replaced
        ' by the run's item. For example, with run 2 picking partyB for field 7 and field 7
        ' mapping to field 9, field 9's old source is removed and partyB is added under field 9's
        ' name. The main document is then refilled and printed without quitting Word.
        Dim queryField As cQueryField = Nothing
        Dim selectedItemSortList As SortedList(Of Integer, FENRIZABaseClassItem) = MultiReportObject.SelectedItems(multiruncount)
        For Each multiQueryFieldID As Integer In selectedItemSortList.Keys
            queryField = Me.Query.QueryFields(Me.Query.QueryFields(multiQueryFieldID).MultiPrintQueryFieldID)
            RemoveBaseItem(queryField.SourceObject)
            queryField.SourceObject = Nothing
            Me.AddBaseItem(selectedItemSortList(multiQueryFieldID), queryField.FieldName, False, queryField.Required)
        Next
        FillReport(CType(Nothing, System.Data.DataTable))
        PrintToPrinterNoQuit(Me.NumberCopies, Me.Collate, Me.FromPage, Me.ToPage)
    End Sub
    ''' <summary>
    ''' Nothing is ignored. List.Remove takes out only the first equal entry, so an item added twice
    ''' stays once.
    ''' </summary>
    Public Sub RemoveBaseItem(ByVal pbaseitem As FENRIZABaseClassItem)
        If pbaseitem Is Nothing Then
        Else
            Reportobjects.Remove(pbaseitem)
        End If
    End Sub
End Class
