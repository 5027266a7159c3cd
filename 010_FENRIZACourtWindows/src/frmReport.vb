' Shows court reports in one of three modes: a Crystal report run straight from a query (Query), a
' single prepared IReport (Report), or a queue of saved report instances listed in the fgDocuments
' grid (Queue). The chosen constructor sets the mode, whose setter lays out the split panel and
' toolbar, and the CurrentReport setter ties the report's saved header and its QuerySaves to the
' title, the Edit and Finalize buttons and the signature menus. In Queue mode, selecting a grid
' row reuses or builds one report per query ID in LocalReports, fills it for that row's header and
' case, and HideLoading displays it in the Crystal viewer or the browser control. Signature,
' finalize and print actions work on the current report or on every selected row, swapping
' CurrentReport temporarily and restoring it afterwards. Closing the form first finalizes pending
' reports, then releases cached reports, per-row data tables and the cases handed in.
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Collections.Specialized
Imports Court.Business
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Controls
Imports FENRIZALib.Conversion
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabbedMdi
Imports FENRIZA.SharedRemoting

Public Class frmReport
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Decides the layout and which finalize, print and selection paths run: Query for a report
    ''' built by RunReport from a cQuery, Report for one IReport passed to the constructor, Queue
    ''' for an array of saved headers shown as grid rows.
    ''' </summary>
    Private Enum enumMode
        Query
        Report
        Queue
    End Enum
    ''' <summary>
    ''' Each value is used directly as a grid column index, so CreateDate is column 0, Status column
    ''' 4, QuerySaveHeaderID column 5 and Table column 6; row 0 of the grid is the fixed header row,
    ''' which is why the row loops skip index 0.
    ''' </summary>
    Private Enum eColumn
        CreateDate
        CaseNumber
        Defendant
        DocumentType
        Status
        QuerySaveHeaderID
        Table
    End Enum

    ''' <summary>
    ''' Stored by the ID overload of RunReport in Query mode, so the viewer's refresh button can
    ''' rerun the same query when no IReport is current.
    ''' </summary>
    Private _QueryID As Integer = 0
    ''' <summary>
    ''' Queue-mode cache of reports keyed by the query ID as a string, so rows that share a query
    ''' share one report object that is refilled per row; entries are disposed and the dictionary
    ''' cleared when the form closes.
    ''' </summary>
    Private LocalReports As OrderedDictionary = New OrderedDictionary(75)

    Private _Mode As enumMode = enumMode.Report

    Private _Case As cCase = Nothing
    ''' <summary>
    ''' Set from the signature dialogs' ApplyToAll event through HandleApplyToAll; ManageSignature
    ''' resets it to False before each dialog opens.
    ''' </summary>
    Private bApplyToAll As Boolean = False
    ''' <summary>
    ''' When True, GetSignature and GetRemoteSignature store the blank signature resource instead of
    ''' the drawn image; ManageSignature resets it to False before each dialog opens.
    ''' </summary>
    Private bNotNecessary As Boolean = False

    ''' <summary>
    ''' Backing field of CurrentReport. Because it is declared WithEvents, every assignment moves
    ''' the FailedToSetDataSource, FinalizeStatusChanged and DataSourceSet handlers below onto the
    ''' newly assigned report and off the old one.
    ''' </summary>
    Private WithEvents _Report As IReport
    ''' <summary>
    ''' True while the grid is filled or rows are selected in bulk, so HandleFinalizeStatusChanged
    ''' and fgDocuments_AfterSelChange do nothing during those changes.
    ''' </summary>
    Private mbLoading As Boolean = False
    ''' <summary>
    ''' Cases supplied to the Queue constructor; rows look up their case and that case's own header
    ''' here, and FormClosing closes, removes and disposes every case in it.
    ''' </summary>
    Private GlobalCases As cCases = Nothing
    ''' <summary>
    ''' Computed by the Mode setter from the FinalizeReport right and the presence of a current
    ''' report with a saved header; it drives the Finalize button's first visibility.
    ''' </summary>
    Private CanFinalize As Boolean = True
    ''' <summary>
    ''' Read on closing in Report mode: True makes the form dispose the report it was given, False
    ''' leaves it to the caller.
    ''' </summary>
    Public DisposeReport As Boolean = False
    ''' <summary>
    ''' When the current report cannot set its data source, it is thrown away and rebuilt from the
    ''' same cQuery with no destination object. ClearQueryFields is turned off before Dispose
    ''' because that same query object goes into the new report. The saved header is carried across,
    ''' the LocalReports entry for the query is replaced only if one already exists, and setting
    ''' CurrentReport moves the event handlers and toolbar state to the rebuilt report before the
    ''' viewer is pointed at it.
    ''' </summary>
    Public Sub HandleFailedReport(pcReport As IReport, e As EventArgs) Handles _Report.FailedToSetDataSource
        Dim QH As cQuery = pcReport.Query
        Dim QSH As cQuerySaveHeader = pcReport.QuerySaveHeader
        Dim PA As FENRIZABaseClassItem = Nothing
        ' The viewer is detached first so it never holds the report that is about to be disposed.
        Me.crViewer.ReportSource = Nothing
        pcReport.ClearQueryFields = False
        pcReport.Dispose()
        Dim nR As IReport = bReport.CreateReport(pcReport.Query, PA, Nothing, Nothing)
        nR.QuerySaveHeader = pcReport.QuerySaveHeader
        If Me.LocalReports.Contains(nR.Query.QueryID.ToString) Then
            Me.LocalReports(nR.Query.QueryID.ToString) = nR
        End If
        Me.CurrentReport = nR
        Me.crViewer.ReportSource = nR
    End Sub

    ''' <summary>
    ''' Declared WithEvents so HandleQuerySaveChanged follows whichever signature collection the
    ''' QuerySaves setter assigns; assigning Nothing stops those notifications.
    ''' </summary>
    Private WithEvents _QuerySaves As cQuerySaves = Nothing
    ''' <summary>
    ''' Read by the Shown handler, which closes the form at once when it is True.
    ''' </summary>
    Private _CloseImmediatelyAfterShown As Boolean
    ''' <summary>
    ''' Set at the start of FormClosing so wb_Disposed does not build a replacement browser while
    ''' the form is shutting down.
    ''' </summary>
    Private _formClosing As Boolean = False
    Private progBusyForm As frmBusyProgress = Nothing
    ''' <summary>
    ''' Path of the .doc file HideLoading writes a Word report's document into before navigating the
    ''' browser to it.
    ''' </summary>
    Private _tempFileName As String = String.Empty

    ''' <summary>
    ''' Reacts only when a cQuerySave's SignedDate or EnteredValue changes. Finalize visibility is
    ''' first reset from the user's rights; then, once IsComplete reports every save done, a query
    ''' marked AutoFinalize finalizes the report and the saves, while any other query just marks the
    ''' header NeedsReview so it shows up for review instead of being finalized.
    ''' </summary>
    Public Sub HandleQuerySaveChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _QuerySaves.BaseItemChanged
        If TypeOf e.Item Is cQuerySave Then
            Select Case e.PropertyName
                Case "SignedDate", "EnteredValue"
                    If Me.QuerySaves.Count > 0 Then
                        If Me.CurrentReport IsNot Nothing Then
                            Me.utmMain.Tools("btnFinalize").SharedProps.Visible = CurrentUser.Rights.CanAccess("FinalizeReport")

                            If Me.QuerySaves.IsComplete Then
                                If Me.CurrentReport.Query.AutoFinalize Then
                                    ' A False result is reported to the user only when the report
                                    ' is not already in the middle of finalizing; a change raised
                                    ' while finalizing is running fails silently here.
                                    If Me.CurrentReport.FinalizeReport(False, False, False) Then
                                        Me.QuerySaves.FinalizeQuerySaves()

                                        ' Only Report mode hides the button after an automatic
                                        ' finalize; in Queue mode the button stays as the rights
                                        ' check above left it, since other rows may still need it.
                                        If Me.Mode = enumMode.Report Then
                                            Me.utmMain.Tools("btnFinalize").SharedProps.Visible = False
                                        End If
                                    ElseIf Not Me.CurrentReport.Finalizing Then
                                        MessageBox.Show("Unable to finalize report.", "Error Finalizing Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If
                                Else
                                    Me.QuerySaves.ParentQuerySaveHeader.eFinalizeStatus = enumFinalizeStatus.NeedsReview
                                End If
                            End If
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Copies the header's new status name into the Status cell of every grid row whose
    ''' QuerySaveHeaderID matches, hides Finalize once the header is Finalized, and rebuilds the
    ''' title. It does nothing while the grid is loading and once the grid has been disposed, as
    ''' during closing.
    ''' </summary>
    Public Sub HandleFinalizeStatusChanged(ByVal pReport As IReport, ByVal e As EventArgs) Handles _Report.FinalizeStatusChanged
        If mbLoading = True Then Exit Sub
        If fgDocuments.IsDisposed = True Then Exit Sub

        For Each rwIteration As Row In fgDocuments.Rows
            If rwIteration.Index > 0 Then
                If CIntFromObj(rwIteration(eColumn.QuerySaveHeaderID)) = pReport.QuerySaveHeader.ID Then
                    rwIteration(eColumn.Status) = System.Enum.GetName(GetType(enumFinalizeStatus), pReport.QuerySaveHeader.FinalizeStatus)
                End If
            End If
        Next
        If pReport.QuerySaveHeader IsNot Nothing Then
            If pReport.QuerySaveHeader.eFinalizeStatus = enumFinalizeStatus.Finalized Then
                Me.utmMain.Tools("btnFinalize").SharedProps.Visible = False
            End If
        End If
        ' The title is the query description, followed on a second line by the text of the first
        ' report object when there is one.
        If _Report.ReportObjects.Count > 0 Then
            Me.Text = pReport.Query.Description & vbCrLf & pReport.ReportObjects(0).ToString
        Else
            Me.Text = pReport.Query.Description
        End If
    End Sub

    ''' <summary>
    ''' Callback attached to the signature dialogs' ApplyToAll event for the time each dialog is
    ''' open.
    ''' </summary>
    Public Sub HandleApplyToAll(ByVal pbApplyToAll As Boolean)
        bApplyToAll = pbApplyToAll
    End Sub

    Public Sub HandleNotNecessary(ByVal pbNotNecessary As Boolean)
        bNotNecessary = pbNotNecessary
    End Sub
    ''' <summary>
    ''' After the report receives a new data table, the signature menus are rebuilt and the table is
    ''' kept in the hidden "DataTable" column of the grid's current row, disposing whatever table
    ''' that cell held before. AfterSelChange and FinalizeReports later pass that cached table to
    ''' RefillReport for the row.
    ''' </summary>
    Public Sub HandleDataSourceSet(pdt As DataTable) Handles _Report.DataSourceSet
        Call Me.DetermineSignatures()
        If CType(Me.fgDocuments.Rows(Me.fgDocuments.Row)("DataTable"), DataTable) IsNot Nothing Then
            CType(Me.fgDocuments.Rows(Me.fgDocuments.Row)("DataTable"), DataTable).Dispose()
        End If
        Me.fgDocuments.Rows(Me.fgDocuments.Row)("DataTable") = pdt
    End Sub

    ''' <summary>
    ''' Query-mode form: the toolbar and grid stay hidden and the report comes from RunReport.
    ''' </summary>
    Public Sub New()
        Call Me.InitializeComponent()
        Me.utmMain.Visible = False
        Me.Mode = enumMode.Query

        Me.CheckMenuPermissions()
    End Sub

    ''' <summary>
    ''' Queue-mode form built from saved headers. Setting Row to -1 before moving to the first data
    ''' row makes that move a real row change, so the grid's change handlers load the first
    ''' document; with no data rows nothing is selected.
    ''' </summary>
    Public Sub New(ByVal aryQuerySaveHeaders() As cQuerySaveHeader, ByVal pGlobalCases As cCases)
        Call Me.InitializeComponent()
        Me.utmMain.Visible = False
        Me.Mode = enumMode.Queue
        Me.GlobalCases = pGlobalCases

        Call Me.LoadGrid(aryQuerySaveHeaders)
        Me.fgDocuments.Row = -1
        If Me.fgDocuments.Rows.Count > Me.fgDocuments.Rows.Fixed Then Me.fgDocuments.Row = Me.fgDocuments.Rows.Fixed

        Me.CheckMenuPermissions()
    End Sub

    ''' <summary>
    ''' Report-mode form for one report. _Report is assigned directly first so the Mode setter can
    ''' compute CanFinalize from it; the CurrentReport assignment afterwards sets the title,
    ''' signature menus and Finalize button, and the Row change to -1 then 1 selects the single grid
    ''' row.
    ''' </summary>
    Public Sub New(ByRef pcReport As IReport)
        Call Me.InitializeComponent()
        Me._Report = pcReport

        Me.utmMain.Tools("btnFinalize").SharedProps.Visible = False
        Me.Mode = enumMode.Report
        Call Me.LoadGrid(pcReport)
        Me.fgDocuments.Row = -1
        Me.fgDocuments.Row = 1
        Me.CurrentReport = pcReport
        Me.CheckMenuPermissions()
    End Sub
    ''' <summary>
    ''' Runs last in each constructor, so the remote signature menu's visibility always follows the
    ''' AllowRemoteSignatures setting regardless of what the mode or report setup did earlier.
    ''' </summary>
    Private Sub CheckMenuPermissions()
        Me.utmMain.Tools("remotesignature").SharedProps.Visible = Globals.Settings.AllowRemoteSignatures
    End Sub

    Public Property CloseImmediatelyAfterShown As Boolean
        Get
            Return _CloseImmediatelyAfterShown
        End Get
        Set(ByVal value As Boolean)
            _CloseImmediatelyAfterShown = value
        End Set
    End Property

    ''' <summary>
    ''' Query and Report modes collapse the grid panel and Queue mode shows it. The toolbar appears
    ''' when the user may manage any signature or only their own, Select All belongs to Queue mode
    ''' and Edit to Report mode, and the Finalize button finally follows CanFinalize, although the
    ''' CurrentReport and QuerySaves setters may change it again afterwards.
    ''' </summary>
    Private Property Mode As enumMode
        Get
            Return _Mode
        End Get
        Set(ByVal value As enumMode)
            _Mode = value
            Select Case _Mode
                Case enumMode.Query
                    Me.SplitContainer1.Panel1Collapsed = True
                    Me.CanFinalize = False
                    Me.utmMain.Visible = False
                Case enumMode.Report
                    Me.SplitContainer1.Panel1Collapsed = True
                    Me.CanFinalize = CourtGlobal.Database.CurrentUser.Rights.CanAccess("FinalizeReport") AndAlso (Me.CurrentReport IsNot Nothing) AndAlso (Me.CurrentReport.QuerySaveHeader IsNot Nothing)
                    Me.utmMain.Visible = CurrentUser.Rights.CanAccess("ManageSignatures") OrElse CurrentUser.Rights.CanAccess("ManageOwnSignature")
                    Me.utmMain.Tools("btnSelectAll").SharedProps.Visible = False
                    Me.utmMain.Tools("btnEdit").SharedProps.Visible = True
                Case enumMode.Queue
                    Me.SplitContainer1.Panel1Collapsed = False
                    Me.CanFinalize = CourtGlobal.Database.CurrentUser.Rights.CanAccess("FinalizeReport") AndAlso (Me.CurrentReport IsNot Nothing) AndAlso (Me.CurrentReport.QuerySaveHeader IsNot Nothing)
                    Me.utmMain.Visible = CurrentUser.Rights.CanAccess("ManageSignatures") OrElse CurrentUser.Rights.CanAccess("ManageOwnSignature")
                    Me.utmMain.Tools("btnSelectAll").SharedProps.Visible = True
                    Me.utmMain.Tools("btnEdit").SharedProps.Visible = False
            End Select
            Me.utmMain.Tools("btnFinalize").SharedProps.Visible = Me.CanFinalize
        End Set
    End Property

    ''' <summary>
    ''' The case bound to the current queue row; it is passed to SetDestinationObject so the report
    ''' is filled for that case, and cleared when the row changes or the form closes.
    ''' </summary>
    Public Property CurrentCase As cCase
        Get
            Return _Case
        End Get
        Set(ByVal value As cCase)
            _Case = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes _Report, so assigning it rewires the report events. With a saved header,
    ''' Edit shows in Report mode for an unfinalized header, or in Queue mode when exactly one row
    ''' is selected and the header is unfinalized; the title is rebuilt and the header's saves
    ''' become QuerySaves. Without a header, signatures, Edit, Finalize and the title are all
    ''' cleared.
    ''' </summary>
    Public Property CurrentReport As IReport
        Get
            Return Me._Report
        End Get
        Set(ByVal value As IReport)
            Me._Report = value
            If (Me._Report IsNot Nothing) AndAlso (Me._Report.QuerySaveHeader IsNot Nothing) Then
                Me.utmMain.Tools("btnEdit").SharedProps.Visible = ((Me.Mode = enumMode.Report) AndAlso (Me._Report.QuerySaveHeader.eFinalizeStatus <> enumFinalizeStatus.Finalized)) OrElse ((Me.Mode = enumMode.Queue) AndAlso (Me.SelectedRowCount = 1) AndAlso (Me._Report IsNot Nothing) AndAlso (Me._Report.QuerySaveHeader.eFinalizeStatus <> enumFinalizeStatus.Finalized))
                If Me._Report.ReportObjects.Count > 0 Then
                    Me.Text = Me._Report.Query.Description & vbCrLf & Me._Report.ReportObjects(0).ToString
                Else
                    Me.Text = Me._Report.Query.Description
                End If
                ' Order matters: the QuerySaves setter sets Finalize from the user's rights alone,
                ' then ShowHideFinalizeButton narrows it by the header's status, so the status
                ' check wins.
                Me.QuerySaves = Me._Report.QuerySaveHeader.QuerySaves
                Me.ShowHideFinalizeButton(Me._Report.QuerySaveHeader)
            Else
                Me.QuerySaves = Nothing
                Me.utmMain.Tools("btnEdit").SharedProps.Visible = False
                Me.utmMain.Tools("btnFinalize").SharedProps.Visible = False
                Me.Text = ""
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter always reads through the current report's header rather than the backing field,
    ''' so it returns Nothing whenever there is no report, header or collection, whatever was last
    ''' assigned; the setter only rewires the change events and refreshes the toolbar.
    ''' </summary>
    Public Property QuerySaves As cQuerySaves
        Get

            If (Me.CurrentReport IsNot Nothing) AndAlso (Me.CurrentReport.QuerySaveHeader IsNot Nothing) AndAlso (Me.CurrentReport.QuerySaveHeader.QuerySaves IsNot Nothing) Then
                Return Me.CurrentReport.QuerySaveHeader.QuerySaves
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As cQuerySaves)
            Me._QuerySaves = value
            Me.DetermineSignatures()
            ' Skips toolbar updates while the form is disposing, as happens when closing clears
            ' CurrentReport.
            If (Not Me.IsDisposed AndAlso (Not Me.Disposing)) Then
                If Me.QuerySaves IsNot Nothing Then
                    Me.utmMain.Tools("btnFinalize").SharedProps.Visible = CurrentUser.Rights.CanAccess("FinalizeReport")
                Else
                    Me.utmMain.Tools("btnFinalize").SharedProps.Visible = False
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same refresh as the QuerySaves setter but without changing which collection raises change
    ''' events.
    ''' </summary>
    Private Sub SetSignatures()
        Me.DetermineSignatures()

        If (Me.IsDisposed = False AndAlso Me.Disposing = False) Then
            If Me.QuerySaves IsNot Nothing Then
                Me.utmMain.Tools("btnFinalize").SharedProps.Visible = CurrentUser.Rights.CanAccess("FinalizeReport")
            Else
                Me.utmMain.Tools("btnFinalize").SharedProps.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' When the form is a tab of the main MDI form, the tab gets the configured font size and, if
    ''' it has no image yet, the reports icon; the application-wide wait cursor is cleared on every
    ''' activation.
    ''' </summary>
    Private Sub frmReport_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Me.MdiParent IsNot Nothing Then
            ' DirectCast requires the MDI parent to be frmMain; any other parent type throws
            ' InvalidCastException here.
            Dim mdiTab As MdiTab = DirectCast(Me.MdiParent, frmMain).utMDI.TabFromForm(Me)
            mdiTab.Settings.TabAppearance.FontData.SizeInPoints = Globals.Settings.CaseTabFontSize
            If mdiTab.Settings.TabAppearance.Image Is Nothing Then
                mdiTab.Settings.TabAppearance.Image = My.Resources.Reports_24
            End If
        End If

        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Pending reports are finalized first, while the grid rows, cached reports and cases they need
    ''' still exist; each mode then releases what it owns. Any exception is logged as a warning and
    ''' the close carries on rather than being cancelled.
    ''' </summary>
    Private Sub frmReport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me._formClosing = True
        Try
            Call Me.FinalizeReports()
            If Me.Mode = enumMode.Query Then
                ' In Query mode the viewer's source is the ReportDocument built by RunReport,
                ' which nothing else holds, so it is closed and disposed here.
                Dim rpt As ReportDocument = Me.crViewer.ReportSource
                If rpt IsNot Nothing Then
                    rpt.Close()
                    rpt.Dispose()
                    rpt = Nothing
                End If
            ElseIf Me.Mode = enumMode.Report Then
                If Me.DisposeReport Then
                    If Me.CurrentReport IsNot Nothing Then
                        Me.CurrentReport.Dispose()
                    End If
                End If
            ElseIf Me.Mode = enumMode.Queue Then
                ' ClearQueryFields is set on the current report before the cached reports are
                ' disposed.
                If Me.CurrentReport IsNot Nothing Then
                    Me.CurrentReport.ClearQueryFields = True
                End If

                For Each DE As DictionaryEntry In Me.LocalReports
                    CType(DE.Value, IReport).Dispose()
                Next
                Me.LocalReports.Clear()

                ' Each row drops its header reference and disposes its cached data table, and the
                ' grid is cut back to the fixed header row.
                For Each rr As Row In Me.fgDocuments.Rows
                    rr.UserData = Nothing
                    If rr("DataTable") IsNot Nothing Then
                        If TypeOf rr("DataTable") Is DataTable Then
                            CType(rr("DataTable"), DataTable).Dispose()
                        End If
                    End If
                Next
                Me.fgDocuments.Rows.Count = 1

                If Me.GlobalCases IsNot Nothing Then
                    Dim aCase As cCase = Nothing
                    ' Walks backwards because Remove shrinks the collection; each case is closed
                    ' through Globals.CloseGlobalCase before it is removed.
                    For i As Integer = Me.GlobalCases.Count - 1 To 0 Step -1
                        aCase = Me.GlobalCases.Items(i)
                        Globals.CloseGlobalCase(aCase, False)
                        Me.GlobalCases.Remove(aCase)
                        aCase = Nothing
                    Next
                    Me.GlobalCases.Dispose()
                    Me.GlobalCases = Nothing
                End If
            End If

            ' CurrentReport is set to Nothing so the setter detaches the event handlers and the
            ' toolbar. The report was disposed above when the form owns it (DisposeReport, or the
            ' cached reports of Queue mode); otherwise it stays with the caller.
            If Me.CurrentReport IsNot Nothing Then
                Dim cr As IReport = Me.CurrentReport
                Me.CurrentReport = Nothing
                cr.ClearQueryFields = True
            End If
            If Me.DisposeReport Then
                If Me._Report IsNot Nothing Then
                    Me._Report.Dispose()
                End If
            Else
                Me._Report = Nothing
            End If

            Me.CurrentCase = Nothing

            ' _formClosing is already True, so the Disposed handler does not build a replacement
            ' browser.
            If (Me.wb IsNot Nothing) AndAlso (Me.wb.IsDisposed = False) AndAlso (Me.wb.Disposing = False) Then
                Me.wb.Navigate("about.blank")
                Me.wb.Dispose()
            End If
        Catch ex As Exception
            CourtGlobal.LogMessage(ex.Message, ex, TraceEventType.Warning, False)
        End Try
    End Sub
    ''' <summary>
    ''' AndAlso binds tighter than OrElse, so the AutoFinalizePendingReports setting alone is
    ''' enough; otherwise the current report's query must auto-finalize, its header must be
    ''' unfinalized with fields set, and all required signatures must be present. Query and Report
    ''' modes finalize only the current report; Queue mode refills or builds a report for every row
    ''' holding a header and finalizes it against that row's case.
    ''' </summary>
    Private Sub FinalizeReports()
        If Globals.Settings.AutoFinalizePendingReports OrElse ((Me.CurrentReport IsNot Nothing) AndAlso (Me.CurrentReport.Query IsNot Nothing) AndAlso (Me.CurrentReport.Query.AutoFinalize) AndAlso (Me.CurrentReport.QuerySaveHeader IsNot Nothing) AndAlso (Me.CurrentReport.QuerySaveHeader.eFinalizeStatus <> enumFinalizeStatus.Finalized) AndAlso (Me.CurrentReport.Query.QueryFields.FieldsAreSet)) AndAlso (Me.CurrentReport.QuerySaveHeader.AllRequiredSignaturesPresent) Then
            If Me.Mode = enumMode.Query OrElse Me.Mode = enumMode.Report Then
                If Me.CurrentReport IsNot Nothing Then
                    Me.CurrentReport.FinalizeReport(True, True, False)
                End If
            Else
                Dim nR As IReport = Nothing
                Dim dt As DataTable = Nothing
                For Each rr As Row In Me.fgDocuments.Rows
                    If rr.UserData IsNot Nothing Then
                        Dim qsh As cQuerySaveHeader = rr.UserData
                        dt = rr("DataTable")
                        ' Same cache rule as row selection: a cached report is refilled with the
                        ' row's stored table, a cache entry that is not an IReport is replaced by
                        ' a new report filled from its query, and a missing key gets a new report
                        ' added.
                        If Me.LocalReports.Contains(qsh.QueryID.ToString) Then
                            nR = TryCast(Me.LocalReports(qsh.QueryID.ToString), IReport)
                            If nR IsNot Nothing Then
                                nR.QuerySaveHeader = qsh
                                nR.RefillReport(dt)
                            Else
                                nR = bReport.CreateReport(Globals.Queries(qsh.QueryID))
                                nR.QuerySaveHeader = qsh
                                Me.CurrentReport = nR
                                nR.FillReport()
                                Me.LocalReports(qsh.QueryID.ToString) = nR
                            End If
                        Else
                            nR = bReport.CreateReport(Globals.Queries(qsh.QueryID))
                            nR.QuerySaveHeader = qsh
                            Me.LocalReports.Add(nR.Query.QueryID.ToString, nR)
                            Me.CurrentReport = nR
                            nR.FillReport()
                        End If

                        ' A row whose case is not among GlobalCases gets Nothing as its
                        ' destination object.
                        If Me.GlobalCases.Contains(qsh.CaseID) Then
                            Me.CurrentCase = Me.GlobalCases.GetByID(qsh.CaseID)
                        Else
                            Me.CurrentCase = Nothing
                        End If
                        nR.SetDestinationObject(Me.CurrentCase)
                        nR.FinalizeReport(True, True, False)
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub frmReport_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Query-mode runner. The .rpt path is DefaultReportPath followed directly by QueryKey and
    ''' ".rpt", so with a path of C:\Reports\ and key Summons it looks for C:\Reports\Summons.rpt;
    ''' the path setting must therefore end with a separator. Returns True once the report is shown
    ''' or printed, False when the file is missing or a search dialog is cancelled, and False after
    ''' showing a wrapped error for any exception.
    ''' </summary>
    Public Function RunReport(ByRef pcQuery As cQuery, ByVal pbQueryFieldsSet As Boolean, ByVal pbShowReport As Boolean, _
                          Optional ByVal psPrinterName As String = "", Optional ByVal pbShowAsDialog As Boolean = False) As Boolean
        Dim r As ReportDocument = Nothing
        Try
            With pcQuery
                Dim lQueryID As Integer = .QueryID
                Dim sReportPath As String = Settings.DefaultReportPath & .QueryKey & ".rpt"
                If Not File.Exists(sReportPath) Then
                    MessageBox.Show("Could not find Report File " & sReportPath, "Missing Report For " & .QueryKey & "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                ' The wait cursor is switched off around each modal search dialog and back on once
                ' it returns OK.
                Application.UseWaitCursor = True

                Dim ds As DataSet
                ' Data comes from the query itself when its fields are already set, from the
                ' search grid or search form when the query has fields to prompt for, or straight
                ' from QueryText when it has none.
                If pbQueryFieldsSet Then
                    ds = .RunQuery()
                Else
                    If .QueryFields.Count > 0 Then
                        If .UseSearchGrid Then
                            Using _frmSearch As New frmSearchGrid(lQueryID, True, True)
                                Application.UseWaitCursor = False
                                If _frmSearch.ShowDialog = DialogResult.OK Then
                                    Application.UseWaitCursor = True
                                    ds = _frmSearch.SearchResult
                                Else
                                    Return False
                                End If
                            End Using
                        Else
                            Using _frmSearch As New frmSearch(lQueryID, False, True)
                                Application.UseWaitCursor = False
                                If _frmSearch.ShowDialog = DialogResult.OK Then
                                    Application.UseWaitCursor = True
                                    ds = _frmSearch.SearchResult
                                Else
                                    Return False
                                End If
                            End Using
                        End If

                    Else
                        ds = CourtGlobal.DataLayer.DataBase.GetDataSet(.QueryText, False)
                    End If
                End If
                Application.UseWaitCursor = True
                Dim sw As Stopwatch = New Stopwatch
                sw.Start()
                ' Missing data is raised as an exception so the handler below reports it together
                ' with the query's text.
                If ds Is Nothing Then Throw New NullReferenceException("Null Dataset Returned from Query: " & .ToString & " for Report Run.")
                If ds.Tables.Count = 0 Then Throw New NullReferenceException("No Tables in Dataset from Query: " & .ToString & " for Report Run.")

                Dim dt As DataTable = ds.Tables(0)
                r = New ReportDocument
                Dim i As Integer = 0
                Dim bLoaded As Boolean = False
                Dim LoadEx As Exception = Nothing
                ' The load is tried up to ten times in a row with no pause; only the last
                ' exception is kept, and it is wrapped with the report path and description if
                ' every attempt fails.
                While i < 10 AndAlso Not bLoaded
                    Try
                        i += 1
                        r.Load(sReportPath, CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)
                        bLoaded = True
                    Catch ex2 As Exception
                        LoadEx = ex2
                    End Try
                End While
                If Not bLoaded Then
                    Throw New ApplicationException("Failure Loading Report: """ & sReportPath & """ for " & .Description & " - " & LoadEx.Message, LoadEx)
                End If
                ' Only the first table of the result set is used, prepared by
                ' cGlobal.SetImageBlobsInDataSet before binding, as each subreport table is below.
                Call cGlobal.SetImageBlobsInDataSet(dt)
                r.SetDataSource(dt)

                Dim fd As FormulaFieldDefinition = Nothing
                ' Each non-subreport query field whose name matches a formula field in the .rpt
                ' gets its value as a quoted Crystal string with inner quotes doubled, so a value
                ' of He said "no" becomes "He said ""no""". A formula lookup that throws just
                ' leaves that field unset.
                For Each qf As cQueryField In pcQuery.QueryFields
                    If qf.FieldType.ToLower <> "subreport" Then
                        Try
                            fd = r.DataDefinition.FormulaFields.Item(qf.FieldName)

                        Catch ex As Exception
                            fd = Nothing
                        End Try
                        If Not fd Is Nothing Then fd.Text = """" & (CObj(qf.FieldValue)).ToString.Replace("""", """""") & """"
                    End If
                Next

                Dim SubDT As DataTable = Nothing
                If r.Subreports.Count > 0 Then
                    ' Each subreport field names a query of type SubReport by key; that query's
                    ' fields take value and database type from same-named fields of the main
                    ' query, and its first result table is bound to the embedded subreport named
                    ' key plus ".rpt".
                    For Each qf As cQueryField In pcQuery.QueryFields
                        If qf.FieldType.ToLower = "subreport" Then
                            Dim qSub As cQuery = Globals.Queries.GetByQueryKeyQueryType(qf.FieldName, "SubReport")
                            If qSub IsNot Nothing Then
                                For Each Subqf As cQueryField In qSub.QueryFields
                                    Dim subSubQF As cQueryField = pcQuery.GetQueryField(Subqf.FieldName)
                                    If Not subSubQF Is Nothing Then
                                        Subqf.FieldValue = subSubQF.FieldValue
                                        Subqf.FieldDBType = subSubQF.FieldDBType
                                    End If
                                Next
                                SubDT = qSub.RunQuery.Tables(0)

                                Dim subReportDocument As ReportDocument = r.Subreports(qSub.QueryKey & ".rpt")
                                If SubDT IsNot Nothing Then
                                    Call cGlobal.SetImageBlobsInDataSet(SubDT)
                                    Call subReportDocument.SetDataSource(SubDT)
                                    r.OpenSubreport(qSub.QueryKey & ".rpt")
                                Else
                                    MessageBox.Show("No Sub report data")
                                End If
                            End If
                        End If
                    Next
                End If

                Dim sPrinterName As String = String.Empty
                ' The printer is the one passed in, else the user's "Report printer" preference,
                ' else whatever the report file specifies.
                If Globals.UserPreferences.GetByElementName("Report printer") IsNot Nothing Then sPrinterName = Globals.UserPreferences.GetByElementName("Report printer").ElementData
                If psPrinterName = String.Empty Then psPrinterName = sPrinterName
                If psPrinterName <> String.Empty Then
                    r.PrintOptions.PrinterName = psPrinterName
                End If

                crViewer.ReportSource = r

                ' The report is shown as a modal dialog, shown modelessly, or printed once:
                ' PrintToPrinter(1, True, 0, 0) asks for one collated copy, and zero start and end
                ' pages mean all pages.
                If pbShowReport Then
                    If pbShowAsDialog Then
                        Application.UseWaitCursor = False
                        sw.Stop()
                        Me.ShowDialog()
                    Else
                        Application.UseWaitCursor = False
                        Me.Show()
                        sw.Stop()
                    End If
                Else
                    r.PrintToPrinter(1, True, 0, 0)
                End If
                ds.Dispose()
                ' The query's field values are cleared once they have been copied into the
                ' report's formulas.
                pcQuery.ClearQueryFieldValues(False)
                Application.UseWaitCursor = False

                HideLoading()
                Return True
            End With
        Catch ex As Exception
            Dim EnhancedEx As Exception
            If pcQuery Is Nothing Then
                EnhancedEx = New NullReferenceException("NULL Query Object passed to RunReport: " & ex.Message, ex)
            Else
                EnhancedEx = New ApplicationException("Failure Running Report: " & pcQuery.ToString & ": " & ex.Message, ex)
            End If
            ShowError(EnhancedEx, "")
        Finally
            Application.UseWaitCursor = False
            ' A printed document is released here; a shown one stays as the viewer's source and is
            ' released when the form closes in Query mode.
            If (r IsNot Nothing) AndAlso (Not pbShowReport) Then
                r.Close()
                r.Dispose()
            End If
            HideLoading()
        End Try
    End Function
    ''' <summary>
    ''' In Query mode the query is looked up by ID and the ID remembered for refresh; in the other
    ''' modes every argument is ignored and the current report is refilled.
    ''' </summary>
    Public Function RunReport(ByVal piQueryID As Integer, ByVal pbQueryFieldsSet As Boolean, ByVal pbShowReport As Boolean, _
                              Optional ByVal psPrinterName As String = "", Optional ByVal pbShowAsDialog As Boolean = False) As Boolean
        If Me.Mode = enumMode.Query Then
            Me._QueryID = piQueryID
            Dim q As cQuery = Globals.Queries(piQueryID)
            Return Me.RunReport(q, pbQueryFieldsSet, pbShowReport, psPrinterName, pbShowAsDialog)
        Else
            Return Me.CurrentReport.RefillReport()
        End If
    End Function
    ''' <summary>
    ''' In Query mode there is no IReport to refill, so this returns False.
    ''' </summary>
    Public Function RunReport() As Boolean
        If Me.Mode <> enumMode.Query Then
            Return Me.CurrentReport.RefillReport()
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The cast requires the current IReport to also be a ReportDocument; in Query mode nothing
    ''' happens.
    ''' </summary>
    Public Sub DisplayReport()
        If Me.Mode <> enumMode.Query Then
            crViewer.ReportSource = CType(Me.CurrentReport, ReportDocument)
            crViewer.BringToFront()
            crViewer.RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' The viewer's refresh button reruns the remembered query, prompting for fields, when there is
    ''' no IReport, and otherwise refills the current report.
    ''' </summary>
    Private Sub crViewer_ReportRefresh(source As Object, e As ViewerEventArgs) Handles crViewer.ReportRefresh
        Me.ShowLoading("Refreshing Report")
        If Me.CurrentReport Is Nothing Then
            Me.RunReport(Me._QueryID, False, True, "", False)
        Else
            Me.CurrentReport.RefillReport()
        End If
        Me.HideLoading()
    End Sub

    ''' <summary>
    ''' With no saves the toolbar is hidden. Otherwise every item in both signature menus is hidden,
    ''' then each save whose field type is "signature", compared case-insensitively, gets a local
    ''' and a remote button, created on first use with keys Signature plus the save ID and
    ''' RemoteSignature plus the ID, inserted at its position among the signature saves. Captions
    ''' show the description, or description--expected when they differ; red marks unsigned and
    ''' black signed. Any error is shown rather than thrown.
    ''' </summary>
    Private Sub DetermineSignatures()
        Try
            If Me.QuerySaves Is Nothing Then
                Me.utmMain.Visible = False
                Exit Sub
            End If
            For Each tool As ToolBase In CType(Me.utmMain.Toolbars(0).Tools("menuSignature"), PopupMenuTool).Tools
                tool.SharedProps.Visible = False
            Next
            For Each tool As ToolBase In CType(Me.utmMain.Toolbars(0).Tools("remotesignature"), PopupMenuTool).Tools
                tool.SharedProps.Visible = False
            Next

            Dim btnSignature As ButtonTool = Nothing
            Dim btnRemoteSignature As ButtonTool = Nothing
            Dim iIndex As Integer = 0
            For Each qs As cQuerySave In Me.QuerySaves
                If String.Compare(qs.QueryField.FieldType, "signature", True) = 0 Then
                    Dim sKey As String = String.Format("Signature{0}", qs.ID)
                    ' Both keys are always created together in the branch below, so an existing
                    ' local key means the remote one exists too.
                    If Me.utmMain.Tools.Exists(sKey) Then
                        btnSignature = CType(Me.utmMain.Tools(sKey), ButtonTool)
                        btnRemoteSignature = CType(Me.utmMain.Tools("Remote" & sKey), ButtonTool)
                    Else
                        btnSignature = New ButtonTool(sKey)
                        Me.utmMain.Tools.Add(btnSignature)
                        CType(Me.utmMain.Tools("menuSignature"), PopupMenuTool).Tools.InsertTool(iIndex, btnSignature.Key)
                        btnRemoteSignature = New ButtonTool("Remote" & sKey)
                        Me.utmMain.Tools.Add(btnRemoteSignature)
                        CType(Me.utmMain.Tools("remotesignature"), PopupMenuTool).Tools.InsertTool(iIndex, btnRemoteSignature.Key)
                    End If
                    With btnSignature
                        .SharedProps.Visible = True
                        If qs.SignatureDescription = qs.ExpectedSignature Then
                            .SharedProps.Caption = qs.SignatureDescription
                        Else
                            .SharedProps.Caption = String.Format("{0}--{1}", qs.SignatureDescription, qs.ExpectedSignature)
                        End If
                        .SharedProps.DisplayStyle = ToolDisplayStyle.TextOnlyInMenus
                        ' DateTime.MinValue is the unsigned marker throughout; ManageSignature
                        ' writes it back when a signature is removed.
                        If qs.SignedDate <> DateTime.MinValue Then
                            .SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Black
                            .SharedProps.AppearancesLarge.Appearance.ForeColor = Color.Black
                        Else
                            .SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Red
                            .SharedProps.AppearancesLarge.Appearance.ForeColor = Color.Red
                        End If
                        .SharedProps.Category = "signature"
                    End With
                    If btnRemoteSignature IsNot Nothing Then
                        With btnRemoteSignature
                            .SharedProps.Visible = btnSignature.SharedProps.Visible
                            .SharedProps.Caption = btnSignature.SharedProps.Caption
                            .SharedProps.DisplayStyle = btnSignature.SharedProps.DisplayStyle
                            .SharedProps.AppearancesSmall.Appearance.ForeColor = btnSignature.SharedProps.AppearancesSmall.Appearance.ForeColor
                            .SharedProps.AppearancesLarge.Appearance.ForeColor = btnSignature.SharedProps.AppearancesLarge.Appearance.ForeColor
                            .SharedProps.Category = "remotesignature"
                        End With
                    End If
                    Me.utmMain.Visible = True
                    iIndex += 1
                End If
            Next
            Me.Invalidate()
            Me.Update()
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Signature tools carry Category "signature" and a key of "Signature" plus the QuerySave ID.
    ''' "Signature" is 9 characters, so "Signature42" gives 42. Remote tools carry Category
    ''' "remotesignature" and a key of "RemoteSignature" (15 characters) plus the ID, and take the
    ''' same rights check. ManageSignatures allows any signature; ManageOwnSignature allows only
    ''' one whose PartyID is the current user's.
    ''' </summary>
    Private Sub utmMain_ToolClick(sender As Object, e As ToolClickEventArgs) Handles utmMain.ToolClick
        ' Signature buttons are recognised by their Category, so a signature button is never
        ' dispatched through the Select Case below.
        Dim bHandled As Boolean = False
        Dim bRemote As Boolean = String.Compare(e.Tool.SharedProps.Category, "remotesignature", True) = 0
        If bRemote OrElse String.Compare(e.Tool.SharedProps.Category, "signature", True) = 0 Then
            Dim bOwnSignature As Boolean = False
            Dim iQSID As Integer = CIntFromString(e.Tool.Key.Substring(If(bRemote, 15, 9)))
            If Not Rights.CanAccess("ManageSignatures") Then
                ' A user with only ManageOwnSignature whose save is not found in the header falls
                ' through to the general permissions message.
                If CurrentUser.Rights.CanAccess("ManageOwnSignature") AndAlso Me.CurrentReport.QuerySaveHeader.QuerySaves.Contains(iQSID) Then
                    If Me.CurrentReport.QuerySaveHeader.QuerySaves(iQSID).PartyID <> CurrentUser.PartyID Then
                        MessageBox.Show("You do not have sufficient permissions to alter this signature.", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    bOwnSignature = True
                End If
                If Not bOwnSignature Then
                    MessageBox.Show("You do not have sufficient permissions to manage signatures.", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            bHandled = True
            Me.ManageSignature(iQSID, bRemote)
        End If
        ' Keys without a signature category go by name; an unknown key starting with
        ' "remotesignature" in any case is a remote signature whose ID follows the first 15
        ' characters, and any other unknown key takes its ID after the first 9.
        If Not bHandled Then
            Select Case e.Tool.Key
                Case "btnFinalize"
                    Me.FinalizeReport()
                Case "btnPrint"
                    Me.PrintDocuments()
                Case "btnSelectAll"
                    Me.SelectDeselectAllRows()
                Case "btnEdit"
                    Me.EditQueryFields()
                Case Else
                    Dim iRemoteQSID As Integer
                    If e.Tool.Key.Substring(0, "remotesignature".Length).ToLower.Trim = "remotesignature" Then
                        iRemoteQSID = CIntFromString(e.Tool.Key.Substring(15))
                        Me.ManageSignature(iRemoteQSID, True)
                    Else
                        Dim iSigQSID As Integer = CIntFromString(e.Tool.Key.Substring(9))
                        Me.ManageSignature(iSigQSID, False)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Toggles a signature. A signed save, after confirmation, gets its image reset to a default
    ''' signature, its date cleared and is saved, both its buttons turn red and the report is
    ''' redrawn. An unsigned save resets the dialog flags and opens the local or remote capture
    ''' dialog. An ID not among the current saves only shows a message asking for a reload.
    ''' </summary>
    Private Sub ManageSignature(ByVal pQSID As Integer, Optional ByVal isRemote As Boolean = False)
        Try
            Dim tQS As cQuerySave = Nothing
            If Me.QuerySaves IsNot Nothing AndAlso Me.QuerySaves.Contains(pQSID) Then
                tQS = Me.QuerySaves(pQSID)
                If tQS.SignedDate <> DateTime.MinValue Then
                    If MessageBox.Show(String.Format("Are you sure you wish to remove the signature for {0}--{1}?", tQS.SignatureDescription, tQS.ExpectedSignature), "Confirm Removal", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                    ' The default is chosen by field name: DEFATT is tested before PLTFATT, so a
                    ' name containing both takes the DEFATT default, and any other field uses its
                    ' own FieldDefault.
                    If tQS.QueryField.FieldName.ToUpper.Contains("DEFATT") Then
                        tQS.ImportSignature(GetDefaultSignature("DEFATT"))
                    ElseIf tQS.QueryField.FieldName.ToUpper.Contains("PLTFATT") Then
                        tQS.ImportSignature(GetDefaultSignature("PLTFATT"))
                    Else
                        tQS.ImportSignature(GetDefaultSignature(tQS.QueryField.FieldDefault))
                    End If
                    tQS.SignedDate = DateTime.MinValue
                    tQS.Save()
                    Me.utmMain.Tools(String.Format("signature{0}", pQSID)).SharedProps.AppearancesLarge.Appearance.ForeColor = Color.Red
                    Me.utmMain.Tools(String.Format("signature{0}", pQSID)).SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Red
                    Me.utmMain.Tools(String.Format("remotesignature{0}", pQSID)).SharedProps.AppearancesLarge.Appearance.ForeColor = Color.Red
                    Me.utmMain.Tools(String.Format("remotesignature{0}", pQSID)).SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Red
                    Me.RefreshReport(pQSID)
                Else
                    bApplyToAll = False
                    bNotNecessary = False
                    If isRemote Then
                        Me.GetRemoteSignature(tQS, pQSID)
                    Else
                        Me.GetSignature(tQS, pQSID)
                    End If
                End If
                tQS = Nothing
            Else
                MessageBox.Show("Signature party did not initialize.  Please reload the form.", "Failed To Find Signature Party", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Unlike SelectedRowCount, this counts the fixed row too when it is selected.
    ''' </summary>
    Private Function fgDocumentsSelectedCount() As Integer
        Dim iCount As Integer = 0
        For Each rr As Row In Me.fgDocuments.Rows
            If rr.Selected Then
                iCount += 1
            End If
        Next
        Return iCount
    End Function

    ''' <summary>
    ''' ShowDialog blocks until HideProgressDialog closes the same form.
    ''' </summary>
    Private Sub ShowProgressDialog(ByVal sender As Object, ByVal e As EventArgs)
        progBusyForm.ShowDialog()
    End Sub

    Private Sub HideProgressDialog(ByVal sender As Object, ByVal e As EventArgs)
        progBusyForm.Close()
    End Sub

    ''' <summary>
    ''' Needs the FinalizeReport right. Report mode finalizes the current report and re-evaluates
    ''' the button. Queue mode, after a confirmation when more than one row is selected, saves each
    ''' selected row's header, builds a temporary report for it bound to that row's case, finalizes
    ''' it, marks the matching case docket with one document, then restores the saved current report
    ''' and disposes the temporary one.
    ''' </summary>
    Private Sub FinalizeReport()
        If Not Rights.CanAccess("FinalizeReport") Then
            MessageBox.Show("You do not have permission to finalize reports", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            If Me.Mode <> enumMode.Query Then
                Application.UseWaitCursor = True
                Select Case Me.Mode
                    Case enumMode.Report
                        Me.CurrentReport.FinalizeReport(False, False, False)
                        Me.ShowHideFinalizeButton(Me.CurrentReport.QuerySaveHeader)
                    Case enumMode.Queue
                        Dim iSelected As Integer = 0
                        For Each rr As Row In Me.fgDocuments.Rows
                            If rr.Selected Then
                                iSelected += 1
                            End If
                        Next
                        If iSelected > 1 AndAlso MessageBox.Show("Are you sure you want to finalize all selected documents?", "Confirm Finalize", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            Exit Sub
                        End If
                        Dim savedReport As IReport = Me.CurrentReport
                        Try
                            Application.UseWaitCursor = True
                            Me.ShowLoading("Finalizing Report(s)")
                            Dim qsh As cQuerySaveHeader = Nothing
                            Dim bFinalized As Boolean = False
                            For Each rr As Row In Me.fgDocuments.Rows
                                If rr.Selected Then
                                    qsh = TryCast(rr.UserData, cQuerySaveHeader)
                                    If qsh IsNot Nothing Then
                                        qsh.Save()
                                        Dim nR As IReport = bReport.CreateReport(Globals.Queries(qsh.QueryID), qsh)
                                        ' The temporary report becomes current while it is
                                        ' finalized so the report events and toolbar follow it;
                                        ' the original is put back after each row.
                                        Me.CurrentReport = nR
                                        nR.QuerySaveHeader = qsh
                                        ' The row's own case, as selecting the row loads it.
                                        nR.SetDestinationObject(If(Me.GlobalCases IsNot Nothing AndAlso Me.GlobalCases.Contains(qsh.CaseID), Me.GlobalCases.GetByCaseID(qsh.CaseID), Nothing))
                                        ' bFinalized is never changed, so every row gets False as
                                        ' the first argument.
                                        nR.FinalizeReport(bFinalized, False, False)
                                        Dim aCase As cCase = Nothing
                                        If Me.GlobalCases IsNot Nothing AndAlso Me.GlobalCases.Contains(qsh.CaseID) Then
                                            aCase = Me.GlobalCases.GetByCaseID(qsh.CaseID)
                                            ' The docket is found by the header's SourceTableID in
                                            ' the row's case; its DocumentCount is set to 1 and
                                            ' saved right away.
                                            If aCase.CaseDockets.Contains(qsh.SourceTableID) AndAlso aCase.CaseDockets.Contains(qsh.SourceTableID) Then
                                                Dim docket As cCaseDocket = aCase.CaseDockets(qsh.SourceTableID)
                                                docket.DocumentCount = 1
                                                docket.Save()
                                            End If
                                        End If
                                        Me.CurrentReport = savedReport
                                        ' The header, still referenced by the row's UserData, is
                                        ' detached before the temporary report is disposed.
                                        nR.QuerySaveHeader = Nothing
                                        nR.Dispose()
                                    End If
                                End If
                            Next
                            Me.CurrentReport = savedReport
                            If Me.CurrentReport IsNot Nothing Then
                                Me.ShowHideFinalizeButton(Me.CurrentReport.QuerySaveHeader)
                            End If
                        Finally
                            Me.HideLoading()
                            Application.UseWaitCursor = False
                        End Try
                End Select
            End If
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' In Report mode, an empty printer choice cancels. In Queue mode, answering No to either
    ''' confirmation, or cancelling the printer dialog, cancels everything. The printer dialog is
    ''' shown once, for the first printed row, and its copies, collation and page range apply to
    ''' all rows.
    ''' </summary>
    Private Sub PrintDocuments()
        Printing.ClearPrintVariables()
        Dim sPrinterName As String = String.Empty
        Select Case Me.Mode
            Case enumMode.Report
                ' sPrinterName is still empty here, so the Report-mode path always asks for the
                ' printer through the dialog for the current report.
                If sPrinterName.Length = 0 Then
                    sPrinterName = Printing.GetPrinterInfo(Printing.Printers.Form, Me.CurrentReport)
                End If
                If String.IsNullOrEmpty(sPrinterName) Then
                    Exit Sub
                End If
                Me.CurrentReport.PrintOptions.PrinterName = sPrinterName
                Me.CurrentReport.PrintReport()
            Case enumMode.Queue
                Dim iSelected As Integer = 0
                Dim iIncomplete As Integer = 0
                Dim qsh As cQuerySaveHeader = Nothing
                Dim savedReport As IReport
                ' First pass only counts selected rows and those whose saves are incomplete, so
                ' both confirmations can be asked before anything is printed.
                For Each rr As Row In Me.fgDocuments.Rows
                    If rr.Selected Then
                        iSelected += 1
                        qsh = TryCast(rr.UserData, cQuerySaveHeader)
                        If qsh IsNot Nothing AndAlso Not qsh.QuerySaves.IsComplete Then
                            iIncomplete += 1
                        End If
                        qsh = Nothing
                    End If
                Next
                If (iSelected > 1 AndAlso MessageBox.Show("Are you sure you want to print all selected documents?", "Confirm Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) OrElse (iIncomplete > 0 AndAlso MessageBox.Show("Not all reports are ready to print (need signatures).  Do you wish to print anyway?", "Confirm Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                    Exit Sub
                End If
                savedReport = Me.CurrentReport
                Try
                    Application.UseWaitCursor = True
                    Dim nCopies As Short = 1
                    Dim bCollate As Boolean = True
                    Dim nR As IReport
                    Dim printQsh As cQuerySaveHeader = Nothing
                    ' Each selected row with a header is saved, printed from a freshly built and
                    ' refilled report, and disposed. The printer dialog runs for the first printed
                    ' row only; if it yields no printer nothing is printed and the loop stops
                    ' after that row. Copies, collation and page range come from the shared
                    ' Printing fields the dialog filled.
                    For Each rr As Row In Me.fgDocuments.Rows
                        If rr.Selected Then
                            printQsh = TryCast(rr.UserData, cQuerySaveHeader)
                            If printQsh IsNot Nothing Then
                                printQsh.Save()
                                nR = bReport.CreateReport(Globals.Queries(printQsh.QueryID))
                                Me.CurrentReport = nR
                                nR.QuerySaveHeader = printQsh
                                Me.CurrentReport.RefillReport()
                                If sPrinterName.Length = 0 Then
                                    sPrinterName = Printing.GetPrinterInfo(Printing.Printers.Form, nCopies, bCollate, 0, 0)
                                End If
                                Try
                                    Me.CurrentReport.PrintOptions.PrinterName = sPrinterName
                                Catch ex As Exception
                                End Try
                                Me.CurrentReport.NumberCopies = Printing._Copies
                                Me.CurrentReport.Collate = Printing._Collate
                                Me.CurrentReport.FromPage = Printing._FromPage
                                Me.CurrentReport.ToPage = Printing._ToPage
                                If sPrinterName.Length > 0 Then Me.CurrentReport.PrintReport()
                                Me.CurrentReport.Query.ClearQueryFieldValues(False)
                                Me.CurrentReport = savedReport
                                nR.QuerySaveHeader = Nothing
                                nR.Dispose()
                                If sPrinterName.Length = 0 Then Exit For
                            End If
                        End If
                    Next
                    Me.CurrentReport = savedReport
                    ' The grid's current row header is put back on the restored report, which
                    ' assumes a current report exists.
                    printQsh = TryCast(Me.fgDocuments.Rows(Me.fgDocuments.Row).UserData, cQuerySaveHeader)
                    Me.CurrentReport.QuerySaveHeader = printQsh
                    printQsh = Nothing
                Finally
                    ' Print options are cleared both before and after, so one print's choices
                    ' never carry into the next.
                    Printing.ClearPrintVariables()
                    Application.UseWaitCursor = False
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Toggles by the button's caption. mbLoading stops the selection handler from loading a report
    ''' for each row changed, the fixed row is skipped, and Edit is hidden because the result is
    ''' either many rows or none.
    ''' </summary>
    Private Sub SelectDeselectAllRows()
        Try
            mbLoading = True
            Select Case Me.utmMain.Tools("btnSelectAll").SharedProps.Caption
                Case "Select All"
                    For Each rr As Row In Me.fgDocuments.Rows
                        If rr.Index > 0 Then
                            rr.Selected = True
                        End If
                    Next
                    Me.utmMain.Tools("btnSelectAll").SharedProps.Caption = "Deselect All"
                Case "Deselect All"
                    For Each rr As Row In Me.fgDocuments.Rows
                        If rr.Index > 0 Then
                            rr.Selected = False
                        End If
                    Next
                    Me.utmMain.Tools("btnSelectAll").SharedProps.Caption = "Select All"
            End Select
            Me.utmMain.Tools("btnEdit").SharedProps.Visible = False
        Catch ex As Exception
            Throw
        Finally
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens the search grid or the search form, prefilled with the header's saves and the report's
    ''' destination object. Only an OK result saves the saves, refills the report and reassigns the
    ''' viewer's source; any exception is rethrown to the caller.
    ''' </summary>
    Private Sub EditQueryFields()
        Try
            If Me.CurrentReport Is Nothing Then
                MessageBox.Show("You must select a report", "No Report Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim bChanged As Boolean = False
            If Me.CurrentReport.Query.UseSearchGrid Then
                Using frmGrid As New frmSearchGrid(Me.CurrentReport.Query)
                    If Me.CurrentReport.QuerySaveHeader IsNot Nothing Then
                        frmGrid.QuerySaves = Me.CurrentReport.QuerySaveHeader.QuerySaves
                    End If
                    frmGrid.DestinationObject = Me.CurrentReport.DestinationObject
                    If frmGrid.ShowDialog = DialogResult.OK Then
                        bChanged = True
                    End If
                End Using
            Else
                Using frmFields As New frmSearch(Me.CurrentReport.Query, False)
                    If Me.CurrentReport.QuerySaveHeader IsNot Nothing Then
                        frmFields.QuerySaves = Me.CurrentReport.QuerySaveHeader.QuerySaves
                    End If
                    frmFields.SourceObjectItem = Me.CurrentReport.DestinationObject
                    If frmFields.ShowDialog = DialogResult.OK Then
                        bChanged = True
                    End If
                End Using
            End If
            If bChanged Then
                If Me.CurrentReport.QuerySaveHeader IsNot Nothing Then
                    Me.CurrentReport.QuerySaveHeader.QuerySaves.Save()
                End If
                Me.CurrentReport.RefillReport()
                Me.crViewer.ReportSource = Me.CurrentReport
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' A Crystal report just refreshes in the viewer. A Word report navigates the browser to a
    ''' blank page, which shows the "Applying Signature" panel through the Navigating handler,
    ''' disposes it so the Disposed handler builds a fresh one, and has the signature for the given
    ''' save applied to the document before it is reloaded.
    ''' </summary>
    Private Sub RefreshReport(Optional ByVal querySaveId As Integer = 0)
        If TypeOf Me.CurrentReport Is cReport Then
            Me.crViewer.RefreshReport()
        ElseIf TypeOf Me.CurrentReport Is cWordReport Then
            Application.UseWaitCursor = True
            Me.wb.Navigate("about:blank")
            Me.wb.Dispose()
            Me.CurrentReport.ApplySignature(querySaveId)
            Dim rng As CellRange
            rng = New CellRange
            rng.r1 = -1
            ' This synthetic selection event has OldRange.r1 = -1, which always differs from the
            ' new row, so the handler reloads the current row's document. Because OldRange.r1 is
            ' not above zero, the same-query shortcut is skipped. The handler acts only in Queue
            ' mode; in Report mode HideLoading shows the signed document in the new browser.
            Me.fgDocuments_AfterSelChange(Me, New RangeEventArgs(rng, Me.fgDocuments.Selection))
            If Me.Mode = enumMode.Report Then Me.HideLoading()
            Application.UseWaitCursor = False
        End If
    End Sub

    ''' <summary>
    ''' Report-mode single row. Without a header it shows placeholders. The row gets no UserData and
    ''' no QuerySaveHeaderID, so code that reads a row's header skips it.
    ''' </summary>
    Private Sub LoadGrid(ByVal pReport As IReport)
        Me.ClearGrid()
        Dim rw As Row = Me.fgDocuments.Rows.Add()
        If pReport.QuerySaveHeader IsNot Nothing Then
            rw(CIntFromObj(eColumn.CreateDate)) = pReport.QuerySaveHeader.CreateDate
            rw(CIntFromObj(eColumn.CaseNumber)) = cCase.CaseNumberFromCaseID(pReport.QuerySaveHeader.CaseID)
            If Globals.Settings.MuniSystem Then
                rw(CIntFromObj(eColumn.Defendant)) = cCase.FirstDefendantNameFromCaseID(pReport.QuerySaveHeader.CaseID)
            End If
            rw(CIntFromObj(eColumn.Status)) = System.Enum.GetName(GetType(enumFinalizeStatus), pReport.QuerySaveHeader.FinalizeStatus)
        Else
            rw(CIntFromObj(eColumn.CreateDate)) = DateTime.MinValue.ToShortDateString
            rw(CIntFromObj(eColumn.CaseNumber)) = "UNKNOWN"
            rw(CIntFromObj(eColumn.Defendant)) = "Defendant Not Entered"
            rw(CIntFromObj(eColumn.Status)) = "UNKNOWN"
        End If
        rw(CIntFromObj(eColumn.DocumentType)) = pReport.Query.Description
    End Sub

    ''' <summary>
    ''' Headers with an ID of zero or less are skipped. Each row keeps its header in UserData and
    ''' its ID in the QuerySaveHeaderID column, which the status handler matches and the signature
    ''' code reloads from when UserData is empty. mbLoading is held on so row additions do not load
    ''' reports.
    ''' </summary>
    Private Sub LoadGrid(ByVal aryQuerySaveHeaders() As cQuerySaveHeader)
        mbLoading = True
        Try
            Me.ClearGrid()
            Dim rw As Row = Nothing
            For Each qsh As cQuerySaveHeader In aryQuerySaveHeaders
                If qsh.QuerySaveHeaderID > 0 Then
                    rw = Me.fgDocuments.Rows.Add()
                    rw(CIntFromObj(eColumn.CreateDate)) = qsh.CreateDate
                    rw(CIntFromObj(eColumn.CaseNumber)) = cCase.CaseNumberFromCaseID(qsh.CaseID)
                    If Globals.Settings.MuniSystem Then
                        rw(CIntFromObj(eColumn.Defendant)) = cCase.FirstDefendantNameFromCaseID(qsh.CaseID)
                    End If
                    rw(CIntFromObj(eColumn.DocumentType)) = Globals.Queries(qsh.QueryID).Description
                    rw(CIntFromObj(eColumn.Status)) = System.Enum.GetName(GetType(enumFinalizeStatus), qsh.FinalizeStatus)
                    rw(CIntFromObj(eColumn.QuerySaveHeaderID)) = qsh.ID
                    rw.UserData = qsh
                End If
            Next
            mbLoading = False
        Catch ex As Exception
            Throw
        Finally
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Drops every row's header reference, keeps only the fixed row and shows the Defendant column
    ''' only on a MuniSystem, matching LoadGrid filling it only there.
    ''' </summary>
    Private Sub ClearGrid()
        For Each rr As Row In Me.fgDocuments.Rows
            rr.UserData = Nothing
        Next
        Me.fgDocuments.Rows.Count = 1
        Me.fgDocuments.Cols(CIntFromObj(eColumn.Defendant)).Visible = Globals.Settings.MuniSystem
    End Sub

    ''' <summary>
    ''' Counts selected data rows only, skipping the fixed row, and returns 0 once the grid is
    ''' disposed so setters running during close still work.
    ''' </summary>
    Private Function SelectedRowCount() As Integer
        If Me.fgDocuments.IsDisposed Then
            Return 0
        Else
            Dim iCount As Integer = 0
            For Each rr As Row In Me.fgDocuments.Rows
                If rr.Index > 0 AndAlso rr.Selected Then
                    iCount += 1
                End If
            Next
            Return iCount
        End If
    End Function

    ''' <summary>
    ''' The Select All caption reads "Deselect All" only when two or more rows are selected, Edit
    ''' needs exactly one, and the Finalize button follows the current row's header when the new row
    ''' lies inside the data rows.
    ''' </summary>
    Private Sub fgDocuments_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fgDocuments.AfterRowColChange
        Dim iSelected As Integer = Me.SelectedRowCount()
        If iSelected <= 1 Then
            Me.utmMain.Tools("btnSelectAll").SharedProps.Caption = "Select All"
        Else
            Me.utmMain.Tools("btnSelectAll").SharedProps.Caption = "Deselect All"
        End If
        Me.utmMain.Tools("btnEdit").SharedProps.Visible = (iSelected = 1)
        If Me.fgDocuments IsNot Nothing AndAlso Not Me.fgDocuments.IsDisposed AndAlso Not Me.fgDocuments.Disposing AndAlso e.NewRange.r1 >= Me.fgDocuments.Rows.Fixed AndAlso e.NewRange.r1 < Me.fgDocuments.Rows.Count Then
            Dim qsh As cQuerySaveHeader = TryCast(Me.fgDocuments.Rows(Me.fgDocuments.Row).UserData, cQuerySaveHeader)
            If qsh IsNot Nothing Then
                Me.ShowHideFinalizeButton(qsh)
            End If
            qsh = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Without a header, Finalize follows the user's right alone. A header with FinalizeStatus 1 or
    ''' 2 shows it only when its query exists with AutoDocketImage set and the user holds the right;
    ''' any other status hides it. For example status 2 on an AutoDocketImage query with the right
    ''' shows the button, while status 0 hides it.
    ''' </summary>
    Private Sub ShowHideFinalizeButton(ByVal QSH As cQuerySaveHeader)
        If QSH Is Nothing Then
            Me.utmMain.Tools("btnFinalize").SharedProps.Visible = CurrentUser.Rights.CanAccess("FinalizeReport")
            Exit Sub
        End If
        ' Compares the numeric status directly against 1 and 2, not against named
        ' enumFinalizeStatus members.
        If QSH.FinalizeStatus = 2 OrElse QSH.FinalizeStatus = 1 Then
            If QSH.QueryID > 0 AndAlso Globals.Queries.Contains(QSH.QueryID) AndAlso Globals.Queries(QSH.QueryID).AutoDocketImage Then
                Me.utmMain.Tools("btnFinalize").SharedProps.Visible = CurrentUser.Rights.CanAccess("FinalizeReport")
            Else
                Me.utmMain.Tools("btnFinalize").SharedProps.Visible = False
            End If
        Else
            Me.utmMain.Tools("btnFinalize").SharedProps.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Queue mode only, and only when the selection's first row moves to a data row. When the old
    ''' and new rows share a QueryID the current report is reused as is. Before loading, the current
    ''' report's field values are cleared, an owned destination object disposed and its header
    ''' detached. The first selected row with a header is then loaded, bound to its case and made
    ''' current, and Edit shows only for a single unfinalized selection.
    ''' </summary>
    Private Sub fgDocuments_AfterSelChange(sender As Object, e As RangeEventArgs) Handles fgDocuments.AfterSelChange
        If Not mbLoading AndAlso Not Me.fgDocuments.IsDisposed AndAlso Not Me.Disposing AndAlso Me.Mode = enumMode.Queue Then
            Me.utmMain.Tools("btnEdit").SharedProps.Visible = (Me.SelectedRowCount() = 1)
            If e.OldRange.r1 <> e.NewRange.r1 AndAlso e.NewRange.r1 > 0 Then
                Me.ShowLoading("Loading Report")
                Me.crViewer.ReportSource = Nothing
                Dim bNewQuery As Boolean = True
                Dim dt As DataTable = Nothing
                If e.NewRange.r1 > 0 AndAlso e.OldRange.r1 > 0 AndAlso CType(Me.fgDocuments.Rows(e.OldRange.r1).UserData, cQuerySaveHeader).QueryID = CType(Me.fgDocuments.Rows(e.NewRange.r1).UserData, cQuerySaveHeader).QueryID Then
                    bNewQuery = False
                End If
                If Me.CurrentReport IsNot Nothing Then
                    If Me.CurrentReport.Query IsNot Nothing Then
                        Me.CurrentReport.Query.ClearQueryFieldValues(False)
                    End If
                    If Me.CurrentReport.DisposeDestinationObject Then
                        Me.CurrentReport.DestinationObject.Dispose()
                    End If
                    Me.CurrentReport.DestinationObject = Nothing
                    Me.CurrentReport.QuerySaveHeader = Nothing
                End If
                If Me.CurrentCase IsNot Nothing Then
                    Me.CurrentCase = Nothing
                End If
                For Each rr As Row In Me.fgDocuments.Rows
                    If rr.Selected AndAlso rr.UserData IsNot Nothing Then
                        Dim nR As IReport
                        Dim qsh As cQuerySaveHeader = CType(rr.UserData, cQuerySaveHeader)
                        ' When the row's case is loaded, its standalone header is disposed and
                        ' replaced by that case's own header object, so signature and finalize
                        ' changes land in the case's header collection.
                        If Me.GlobalCases.Contains(qsh.CaseID) Then
                            Dim iCaseID As Integer = qsh.CaseID
                            Dim iQSHID As Integer = qsh.ID
                            qsh.Dispose()
                            qsh = Me.GlobalCases.GetByID(iCaseID).QuerySaveHeaders.GetByID(iQSHID)
                            rr.UserData = qsh
                            qsh.ParentCollection = Me.GlobalCases.GetByID(qsh.CaseID).QuerySaveHeaders
                        End If
                        ' The table comes from the grid's current row, where HandleDataSourceSet
                        ' cached it.
                        dt = CType(Me.fgDocuments.Rows(Me.fgDocuments.Row)("DataTable"), DataTable)
                        If Not bNewQuery Then
                            nR = Me.CurrentReport
                            nR.QuerySaveHeader = qsh
                            nR.RefillReport(dt)
                        ElseIf Me.LocalReports.Contains(qsh.QueryID.ToString) Then
                            nR = TryCast(Me.LocalReports(qsh.QueryID.ToString), IReport)
                            If nR IsNot Nothing Then
                                nR.QuerySaveHeader = qsh
                                nR.RefillReport(dt)
                            Else
                                nR = bReport.CreateReport(Globals.Queries(qsh.QueryID))
                                nR.QuerySaveHeader = qsh
                                Me.CurrentReport = nR
                                nR.FillReport()
                                Me.LocalReports(qsh.QueryID.ToString) = nR
                            End If
                        Else
                            nR = bReport.CreateReport(Globals.Queries(qsh.QueryID))
                            nR.QuerySaveHeader = qsh
                            Me.LocalReports.Add(nR.Query.QueryID.ToString, nR)
                            Me.CurrentReport = nR
                            nR.FillReport()
                        End If
                        If Me.GlobalCases.Contains(qsh.CaseID) Then
                            Me.CurrentCase = Me.GlobalCases.GetByID(qsh.CaseID)
                        Else
                            Me.CurrentCase = Nothing
                        End If
                        nR.SetDestinationObject(Me.CurrentCase)
                        Me.CurrentReport = nR
                        Me.ShowHideFinalizeButton(Me.CurrentReport.QuerySaveHeader)
                        ' Only the first selected row with a header is loaded; the rest of a
                        ' multi-row selection is left as is.
                        Exit For
                    End If
                Next
                Me.utmMain.Tools("btnEdit").SharedProps.Visible = Me.SelectedRowCount() = 1 AndAlso Me.CurrentReport IsNot Nothing AndAlso Not (Me.CurrentReport.QuerySaveHeader.eFinalizeStatus = enumFinalizeStatus.Finalized)
                Me.HideLoading()
            End If
        End If
    End Sub

    ''' <summary>
    ''' DoEvents lets the label and panel paint before the long work that follows blocks the UI
    ''' thread.
    ''' </summary>
    Private Sub ShowLoading(ByVal notifyText As String)
        Me.lblLoading.Text = notifyText
        Me.pnlLoading.BringToFront()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A Crystal report is brought forward in the viewer. A Word report's document blob is written
    ''' to a temp file renamed from .tmp to .doc, for example tmp1A2B.tmp becomes tmp1A2B.doc, and
    ''' the browser navigates to it; the empty .tmp that GetTempFileName creates is deleted,
    ''' ignoring failures.
    ''' </summary>
    Private Sub HideLoading()
        Me.pnlLoading.SendToBack()
        If TypeOf Me.CurrentReport Is cReport Then
            Me.crViewer.BringToFront()
            Me.crViewer.ReportSource = Me.CurrentReport
        ElseIf TypeOf Me.CurrentReport Is cWordReport Then
            Me.crViewer.SendToBack()
            Dim sTempFile As String = Path.GetTempFileName()
            _tempFileName = sTempFile.Replace(".tmp", ".doc")
            Try
                File.Delete(sTempFile)
            Catch ex As Exception
            End Try
            Me.CurrentReport.QuerySaveHeader.Document.WriteBlobToFilePath(_tempFileName)
            Me.wb.Navigate(_tempFileName)
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each time RefreshReport disposes the browser, a new one is built with the same layout,
    ''' unless the form is closing.
    ''' </summary>
    Private Sub wb_Disposed(sender As Object, e As EventArgs) Handles wb.Disposed
        If Not _formClosing Then
            Me.wb = New WebBrowser
            If Not Me.Panel2_Fill_Panel.Controls.Contains(Me.wb) Then
                Me.Panel2_Fill_Panel.Controls.Add(Me.wb)
                Me.wb.Dock = DockStyle.Fill
                Me.wb.Location = New Point(0, 0)
                Me.wb.MinimumSize = New Size(20, 20)
                Me.wb.Name = "wb"
                Me.wb.Size = New Size(861, 486)
                Me.wb.TabIndex = 1
                Me.wb.WebBrowserShortcutsEnabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The blank page RefreshReport navigates to marks a signature being applied, so the loading
    ''' panel shows until HideLoading runs.
    ''' </summary>
    Private Sub wb_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles wb.Navigating
        If e.Url.ToString.ToLower.Contains("about:blank") Then
            Me.ShowLoading("Applying Signature")
        End If
    End Sub

    ''' <summary>
    ''' Closing here still runs the whole FormClosing cleanup, including finalizing pending reports.
    ''' </summary>
    Private Sub frmReport_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Me.CloseImmediatelyAfterShown Then
            Me.Close()
        End If
    End Sub

    Private Sub frmReport_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
    End Sub

    ''' <summary>
    ''' On OK the image is the blank resource when bNotNecessary is set, otherwise the drawn
    ''' signature. With one or no selected rows it is stored as a BMP on this save, dated from the
    ''' database clock, saved, and both its buttons turn black. With several selected rows it is
    ''' applied to the same party's saves in each selected row's header instead. The report is then
    ''' redrawn and a remote signature record saved with this save's and party's IDs.
    ''' </summary>
    Private Sub GetRemoteSignature(ByVal tQS As cQuerySave, ByVal pQSID As Integer)
        Using frmSig As New frmRemoteSignature
            AddHandler frmSig.ApplyToAll, AddressOf HandleApplyToAll
            frmSig.ExpectedSignature = tQS.ExpectedSignature
            If frmSig.ShowDialog = DialogResult.OK Then
                Application.UseWaitCursor = True
                Dim imgSignature As Image = Nothing
                If bNotNecessary Then
                    imgSignature = My.Resources.party_signature_blank
                Else
                    imgSignature = frmSig.Signature
                    frmSig.btnClear.Text = "Resign"
                End If
                Dim ms As New MemoryStream
                Dim imgCopy As Image = Nothing
                ' Zero counts as single, which covers Report mode where the grid row need not be
                ' selected.
                If Me.SelectedRowCount() <= 1 Then
                    imgSignature.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                    tQS.ImportSignature(ms)
                    tQS.SignedDate = CourtGlobal.Database.GetCurrentDateTime
                    tQS.Save()
                    Me.utmMain.Tools(String.Format("signature{0}", pQSID)).SharedProps.AppearancesLarge.Appearance.ForeColor = Color.Black
                    Me.utmMain.Tools(String.Format("signature{0}", pQSID)).SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Black
                    Me.utmMain.Tools(String.Format("remotesignature{0}", pQSID)).SharedProps.AppearancesLarge.Appearance.ForeColor = Color.Black
                    Me.utmMain.Tools(String.Format("remotesignature{0}", pQSID)).SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Black
                Else
                    ' Each row gets its own clone and ApplyImageToQuerySaves receives a further
                    ' clone, so disposing imgRow right after leaves that clone untouched.
                    imgCopy = CType(imgSignature.Clone, Image)
                    Dim iPartyID As Integer = tQS.PartyID
                    Dim qsh As cQuerySaveHeader = Nothing
                    Dim imgRow As Image = Nothing
                    For Each rr As Row In Me.fgDocuments.Rows
                        If rr.Index > 0 AndAlso rr.Selected Then
                            imgRow = CType(imgCopy.Clone, Image)
                            qsh = TryCast(rr.UserData, cQuerySaveHeader)
                            If qsh Is Nothing Then
                                qsh = New cQuerySaveHeader(CourtGlobal.Database, CourtGlobal.Globals)
                                qsh.Load(CIntFromObj(rr(CIntFromObj(eColumn.QuerySaveHeaderID))))
                            End If
                            qsh.Save()
                            If qsh.ApplyImageToQuerySaves(CType(imgRow.Clone, Image), iPartyID) Then
                                Dim tbl As DataTable = TryCast(rr(CIntFromObj(eColumn.Table)), DataTable)
                                If tbl IsNot Nothing Then
                                    tbl.Dispose()
                                End If
                                tbl = Nothing
                            End If
                            imgRow.Dispose()
                            ' The row's Table cell is cleared whether or not the image applied; a
                            ' header whose saves become complete is marked NeedsReview, its status
                            ' shown and Finalize made visible.
                            rr(CIntFromObj(eColumn.Table)) = Nothing
                            If qsh.QuerySaves.IsComplete Then
                                qsh.eFinalizeStatus = enumFinalizeStatus.NeedsReview
                                rr(CIntFromObj(eColumn.Status)) = System.Enum.GetName(GetType(enumFinalizeStatus), qsh.FinalizeStatus)
                                Me.utmMain.Tools("btnFinalize").SharedProps.Visible = True
                            End If
                        End If
                    Next
                    imgCopy.Dispose()
                End If
                imgSignature.Dispose()
                Me.RefreshReport(pQSID)
                Application.UseWaitCursor = False
                frmSig.RemoteSignature.QuerySaveID = tQS.ID
                frmSig.RemoteSignature.PartyID = tQS.PartyID
                frmSig.RemoteSignature.Save()
            End If
            RemoveHandler frmSig.ApplyToAll, AddressOf HandleApplyToAll
        End Using
    End Sub

    ''' <summary>
    ''' Same flow as GetRemoteSignature without the remote record or the button caption change. In
    ''' the multi-row case Finalize is shown when a completed header's numeric status is 2 and then
    ''' re-evaluated for that row, and after the redraw it is evaluated once more for the current
    ''' report's header, which must exist here.
    ''' </summary>
    Private Sub GetSignature(ByVal tQS As cQuerySave, ByVal pQSID As Integer)
        Using frmSig As New frmSignature
            AddHandler frmSig.ApplyToAll, AddressOf HandleApplyToAll
            frmSig.ExpectedSignature = tQS.ExpectedSignature
            If frmSig.ShowDialog = DialogResult.OK Then
                Application.UseWaitCursor = True
                Dim imgSignature As Image = Nothing
                If bNotNecessary Then
                    imgSignature = My.Resources.party_signature_blank
                Else
                    imgSignature = frmSig.Signature
                End If
                Dim ms As New MemoryStream
                Dim imgCopy As Image = Nothing
                If Me.SelectedRowCount() <= 1 Then
                    imgSignature.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                    tQS.ImportSignature(ms)
                    tQS.SignedDate = CourtGlobal.Database.GetCurrentDateTime
                    tQS.Save()
                    Me.utmMain.Tools(String.Format("signature{0}", pQSID)).SharedProps.AppearancesLarge.Appearance.ForeColor = Color.Black
                    Me.utmMain.Tools(String.Format("signature{0}", pQSID)).SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Black
                    Me.utmMain.Tools(String.Format("remotesignature{0}", pQSID)).SharedProps.AppearancesLarge.Appearance.ForeColor = Color.Black
                    Me.utmMain.Tools(String.Format("remotesignature{0}", pQSID)).SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Black
                Else
                    imgCopy = CType(imgSignature.Clone, Image)
                    Dim iPartyID As Integer = tQS.PartyID
                    Dim qsh As cQuerySaveHeader = Nothing
                    Dim imgRow As Image = Nothing
                    For Each rr As Row In Me.fgDocuments.Rows
                        If rr.Index > 0 AndAlso rr.Selected Then
                            imgRow = CType(imgCopy.Clone, Image)
                            qsh = TryCast(rr.UserData, cQuerySaveHeader)
                            If qsh Is Nothing Then
                                qsh = New cQuerySaveHeader(CourtGlobal.Database, CourtGlobal.Globals)
                                qsh.Load(CIntFromObj(rr(CIntFromObj(eColumn.QuerySaveHeaderID))))
                            End If
                            qsh.Save()
                            If qsh.ApplyImageToQuerySaves(CType(imgRow.Clone, Image), iPartyID) Then
                                Dim tbl As DataTable = TryCast(rr(CIntFromObj(eColumn.Table)), DataTable)
                                If tbl IsNot Nothing Then
                                    tbl.Dispose()
                                End If
                                tbl = Nothing
                            End If
                            imgRow.Dispose()
                            rr(CIntFromObj(eColumn.Table)) = Nothing
                            If qsh.QuerySaves.IsComplete Then
                                qsh.eFinalizeStatus = enumFinalizeStatus.NeedsReview
                                rr(CIntFromObj(eColumn.Status)) = System.Enum.GetName(GetType(enumFinalizeStatus), qsh.FinalizeStatus)
                                If qsh.FinalizeStatus = 2 Then
                                    Me.utmMain.Tools("btnFinalize").SharedProps.Visible = True
                                End If
                            End If
                            Me.ShowHideFinalizeButton(qsh)
                        End If
                    Next
                    imgCopy.Dispose()
                End If
                imgSignature.Dispose()
                Me.RefreshReport(pQSID)
                Me.ShowHideFinalizeButton(Me.CurrentReport.QuerySaveHeader)
                Application.UseWaitCursor = False
            End If
            RemoveHandler frmSig.ApplyToAll, AddressOf HandleApplyToAll
        End Using
    End Sub
End Class
