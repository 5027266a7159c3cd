' Wraps a Crystal ReportDocument around a court query: the constructor loads the .rpt named after
' the query key, and the query's fields decide when the report can run and what its formulas show.
' Those fields are filled from report objects, case data, saved query values and user dialogs.
' RunReport prepares a run: it chooses the destination object, creates or reuses a query save
' header with one query save per field, and may ask the user for input. FillReport then runs the
' query and binds the result to the main report and its subreports. FinalizeReport turns the run
' into a stored document image on the destination docket and updates related case records. The
' steps share the query, the header, the report object list with its parallel dispose flags, and
' the multi-print object, and Dispose releases what the report owns.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.IO
Imports System.Text
Imports pb = FENRIZA.Court.Business
Imports FENRIZALib
Imports FENRIZALib.Conversion

''' <summary>
''' Inherits the Crystal ReportDocument, so the base handles loading, data binding, printing and
''' export. PrintToPrinter, ExportToStream, ExportToDisk and Dispose are overridden or overloaded
''' here, so signatures, PDF/A conversion and cleanup happen around the base calls.
''' </summary>
Public Class cReport
	Inherits ReportDocument
	Implements IReport

    ''' <summary>
    ''' Shared across every instance. Each constructor overwrites it with the passed global object
    ''' or the court default, so the most recently constructed report decides what all instances
    ''' read through Globals.
    ''' </summary>
    Public Shared Globals As pb.cGlobal = Nothing
	''' <summary>
	''' The query whose key names the .rpt file and whose fields drive readiness, formulas and data.
	''' It is set once in the constructor and released to Nothing at the end of Dispose.
	''' </summary>
	Private _Query As pb.cQuery = Nothing
	''' <summary>
	''' Cached readiness. FillReport sets it after the data source is bound, and IsReady sets it
	''' once the fields are set; this class never sets it back to False.
	''' </summary>
	Private _Ready As Boolean = False
	''' <summary>
	''' When True, Dispose clears the query's field values, so a later report on the same query
	''' starts from empty fields.
	''' </summary>
	Private _ClearQueryFields As Boolean = True
	''' <summary>
	''' ReportObjects and ReportObjectsDispose are parallel lists: the flag at index i tells Dispose
	''' whether to dispose the item at index i. AddBaseItem appends to both together, RemoveBaseItem
	''' removes the same index from both, and the ReportObjects setter rebuilds the flags, so any
	''' new code that changes one list must change the other in step.
	''' </summary>
	Private _ReportObjects As List(Of FENRIZABaseClassItem) = Nothing
	''' <summary>
	''' Created with the instance, unlike _ReportObjects, so flags can be appended before the
	''' ReportObjects getter has created the item list.
	''' </summary>
	Private ReportObjectsDispose As List(Of Boolean) = New List(Of Boolean)
	''' <summary>
	''' The item that the query save header and its document attach to, often a case docket. It is
	''' set by the constructor, SetDestinationObject or callers, and Dispose disposes it only when
	''' bDisposeDestinationObject is True.
	''' </summary>
	Private _DestinationObject As FENRIZABaseClassItem = Nothing
	''' <summary>
	''' Declared WithEvents, so its PropertyChanged reaches HandleBaseItemChanged. Assigning a new
	''' header through the property moves that subscription to the new object, and Dispose assigns
	''' Nothing to drop it.
	''' </summary>
	Private WithEvents _QuerySaveHeader As pb.cQuerySaveHeader = Nothing
	''' <summary>
	''' NumberCopies, Collate, FromPage and ToPage are passed unchanged to PrintToPrinter by both
	''' PrintReport overloads.
	''' </summary>
	Private _NumberCopies As Short = 1
	Private _PrinterName As String = String.Empty
	Private _Collate As Boolean = True
	Private _FromPage As Integer = 0
	Private _ToPage As Integer = 0
	''' <summary>
	''' Set by PrintReport. FinalizeReport checks it, so a report already printed is not printed
	''' again when the process action type asks for printing on finalize.
	''' </summary>
	Private _AlreadyPrintedInPrintingFunction As Boolean = False
    ''' <summary>
    ''' Reentrancy guard for FinalizeReport, set at its start and reset in its Finally block.
    ''' </summary>
    Private _finalizing As Boolean = False
    ''' <summary>
    ''' Full path of the loaded .rpt, built in the constructors and quoted in every error message
    ''' this class throws.
    ''' </summary>
    Private _ReportPath As String
    ''' <summary>
    ''' Public backing field of DisposeDestinationObject. SetDestinationObject sets it to True
    ''' whenever it creates and loads the destination itself instead of taking the case's child.
    ''' </summary>
    Public bDisposeDestinationObject As Boolean
    ''' <summary>
    ''' When True, SetDestinationObject treats a read-only case as writable when it handles auto
    ''' dockets.
    ''' </summary>
    Public bBypassCaseReadOnly As Boolean = False
    ''' <summary>
    ''' Set by FinalizeReport when tif pages from other dockets are to be appended, and reset there
    ''' once they have been appended.
    ''' </summary>
    Public bAppendCaseDockets As Boolean = False
    ''' <summary>
    ''' Judge party that replaces the case's judge in LoadQueryFieldsAsNecessary and
    ''' GetJudgeSignature. The overload of RunReport that runs without user input sets it.
    ''' </summary>
    Private _overrideJudgeParty As cParty = Nothing

    ''' <summary>
    ''' Raised with the first table of the query result after the main report is bound on the query
    ''' path of SetDataSources. It is not raised when the caller passes its own table.
    ''' </summary>
    Public Event DataSourceSet As IReport.DataSourceSetEventHandler Implements IReport.DataSourceSet

    Public Event FinalizeStatusChanged As IReport.FinalizeStatusChangedEventHandler Implements IReport.FinalizeStatusChanged

    ''' <summary>
    ''' Raised only when binding fails on the retry in SetDataSources. SetDataSources then returns
    ''' without an exception, and no subreport is bound.
    ''' </summary>
    Public Event FailedToSetDataSource As IReport.FailedToSetDataSourceEventHandler Implements IReport.FailedToSetDataSource

    ''' <summary>
    ''' Shared, so a listener attached once hears about every report that completes FinalizeReport;
    ''' the finalized header is the sender.
    ''' </summary>
    Public Shared Event SharedFinalizeStatusChanged(sender As Object, e As EventArgs)

	''' <summary>
	''' Relays only a FinalizeStatus change on the current query save header, as this report's
	''' FinalizeStatusChanged; other property changes are ignored. When the header is already
	''' finalized, FinalizeReport pushes a refresh through this path by raising the header's own
	''' event.
	''' </summary>
	Public Sub HandleBaseItemChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _QuerySaveHeader.PropertyChanged
		Dim propName As String = e.PropertyName

		Select Case propName
			Case "FinalizeStatus"
				RaiseEvent FinalizeStatusChanged(Me, EventArgs.Empty)

		End Select
	End Sub

	''' <summary>
	''' Builds a report for a query with no destination object or header. Globals is replaced first
	''' because both the path to the .rpt and FillReport read it. A Nothing query throws before any
	''' file is touched.
	''' </summary>
	Public Sub New(ByVal pcQuery As pb.cQuery, Optional ByVal icpGlobal As pb.cGlobal = Nothing)
		Dim ixTmp As Integer

        If Not icpGlobal Is Nothing Then
            Globals = icpGlobal
        Else
            Globals = CourtGlobal.Globals
        End If

		Try
			' If the first call throws, the call is tried once more with the same argument; a
			' second failure leaves the constructor with that exception.
			EnableEventLog(CType(0, EventLogLevel))
		Catch
			EnableEventLog(CType(0, EventLogLevel))
		End Try

		If pcQuery Is Nothing Then Throw New ArgumentNullException("NULL Query Object Passed to cReport")

		_Query = pcQuery

		'Load the appropriate report
		_ReportPath = Globals.Settings.DefaultReportPath & _
		   pcQuery.QueryKey & ".rpt"

        ' The report file is the default report folder followed directly by the query key and
        ' ".rpt": folder text "R\" and key "ABC" give "R\ABC.rpt". No separator is added, so the
        ' folder setting needs its own trailing one. Loading is tried up to ten times and each
        ' failure is kept in ex, so the thrown error carries the last failure's message and inner
        ' exception.
        ixTmp = 0
        Dim Success As Boolean = False
        Dim ex As Exception = Nothing

        While ixTmp < 10 AndAlso Success = False
            Try
                ixTmp += 1
                ' OpenReportByTempCopy loads the report through a temporary copy of the .rpt
                ' instead of opening the file itself.
                Load(_ReportPath, OpenReportMethod.OpenReportByTempCopy)

                Success = True
            Catch exLoop As Exception
                ex = exLoop
                'do nothing - try again
            End Try
        End While

        ' Success is False here only when all ten attempts failed, so ex is never Nothing at this
        ' point.
        If Success = False Then
            Throw New ApplicationException("Failure Loading Report: """ & _ReportPath & """ for " & Me.QueryInfo & " - " & ex.Message, ex)
        End If

        ' Turns off saved data, the preview picture, saved summaries and dummy data, so output
        ' comes only from the data source bound in FillReport.
        With Me.ReportOptions
            .EnableSaveDataWithReport = False
            .EnableSavePreviewPicture = False
            .EnableSaveSummariesWithReport = False
            .EnableUseDummyData = False
        End With

        ' FillReport returns False without side effects while the query fields are not all set.
        ' The report then waits until IsReady or RefillReport is called after RunReport has filled
        ' them.
        FillReport()
    End Sub

	''' <summary>
	''' Same as the first constructor, but also takes the destination object and an existing header.
	''' _Query must be set before QuerySaveHeader, because the header setter loads saved values into
	''' the query only when both are present. That loading is what can let FillReport at the end
	''' succeed.
	''' </summary>
	Public Sub New(ByVal pcQuery As pb.cQuery, ByVal pDestinationObject As FENRIZABaseClassItem, Optional ByVal icpGlobal As pb.cGlobal = Nothing, Optional ByVal pquerysaveheader As pb.cQuerySaveHeader = Nothing)
		Dim ixTmp As Integer

        If Not icpGlobal Is Nothing Then
            Globals = icpGlobal
        Else
            Globals = CourtGlobal.Globals
        End If

		Try
			EnableEventLog(CType(0, EventLogLevel))
		Catch
			EnableEventLog(CType(0, EventLogLevel))
		End Try

		If pcQuery Is Nothing Then Throw New ArgumentNullException("NULL Query Object Passed to cReport")

		_Query = pcQuery
		_DestinationObject = pDestinationObject
		' Passing Nothing leaves the query untouched. A header whose fields use multi-print also
		' selects the multi-print items at this point.
		Me.QuerySaveHeader = pquerysaveheader
		'Load the appropriate report
		_ReportPath = Globals.Settings.DefaultReportPath & _
		   pcQuery.QueryKey & ".rpt"

        ixTmp = 0
        Dim Success As Boolean = False
        Dim ex As Exception = Nothing

        ' Same ten-attempt load as the first constructor, with the last failure kept for the error
        ' message.
        While ixTmp < 10 AndAlso Success = False
            Try
                ixTmp += 1
                Load(_ReportPath, OpenReportMethod.OpenReportByTempCopy)
                Success = True
            Catch exLoop As Exception
                ex = exLoop
                'do nothing - try again
            End Try
        End While

        If Success = False Then
            Throw New ApplicationException("Failure Loading Report: """ & _ReportPath & """ for " & Me.QueryInfo & " - " & ex.Message, ex)
        End If

        With Me.ReportOptions
            .EnableSaveDataWithReport = False
            .EnableSavePreviewPicture = False
            .EnableSaveSummariesWithReport = False
            .EnableUseDummyData = False
        End With

        FillReport()
    End Sub

    Public Event QueryAutoDocketFinalized As IReport.QueryAutoDocketFinalizedEventHandler Implements IReport.QueryAutoDocketFinalized

    ''' <summary>
    ''' A cancel inside the multi-print selection marks both the selection and the whole run as
    ''' cancelled. FillReport checks the first flag right after SetMultiSelectData, and RunReport
    ''' callers read the second.
    ''' </summary>
    Private Sub _multiReport_UserCancelledDuringMultiSelect(sender As Object, e As EventArgs) Handles _multiReport.UserCancelledDuringMultiSelect
        UserCancelledDuringMultiPrintSelection = True
        UserCancelledDuringRunReport = True
    End Sub

    Public Property OverrideJudgeParty As cParty
        Get
            Return _overrideJudgeParty
        End Get
        Set(value As cParty)
            _overrideJudgeParty = value
        End Set
    End Property

    ''' <summary>
    ''' Set by the UserInput call in RunReport when a dialog is cancelled, and by a multi-print
    ''' cancel. RunReport reads it to delete the auto docket created for that run.
    ''' </summary>
    Public Property UserCancelledDuringRunReport() As Boolean Implements IReport.UserCancelledDuringRunReport
    ''' <summary>
    ''' While this is True, FillReport deletes the header's saves and returns False. This class
    ''' never clears it, so a caller must reset it before a later fill can bind.
    ''' </summary>
    Public Property UserCancelledDuringMultiPrintSelection() As Boolean = False

    ''' <summary>
    ''' Created lazily by MultiReportObject and declared WithEvents, so its multi-select cancel
    ''' reaches the handler above.
    ''' </summary>
    Private WithEvents _multiReport As cMultiReport = Nothing

    ''' <summary>
    ''' gets the multi report object for the query
    ''' this manages multi prints for queries
    ''' </summary>
    Public ReadOnly Property MultiReportObject() As cMultiReport Implements IReport.MultiReportObject
        Get
            ' The first access builds the multi-report from whatever query and header are set at
            ' that moment. A later access only supplies a missing query, so a header assigned
            ' afterwards is not passed on to an existing object.
            If _multiReport Is Nothing Then
                _multiReport = New cMultiReport(Me.Query, Me.QuerySaveHeader)
            Else
                If _multiReport.Query Is Nothing Then
                    _multiReport.Query = Me.Query
                End If
            End If

            Return _multiReport
        End Get
    End Property

    ''' <summary>
    ''' indicates if the cReport object should dispose of the destinationobject or not
    ''' once the cReport object is disposed
    ''' </summary>
    ''' <returns>TRUE if cReport should dispose of the destinationobject itself. FALSE otherwise.</returns>
    Public Property DisposeDestinationObject() As Boolean Implements IReport.DisposeDestinationObject
        Get
            Return bDisposeDestinationObject
        End Get
        Set(value As Boolean)
            bDisposeDestinationObject = value
        End Set
    End Property

    Public Property BypassCaseReadOnly() As Boolean Implements IReport.BypassCaseReadOnly
        Get
            Return bBypassCaseReadOnly
        End Get
        Set(value As Boolean)
            bBypassCaseReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base property to expose it through IReport typed as Object; it returns the base
    ''' print options unchanged.
    ''' </summary>
    Public Shadows ReadOnly Property PrintOptions() As Object Implements IReport.PrintOptions
        Get
            Return MyBase.PrintOptions
        End Get
    End Property

    Public Property AlreadyPrintedInPrintingFunction() As Boolean Implements IReport.AlreadyPrintedInPrintingFunction
        Get
            Return _AlreadyPrintedInPrintingFunction
        End Get
        Set(value As Boolean)
            _AlreadyPrintedInPrintingFunction = value
        End Set
    End Property

    Public Property Collate() As Boolean Implements IReport.Collate
        Get
            Return _Collate
        End Get
        Set(value As Boolean)
            _Collate = value
        End Set
    End Property

    Public Property FromPage() As Integer Implements IReport.FromPage
        Get
            Return _FromPage
        End Get
        Set(value As Integer)
            _FromPage = value
        End Set
    End Property

    Public Property ToPage() As Integer Implements IReport.ToPage
        Get
            Return _ToPage
        End Get
        Set(value As Integer)
            _ToPage = value
        End Set
    End Property

    Public Property NumberCopies() As Short Implements IReport.NumberCopies
        Get
            Return _NumberCopies
        End Get
        Set(value As Short)
            _NumberCopies = value
        End Set
    End Property

    Public Property PrinterName() As String Implements IReport.PrinterName
        Get
            Return _PrinterName
        End Get
        Set(value As String)
            _PrinterName = value
        End Set
    End Property

    Public Property DestinationObject() As FENRIZABaseClassItem Implements IReport.DestinationObject
        Get
            Return _DestinationObject
        End Get
        Set(value As FENRIZABaseClassItem)
            _DestinationObject = value
        End Set
    End Property

    Public Property QuerySaveHeader() As cQuerySaveHeader Implements IReport.QuerySaveHeader
        Get
            Return _QuerySaveHeader
        End Get
        Set(value As cQuerySaveHeader)
            ' Assigning also moves the WithEvents handler. When both a header and a query exist,
            ' the saved values are copied into the query fields first, and only then is the
            ' multi-print object loaded, so its selection runs on those values.
            _QuerySaveHeader = value

            'load the QuerySaveheader values into the Query Object
            If Not _QuerySaveHeader Is Nothing AndAlso Not _Query Is Nothing Then
                Query.QueryFields.LoadQueryFieldsFromQuerySaves(_QuerySaveHeader.QuerySaves)

                LoadMultiReportObjectFromQuerySaveHeader()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Private sub to support creating a multi report object for existing multi-print query saves
    ''' </summary>
    Private Sub LoadMultiReportObjectFromQuerySaveHeader()
        ' Multi-print is in use when any query field has a MultiPrintQueryFieldID above 0, for
        ' example a field pointing at field 7. The current query is then handed to the
        ' multi-report before SelectItems. The Nothing check cannot fail, because the getter
        ' creates the object on first use.
        Dim bUseMultiPrint As Boolean = False

        If Not Me.MultiReportObject Is Nothing Then
            bUseMultiPrint = Not Query.QueryFields.Where(Function(x) x.MultiPrintQueryFieldID > 0).FirstOrDefault Is Nothing

            If bUseMultiPrint Then
                MultiReportObject.Query = Me.Query
                MultiReportObject.SelectItems()
            End If
        End If
    End Sub

	''' <summary>
	''' gets or sets the report objects contained by this report. This sets the fields in the query for reporting
	''' </summary>
	Public Property ReportObjects() As List(Of FENRIZABaseClassItem) Implements IReport.ReportObjects
		Get
			' Created on first read, so the getter never returns Nothing and callers such as
			' AddBaseItem can add to it directly.
			If _ReportObjects Is Nothing Then
				_ReportObjects = New List(Of FENRIZABaseClassItem)
			End If
			Return _ReportObjects
		End Get
		Set(ByVal Value As List(Of FENRIZABaseClassItem))
			' The old list is cleared before it is replaced, so a caller still holding it sees it
			' emptied. Assigning the list that is already set therefore empties it before it is
			' adopted again.
			If Not _ReportObjects Is Nothing Then
				_ReportObjects.Clear()
				_ReportObjects = Nothing
			End If

			_ReportObjects = Value
			ReportObjectsDispose.Clear()

			' Items set here are already in the list, so AddBaseItem only loads them into the
			' query, and each gets a False dispose flag here. Assigning Nothing yields an empty
			' list through the getter.
			For Each ReportObject As FENRIZABaseClassItem In Me.ReportObjects
				ReportObjectsDispose.Add(False)
				Me.AddBaseItem(ReportObject, False)
			Next
		End Set
	End Property

	''' <summary>
	''' gets or sets if the query data should be cleared on close
	''' </summary>
	Public Property ClearQueryFields() As Boolean Implements IReport.ClearQueryFields
		Get
			Return _ClearQueryFields
		End Get
		Set(ByVal Value As Boolean)
			_ClearQueryFields = Value
		End Set
	End Property

	''' <summary>
	''' gets the query object assigned to this report
	''' </summary>
	Public ReadOnly Property Query() As pb.cQuery Implements IReport.Query
		Get
			Return _Query
		End Get
	End Property

	''' <summary>
	''' Gets whether or not the report is ready to execute
	''' </summary>
	Private ReadOnly Property IsReadyToExecute() As Boolean Implements IReport.IsReadyToExecute
		Get
			' The report is ready to execute only when the query reports all its fields set;
			' FillReport checks this first.
			Return Query.QueryFields.FieldsAreSet
		End Get
	End Property

	''' <summary>
	''' gets whether or not the report is ready to report
	''' </summary>
	Public ReadOnly Property IsReady() As Boolean Implements IReport.IsReady
        Get
            ' The first True result also fills the report. Once _Ready is True, the getter returns
            ' it without checking the fields again or refilling. FillReport's return value is not
            ' checked here, so _Ready stays True even when FillReport returned False.
            If Not _Ready Then
                _Ready = Query.QueryFields.FieldsAreSet
                If _Ready Then
                    FillReport()
                End If
            End If

            Return _Ready
        End Get
    End Property

	''' <summary>
	''' checks if the report has a query field requiring the type passed
	''' </summary>
	Public Function RequiresType(ByVal ptype As Type) As Boolean
		' True when any query field declares the given type as its field object, for example
		' GetType(cCaseProcessAction).
		Return (Not Query.QueryFields.GetQueryFieldByFieldObjectType(ptype) Is Nothing)
	End Function

	''' <summary>
	''' adds a FENRIZABaseClassItem to the set of report objects
	''' </summary>
	Public Function AddBaseItem(ByVal pBaseItem As FENRIZABaseClassItem, Optional ByVal bDisposeWhenDone As Boolean = False) As Boolean Implements IReport.AddBaseItem
		' An item already in the list keeps its first dispose flag and position and is only
		' reloaded into the query. The item is added to the list even when Query is Nothing,
		' although the return value is False then. This overload loads the item with an empty
		' field name and a signature requirement of True.
		If pBaseItem Is Nothing Then
			Return False
		Else
			If Not ReportObjects.Contains(pBaseItem) Then
				ReportObjects.Add(pBaseItem) ' Set the report objects to this value
				ReportObjectsDispose.Add(bDisposeWhenDone)
			End If
			'Load the property into the query object
			If Not Query Is Nothing Then
				Query.LoadQueryFieldsFromItem(pBaseItem, "", True)
				Return True
			Else
				Return False
			End If
		End If
	End Function

	''' <summary>
	''' Same as the overload above, but binds the item to the query field named pFieldName and
	''' passes the signature requirement. LoadQueryFieldsAsNecessary, CreateQuerySaveRecord and
	''' PrintReport use it to attach parties to specific fields.
	''' </summary>
	Public Function AddBaseItem(ByVal pBaseItem As FENRIZABaseClassItem, ByVal pFieldName As String, Optional ByVal bDisposeWhenDone As Boolean = False, Optional pbSignatureRequired As Boolean = True) As Boolean Implements IReport.AddBaseItem
        If pBaseItem Is Nothing Then
            Return False
        Else
            If Not ReportObjects.Contains(pBaseItem) Then
                ReportObjects.Add(pBaseItem) 'Set the report objects to this value
                ReportObjectsDispose.Add(bDisposeWhenDone)
            End If

            'Load the property into the query object
            If Not Query Is Nothing Then
                Query.LoadQueryFieldsFromItem(pBaseItem, pFieldName, pbSignatureRequired)
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' gets a string containing query information (QueryID and Description)
    ''' </summary>
    Public ReadOnly Property QueryInfo() As String Implements IReport.QueryInfo
        Get
            ' Used only in error texts: a query with ID 12 gives "QueryID# 12 (" followed by the
            ' query's ToString and ")".
            If _Query Is Nothing Then
                Return "(No Query!)"
            Else
                Return "QueryID# " & _Query.ID & " (" & _Query.ToString & ")"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Fills the report by setting the data sources when the query is ready to execute
    ''' </summary>
    Public Function FillReport(Optional pDT As DataTable = Nothing) As Boolean Implements IReport.FillReport
        ' The order matters. Multi-print items are selected only once the fields are set. A cancel
        ' in that selection deletes the header's saves and the header, then stops. A header whose
        ' saves don't match the query fields stops with False for the caller to handle. Only after
        ' that is data bound and _Ready set. A given pDT is bound instead of running the query.
        If Not IsReadyToExecute Then Return False

        'Note: Report should be ready to execute before executing SetMultiSelectData()
        SetMultiSelectData()
        If UserCancelledDuringMultiPrintSelection Then

            If Me.QuerySaveHeader IsNot Nothing Then
                ' ToList takes a snapshot, so the loop does not enumerate the live collection
                ' while each save is deleted; the header itself is deleted last.
                For Each qs In Me.QuerySaveHeader.QuerySaves.ToList
                    qs.Delete(True)
                Next

                Me.QuerySaveHeader.Delete(True)
            End If

            Return False
        End If

        If Me.QuerySaveHeader IsNot Nothing Then
            If Me.QuerySaveHeader.QuerySaves_QueryFields_Mismatch Then
                'caller should handle if a mismatch exists
                Return False
            End If
        End If

        SetDataSources(pDT)
        _Ready = True 'a report needs to set the data source to be able to report

		Return True
	End Function

	Private Sub SetMultiSelectData()
		'set the selected items for each multiprint selection
		MultiReportObject.SelectItems()
	End Sub

    ''' <summary>
    ''' Gets the query, sets the data source, and if required, sets the data source for subreports
    ''' </summary>
	Public Function RefillReport(Optional ByVal pDT As DataTable = Nothing) As Boolean Implements IReport.RefillReport
        ' An alias for FillReport. FinalizeReport, PrintToPrinter and PrintReport call it to
        ' rebind after signatures or selections change.
        Return FillReport(pDT)
    End Function

	Private Sub SetValuesFromMultiPrintAllList(ByVal MultiPrintAllList As SortedList(Of Integer, List(Of FENRIZABaseClassItem)))
        ' Copies the multi-print selections into the header when there is one. It reads
        ' MultiReportObject's own list, which is also the list every caller passes.
        If Not QuerySaveHeader Is Nothing Then
            QuerySaveHeader.SetValuesFromMultiPrintAllList(MultiReportObject.MultiPrintAllList)
        End If
    End Sub

    ''' <summary>
    ''' Binds the main report, then every subreport. The outer Try turns any failure, including one
    ''' in the retry below, into an ApplicationException naming the report path and query. On the
    ''' query path the order is: run the query, copy multi-print values to the header, set report
    ''' variables, set field formulas, apply SetImageBlobsInDataSet, then bind.
    ''' </summary>
    Private Sub SetDataSources(Optional pDT As DataTable = Nothing)
        Try

            'Clear any global events
            CleanGlobalEvents()

            Dim ds1 As DataSet = Nothing

            Try
                If (pDT Is Nothing) Then
                    ' With multi-print enabled, only the selection for CurrentRun is passed, so
                    ' each run of PrintReport binds its own rows. CurrentRun starts at 1.
                    If MultiReportObject.Enabled Then
                        'Run the query for the current run of the multiprint
                        ds1 = Query.RunQuery(MultiReportObject.MultiPrintAllList, MultiReportObject.SelectedItems(CurrentRun))
                    Else
                        ds1 = Query.RunQuery(MultiReportObject.MultiPrintAllList, Nothing)
                    End If

                    SetValuesFromMultiPrintAllList(MultiReportObject.MultiPrintAllList)

                    AddReportVariables(Me)

                    SetNonRequiredItemsFromQueryFields()

                    'set the datasource for the report to the dataset retrieved from the .RunQuery method
                    cGlobal.SetImageBlobsInDataSet(ds1)
                    Me.SetDataSource(ds1.Tables(0))
                    RaiseEvent DataSourceSet(ds1.Tables(0))
                Else
                    ' A table supplied by the caller skips the query but still gets the same
                    ' header, variable and formula steps. DataSourceSet is not raised on this
                    ' path.
                    SetValuesFromMultiPrintAllList(MultiReportObject.MultiPrintAllList)

                    AddReportVariables(Me)

                    SetNonRequiredItemsFromQueryFields()

                    'set the datasource for the report to the passed data object
                    cGlobal.SetImageBlobsInDataSet(pDT)
                    Me.SetDataSource(pDT)
                End If

            Catch e As Exception
				'Allow the system time to release resources before retrying
				CleanGlobalEvents()
				Threading.Thread.Sleep(100)
				If (pDT Is Nothing) Then
					SetValuesFromMultiPrintAllList(MultiReportObject.MultiPrintAllList)

					' The retry runs the query with the same multi-print list and selection, after
					' the 100 ms pause above. A failure in RunQuery or the calls before it reaches
					' the outer Catch and becomes an ApplicationException.
					If MultiReportObject.Enabled Then
						ds1 = Query.RunQuery(MultiReportObject.MultiPrintAllList, MultiReportObject.SelectedItems(CurrentRun))
					Else
						ds1 = Query.RunQuery(MultiReportObject.MultiPrintAllList, Nothing)
					End If

					AddReportVariables(Me)

					SetNonRequiredItemsFromQueryFields()

					'Set the image blobs and set the datasource - raise a failure event if not successful
					Try
						cGlobal.SetImageBlobsInDataSet(ds1)
						Me.SetDataSource(ds1.Tables(0))
                        RaiseEvent DataSourceSet(ds1.Tables(0))
                    Catch
                        ' Only a failure while binding the retried result becomes this event. The
                        ' method then returns quietly: no subreport is bound and no exception
                        ' reaches the caller.
                        RaiseEvent FailedToSetDataSource(Me, EventArgs.Empty)
                        Return
                    End Try
                Else
                    ' The retry for a table supplied by the caller repeats the same steps; a
                    ' second failure here propagates to the outer Catch.
                    SetValuesFromMultiPrintAllList(MultiReportObject.MultiPrintAllList)

                    AddReportVariables(Me)

                    SetNonRequiredItemsFromQueryFields()

                    cGlobal.SetImageBlobsInDataSet(pDT)
					Me.SetDataSource(pDT)
				End If
			End Try

            ' Report variables are set again after binding. Each pass writes the same lookup
            ' descriptions into the same formulas.
            AddReportVariables(Me)

            Dim subQuery As pb.cQuery = Nothing
            Dim subQueryDataset As DataSet = Nothing
            Dim subQueryReport As ReportDocument = Nothing
            ' For each field of type "Subreport", the field name is the key of the subreport's
            ' query, and the embedded subreport is named key & ".rpt": key "ABC" opens subreport
            ' "ABC.rpt". The subquery runs with no multi-print list or selection and is bound to
            ' its own first table.
            For Each qf As pb.cQueryField In Query.QueryFields
                If String.Compare(qf.FieldType, "Subreport", True) = 0 Then
                    subQuery = Globals.Queries.GetQueryByKey(qf.FieldName)
                    subQueryDataset = subQuery.RunQuery(Nothing, Nothing)
                    subQueryReport = Me.Subreports(subQuery.QueryKey & ".rpt")
                    AddReportVariables(subQueryReport)
                    cGlobal.SetImageBlobsInDataSet(subQueryDataset.Tables(0))
                    subQueryReport.SetDataSource(subQueryDataset.Tables(0))
                    Me.OpenSubreport(subQuery.QueryKey & ".rpt")
                    'finds all query fields on the subreport which are also on the main report and set the values on the subreport to those of the main report
                    For Each qf2 As pb.cQueryField In subQuery.QueryFields
                        ' A subreport field with no value of its own takes the value and type of
                        ' the main-query field with the same name; a field that already has a
                        ' value keeps it.
                        Dim qf2ReportObject As pb.cQueryField = Query.QueryFields.GetByFieldName(qf2.FieldName)
                        If Not qf2ReportObject Is Nothing And qf2.FieldValue Is Nothing Then
                            qf2.FieldValue = qf2ReportObject.FieldValue
                            qf2.FieldType = qf2ReportObject.FieldType
                        End If
                        Dim subreportcRRptFormula As FormulaFieldDefinition = Nothing
                        ' Formula names are matched case-insensitively here, unlike
                        ' SetNonRequiredItemsFromQueryFields, which compares them exactly. The
                        ' value is written as a quoted string literal, so the value Smith gives
                        ' formula text "Smith". A Nothing value leaves the formula as it was.
                        If qf2.FieldType.ToLower <> "subreport" Then
                            'Set the subreport formula field of the same name
                            Try
                                Dim found As Boolean = False
                                For Each ff As FormulaFieldDefinition In subQueryReport.DataDefinition.FormulaFields
                                    If ff.Name.ToLower = qf2.FieldName.ToLower Then
                                        subreportcRRptFormula = ff
                                        found = True
                                        Exit For
                                    End If
                                Next

                                If found = False Then
                                    subreportcRRptFormula = Nothing
                                End If
                            Catch ex As Exception
                                subreportcRRptFormula = Nothing
                                'Leave Nothing
                            End Try

                            If Not subreportcRRptFormula Is Nothing Then
                                If Not qf2.FieldValue Is Nothing Then
                                    subreportcRRptFormula.Text = """" & qf2.FieldValue.ToString & """"
                                End If
                            End If
                        End If
                    Next
                End If
			Next
		Catch ex As Exception
			Throw New ApplicationException("Failure Setting Data Source for Report """ & _ReportPath & """ " & Me.QueryInfo & " - " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Every formula whose name starts with an underscore is filled from the "ReportVariables"
	''' lookup whose code equals the formula name; formula "_Title" takes that lookup's description
	''' as a quoted literal. Formulas without a matching lookup keep their text. Any failure is
	''' rethrown with the last lookup found, if there was one, named in the message.
	''' </summary>
	Private Sub AddReportVariables(ByVal poReport As ReportDocument)
		Dim look As pb.cLookup = Nothing

		Try
			For Each cRRptFormula As FormulaFieldDefinition In poReport.DataDefinition.FormulaFields
				If String.Compare(cRRptFormula.Name.Substring(0, 1), "_") = 0 Then
					look = Globals.Lookups.GetByCodeLookupGroup(cRRptFormula.Name, "ReportVariables")
					If Not look Is Nothing Then cRRptFormula.Text = """" & look.Description & """"
                End If
			Next
		Catch e As Exception
			If Not look Is Nothing Then
				Throw New ApplicationException("Could Not Add Report Variable For Lookup Item " & look.ToString & " for report """ & Me._ReportPath & """ using " & QueryInfo & " - " & e.Message, e)
			Else
				Throw New ApplicationException("Could Not Add Report Variable for report """ & Me._ReportPath & """ using " & QueryInfo & " - " & e.Message, e)
			End If
		End Try
	End Sub

    ''' <summary>
    ''' Creates the querySave records and querySaveHeader for the query object if they do not already exist
    ''' </summary>
    Public Sub ManageQuerySaves(ByVal pCase As pb.cCase, ByVal pEvent As pb.cEvent) Implements IReport.ManageQuerySaves
        ' Does nothing without a destination object. Otherwise it makes sure a header exists for
        ' the destination and query: it keeps an assigned header, else takes the newest
        ' non-finalized stored one, else creates one. bExisting records whether a header was
        ' already there, which decides whether an auto-docket document is created. bNewlyCreated
        ' decides whether query saves are created or loaded.
        Dim bNewlyCreated As Boolean
        Dim bExisting As Boolean = False

        If Not DestinationObject Is Nothing Then
            'If a QuerySaveHeader has not been assigned to the report, see if one exists for this destination object
            If QuerySaveHeader Is Nothing Then
                'Load the querysaveheaders for the destination object and this query
                Dim QuerySaveHeaders As New pb.cQuerySaveHeaders(Globals.Database, Globals)

                QuerySaveHeaders.LoadBySourceTableNameSourceTableIDQueryID(DestinationObject.GetTableName, DestinationObject.ID, Query.QueryID)

                If QuerySaveHeaders.Count > 0 Then
                    ' Sorted newest first, so the first non-finalized header wins: headers 5
                    ' (finalized) and 3 (created) give 3. When the case already holds that header,
                    ' the case's instance is used, so both refer to the same object.
                    QuerySaveHeaders.Sort("QuerySaveHeaderID DESC") 'take the highest one that is not finalized
                    For Each qsh In QuerySaveHeaders
                        If Not qsh.eFinalizeStatus = enumFinalizeStatus.Finalized Then
                            If Not pCase Is Nothing AndAlso pCase.QuerySaveHeaders.Contains(qsh.QuerySaveHeaderID) Then
                                QuerySaveHeader = pCase.QuerySaveHeaders(qsh.QuerySaveHeaderID)
                            Else
                                QuerySaveHeader = qsh
                            End If

                            bExisting = True
                            Exit For
                        End If
                    Next qsh
                End If
            Else
                bExisting = True
            End If

            'If there is no query save header for this query then create it
            bNewlyCreated = False
            ' A new header under a case is created through the case's collection and stamped with
            ' its case ID; without a case it stands alone. It is saved at once with status
            ' Created, before any document or query save is attached.
            If QuerySaveHeader Is Nothing Then
                bNewlyCreated = True
                If Not pCase Is Nothing Then
                    QuerySaveHeader = pCase.QuerySaveHeaders.CreateNew()
                    QuerySaveHeader.CaseID = pCase.CaseID
                Else
                    QuerySaveHeader = New pb.cQuerySaveHeader(Globals.Database, Globals)
                End If

                With QuerySaveHeader
                    .SourceTableName = DestinationObject.GetTableName
                    .SourceTableID = DestinationObject.ID
                    .QueryID = Query.QueryID
                    .eFinalizeStatus = enumFinalizeStatus.Created
                    .Save()
                End With
            End If

            'If the document needs to be autodocketed then create the document record for the new header
            If Not bExisting AndAlso Not Query Is Nothing AndAlso Query.AutoDocketImage Then
                'Load the document list for the destination object
                Dim dsCaseDocketDocuments As New cDocuments(Globals.Database, Globals)
                ' The destination's current documents are loaded into a temporary list so their
                ' sequences can be shifted: IncrementDocumentSequences moves each existing one up
                ' before the new document takes sequence 1 and page 1, which places it first. The
                ' new document is then removed from the temporary list, the list is disposed, and
                ' a case docket destination gets the document in its own collection.
                dsCaseDocketDocuments.LoadBySourceTableIDSourceTableName(DestinationObject.ID, DestinationObject.GetTableName)

                'Clear the document count so it will reset next time
                If TypeOf (DestinationObject) Is cCaseDocket Then
                    DirectCast(DestinationObject, cCaseDocket).DocumentCount = -1
                    DestinationObject.Save()
                End If

                'Create a document record
                Dim Document As New pb.cDocument(Globals.Database, Globals)
                QuerySaveHeader.Document = Document
                dsCaseDocketDocuments.Add(QuerySaveHeader.Document)
                'Set the source table information for the document
                With QuerySaveHeader.Document
                    .SourceTableName = DestinationObject.GetTableName
                    .SourceTableID = DestinationObject.ID
                    .DocumentExtension = "pdf"
                    'Set the document sequence count
                    dsCaseDocketDocuments.IncrementDocumentSequences()
                    .DocumentSequence = 1
                    'Set the page sequence count
                    .PageSequence = 1
                    .Save()
                    'save the document id to the querysaveheader
                    QuerySaveHeader.DocumentID = QuerySaveHeader.Document.DocumentID
                    QuerySaveHeader.Save()

                    'Remove the document from the temporary document list
                    dsCaseDocketDocuments.Remove(QuerySaveHeader.Document.ID)
                    dsCaseDocketDocuments.Dispose()

                    If TypeOf (DestinationObject) Is cCaseDocket Then
                        DirectCast(DestinationObject, cCaseDocket).Documents(0).Add(Document)
                    End If
                End With
            End If

            'Add the querysaveheader's values back into the query objects, so that they are "set" and ready to execute
            Me.AddBaseItem(QuerySaveHeader.ToBaseItem, False)

            'make sure each query save record exists
            If bNewlyCreated Then
                'Create each query save
                For Each qf As pb.cQueryField In Query.QueryFields
                    ' A newly created header gets one query save per field of the main query and,
                    ' below, per field of each subreport's query. CreateQuerySaveRecord skips
                    ' subreport-type fields itself.
                    CreateQuerySaveRecord(qf)
                Next

                'create the subreport querysaves if there is a subreport in the query
                For Each qf As cQueryField In Query.QueryFields
                    If String.Compare(qf.FieldType, "subreport", True) = 0 Then
                        ' The subquery is looked up by the field name, as in SetDataSources; its
                        ' fields' saves go on this same header.
                        Dim SubQuery As pb.cQuery = Globals.Queries.GetQueryByKey(qf.FieldName)

                        For Each sqf As cQueryField In SubQuery.QueryFields
                            CreateQuerySaveRecord(sqf)
                        Next
                    End If
                Next

                'save header record
                QuerySaveHeader.Save()
            Else
                'Load the data into the query object from the existing querysaves
                Query.QueryFields.LoadQueryFieldsFromQuerySaves(QuerySaveHeader.QuerySaves)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a querysave record for a corresponding queryfield on a query and saves it
    ''' </summary>
    Public Sub CreateQuerySaveRecord(ByVal pQF As pb.cQueryField)
        ' Creates and saves one query save on the current header, so QuerySaveHeader must already
        ' be set, as ManageQuerySaves does. The save's source is, in order: the multi-print
        ' selection for multi-print fields, the field's source object, or else the destination
        ' object. Entered values and signature images depend on the field type.
        Dim QueryFieldObject As pb.cQueryField = pQF

        'Continue if we are not dealing with a subreport
        If String.Compare(QueryFieldObject.FieldType, "subreport", True) <> 0 Then
            Dim qs As pb.cQuerySave = Nothing
            qs = QuerySaveHeader.QuerySaves.CreateNew()
            With qs
                .QueryFieldID = QueryFieldObject.QueryFieldID

                'set the logged in user as the source object when it is the field default
                If QueryFieldObject.SourceObject Is Nothing AndAlso QueryFieldObject.FieldDefault = "LoggedInUserPartyID" Then
                    ' The current user's party is added under this field's name with a dispose
                    ' flag of True, so Dispose releases it with the report.
                    Dim party As New cParty(Globals.Database, Globals)
                    party.Load(Globals.Database.CurrentUser.PartyID)
                    Me.AddBaseItem(party, QueryFieldObject.FieldName, True, True)
                End If

                ' Checks if Queryfield has multiples.
                Dim multiQField = QueryFieldObject.ParentQueryFields.HasMultiPrintQueryFieldID(QueryFieldObject.ID)

                ' A save takes a source table from the field only when the field has a source
                ' object or uses multi-print; otherwise it points at the destination object in the
                ' Else below.
                If Not QueryFieldObject.SourceObject Is Nothing OrElse multiQField Then
                    Dim nPos As Integer = ReportObjects.IndexOf(QueryFieldObject.SourceObject)
                    If multiQField Then

                        'set sourcetable name of querysave from the field object type
                        If Not QueryFieldObject.FieldObject.Length = 0 Then
                            ' Builds the table name from the type name. For example,
                            ' "FENRIZA.Court.Business.cParty" gives "Party" after the last dot
                            ' plus one character, so the name is "tblParty". A name with no dot
                            ' gives LastIndexOf = -1, and Substring(1) then drops only the first
                            ' character.
                            .SourceTableName = "tbl" & QueryFieldObject.FieldObject.Substring(QueryFieldObject.FieldObject.LastIndexOf(".") + 2)
                        End If

                        'assign the selected object from the multiselect to the querysave
                        Dim qfFind As cQueryField = (From qf In QueryFieldObject.ParentQueryFields
                                                     Where qf.MultiPrintQueryFieldID =
                                                     QueryFieldObject.ID).FirstOrDefault()

                        ' The field whose MultiPrintQueryFieldID names this field supplies the
                        ' selected value through the multi-report.
                        If qfFind IsNot Nothing Then
                            MultiReportObject.SetEnteredValue(qfFind, qs)
                        End If

                        ' If Multi data is Sub Data
                        If qs.EnteredValue.Contains("|") Then
                            ' An entered value containing "|" gets source table ID 0 instead of a
                            ' row ID.
                            .SourceTableID = 0
                        End If

                    Else

                        'set source table name and source table id to the sourceobject
                        .SourceTableName = QueryFieldObject.SourceObject.GetTableName
                        .SourceTableID = QueryFieldObject.SourceObject.ID

                    End If

                    ' Multi-print fields keep the value set from the selection; every other field
                    ' gets its value from its field type.
                    If Not multiQField Then

                        'set the entered value based on the type of the field
                        Select Case QueryFieldObject.FieldType.ToLower
                            Case "signature"
                                ' A signature save is written once before the image is imported
                                ' and again at the end. A SignedDate of Nothing marks a signature
                                ' still owed, which FinalizeReport later fills with the blank
                                ' image. For party sources, CLK and SYS use the party's own
                                ' signature when it has one, JDG always starts from the default or
                                ' the blank image, and any other party type imports nothing here.
                                qs.Save()

                                If TypeOf (QueryFieldObject.SourceObject) Is cParty Then
                                    Dim pt As String = CType(QueryFieldObject.SourceObject, cParty).PrimaryPartyType

                                    Select Case pt
                                        Case "CLK", "SYS"
                                            Dim img As System.Drawing.Image = CType(QueryFieldObject.SourceObject, cParty).GetSignature()

                                            If Not img Is Nothing Then
                                                qs.ImportSignature(img)
                                                qs.SignedDate = Globals.Database.GetCurrentDateTime.Date
                                                img.Dispose()

                                            Else
                                                If QueryFieldObject.SignatureRequired Then
                                                    qs.ImportSignature(CourtGlobal.GetDefaultSignature(QueryFieldObject.FieldDefault))
                                                    qs.SignedDate = Nothing
                                                Else
                                                    qs.ImportSignature(My.Resources.party_signature_blank)
                                                    qs.SignedDate = Globals.Database.GetCurrentDateTime
                                                End If
                                            End If

                                        Case "JDG"
                                            If QueryFieldObject.SignatureRequired Then
                                                qs.ImportSignature(CourtGlobal.GetDefaultSignature(QueryFieldObject.FieldDefault))
                                                qs.SignedDate = Nothing
                                            Else
                                                qs.ImportSignature(My.Resources.party_signature_blank)
                                                qs.SignedDate = Globals.Database.GetCurrentDateTime
                                            End If

                                        Case ""
                                    End Select
                                Else
                                    ' Non-party sources pick the default signature by field name,
                                    ' checking DEFATT before PLTFATT and then the field's default.
                                    If QueryFieldObject.SignatureRequired Then
                                        If QueryFieldObject.FieldName.ToUpper.Contains("DEFATT") Then
                                            qs.ImportSignature(CourtGlobal.GetDefaultSignature("DEFATT"))
                                        ElseIf QueryFieldObject.FieldName.ToUpper.Contains("PLTFATT") Then
                                            qs.ImportSignature(CourtGlobal.GetDefaultSignature("PLTFATT"))
                                        Else
                                            qs.ImportSignature(CourtGlobal.GetDefaultSignature(QueryFieldObject.FieldDefault))
                                        End If
                                        qs.SignedDate = Nothing
                                    Else
                                        qs.ImportSignature(My.Resources.party_signature_blank)
                                        qs.SignedDate = Globals.Database.GetCurrentDateTime
                                    End If
                                End If
                                ' The entered value of a signature save is the signer's ID.
                                ' SourceObject is set at this point, because fields that don't use
                                ' multi-print reach here only with a source object.
                                .EnteredValue = QueryFieldObject.SourceObject.ID.ToString
                            Case "datetime"
                                ' Dates are stored as short date strings in the current culture's
                                ' format.
                                .EnteredValue = CDateFromObj(QueryFieldObject.FieldValue).ToShortDateString
                            Case Else
                                ' Convert.ToString turns a Nothing value into an empty string.
                                .EnteredValue = Convert.ToString(QueryFieldObject.FieldValue)
                        End Select
                    End If
                Else    'set the querysave object to the destination object
                    ' Fields with neither a source object nor multi-print point at the destination
                    ' object, so DestinationObject must be set.
                    .SourceTableName = DestinationObject.GetTableName
                    .SourceTableID = DestinationObject.ID
                End If

                qs.Save()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Determines if a report has all the criteria set and saves a record to the query save header object if not yet saved
    ''' </summary>
    Public Sub RunReport(ByVal pCase As pb.cCase, ByVal pEvent As pb.cEvent) Implements IReport.RunReport
        ' The order matters. Fields are loaded from the case first, then the destination is
        ' chosen, which may create an auto docket or find its header. Then the header and saves
        ' are ensured, case and event IDs are stamped, and only then is the user asked.
        ' bNewAutoDocket is captured before ManageQuerySaves, which creates a header and would
        ' hide whether SetDestinationObject found one.
        LoadQueryFieldsAsNecessary(pCase)
        SetDestinationObject(pCase)
        'an auto docket is only new to this run when no header was found for it
        Dim bNewAutoDocket As Boolean = QuerySaveHeader Is Nothing
        ManageQuerySaves(pCase, pEvent)
        SetQuerySaveHeaderCaseIDEventID(pCase, pEvent)

        Dim nAutoDocketID As Integer = 0
        ' The ID stays 0 when there is no case or auto docket, or when a header was found, and
        ' then nothing is deleted on cancel.
        If bNewAutoDocket AndAlso Not pCase Is Nothing AndAlso Not Query.QueryAutoDocket Is Nothing Then
            nAutoDocketID = Query.QueryAutoDocket.CaseDocketID
        End If

        UserInput(Query, QuerySaveHeader, DestinationObject, UserCancelledDuringRunReport)

        'if the user cancelled, delete the auto docket that was created for this run
        If UserCancelledDuringRunReport AndAlso Not nAutoDocketID <= 0 Then
            ' This deletes the docket that SetDestinationObject created in this run.
            pCase.CaseDockets(nAutoDocketID).Delete(True)
        End If

        ' Formulas are set even after a cancel, from whatever values the fields hold.
        SetNonRequiredItemsFromQueryFields()
    End Sub

    ''' <summary>
    ''' A shared sub that will allow any code to invoke the same window they would get when the run report button is clicked
    ''' </summary>
    ''' <param name="q">A Query Object</param>
    ''' <param name="qsh">Optional Querysave header object</param>
    ''' <param name="dst">Optional Destination Object.</param>
    ''' <param name="UserCancelledDuringRunReport">Returns true if the user cancelled the search.</param>
    Public Shared Sub UserInput(q As pb.cQuery, qsh As pb.cQuerySaveHeader, dst As FENRIZABaseClassItem, ByRef UserCancelledDuringRunReport As Boolean)
        ' Does nothing unless the query requires input. A single-page query shows frmSearch the
        ' first time; once PreserveUserEnteredValues is True, later calls copy the field values
        ' into the saves without a dialog. A grid query shows frmSearchGrid every time. A cancel
        ' in either dialog sets the ByRef flag and deletes the header's saves and the header
        ' itself.
        If q.RequireUserInput Then
            System.Windows.Forms.Application.UseWaitCursor = False

            'If the query is single page, bring up verification form
            If Not q.UseSearchGrid Then
                If Not q.PreserveUserEnteredValues Then
                    ' After OK, the query is marked to preserve values, so the next call for the
                    ' same query object takes the silent branch below.
                    Using searchform As New frmSearch(q, False)
                        'set the object to docket to
                        searchform.SourceObjectItem = dst
                        'assign the querysaves to the querysaveheader for editing
                        If Not qsh Is Nothing Then
                            searchform.QuerySaves = qsh.QuerySaves
                        End If
                        If searchform.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                            Application.UseWaitCursor = False
                            UserCancelledDuringRunReport = True
                            'Remove querysave if present
                            If Not qsh Is Nothing Then
                                Dim qs As pb.cQuerySave = Nothing
                                ' Saves are deleted from the last index down, so removals cannot
                                ' shift the indexes still to be visited. Only the last save
                                ' visited is disposed here.
                                For i As Int32 = qsh.QuerySaves.Count - 1 To 0 Step -1
                                    qs = qsh.QuerySaves.Items(i)
                                    qs.Delete(True)
                                Next
                                If Not qs Is Nothing Then qs.Dispose()
                                qs = Nothing
                                qsh.Delete(True)
                            End If

                            Return

                        End If
                    End Using
                    q.PreserveUserEnteredValues = True
                Else
                    'just fill the querysaves with the previously entered values
                    If Not qsh Is Nothing Then
                        ' Each field gets a save matched by field ID. A missing save is created
                        ' against dst, so dst must not be Nothing when a save is missing.
                        For Each qf As cQueryField In q.QueryFields
                            Dim qs As cQuerySave = qsh.QuerySaves.GetByQueryFieldID(qf.ID)
                            If qs Is Nothing Then
                                qs = qsh.QuerySaves.CreateNew
                                qs.SourceTableName = dst.GetTableName
                                qs.SourceTableID = dst.ID
                                qs.QueryFieldID = qf.ID
                            End If
                            qs.EnteredValue = qf.FieldValue
                            qs.Save()
                        Next
                    End If
                End If
            Else
                'Else multiquery form, show the grid version 
                Using FormQueryMultiVerify As New frmSearchGrid(q)
                    'Pass the object to docket to for attached base items
                    FormQueryMultiVerify.DestinationObject = dst

                    'If history data exists, pass the query saves to the multiverify form
                    If Not qsh Is Nothing Then
                        FormQueryMultiVerify.QuerySaves = qsh.QuerySaves
                    End If

                    'Show the multiform and if the user cancels from the form, then don't run the report
                    If FormQueryMultiVerify.ShowDialog() <> DialogResult.OK Then
                        UserCancelledDuringRunReport = True
                        'If there were querysaves, remove them.
                        If Not qsh Is Nothing Then
                            Dim qs As pb.cQuerySave = Nothing
                            For i As Int32 = qsh.QuerySaves.Count - 1 To 0 Step -1
                                qs = qsh.QuerySaves.Items(i)
                                qs.Delete(True)
                            Next
                            If Not qs Is Nothing Then qs.Dispose()
                            qs = Nothing

                            qsh.Delete(True)

                        End If
                        Application.UseWaitCursor = False
                        Return
                    End If
                End Using
            End If
            ' The wait cursor is turned back on only after a confirmed dialog; a cancel returns
            ' with it off.
            Application.UseWaitCursor = True

            'Add the autodocket parameter replacements for any optional fields
            If Not q.QueryAutoDocket Is Nothing Then
                For Each qf As pb.cQueryField In q.QueryFields
                    If Not qf.Required AndAlso qf.FieldValueSet AndAlso Not qf.FieldValue Is Nothing Then
                        ' Tokens in the docket text are replaced with each optional field's value:
                        ' field "amount" with value 50 turns "@AMOUNT" into "50". The token in the
                        ' text must be upper case, because Replace is case-sensitive and only the
                        ' field name is upper-cased.
                        q.QueryAutoDocket.DocketText = q.QueryAutoDocket.DocketText.Replace(String.Format("@{0}", qf.FieldName.ToUpper), qf.FieldValue.ToString)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the report without user input, using the passed judge and query field values
    ''' </summary>
    Public Sub RunReport(ByVal pCase As pb.cCase, ByVal pEvent As pb.cEvent, ByVal pOverrideJudgeParty As pb.cParty, ByVal queryFieldValues As Dictionary(Of Integer, String), ByVal judgeSignatureCondition As Printing.JudgeSignatureConditions) Implements IReport.RunReport
        ' Runs without dialogs. The override judge is set before the fields are loaded, because
        ' LoadQueryFieldsAsNecessary attaches it to the judge field. The same destination, header
        ' and ID steps as the other overload follow.
        Me.OverrideJudgeParty = pOverrideJudgeParty
        LoadQueryFieldsAsNecessary(pCase)
        SetDestinationObject(pCase)
        ManageQuerySaves(pCase, pEvent)
        SetQuerySaveHeaderCaseIDEventID(pCase, pEvent)

        If Not QuerySaveHeader Is Nothing AndAlso Not QuerySaveHeader.QuerySaves Is Nothing Then
            For i As Integer = 0 To QuerySaveHeader.QuerySaves.Items.Count - 1
                Dim qs As pb.cQuerySave = QuerySaveHeader.QuerySaves.ElementAt(i)
                ' Judge signature saves (signature type, party source with primary type JDG)
                ' change only through judgeSignatureCondition; a condition of 0 leaves them as
                ' they are. Every other save whose field ID is a key in queryFieldValues takes
                ' that value into both the save and the query field, so the dictionary must not be
                ' Nothing when such saves exist.
                If Not qs Is Nothing AndAlso Not qs.QueryField Is Nothing AndAlso Not qs.QueryField.SourceObject Is Nothing AndAlso String.Compare(qs.QueryField.FieldType, "signature", True) = 0 AndAlso TypeOf qs.QueryField.SourceObject Is pb.cParty AndAlso CType(qs.QueryField.SourceObject, pb.cParty).PrimaryPartyType = "JDG" Then
                    If judgeSignatureCondition <> 0 Then
                        ' Removing resets the save to the field's default signature with no signed
                        ' date. Adding puts in the judge's signature dated today and, with an
                        ' override judge, points the save and the query field at that judge's ID.
                        ' Adding the default signature also dates it today.
                        If judgeSignatureCondition = Printing.JudgeSignatureConditions.RemoveJudgeSignature Then
                            qs.ImportSignature(CourtGlobal.GetDefaultSignature(qs.QueryField.FieldDefault))
                            qs.SignedDate = Nothing
                        End If
                        If judgeSignatureCondition = Printing.JudgeSignatureConditions.AddJudgeSignature Then
                            Dim signature As Byte() = GetJudgeSignature(pCase, judgeSignatureCondition, qs)
                            qs.ImportSignature(signature)
                            qs.SignedDate = Globals.Database.GetCurrentDateTime.Date
                            If Not OverrideJudgeParty Is Nothing Then
                                qs.SourceTableID = OverrideJudgeParty.ID
                                qs.EnteredValue = CStr(OverrideJudgeParty.ID)
                                Query.QueryFields.GetByQueryFieldID(qs.QueryFieldID).FieldValue = qs.EnteredValue
                            End If
                        End If
                        If judgeSignatureCondition = Printing.JudgeSignatureConditions.AddJudgeDefaultSignature Then
                            qs.ImportSignature(CourtGlobal.GetDefaultSignature(qs.QueryField.FieldDefault))
                            qs.SignedDate = Globals.Database.GetCurrentDateTime.Date
                        End If
                        qs.Save()
                    End If
                ElseIf queryFieldValues.ContainsKey(qs.QueryFieldID) Then
                    qs.EnteredValue = queryFieldValues(qs.QueryFieldID)
                    qs.Save()
                    Query.QueryFields.GetByQueryFieldID(qs.QueryFieldID).FieldValue = qs.EnteredValue
                End If
            Next
        End If

        SetNonRequiredItemsFromQueryFields()
    End Sub

    ''' <summary>
    ''' Gets the signature of the judge for the case (or the override judge), or a blank signature if none exists
    ''' </summary>
    Public Function GetJudgeSignature(ByVal pCase As pb.cCase, ByVal judgeSignatureCondition As Printing.JudgeSignatureConditions, ByVal qs As pb.cQuerySave) As Byte()
        ' The judge comes from the save for this field on the newest matching case docket, with
        ' case ID 0 when there is no case. That judge is kept when it differs from the case judge;
        ' otherwise the case judge is loaded. An override judge's signature wins over either, and
        ' with no signature the blank resource image is returned as BMP bytes.
        Dim intLastSourceTableID As Integer = GetLastSourceTableID(If(Not pCase Is Nothing, pCase.CaseID, 0), Query.DocketCodeID, Query.QueryID, qs.QueryFieldID)
        Dim judge As pb.cParty = Nothing
        Dim signature As Byte() = Nothing

        judge = New pb.cParty(Globals.Database, Globals)
        ' A previous judge different from the case judge is kept; otherwise the case judge is
        ' used when there is a case.
        If intLastSourceTableID > 0 AndAlso (pCase Is Nothing OrElse Not intLastSourceTableID = pCase.JudgeID) Then
            judge.Load(intLastSourceTableID)
        ElseIf Not pCase Is Nothing Then
            judge.Load(pCase.JudgeID)
        End If

        If Not OverrideJudgeParty Is Nothing Then
            signature = OverrideJudgeParty.GetSignatureAsByteArray()
        Else
            signature = judge.GetSignatureAsByteArray()
        End If

        If signature Is Nothing Then
            Dim ms As New MemoryStream()
            My.Resources.party_signature_blank.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
            signature = ms.ToArray()
            ms.Close()
        End If

        Return signature
    End Function

    ''' <summary>
    ''' Some reports require additional information from the case object.
    ''' This sub moves that information into the query object.
    ''' </summary>
    ''' <param name="pCase">The current case object</param>
    Private Sub LoadQueryFieldsAsNecessary(ByVal pCase As pb.cCase, Optional ByRef pcQuery As pb.cQuery = Nothing) Implements IReport.LoadQueryFieldsAsNecessary
        ' Walks the fields of Query, or of pcQuery when recursing into a subreport, and attaches a
        ' source object to each field that names a field object type but has none yet. AddBaseItem
        ' always loads into this report's own Query, even while the loop walks a subreport's
        ' query. After the recursion, a copy by field name moves the values into the subreport's
        ' fields.
        If Not Query Is Nothing Then
            Dim cQueryObject As pb.cQuery = Query
            If Not pcQuery Is Nothing Then
                cQueryObject = pcQuery
            End If
            'Declare variables to load the party and case party objects
            Dim sKeys As String = String.Empty
            Dim Party As cParty = Nothing
            Dim CaseParty As cCaseParty = Nothing
            Dim intCaseParty As Integer = 1
            Dim intParty As Integer = 1

            'Iterate through the query fields of the query
            For Each qfTmp As pb.cQueryField In cQueryObject.QueryFields
                'if the sourceobject of the queryfield isn't set, then populate it with the required source object
                If qfTmp.FieldObject.Length > 0 AndAlso qfTmp.SourceObject Is Nothing Then
                    ' For party fields, the logged-in user default wins, then a JDGPartyID field
                    ' (matched ignoring case) that doesn't use multi-print; any other party field
                    ' gets a placeholder.
                    If String.Compare(qfTmp.FieldObject, "FENRIZA.Court.Business.cParty", True) = 0 Then
                        If String.Compare(qfTmp.FieldDefault, "loggedinuserpartyid", True) = 0 Then
                            Party = New cParty(Globals.Database, Globals)
                            Party.Load(Globals.Database.CurrentUser.PartyID)
                            AddBaseItem(Party.ToBaseItem, qfTmp.FieldName, True, True)
                        ElseIf String.Compare(qfTmp.FieldName, "JDGPartyID", True) = 0 AndAlso Not qfTmp.ParentQueryFields.HasMultiPrintQueryFieldID(qfTmp.ID) Then

                            'only load the judge if the multiselect function isn't in use for this query
                            If Not OverrideJudgeParty Is Nothing Then
                                AddBaseItem(OverrideJudgeParty.ToBaseItem, qfTmp.FieldName, True, True)
                            Else
                                ' The judge is chosen as in GetJudgeSignature: the previous judge
                                ' for this field, when different, otherwise the case judge when
                                ' there is a case.
                                Dim intLastSourceTableID As Integer = GetLastSourceTableID(If(Not pCase Is Nothing, pCase.CaseID, 0), Query.DocketCodeID, Query.QueryID, qfTmp.QueryFieldID)
                                Party = New cParty(Globals.Database, Globals)

                                If intLastSourceTableID > 0 AndAlso (pCase Is Nothing OrElse Not intLastSourceTableID = pCase.JudgeID) Then
                                    Party.Load(intLastSourceTableID)
                                ElseIf Not pCase Is Nothing Then
                                    Party.Load(pCase.JudgeID)
                                End If

                                Me.AddBaseItem(Party.ToBaseItem, qfTmp.FieldName, True, True)
                            End If
                        Else

                            'Generate a placeholder party for the additional parties to be docketed 
                            Party = New cParty(Globals.Database, Globals)
                            ' Placeholder parties get negative IDs, -1, -2 and so on in field
                            ' order within one call, so two such fields stay distinct. Dirty
                            ' tracking is suppressed, and the field question becomes the party's
                            ' last or business name.
                            Party.SuppressDirty = True
                            Party.ID = -1 * intParty
                            intParty += 1

                            Dim pn As New cPartyName(Globals.Database, Globals)
                            pn.SuppressDirty = True
                            pn.LastOrBusinessName = qfTmp.FieldQuestion
                            Party.PartyNames.Add(pn)

                            ' The placeholder is disposed with the report, and its signature
                            ' requirement follows whether the field is required.
                            Me.AddBaseItem(Party, qfTmp.FieldName, True, qfTmp.Required)

                        End If
                    ElseIf String.Compare(qfTmp.FieldObject, "FENRIZA.Court.Business.cCaseParty", True) = 0 AndAlso Not pCase Is Nothing Then
                        'Populate the case party objects
                        If qfTmp.FieldName.ToUpper.Contains("DEFATT") Then
                            ' The name branches are tested in an order that matters because the
                            ' names overlap: "DEFATT" comes before "DEF" and "PLTFATT" before
                            ' "PLTF", so "DEFATTPartyID" takes the defendant attorney branch, not
                            ' the defendant one. Matching uses Contains on the upper-cased name.
                            CaseParty = pCase.CaseParties.GetByPartyIDCasePartyType(pCase.DefendantAttorneyID, "ATT")

                            ' With no attorney case party, a placeholder of type ATT is added with
                            ' a negative ID from its own counter; it is disposed with the report
                            ' and needs no signature.
                            If CaseParty Is Nothing Then
                                Dim cpNew As New cCaseParty(Globals.Database, Globals)
                                cpNew.SuppressDirty = True
                                cpNew.ID = -1 * intCaseParty
                                cpNew.CasePartyType = "ATT"

                                intCaseParty += 1

                                Me.AddBaseItem(cpNew, qfTmp.FieldName, True, False)
                            ElseIf String.Compare(CaseParty.CasePartySubType, "1", True) = 0 Then
                                'self represented - the attorney signature line is not required
                                qfTmp.SignatureRequired = False
                                Me.AddBaseItem(CaseParty, qfTmp.FieldName, False, False)
                            Else
                                ' A case party taken from the case is added with a dispose flag of
                                ' False, so Dispose leaves it to the case.
                                Me.AddBaseItem(CaseParty, qfTmp.FieldName, False, True)
                            End If
                        ElseIf qfTmp.FieldName.ToUpper.Contains("PLTFATT") Then
                            CaseParty = pCase.CaseParties.GetByPartyIDCasePartyType(pCase.PlaintiffAttorneyID, "ATT")

                            If CaseParty Is Nothing Then
                                Dim cpNew As New cCaseParty(Globals.Database, Globals)
                                cpNew.SuppressDirty = True
                                cpNew.ID = -1 * intCaseParty
                                cpNew.CasePartyType = "ATT"

                                intCaseParty += 1

                                Me.AddBaseItem(cpNew, qfTmp.FieldName, True, False)
                            ElseIf String.Compare(CaseParty.CasePartySubType, "1", True) = 0 Then
                                'self represented - the attorney signature line is not required
                                qfTmp.SignatureRequired = False
                                Me.AddBaseItem(CaseParty, qfTmp.FieldName, False, False)
                            Else
                                Me.AddBaseItem(CaseParty, qfTmp.FieldName, False, True)
                            End If
                        ElseIf qfTmp.FieldName.ToUpper.Contains("DEF") Then
                            ' Defendant and plaintiff fields use the case's first defendant and
                            ' first plaintiff. PG, VICT and WIT fields take whatever
                            ' GetByCasePartyType returns for that type. No match leaves the field
                            ' without a source.
                            CaseParty = pCase.CaseParties.GetByPartyIDCasePartyType(pCase.FirstDefendantID, "DEF")
                            If Not CaseParty Is Nothing Then
                                Me.AddBaseItem(CaseParty.ToBaseItem, qfTmp.FieldName, False, True)
                            End If
                        ElseIf qfTmp.FieldName.ToUpper.Contains("PLTF") Then
                            CaseParty = pCase.CaseParties.GetByPartyIDCasePartyType(pCase.FirstPlaintiffID, "PLTF")
                            If Not CaseParty Is Nothing Then
                                Me.AddBaseItem(CaseParty.ToBaseItem, qfTmp.FieldName, False, True)
                            End If
                        ElseIf qfTmp.FieldName.ToUpper.Contains("PG") Then
                            CaseParty = pCase.CaseParties.GetByCasePartyType("PG")
                            If Not CaseParty Is Nothing Then
                                Me.AddBaseItem(CaseParty.ToBaseItem, qfTmp.FieldName, False, True)
                            End If
                        ElseIf qfTmp.FieldName.ToUpper.Contains("VICT") Then
                            CaseParty = pCase.CaseParties.GetByCasePartyType("VICT")
                            If Not CaseParty Is Nothing Then
                                Me.AddBaseItem(CaseParty.ToBaseItem, qfTmp.FieldName, False, True)
                            End If
                        ElseIf qfTmp.FieldName.ToUpper.Contains("WIT") Then
                            CaseParty = pCase.CaseParties.GetByCasePartyType("WIT")
                            If Not CaseParty Is Nothing Then
                                Me.AddBaseItem(CaseParty.ToBaseItem, qfTmp.FieldName, False, True)
                            End If
                        End If
                    End If
                ElseIf qfTmp.FieldType.ToLower = "subreport" Then
                    ' A subreport field is looked up by key and type "Subreport", and its own
                    ' fields are resolved recursively. Then every main-query field with a
                    ' subreport field of the same name overwrites that field's value and type,
                    ' even when the subreport field already had a value.
                    Dim subq As pb.cQuery = Globals.Queries.GetByQueryKeyQueryType(qfTmp.FieldName, "Subreport")
                    If Not subq Is Nothing Then
                        LoadQueryFieldsAsNecessary(pCase, subq)

                        'finds all query fields on the main report which are also on the subreport and set the values on the subreport to those of the main report
                        For Each qf2 As pb.cQueryField In cQueryObject.QueryFields
                            Dim qf2SubObject As pb.cQueryField = subq.QueryFields.GetByFieldName(qf2.FieldName)
                            If Not qf2SubObject Is Nothing Then
                                qf2SubObject.FieldValue = qf2.FieldValue
                                qf2SubObject.FieldType = qf2.FieldType
                            End If
                        Next

                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Does nothing without a case. With no header, an auto-docketing query (DocketCodeID above 0)
    ''' without a destination looks for an existing auto docket and its newest non-finalized header.
    ''' Failing that, it creates a new docket when the case is writable and a source exists. With a
    ''' header, the destination is reloaded from the header's source table and ID. If nothing is
    ''' found, the case itself becomes the destination.
    ''' </summary>
    Public Sub SetDestinationObject(ByVal pCase As pb.cCase) Implements IReport.SetDestinationObject
        If Not pCase Is Nothing Then
            Dim TypeName As Type = Nothing
            If Me.QuerySaveHeader Is Nothing Then
                'If a report is autodocketing, handle the case that a querysave header needs to be created
                If Me.DestinationObject Is Nothing AndAlso Query.DocketCodeID > 0 Then
                    Dim autoDocketSource As FENRIZABaseClassItem = Nothing

                    ' The first field flagged as an auto-docket source supplies the docket's
                    ' source. With none flagged, the source stays Nothing and no new docket can be
                    ' created below.
                    For Each qf As cQueryField In Query.QueryFields
                        If qf.AutoDocketSource Then
                            autoDocketSource = qf.SourceObject
                            Exit For
                        End If
                    Next

                    If Not pCase Is Nothing Then
                        Dim bCaseWritable As Boolean = Not pCase.IsReadOnly
                        If bBypassCaseReadOnly Then
                            bCaseWritable = True
                        End If
                        'if a non finalized querysave header already exists for the auto docket, then use it
                        Dim bQuerySaveHeaderFound As Boolean = False
                        Dim qshlist As New pb.cQuerySaveHeaders(Globals.Database, Globals)

                        ' An existing auto docket for that source and docket code is searched
                        ' first. Its headers are checked newest ID first, and the case's own
                        ' instance of a header is preferred, as in ManageQuerySaves.
                        Dim cdFound As cCaseDocket = pCase.CaseDockets.FindAutoDocket(autoDocketSource, Query.DocketCodeID)
                        If Not cdFound Is Nothing Then
                            qshlist.LoadBySourceTableNameSourceTableIDQueryID(cdFound.GetTableName, cdFound.ID, Query.QueryID)
                            qshlist.Sort("ID DESC")

                            For Each qsh In qshlist
                                If Not qsh.eFinalizeStatus = enumFinalizeStatus.Finalized Then
                                    If Not pCase Is Nothing AndAlso pCase.QuerySaveHeaders.Contains(qsh.QuerySaveHeaderID) Then
                                        Me.QuerySaveHeader = pCase.QuerySaveHeaders(qsh.QuerySaveHeaderID)
                                    Else
                                        Me.QuerySaveHeader = qsh
                                    End If
                                    bQuerySaveHeaderFound = True
                                    Exit For
                                End If
                            Next qsh
                        End If

                        If bQuerySaveHeaderFound Then
                            'prevent disposing the found header with the list
                            qshlist.Remove(Me.QuerySaveHeader)
                            'find the child which the querysaveheader is attached to
                            TypeName = cGlobal.GetTypeByFullName(String.Format("FENRIZA.Court.Business.{0}", Me.QuerySaveHeader.SourceTableName.Replace("tbl", "c")))
                            ' The child is looked up in the case by type and ID. If it is missing,
                            ' an instance is created with the query's database and global objects,
                            ' loaded by ID and marked for disposal with the report.
                            Me.DestinationObject = pCase.GetChild(TypeName, Me.QuerySaveHeader.SourceTableID, True)

                            'if the child was not found, create a new one based on the type
                            If DestinationObject Is Nothing Then
                                Me.bDisposeDestinationObject = True
                                Dim args As List(Of Object) = New List(Of Object)
                                args.Add(Query._DB)
                                args.Add(Query.GlobalClass)
                                DestinationObject = cGlobal.CreateInstance(TypeName, args.ToArray)
                                DestinationObject.Load(Me.QuerySaveHeader.SourceTableID)

                                args.Clear()
                            End If

                            ' For image auto dockets, the found docket becomes the query's auto
                            ' docket only when the case is writable.
                            If Query.AutoDocketImage Then
                                If bCaseWritable Then
                                    Query.QueryAutoDocket = TryCast(DestinationObject, cCaseDocket)
                                    Query.QueryAutoDocket.DocumentCount = -1
                                    Query.QueryAutoDocket.Save()
                                End If
                            End If
                        End If
                        qshlist.Dispose()

                        'no querysave header found, so create a new auto docket from the autodocket source
                        If Me.QuerySaveHeader Is Nothing Then
                            ' A new docket is created only when the case is writable (or the
                            ' read-only bypass is on) and an auto-docket source exists. Otherwise
                            ' no header, docket or destination is set here, and the case becomes
                            ' the destination below.
                            If bCaseWritable AndAlso Not autoDocketSource Is Nothing Then
                                Query.QueryAutoDocket = pCase.CaseDockets.CreateNew
                                Dim dc As pb.cDocketCode = pCase.GlobalClass.DocketCodes(Query.DocketCodeID)
                                With Query.QueryAutoDocket
                                    .SourceTableID = autoDocketSource.ID
                                    .SourceTableName = autoDocketSource.GetTableName
                                    .DocketCodeID = Query.DocketCodeID
                                    ' The docket code's parser builds the text from the source.
                                    ' Parse errors are logged as warnings, and the docket is still
                                    ' created with the parsed text.
                                    Dim docketText As String = dc.Parse(autoDocketSource)
                                    .DocketText = docketText
                                    If dc.Parser.ErrorCount > 0 Then
                                        pCase.GlobalClass.LogMessage("AutoDocket from " & autoDocketSource.GetType.Name & " (" & autoDocketSource.ToString & ") had " & dc.Parser.ErrorCount & " error(s) - " & .DocketText & " from Docket Code: " & dc.DocketCode & "(ID: " & dc.ID & ") Original Docket Text: """ & dc.DocketText & """", Nothing, TraceEventType.Warning, False)
                                    End If

                                    'get the parsed docket date
                                    Dim dt As Date = Nothing
                                    ' ParseDate may set dt. Any returned text other than empty or
                                    ' the default-date text is logged as a warning. If dt is still
                                    ' the minimum date, today's date from the database is used.
                                    If dc.DocketDateDefault <> "" Then
                                        Dim docketParsedDateText As String = dc.ParseDate(autoDocketSource, dt)
                                        If docketParsedDateText.Length > 0 AndAlso docketParsedDateText.Trim <> "1/1/0001 12:00:00 AM" Then
                                            pCase.GlobalClass.LogMessage("AutoDocket DateParsing from " & autoDocketSource.GetType.Name & " (" & autoDocketSource.ToString & ") had " & dc.Parser.ErrorCount & " error(s) - " & docketParsedDateText & " from Docket Code: " & dc.DocketCode & "(ID: " & dc.ID & ")", Nothing, TraceEventType.Warning, False)
                                        End If
                                    End If

                                    'Set the case docket date if not already set during parsedate
                                    If dt = Date.MinValue Then
                                        dt = pCase._DB.GetCurrentDateTime.Date
                                    End If

                                    .DocketDate = dt

                                    ' The sequence number follows the highest one already used on
                                    ' that docket date: dockets numbered 1 to 3 on that date give
                                    ' 4. The parent collection is preferred, then the case's
                                    ' docket collection.
                                    If Not .ParentCaseDockets Is Nothing Then
                                        .DocketSequenceNumber = .ParentCaseDockets.GetMaxSequenceNumber(.DocketDate) + 1
                                    ElseIf Not pCase Is Nothing AndAlso Not pCase.CaseDockets Is Nothing Then
                                        .DocketSequenceNumber = pCase.CaseDockets.GetMaxSequenceNumber(.DocketDate) + 1
                                    End If
                                    .Save()

                                    ' Reference numbers are assigned only when both the case's
                                    ' court type and the docket code ask for them, after the first
                                    ' save, using the docket's ID, date and sequence.
                                    If pCase.CourtType.AssignReferenceNumbers AndAlso Not dc Is Nothing AndAlso dc.AssignReferenceNumbers Then
                                        .AssignReferenceNumber = True
                                        .ReferenceNumber = cDocketRefNumber.UpdateCaseDocketRefNum(pCase.CaseID, .CaseDocketID, .DocketDate, .DocketSequenceNumber)
                                    End If

                                    'Show the prompt dialogue, if docketcode has a prompt
                                    If dc.PromptDialogue.Trim.Length > 0 Then
                                        ' The docket code's prompt is shown modally before the run
                                        ' continues.
                                        MessageBox.Show(dc.PromptDialogue, "Benchmark")
                                    End If
                                End With

                                'Setting the default destination object for docketing when it's an auto docket image
                                If Query.AutoDocketImage Then
                                    ' Only image auto dockets make the new docket the destination;
                                    ' otherwise the case becomes the destination below.
                                    DestinationObject = Query.QueryAutoDocket
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                'Reload the dataitem based on the querysaveheaders tableid
                If Not pCase Is Nothing Then
                    ' Maps a table name to a business type name. For example, "tblCaseDocket"
                    ' becomes "cCaseDocket" and resolves to "FENRIZA.Court.Business.cCaseDocket".
                    ' Replace is case-sensitive and replaces every "tbl" in the name, not only the
                    ' prefix.
                    TypeName = cGlobal.GetTypeByFullName(String.Format("FENRIZA.Court.Business.{0}", Me.QuerySaveHeader.SourceTableName.Replace("tbl", "c")))
                    Dim nam As String = TypeName.Name
                    ' GetChild looks the child up by type and ID; when the case has no such child,
                    ' the object is created and loaded directly below.
                    Me.DestinationObject = pCase.GetChild(TypeName, Me.QuerySaveHeader.SourceTableID, True)
                End If

                ' A destination created here is owned by the report, so bDisposeDestinationObject
                ' is set and Dispose releases it.
                If Me.DestinationObject Is Nothing Then
                    Me.bDisposeDestinationObject = True
                    Dim args As List(Of Object) = New List(Of Object)
                    args.Add(Query._DB)
                    args.Add(Query.GlobalClass)
                    DestinationObject = cGlobal.CreateInstance(TypeName, args.ToArray)
                    DestinationObject.Load(Me.QuerySaveHeader.SourceTableID)
                    args.Clear()
                End If
                TypeName = Nothing
            End If

            If Me.DestinationObject Is Nothing Then
                Me.DestinationObject = pCase
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the source ID saved for this query field on one earlier header. Candidate headers
    ''' belong to this query and sit on case dockets of this case with this docket code whose own
    ''' source is the case itself; the header on the highest case docket ID is used. Any failure of
    ''' the query leaves the result at 0. With caseID 0 the docket filter asks for case 0.
    ''' </summary>
    Public Function GetLastSourceTableID(ByVal caseID As Integer, ByVal docketCodeID As Integer, ByVal queryID As Integer, ByVal queryFieldID As Integer) As Integer
        Dim intSourceTableID As Integer = 0
        Dim sSQL As New StringBuilder()
        sSQL.AppendLine("SELECT sourcetableid ")
        sSQL.AppendLine("FROM   tblquerysave ")
        sSQL.AppendFormat("WHERE queryfieldid = {0} ", queryFieldID)
        sSQL.AppendLine("AND querysaveheaderid = (SELECT TOP 1 Isnull(querysaveheaderid, 0) ")
        sSQL.AppendLine("FROM   tblquerysaveheader ")
        sSQL.AppendFormat("WHERE queryid = {0} ", queryID)
        sSQL.AppendLine("AND sourcetablename = 'tblCaseDocket' ")
        sSQL.AppendLine("AND sourcetableid IN ")
        sSQL.AppendFormat("(SELECT casedocketid FROM tblCaseDocket WHERE caseid = {0} AND docketcodeid = {1} and sourcetablename = 'tblCase' and sourcetableid = {0}) ", caseID, docketCodeID)
        sSQL.AppendLine("ORDER  BY sourcetableid DESC)")

        Try
            intSourceTableID = CIntFromObj(Globals.Database.ExecuteScalar(sSQL.ToString()))
        Catch

        End Try

        Return intSourceTableID
    End Function

    ''' <summary>
    ''' Fills the header's case and event IDs only where they are still unset (0 or below), never
    ''' overwriting, and saves the header whenever there is one.
    ''' </summary>
    Public Sub SetQuerySaveHeaderCaseIDEventID(ByVal pCase As pb.cCase, ByVal pEvent As pb.cEvent) Implements IReport.SetQuerySaveHeaderCaseIDEventID
        If Not QuerySaveHeader Is Nothing Then
            If Not pCase Is Nothing AndAlso QuerySaveHeader.CaseID <= 0 Then
                QuerySaveHeader.CaseID = pCase.CaseID
            End If
            If Not pEvent Is Nothing AndAlso QuerySaveHeader.EventID <= 0 Then
                QuerySaveHeader.EventID = pEvent.EventID
            End If

            QuerySaveHeader.Save()
        End If
    End Sub

    ''' <summary>
    ''' Writes each non-subreport field value into the main report's formula with exactly the same
    ''' name, compared case-sensitively. Fields with no such formula, or with a Nothing value,
    ''' change nothing. Values are written as quoted literals. A DateTime field whose value converts
    ''' to the default date becomes an empty literal instead of a printed minimum date.
    ''' </summary>
    Public Sub SetNonRequiredItemsFromQueryFields() Implements IReport.SetNonRequiredItemsFromQueryFields
        'Set the report formula fields from the query field values
        Dim subreportcRRPt As FormulaFieldDefinition = Nothing
        For Each qfTmp As pb.cQueryField In Query.QueryFields
            If qfTmp.FieldType.ToLower <> "subreport" Then
                Try
                    Dim found As Boolean = False
                    For Each ff As FormulaFieldDefinition In DataDefinition.FormulaFields
                        If ff.Name = qfTmp.FieldName Then
                            subreportcRRPt = ff
                            found = True
                            Exit For
                        End If
                    Next
                    If found = False Then
                        subreportcRRPt = Nothing
                    End If
                Catch ex As Exception
                    subreportcRRPt = Nothing
                    'Leave Nothing
                End Try

                If Not subreportcRRPt Is Nothing Then
                    If Not qfTmp.FieldValue Is Nothing Then
                        If String.Compare(qfTmp.FieldType, "DateTime", True) = 0 AndAlso CDateFromObj(qfTmp.FieldValue) = Nothing Then
                            subreportcRRPt.Text = """"""
                        Else
                            subreportcRRPt.Text = """" & qfTmp.FieldValue.ToString & """"
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' True when there is no header, or when the header's saves report complete. FinalizeReport
    ''' asks the user instead of refusing when they are not complete.
    ''' </summary>
    Public ReadOnly Property IsReadyToFinalize() As Boolean
        Get
            If Not _QuerySaveHeader Is Nothing Then
                If Not QuerySaveHeader.QuerySaves.IsComplete Then
                    Return False
                End If
            End If
            Return True
        End Get
    End Property

    Public ReadOnly Property Finalizing() As Boolean Implements IReport.Finalizing
        Get
            Return (_finalizing)
        End Get
    End Property


    ''' <summary>
    ''' Finalizes the report. The document image is saved, the dockets are updated and related process actions are completed
    ''' </summary>
    ''' <param name="pbFinalizeIncompleteSignatures"></param>
    ''' <returns></returns>
    Public Function FinalizeReport(ByRef pbFinalizeIncompleteSignatures As Boolean, Optional ByVal autofinalize As Boolean = False, Optional bSuppressFinalizeStatusCPA As Boolean = False) As Boolean Implements IReport.FinalizeReport
        ' Turns the run into a finished document. It checks the header, settles unsigned
        ' signatures and rebinds the data so the export shows them. It stores the PDF on the
        ' header's document, updates the destination docket, marks the header finalized, then
        ' updates any process action, fee, payment plan dockets and capture. It returns False
        ' without finalizing when already running, with no header, when the user declines, or when
        ' an image auto docket lacks a document.
        If Finalizing Then
            Return False
        End If

        Try
            _finalizing = True
            If QuerySaveHeader Is Nothing Then Return False
            ' An already finalized header is not processed again. The change event lets listeners
            ' refresh, and True is returned.
            If QuerySaveHeader.eFinalizeStatus = enumFinalizeStatus.Finalized Then
                'Notify listeners so the screen refreshes
                QuerySaveHeader.RaiseThePropertyChangedEvent(QuerySaveHeader, New System.ComponentModel.PropertyChangedEventArgs("FinalizeStatus"))
                Return True
            End If

            ' pbFinalizeIncompleteSignatures is ByRef: when the user agrees to continue it is set
            ' True, so a caller can finalize later reports without asking again. Only signature
            ' saves with no signed date are filled with the blank image and dated now. The saves
            ' are sorted by ID and visited from the last down.
            If (Not autofinalize) Then
                If Not pbFinalizeIncompleteSignatures Then
                    If Not QuerySaveHeader.QuerySaves.IsComplete Then
                        If MessageBox.Show("Not all signatures are complete.  Do you still wish to continue?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                            Return False
                        Else
                            pbFinalizeIncompleteSignatures = True
                            Dim qstmp As pb.cQuerySave = Nothing

                            QuerySaveHeader.QuerySaves.Sort("ID")
                            For i As Int32 = QuerySaveHeader.QuerySaves.Count - 1 To 0 Step -1
                                qstmp = QuerySaveHeader.QuerySaves.Items(i)

                                If String.Compare(qstmp.QueryField.FieldType, "signature", True) <> 0 OrElse Not DateTime.Compare(qstmp.SignedDate, Nothing) = 0 Then
                                    Continue For
                                End If
                                Try
                                    ' Dirty suppression is on while the blank signature is
                                    ' imported. The Finally turns it off and saves even when the
                                    ' import throws, and that exception is dropped.
                                    qstmp.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                                    qstmp.ImportSignature(My.Resources.party_signature_blank)
                                    qstmp.SignedDate = Globals.Database.GetCurrentDateTime
                                Catch ex As Exception

                                Finally
                                    qstmp.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                                    qstmp.Save()
                                End Try
                            Next i
                        End If
                    End If
                Else
                    Dim qstmp As pb.cQuerySave = Nothing

                    QuerySaveHeader.QuerySaves.Sort("ID")
                    For i As Int32 = QuerySaveHeader.QuerySaves.Count - 1 To 0 Step -1
                        qstmp = QuerySaveHeader.QuerySaves.Items(i)

                        If String.Compare(qstmp.QueryField.FieldType, "signature", True) <> 0 OrElse Not DateTime.Compare(qstmp.SignedDate, Nothing) = 0 Then
                            Continue For
                        End If
                        qstmp.ImportSignature(My.Resources.party_signature_blank)
                        qstmp.SignedDate = Globals.Database.GetCurrentDateTime
                        qstmp.Save()
                    Next i
                End If
            Else

                ' An automatic finalize never asks. It blanks unsigned signatures only when the
                ' flag is already True, and in that case also marks the header finalized here.
                ' Without the flag, unsigned signatures stay as they are.
                If pbFinalizeIncompleteSignatures Then
                    Dim qstmp As pb.cQuerySave = Nothing

                    QuerySaveHeader.QuerySaves.Sort("ID")
                    For i As Int32 = QuerySaveHeader.QuerySaves.Count - 1 To 0 Step -1
                        qstmp = QuerySaveHeader.QuerySaves.Items(i)

                        If String.Compare(qstmp.QueryField.FieldType, "signature", True) <> 0 OrElse Not DateTime.Compare(qstmp.SignedDate, Nothing) = 0 Then
                            Continue For
                        End If
                        qstmp.ImportSignature(My.Resources.party_signature_blank)
                        qstmp.SignedDate = Globals.Database.GetCurrentDateTime
                        qstmp.Save()
                    Next i
                    QuerySaveHeader.eFinalizeStatus = enumFinalizeStatus.Finalized

                End If
            End If

            'An auto docket image query requires a document
            If QuerySaveHeader.Document Is Nothing AndAlso Query.AutoDocketImage Then Return False

            ' Rebinding after signatures change makes the exported PDF below show them.
            RefillReport()

            'Determine the image manipulations
            Dim bConvertToTiff As Boolean = False
            Dim bApplyStamp As Boolean = False
            Dim bApplyNormalEndorsements As Boolean = False

            ' The three manipulation flags are computed only for a case docket destination. TIFF
            ' conversion needs the alternate e-record procedure name and an e-record docket code.
            ' Stamping needs the setting and a docket sourced from a case process action.
            ' Endorsements follow the convert-all setting.
            If Not DestinationObject Is Nothing AndAlso TypeOf (DestinationObject) Is cCaseDocket Then
                With CType(DestinationObject, cCaseDocket)
                    bConvertToTiff = (Globals.AlternateErecordStoredProcedure_1.Length > 0 AndAlso Not .DocketCodeObject Is Nothing AndAlso (.DocketCodeObject.ERecord OrElse .DocketCodeObject.ERecordWithCertification))
                    bApplyStamp = Globals.Settings.EnableWarrantStatusImageStamping AndAlso .SourceTableName.Trim.ToLower = "tblcaseprocessaction"
                    bApplyNormalEndorsements = Globals.Settings.ConvertAllGeneratedDocuments
                End With
            End If
            Dim FinalizeDate As Date

            If Not QuerySaveHeader.Document Is Nothing Then
                Dim dsDocuments As cDocuments = Nothing
                With QuerySaveHeader.Document
                    'if the document is a pdf, then export the report and save it to the document image
                    If String.Compare(.DocumentExtension, "pdf", True) = 0 Then
                        Using postscriptstream As Stream = ExportToStream(IReport.ExportFormatType.PortableDocFormat)
                            ' AndAlso binds tighter than OrElse, so the first branch is taken when
                            ' converting to TIFF, or when PDF/A storage is off and a stamp or
                            ' endorsement is due. With no TIFF, no PDF/A and stamping on, the
                            ' first branch is taken.
                            If bConvertToTiff OrElse Not Globals.Settings.StoreDocumentsAsPdfA AndAlso (bApplyStamp OrElse bApplyNormalEndorsements) Then
                                .SaveImage(postscriptstream, True, 0, True, "*pdf", True, True)
                            Else
                                .SaveImage(postscriptstream, True, 0, True, "", True, True)
                            End If

                            'let listeners know that the auto docket has been finalized
                            If TypeOf (DestinationObject) Is cCaseDocket Then
                                RaiseEvent QueryAutoDocketFinalized(Me, EventArgs.Empty)
                            End If
                        End Using
                    End If

                    'collect the tiff images of the dockets to append to the image
                    dsDocuments = Nothing
                    ' AppendToImage lists docket codes separated by commas: "A,B" appends the tif
                    ' pages of dockets coded A in docket date order, then those coded B. Codes are
                    ' not trimmed, so "A, B" looks for " B". Only the destination's parent
                    ' collection is searched, and only when the destination is a case docket.
                    If Query.AppendToImage <> "" Then
                        dsDocuments = New cDocuments(Nothing, Nothing)
                        If TypeOf (DestinationObject) Is cCaseDocket Then
                            Dim saAppendTo() As String = Query.AppendToImage.Split(","c)
                            Dim dcc As cCaseDockets = DirectCast(DestinationObject, cCaseDocket).ParentCaseDockets
                            Dim dcs As IEnumerable(Of pb.cCaseDocket)
                            For Each s As String In saAppendTo
                                dcs = From x In dcc Where x.DocketCode = s Order By x.DocketDate
                                For Each dc As pb.cCaseDocket In dcs
                                    ' Without Query.QueryAutoDocket the destination docket is used
                                    ' in its place. The auto docket's own pages are never appended
                                    ' to themselves.
                                    If Not dc.CaseDocketID = If(Query.QueryAutoDocket Is Nothing, DirectCast(DestinationObject, cCaseDocket).CaseDocketID, Query.QueryAutoDocket.CaseDocketID) Then
                                        ' Pages are ordered by DocumentSequence, then by
                                        ' PageSequence within each document.
                                        For Each d As pb.cDocument In dc.Documents(0).OrderBy(Function(x) x.DocumentSequence).ThenBy(Function(x) x.PageSequence)
                                            If d.DocumentExtension.ToLower = "tif" Then
                                                dsDocuments.Add(d)
                                            End If
                                        Next
                                    End If
                                Next
                            Next
                        End If
                    End If
                    If Not dsDocuments Is Nothing AndAlso dsDocuments.Count > 0 Then
                        bAppendCaseDockets = True
                    End If

                    If Not DestinationObject Is Nothing AndAlso TypeOf (DestinationObject) Is cCaseDocket Then
                        Dim docketCase As cCaseDocket = DirectCast(DestinationObject, cCaseDocket)
                        docketCase.Documents(0).Refresh()
                        ' The header's document joins the docket's first document collection if it
                        ' is missing, and the document count is recomputed. The docket is saved
                        ' with ProcessSingleSave on for this one save. FinalizeDate is taken after
                        ' that and stored on the header.
                        If Not docketCase.Documents(0).Contains(QuerySaveHeader.Document) Then
                            docketCase.Documents(0).Add(QuerySaveHeader.Document)
                            QuerySaveHeader.Document.ParentCollection = docketCase.Documents(0)
                        End If
                        docketCase.DocumentCount = docketCase.Documents(0).Count(1)
                        docketCase.ProcessSingleSave = True
                        docketCase.Save()
                        docketCase.ProcessSingleSave = False
                        docketCase.Documents(0).Refresh()
                        FinalizeDate = Globals.Database.GetCurrentDateTime
                        QuerySaveHeader.FinalizeDate = FinalizeDate
                        QuerySaveHeader.Save()

                        'convert to tiff, apply stamps and endorsements and append images as required
                        If bConvertToTiff OrElse bApplyStamp OrElse bApplyNormalEndorsements OrElse bAppendCaseDockets Then
                            Dim bAnySuccess As Boolean = True
                            ' Conversion to TIFF runs only when PDF/A storage is off; with PDF/A
                            ' on, bAnySuccess stays True and the later steps run on the PDF
                            ' documents.
                            If Not Globals.Settings.StoreDocumentsAsPdfA Then
                                Dim sReturnMsg As String = ""
                                bAnySuccess = docketCase.Documents(0).ConvertPDFToTiffSynchronous(sReturnMsg)
                            End If
                            If bAnySuccess Then
                                If bAppendCaseDockets Then
                                    For Each dsTmp As pb.cDocument In dsDocuments
                                        Dim newDocument As New pb.cDocument(Nothing, Nothing)
                                        newDocument.SourceTableName = docketCase.Documents(0).Items(0).SourceTableName
                                        newDocument.SourceTableID = docketCase.Documents(0).Items(0).SourceTableID
                                        newDocument.DocumentExtension = dsTmp.DocumentExtension
                                        newDocument.DocumentSequence = docketCase.Documents(0).Items(0).DocumentSequence
                                        ' Each appended page becomes a new document row after the
                                        ' existing pages, sharing the first document's source and
                                        ' sequence: with two rows already present, the next row
                                        ' gets page 3. The row is saved before the image is
                                        ' written, and the image is written through the row found
                                        ' again by sequence and page.
                                        newDocument.PageSequence = docketCase.Documents(0).Count + 1
                                        newDocument.CreateByUserID = 1
                                        newDocument.CreateDate = Globals.Database.GetCurrentDateTime
                                        newDocument.ModifyByUserID = 1
                                        newDocument.ModifyDate = Globals.Database.GetCurrentDateTime
                                        docketCase.Documents(0).Add(newDocument)
                                        docketCase.Documents(0).Save()

                                        Dim bytes As Byte() = dsTmp.DocumentBytes

                                        Dim outputStream As New MemoryStream(bytes)

                                        'save the appended image as a new page of the document
                                        docketCase.Documents(0).GetByDocumentSequencePageSequence(newDocument.DocumentSequence, newDocument.PageSequence).SaveImage(outputStream, False, 0, True, "", True, True)
                                    Next
                                End If
                                bAppendCaseDockets = False
                                ' When the global endorsements list exists, those endorsements are
                                ' applied to every page and stamps are skipped. Otherwise each
                                ' page gets two stamp settings, which include the finalize date
                                ' only when status stamping applies.
                                Dim alternateendorsements As List(Of pb.cEndorsement) = Globals.NormalEndorsements

                                For Each dc As pb.cDocument In docketCase.Documents(0).ToList
                                    If Not alternateendorsements Is Nothing Then
                                        dc.ApplyNormalEndorsements(alternateendorsements, False)
                                    Else
                                        Dim stamps As List(Of TiffUtilities.StampSettings) = Nothing
                                        If bApplyStamp Then
                                            stamps = dc.GetStampSettings(dc.PDFPageCount.ToString, False, FinalizeDate.ToString, False)
                                        Else
                                            stamps = dc.GetStampSettings(dc.PDFPageCount.ToString, False, "", False)
                                        End If
                                        ' Stamping needs exactly two settings. The first takes a
                                        ' location override from CustomTopStampLocation when that
                                        ' setting holds a StampLocation name, and an unknown name
                                        ' throws from Enum.Parse. The second stamp is applied
                                        ' after the first. With ImprintStampFirstPageOnly, only
                                        ' page sequence 1 is stamped.
                                        If Not stamps Is Nothing AndAlso stamps.Count = 2 Then
                                            Dim NSStamp = stamps(0)
                                            Dim NESStamp = stamps(1)

                                            'Override the stamp's location if the system setting is set.
                                            Dim strSignatureLoc As String = Globals.Settings.CustomTopStampLocation
                                            If Not String.IsNullOrEmpty(strSignatureLoc) Then
                                                Dim sl As TiffUtilities.StampLocation = 0
                                                sl = CType([Enum].Parse(GetType(FENRIZALib.TiffUtilities.StampLocation), strSignatureLoc), FENRIZALib.TiffUtilities.StampLocation)
                                                NSStamp.Location = sl
                                            End If

                                            If (Globals.Settings.ImprintStampFirstPageOnly AndAlso dc.PageSequence = 1) OrElse (Not Globals.Settings.ImprintStampFirstPageOnly) Then
                                                ' The page image is formatted, stamped twice, saved
                                                ' with CCITT4 compression and written back as the
                                                ' page's image. Each intermediate bitmap is disposed
                                                ' by its Using block.
                                                Using bm As Bitmap = TiffUtilities.FormatOriginalImage(NSStamp, NESStamp, dc.ImageStream, Nothing, True)
                                                    Using bm_stamped1 As Bitmap = TiffUtilities.ApplyStamp(bm, NSStamp, True, Nothing)
                                                        Using bm_stamped2 As Bitmap = TiffUtilities.ApplyStamp(bm_stamped1, NESStamp, False, Nothing)
                                                            Using ms As MemoryStream = TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(bm_stamped2)
                                                                dc.ImageStamped = True
                                                                dc.SaveImage(ms, False, 0, True, "", True, True)
                                                            End Using
                                                        End Using
                                                    End Using
                                                End Using
                                            End If
                                            NSStamp = Nothing
                                            NESStamp = Nothing
                                            stamps.Clear()
                                            stamps = Nothing
                                        End If
                                        dc.Save()
                                    End If
                                Next dc

                                'Record the image using the alternate stored procedure if required
                                If Globals.AlternateErecordStoredProcedure_1.Trim.Length > 0 AndAlso Not docketCase.DocketCodeObject Is Nothing Then
                                    ' E-recording uses the alternate stored procedure named in the
                                    ' globals. A non-empty error text is shown to the user, and
                                    ' finalizing continues.
                                    If docketCase.DocketCodeObject.ERecord OrElse docketCase.DocketCodeObject.ERecordWithCertification Then
                                        Dim sError As String = docketCase.RecordDocumentUsingAlternateStoredProcedure(Globals.AlternateErecordStoredProcedure_1)
                                        If sError.Length > 0 Then
                                            MessageBox.Show("Could not record document using stored procedure " & Globals.AlternateErecordStoredProcedure_1 & "." & Environment.NewLine & sError, "Could not record", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' The docket date moves to the finalize date only under this setting; the
                        ' docket icon and the save happen either way.
                        If Globals.Settings.UpdateDocketDateForFinalizedDocs Then
                            docketCase.DocketDate = FinalizeDate
                            docketCase.Save()
                        End If
                        docketCase.SetDocketIcon()
                        docketCase.Save()
                        'Refresh the docket images
                        docketCase.Documents(0).Refresh()
                    ElseIf Not QuerySaveHeader.Document Is Nothing AndAlso Not QuerySaveHeader.Document.ParentCollection Is Nothing AndAlso Not QuerySaveHeader.Document.ParentCollection.ParentItem Is Nothing Then
                        'else refresh the document's parent docket
                        Dim pa As cCaseDocket = TryCast(QuerySaveHeader.Document.ParentCollection.ParentItem, cCaseDocket)
                        If Not pa Is Nothing Then
                            pa.DocumentCount = pa.Documents(0).Count(1)
                            pa.SetDocketIcon()
                            pa.Save()
                            pa.Documents(0).Refresh()
                        End If
                    End If
                End With
            End If

            'Now, set the properties for the QuerySaveHeader object
            With QuerySaveHeader
                ' Both branches set Finalized, so the header ends Finalized whether or not the
                ' finalize was automatic. The finalizer recorded is the current user's party ID.
                If autofinalize = True Then
                    .eFinalizeStatus = enumFinalizeStatus.Finalized
                Else
                    .eFinalizeStatus = enumFinalizeStatus.Finalized
                End If
                .FinalizeByUserID = Globals.Database.CurrentUser.PartyID
                .QuerySaves.FinalizeQuerySaves()
                .Save()

                If Not .ParentCollection Is Nothing AndAlso TypeOf (.ParentCollection.ParentItem) Is cCase Then
                    DirectCast(.ParentCollection.ParentItem, pb.cCase).CaseDockets.Save()
                End If
            End With

            'Update the status of the related case process action
            Dim pat As pb.cProcessActionType = Globals.ProcessActionTypes.GetByProcessActionTypeCode(Query.QueryKey)
            ' The process action type is found by the query key. Its status update needs a
            ' finalize status, no suppression, and a case process action field whose value is the
            ' action's ID. The action's case is taken from the open cases, or opened here and
            ' closed again below.
            If Not pat Is Nothing Then
                Dim cpa As cCaseProcessAction = Nothing
                Dim qfCPA As cQueryField = Nothing
                Dim cpaCase As cCase = Nothing
                Dim bOpenedCase As Boolean = False

                If pat.FinalizeStatus.Length > 0 AndAlso Not bSuppressFinalizeStatusCPA AndAlso Query.QueryFields.ContainsQueryFieldOfFieldObjectType(GetType(cCaseProcessAction)) Then
                    qfCPA = Query.QueryFields.GetQueryFieldByFieldObjectType(GetType(cCaseProcessAction))
                    Dim cpaCaseID As Integer = cCaseProcessAction.CaseIDByCaseProcessActionID(CIntFromObj(qfCPA.FieldValue))
                    If Globals.OpenCases.Contains(cpaCaseID) Then
                        cpaCase = CType(Globals.OpenCases(cpaCaseID), pb.cGlobal.OpenCaseInfo).CaseObject
                    Else
                        cpaCase = Globals.OpenGlobalCase(cpaCaseID)
                        bOpenedCase = True
                    End If
                    cpa = cpaCase.CaseProcessActions(CIntFromObj(qfCPA.FieldValue))

                    Dim finalizeStatus As String = pat.FinalizeStatus
                    ' A court-type finalize status, when one is set for the action's court type
                    ' and type, replaces the type's own. The status and execute date change only
                    ' when the status differs, but the action is saved either way.
                    If Not cpa Is Nothing AndAlso Not cpa.ParentCase Is Nothing AndAlso Not Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(cpa.ParentCase.CourtTypeID, cpa.ProcessActionTypeID) Is Nothing AndAlso Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(cpa.ParentCase.CourtTypeID, cpa.ProcessActionTypeID).FinalizeStatusCode <> String.Empty Then
                        finalizeStatus = Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(cpa.ParentCase.CourtTypeID, cpa.ProcessActionTypeID).FinalizeStatusCode
                    End If

                    If cpa.ExecuteStatusCode <> finalizeStatus Then
                        cpa.ExecuteStatusCode = finalizeStatus
                        cpa.ExecuteDate = Globals.Database.GetCurrentDateTime
                    End If
                    cpa.Save()
                End If

                ' Printing on finalize needs a process action found above and a report not already
                ' printed. The printer is the form printer chosen by GetPrinterInfo.
                If Not cpa Is Nothing AndAlso pat.PrintOnFinalize AndAlso Not AlreadyPrintedInPrintingFunction Then
                    PrinterName = Printing.GetPrinterInfo(Printing.Printers.Form, Me)
                    PrintReport()
                End If

                cpa = Nothing
                pat = Nothing
                If Not cpaCase Is Nothing AndAlso bOpenedCase Then
                    Globals.CloseGlobalCase(cpaCase, False)
                Else
                    cpaCase = Nothing
                End If
            End If

            'Update the due date of the partial payment fee
            If Query.SpecialUseCode = 4 Then
                ' This needs a case field and a field named BalanceDueDate. The case comes from
                ' the case field's source, or is opened by the header's case ID and closed again.
                ' The fee is the one matching the court type's PartialPaymentFeeID, and its due
                ' date becomes the date part of the value saved for BalanceDueDate.
                Dim qfCase As cQueryField = Query.QueryFields.GetQueryFieldByFieldObjectType(GetType(cCase))
                Dim qfBalanceDueDate As cQueryField = Query.QueryFields.GetQueryFieldByFieldName("BalanceDueDate")
                If Not qfCase Is Nothing AndAlso Not qfBalanceDueDate Is Nothing Then
                    Dim bCloseCase As Boolean = False
                    Dim feeCase As cCase = TryCast(qfCase.SourceObject, cCase)
                    If feeCase Is Nothing Then
                        bCloseCase = True
                        feeCase = Globals.OpenGlobalCase(QuerySaveHeader.CaseID)
                    End If
                    If Not feeCase Is Nothing Then
                        Dim fee As cCaseFee = feeCase.CaseFees.GetByFeeID(Globals.CourtTypes(feeCase.CourtTypeID).PartialPaymentFeeID)
                        If Not fee Is Nothing Then
                            fee.DueDate = CDateFromObj(QuerySaveHeader.QuerySaves.GetByQueryFieldID(qfBalanceDueDate.QueryFieldID).EnteredValue).Date
                        End If
                        If bCloseCase Then
                            Globals.CloseGlobalCase(feeCase, False)
                        End If
                        feeCase = Nothing
                    End If
                End If
                qfCase = Nothing
                qfBalanceDueDate = Nothing
            End If

            'Attach the document to the payment plan agreement dockets of the related cases
            If Query.SpecialUseCode = 8 Then
                ' The same PDF export is saved on the header's document and attached to the
                ' PaymentPlanAgreement auto docket of each case that every payment plan report
                ' object lists. Only dockets with no document yet receive it, and each case is
                ' opened and closed around its use.
                Using pdfStream As Stream = ExportToStream(IReport.ExportFormatType.PortableDocFormat)
                    QuerySaveHeader.Document.SaveImage(pdfStream, True, 0, True, "", True, True)
                    Dim planCase As cCase = Nothing
                    Dim planDocket As cCaseDocket = Nothing
                    For Each item As FENRIZABaseClassItem In ReportObjects
                        If TypeOf item Is cPaymentPlan Then
                            For Each autoDocketCaseID As Integer In item.AutoDocketCaseIDs
                                planCase = Globals.OpenGlobalCase(autoDocketCaseID)
                                planDocket = planCase.CaseDockets.FindAutoDocket(item, "PaymentPlanAgreement")
                                If Not planDocket Is Nothing AndAlso planDocket.Documents(0).Count = 0 Then
                                    With planDocket.Documents(0).CreateNew()
                                        .SourceTableName = planDocket.GetTableName
                                        .SourceTableID = planDocket.CaseDocketID
                                        .DocumentExtension = "pdf"
                                        .DocumentSequence = 1
                                        .PageSequence = planDocket.Documents(0).Count
                                        .Save()
                                        ' Rewinds the shared export, so each saved copy starts
                                        ' from its beginning.
                                        pdfStream.Position = 0
                                        .SaveImage(pdfStream, False, 0, True, "", True, True)
                                    End With
                                End If
                                If Not planCase Is Nothing Then
                                    Globals.CloseGlobalCase(planCase, False)
                                End If
                            Next
                        End If
                    Next
                End Using
            End If

            'SharedFinalizeStatusChanged is a shared event that is triggered anytime a querysaveheader is finalized
            RaiseEvent SharedFinalizeStatusChanged(QuerySaveHeader, EventArgs.Empty)

            'Raise Event to capture the PDF if necessary
            RaiseCapturePDF()

            Return True
        Catch
            ' A failure anywhere clears the header's finalize date and saves the header before
            ' rethrowing; changes saved earlier are not reverted here.
            QuerySaveHeader.FinalizeDate = Nothing
            QuerySaveHeader.Save()
            Throw
        Finally
            _finalizing = False
        End Try
    End Function

    Private Sub RaiseCapturePDF()
        ' One-shot: the flag is cleared before exporting, so a capture happens at most once. The
        ' name is the case number of a case report object followed by the query description, so
        ' "C-1" and "Order" give "C-1 Order"; without a case object it is the description alone.
        If CapturePDFStream Then
            CapturePDFStream = False
            Dim name As String = String.Empty
            Dim c As cCase = TryCast(ReportObjects.Where(Function(x) x.GetTableName = "tblCase").FirstOrDefault, cCase)
            If Not c Is Nothing Then
                name = c.CaseNumber & " " & Query.Description.Trim
            Else
                name = Query.Description.Trim
            End If
            ' The exported stream is handed to the listener; ExportToStream returns a MemoryStream
            ' on both of its paths, which the cast relies on.
            RaiseEvent PDFStreamCaptured(DirectCast(ExportToStream(IReport.ExportFormatType.PortableDocFormat), MemoryStream), name, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Removes the handlers of this object from the application domain events.
    ''' </summary>
    Private Sub CleanGlobalEvents()
        ' Called from SetDataSources before each bind and from Dispose.
        Dim handler As [Delegate] = Nothing
        ' Reads the private AppDomain fields behind DomainUnload and ProcessExit by reflection,
        ' then removes only the handlers whose target is this instance. A field that has no
        ' subscribers, or that the runtime names otherwise, has none to remove.
        For Each handler In If(CType(GetType(AppDomain).GetField("_domainUnload", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(AppDomain.CurrentDomain), [Delegate])?.GetInvocationList(), {})
            If Not handler.Target Is Nothing AndAlso handler.Target.Equals(Me) Then
                RemoveHandler AppDomain.CurrentDomain.DomainUnload, CType(handler, EventHandler)
            End If
        Next

        For Each handler In If(CType(GetType(AppDomain).GetField("_processExit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(AppDomain.CurrentDomain), [Delegate])?.GetInvocationList(), {})
            If Not handler.Target Is Nothing AndAlso handler.Target.Equals(Me) Then
                RemoveHandler AppDomain.CurrentDomain.ProcessExit, CType(handler, EventHandler)
            End If
        Next
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Runs a pending PDF capture with errors ignored, then removes the stored capture handler and
    ''' the AppDomain handlers. It clears query values when asked, disposes only flagged report
    ''' objects and an owned destination, and drops the header and query before the base report is
    ''' disposed. A NullReferenceException skips the remaining steps, but the query is still
    ''' released and the base dispose still runs.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal bDisposeManaged As Boolean)
        Try
            Try
                If CapturePDFStream Then
                    RaiseCapturePDF()
                End If
            Catch
            End Try

            'Remove our capture handler to prevent a memory leak of this object
            If Not _handler Is Nothing Then
                RemoveHandler Me.PDFStreamCaptured, _handler
            End If

            'Clean up global events
            CleanGlobalEvents()

            'Clear the query field values
            If Not Query Is Nothing AndAlso ClearQueryFields Then Query.ClearQueryFieldValues(Globals.PreserveUserEnteredValues)

            If Not ReportObjects Is Nothing Then
                ' Flags and items share indexes; the bounds check skips a flag that has no item at
                ' its index.
                For ix As Integer = 0 To ReportObjectsDispose.Count - 1
                    If ReportObjectsDispose.Item(ix) AndAlso ReportObjects.Count - 1 >= ix Then
                        ReportObjects.Item(ix).Dispose()
                    End If
                Next
                ReportObjects.Clear()
                ReportObjectsDispose.Clear()
            End If

            If bDisposeDestinationObject AndAlso Not DestinationObject Is Nothing Then
                DestinationObject.Dispose()
            End If

            DestinationObject = Nothing
            ' Assigning Nothing through the property also detaches the header's PropertyChanged
            ' handler, without loading anything into the query.
            QuerySaveHeader = Nothing
        Catch ex As NullReferenceException
            'Ignore handler not found
        End Try

        'release the query
        _Query = Nothing

        'Complete the dispose by disposing the inherited report document object
        MyBase.Dispose(bDisposeManaged)

    End Sub

    ''' <summary>
    ''' Sets the default signatures before printing, prints the report and resets the signatures afterwards
    ''' </summary>
    ''' <param name="nCopies"></param>
    ''' <param name="collated"></param>
    ''' <param name="startPageN"></param>
    ''' <param name="endPageN"></param>
    Public Overrides Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer) Implements IReport.PrintToPrinter
        ' PrePrint lets each save put in a temporary signature. Or, not OrElse, keeps calling
        ' PrePrint on every save after one returns True. The report is rebound only when something
        ' changed, and PostPrint restores the saves after the base print.
        Dim AtLeastOneSigWasSet As Boolean = False

        'Update any querysaves that need to have the default signature set and then refill
        If Not Me.QuerySaveHeader Is Nothing Then
            For Each qs As pb.cQuerySave In Me.QuerySaveHeader.QuerySaves
                AtLeastOneSigWasSet = AtLeastOneSigWasSet Or qs.PrePrint(My.Resources.party_signature_blank)
            Next
        End If
        'Redo report if signatures were changed
        If AtLeastOneSigWasSet Then RefillReport()

		'Print the report
		MyBase.PrintToPrinter(nCopies, collated, startPageN, endPageN)

        'Reset the signatures back to their existing state
        If AtLeastOneSigWasSet AndAlso Not Me.QuerySaveHeader Is Nothing Then
            For Each qs As pb.cQuerySave In Me.QuerySaveHeader.QuerySaves
                qs.PostPrint()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Current Run
    ''' </summary>
    Private Property CurrentRun As Integer = 1

    ''' <summary>
    ''' Calls the logic to print report
    ''' </summary>
    Public Sub PrintReport() Implements IReport.PrintReport
        ' Marks the report printed before printing, so FinalizeReport won't print it again. With
        ' multi-print, runs 1 to RunCount are printed one after another, each setting CurrentRun
        ' first because SetDataSources reads the selection from CurrentRun.
        AlreadyPrintedInPrintingFunction = True

        If MultiReportObject.Enabled Then
            For i As Integer = 1 To MultiReportObject.RunCount
                'Set the current run
                Me.CurrentRun = i
                'Print the report
                Me.PrintReport(i)
            Next
            Return
        End If

        'Print report
        PrintToPrinter(NumberCopies, Collate, FromPage, ToPage)
    End Sub

    ''' <summary>
    ''' Prints one run of a multi print report
    ''' </summary>
    ''' <param name="multiruncount">Current Run Count</param>
    Public Sub PrintReport(ByVal multiruncount As Integer) Implements IReport.PrintReport
        Dim qf As cQueryField = Nothing
        ' For each selected key, replaces the source of the field that the keyed field points to
        ' through MultiPrintQueryFieldID. The old source is removed from the report objects and
        ' cleared, and the selected item is added under that field's name. The data source is then
        ' cleared and RefillReport reruns the query, using the selection for CurrentRun, which
        ' matches multiruncount when PrintReport() makes the call.
        Dim selectedItems As SortedList(Of Integer, FENRIZABaseClassItem) = MultiReportObject.SelectedItems(multiruncount)

        'Replace the original objects with the selected objects
        For Each ix As Integer In selectedItems.Keys
            qf = Query.QueryFields.Item(Query.QueryFields.Item(ix).MultiPrintQueryFieldID)
            RemoveBaseItem(qf.SourceObject)
            qf.SourceObject = Nothing

            'Add the new objects
            AddBaseItem(selectedItems(ix), qf.FieldName, False, qf.Required)
        Next

        Dim dt As DataTable = Nothing

        cGlobal.SetImageBlobsInDataSet(dt)

        Me.SetDataSource(dt)
        RefillReport()

        'Print to the printer
        PrintToPrinter(NumberCopies, Collate, FromPage, ToPage)
    End Sub


    ''' <summary>
    ''' Removes only the first occurrence, and an item not in the list changes nothing. Unlike
    ''' AddBaseItem, it does not touch the query fields.
    ''' </summary>
    Public Sub RemoveBaseItem(ByVal pbaseitem As FENRIZABaseClassItem)
        ' The dispose flag at the same index is removed together with the item.
        Dim ix As Integer = ReportObjects.IndexOf(pbaseitem)
        If ix >= 0 Then
            ReportObjects.RemoveAt(ix)
            If ix < ReportObjectsDispose.Count Then ReportObjectsDispose.RemoveAt(ix)
        End If
    End Sub

    ''' <summary>
    ''' Returns a stream of the exported report, converted to PDF/A when required by the settings
    ''' </summary>
    ''' <param name="format">Format of the exported document</param>
    ''' <returns>The exported document</returns>
    Public Overloads Function ExportToStream(ByVal format As IReport.ExportFormatType) As System.IO.Stream Implements IReport.ExportToStream
        ' The IReport format converts to the library's format type by numeric value. PDFs are
        ' converted to PDF/A when the setting asks, and the result is a new stream at position 0.
        ' The caller owns the returned stream.
        Dim ef As CrystalDecisions.Shared.ExportFormatType = format
        Dim stream As MemoryStream = Nothing

        If format = IReport.ExportFormatType.PortableDocFormat AndAlso Globals.Settings.StoreDocumentsAsPdfA Then
            Dim bytes As Byte() = FENRIZA.[Shared].ImageManipulation.PDFHelper.PDFToPDFA(GetCrystalExportBytes(ef), False, False)
            stream = New MemoryStream(bytes)
        Else
            stream = GetCrystalExportMemoryStream(ef)
        End If

        Return stream
    End Function

    ''' <summary>
    ''' Returns the bytes of the exported document
    ''' </summary>
    ''' <param name="ft">Export format</param>
    ''' <returns>Byte Array of the exported document</returns>
    Private Function GetCrystalExportBytes(ByVal ft As IReport.ExportFormatType) As Byte()
        Dim bytes As Byte()
        ' ToArray copies the whole buffer regardless of position, so the stream's position after
        ' the copy does not matter here.
        Using stream As MemoryStream = GetCrystalExportMemoryStream(ft)
            bytes = stream.ToArray
        End Using
        Return bytes
    End Function

    ''' <summary>
    ''' Returns a memory stream of the exported document
    ''' </summary>
    ''' <param name="ft">Export format</param>
    ''' <returns>Memory stream of the exported document</returns>
    ''' <remarks>The caller needs to dispose of the memory stream</remarks>
    Private Function GetCrystalExportMemoryStream(ByVal ft As IReport.ExportFormatType) As MemoryStream
        ' The base export stream is copied into memory and then disposed. CopyTo leaves the
        ' returned MemoryStream positioned at its end, so a reader must rewind it before reading.
        Using stream As Stream = MyBase.ExportToStream(ft)

            Dim memoryStream As New MemoryStream
            stream.CopyTo(memoryStream)
            Return memoryStream
        End Using
    End Function

    ''' <summary>
    ''' Exports a report to disk
    ''' </summary>
    ''' <param name="format">The output format</param>
    ''' <param name="fileName">The path of the document file</param>
    Public Overloads Sub ExportToDisk(ByVal format As IReport.ExportFormatType, ByVal fileName As String) Implements IReport.ExportToDisk
        ' The base writes the file first. For PDF with PDF/A storage on, the file is read back,
        ' converted and overwritten in place.
        MyBase.ExportToDisk(format, fileName)

        If format = IReport.ExportFormatType.PortableDocFormat AndAlso Globals.Settings.StoreDocumentsAsPdfA Then
            Dim bytes As Byte() = File.ReadAllBytes(fileName)
            bytes = FENRIZA.[Shared].ImageManipulation.PDFHelper.PDFToPDFA(bytes, False, False)
            File.WriteAllBytes(fileName, bytes)
        End If

    End Sub

    ''' <summary>
    ''' Apply user signature to document.
    ''' </summary>
    ''' <param name="querySaveId">ID of querysave.</param>
    Public Sub ApplySignature(ByVal querySaveId As Integer) Implements IReport.ApplySignature

    End Sub

    ''' <summary>
    ''' When true, create a stream of the PDF Document when disposing.
    ''' </summary>
    Public Property CapturePDFStream() As Boolean = False

    ''' <summary>
    ''' Raised with the PDF stream when it is captured.
    ''' </summary>
    Public Event PDFStreamCaptured(stream As MemoryStream, description As String, e As EventArgs)

    ''' <summary>
    ''' Holds only the most recently added capture handler, which Dispose removes; a handler added
    ''' before it stays subscribed.
    ''' </summary>
    Private _handler As PDFStreamCapturedEventHandler = Nothing

    ''' <summary>
    ''' Add a capture PDF handler to receive the PDFStream captured event.
    ''' </summary>
    ''' <param name="handler">Event handler.</param>
    Public Sub AddCapturePDFHandler(ByVal handler As cReport.PDFStreamCapturedEventHandler)
        _handler = handler
        AddHandler PDFStreamCaptured, handler
    End Sub

End Class
