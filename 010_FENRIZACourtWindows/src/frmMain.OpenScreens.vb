' Opens the court application's MDI child screens from the main window and keeps them in step with
' it. Most opener methods ask DoesTabExist about a tab caption and create, parent and show a new
' form only when it reports no such tab, with the wait cursor on while the form is built. Child
' forms report back through events or delegates that route into main-window methods such as
' OpenSingleCase, the report printer and the attachment handlers. Shared state such as the
' attachment flag, the paste-images condition and the most-recently-opened case list lives on the
' main form and is copied into case forms as they open or whenever it changes. Logoff tears the
' session down and then replays the load and shown handlers to rebuild it for the next user.
#Region "Imports"
Imports FENRIZA.Core
Imports System.Data.OleDb
Imports FENRIZA.Court.Business
Imports System.Windows.Forms
Imports FENRIZA.Utilities
Imports TrackingNumber.BarcodeLabel

Imports System.Web.Mail
Imports System.Threading
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.SharedRemoting

Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports Infragistics.Win.UltraWinToolbars
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.FormattedLinkLabel

Imports FENRIZA.Common
Imports FENRIZA.Court.CivilTraffic
Imports System.Reflection
Imports System.ServiceProcess
Imports FENRIZA.Core.InCourt
Imports FENRIZA.Common.InCourt
Imports System.Drawing.Printing
Imports CourtControls
Imports System.Linq
Imports CourtConstants
Imports Infragistics.Win.UltraWinGrid
Imports System.Security.Permissions
Imports FENRIZA.Utility
Imports Infragistics.Win.UltraWinStatusBar
Imports FENRIZA.DradaNo
Imports CitationScanTransmitterInternal
#End Region

Partial Public Class frmMain
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Privates"

#End Region

#Region "Privates"


    ''' <summary>
    ''' The caption passed to DoesTabExist is what stops a second copy of the screen from opening.
    ''' If a caption changes here, it must still match the caption the form itself gives its tab.
    ''' </summary>
    Private Sub ShowImageDocketEntry()
        If Not DoesTabExist("Image Docket Entry", True) Then
            Application.UseWaitCursor = True
            Dim frmCnt As New frmBatchDocketEntry()
            frmCnt.MdiParent = Me
            frmCnt.Show()
            Application.UseWaitCursor = False
        End If
    End Sub
    ''' <summary>
    ''' The setter acts as a write-once latch. It accepts a value only when the value is positive
    ''' and the backing field still holds -1. For example, if the field starts at -1, setting 5 and
    ''' then 7 leaves 5; setting 0 or -3 is ignored.
    ''' </summary>
    Public Property PreferredScanbatchtypeID As Integer
        Get
            Return _preferredScanBatchTypeID
        End Get
        Set(value As Integer)
            If value > 0 AndAlso _preferredScanBatchTypeID = -1 Then
                _preferredScanBatchTypeID = value
            End If
        End Set
    End Property
    Private Sub ShowBatchScan()
        If Not DoesTabExist("Batch Scanning", True) Then
            Application.UseWaitCursor = True
            Dim frmCnt As New frmScanBatch()
            frmCnt.MdiParent = Me
            frmCnt.Show()
            Application.UseWaitCursor = False
        End If
    End Sub
    ''' <summary>
    ''' The monitor form raises events instead of opening screens itself. These two handlers let the
    ''' main window open or reuse the batch scan screen for it.
    ''' </summary>
    Private Sub ShowBatchScanStatus()
        If Not DoesTabExist("Batch Scan Monitor", True) Then
            Application.UseWaitCursor = True
            Dim frmCnt As New frmBatchScanMonitor
            AddHandler frmCnt.ShowBatchDetails, AddressOf ShowScanBatchDetails
            AddHandler frmCnt.CreateNewBatch, AddressOf CreateNewScanBatch
            frmCnt.MdiParent = Me
            frmCnt.Show()
            Application.UseWaitCursor = False
        End If
    End Sub
    ''' <summary>
    ''' The batch arrives as the event sender and is handed to the scan form unchanged.
    ''' </summary>
    Private Sub ShowScanBatchDetails(sender As Object, e As EventArgs)
        'show batch scan view
        ShowBatchScan()
        Application.UseWaitCursor = True
        If Not utMDI.ActiveTab Is Nothing Then
            ' If the active tab holds any other form, the TypeOf test leaves the event with no
            ' effect instead of raising a cast error.
            If TypeOf utMDI.ActiveTab.Form Is frmScanBatch Then
                CType(utMDI.ActiveTab.Form, frmScanBatch).ScanBatch = sender
            End If
        End If
        Application.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' Same routing as ShowScanBatchDetails, but a fresh batch is started using the latched
    ''' preferred batch type. That type is -1 if PreferredScanbatchtypeID was never set and the
    ''' field starts at -1.
    ''' </summary>
    Private Sub CreateNewScanBatch(sender As Object, e As EventArgs)
        'show batch scan view
        ShowBatchScan()
        If Not utMDI.ActiveTab Is Nothing Then
            If TypeOf utMDI.ActiveTab.Form Is frmScanBatch Then
                CType(utMDI.ActiveTab.Form, frmScanBatch).StartNewScanBatch(PreferredScanbatchtypeID)
            End If
        End If

    End Sub
    Private Sub OpenCaseFileTracker()
        If Not DoesTabExist("Case File Tracker", True) Then
            Application.UseWaitCursor = True
            Dim frmCnt As New frmCaseTracker()
            frmCnt.MdiParent = Me
            frmCnt.Show()
            Application.UseWaitCursor = False
        End If
    End Sub


    Private Sub ShowCitationEntry()
        If Not DoesTabExist("Citations", True) Then
            Application.UseWaitCursor = True
            ' The citation entry form receives OpenSingleCase as a delegate, so cases it opens
            ' appear as tabs in this window.
            Dim frmCnt As New FENRIZA.Court.CivilTraffic.frmCitationEntry(AddressOf OpenSingleCase)
            frmCnt.MdiParent = Me
            frmCnt.Show()
            Application.UseWaitCursor = False
        End If
    End Sub

    Sub ShowCitationScanTransmitterForm()
        If Not DoesTabExist("Citation Scan Transmitter", True) Then
            Application.UseWaitCursor = True
            Dim thisform As CitationScanTransmitterInternal.frmMain
            ' The current global data layer is handed to the transmitter form. The same local is
            ' then written back to CourtGlobal.DataLayer, so the global ends up holding whatever
            ' courtData refers to after construction.
            Dim courtData As CourtDataLayer = CourtGlobal.DataLayer
            thisform = New CitationScanTransmitterInternal.frmMain(courtData)
            CourtGlobal.DataLayer = courtData
            ' Printing and case display are raised to the main window, which handles them through
            ' CitationScanTransmitterInternal_PrintReport and
            ' CitationScanTransmitterInternal_ShowCaseInformation below.
            AddHandler thisform.PrintReport, AddressOf CitationScanTransmitterInternal_PrintReport
            AddHandler thisform.ShowCaseInformation, AddressOf CitationScanTransmitterInternal_ShowCaseInformation
            thisform.MdiParent = Me
            thisform.Show()
            Application.UseWaitCursor = False
        End If
    End Sub
    Sub ShowPartyCalendar()
        If Not DoesTabExist("Parties Calendar", True) Then
            Application.UseWaitCursor = True
            Dim frmCnt As New frmPartiesCalendar()
            frmCnt.MdiParent = Me
            frmCnt.Show()
            Application.UseWaitCursor = False
        End If
    End Sub

    Public Sub ShowPartyEditPartyCalendarLinks()
        If Not DoesTabExist("Personal Events Party Edit Links", True) Then
            Application.UseWaitCursor = True
            Dim frmCnt As New frmPersonalEventsPartyEditLinks()
            frmCnt.MdiParent = Me
            frmCnt.Show()
            Application.UseWaitCursor = False
        End If
    End Sub

    Private Sub BatchSearch_OpenCase(caseID As Integer)
        OpenSingleCase(caseID)
    End Sub

    ''' <summary>
    ''' The batch is wrapped as a one-item base-item array. The report is printed with no case,
    ''' event or destination, an empty printer name and one copy.
    ''' </summary>
    Private Sub BatchSearch_OpenReport(queryKey As String, batch As cBatch)
        'NOTE:  Report to run is hard coded at citationbatchsummary.
        Dim query = Globals.Queries.GetByQueryKeyQueryType("citationbatchsummary", "Report")
        ' If the report query is not configured, the user is told and nothing is printed.
        If query Is Nothing Then
            MessageBox.Show("Citation Batch Summary Report is not setup", "Missing Query", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim itemList As New List(Of FENRIZABaseClassItem)
        itemList.Add(batch.ToBaseItem)

        Printing.Print(query, itemList.ToArray(), Nothing, Nothing, Nothing, "", 1, True, False, False, Nothing)
    End Sub

    Private Sub CitationScanTransmitterInternal_ShowCaseInformation(ByVal sender As System.Object, ByVal caseNumber As System.String)

        ' A case whose status is "PEND" is refused with a message. Any other status is turned into
        ' a case ID and opened as a tab.
        Dim caseStatus As String = cCase.CaseStatusByCaseNumber(caseNumber)

        If caseStatus <> "PEND" Then
            Dim caseID = cCase.CaseIDByCaseNumber(caseNumber)
            OpenSingleCase(caseID)
        Else
            MessageBox.Show("The target case is pending and can not be displayed.", "Open Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    ''' <summary>
    ''' Optional arguments are normalized before printing. A case ID is resolved through the global
    ''' case cache, an event ID is loaded into a new cEvent, a null printer name becomes an empty
    ''' string and a null copy count becomes 1. For example, (key, items, 42, Nothing, Nothing,
    ''' Nothing, Nothing) prints for case 42 with one copy.
    ''' </summary>
    Private Sub CitationScanTransmitterInternal_PrintReport(ByVal pQueryKey As System.String, ByVal Items() As FENRIZABaseClassItem, ByVal pCaseId As System.Nullable(Of Integer), ByVal pEventId As System.Nullable(Of Integer), ByVal pDestinationObject As FENRIZABaseClassItem, ByVal tPrinterName As System.String, ByVal tNumberCopies As System.Nullable(Of Short))
        'get query
        Dim query = Globals.Queries.GetByQueryKeyQueryType(pQueryKey, "Report")
        If query Is Nothing Then
            MessageBox.Show("Citation Batch Summary Report is not setup.", "Missing Query", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim SelectedCase As cCase = Nothing
        If pCaseId.HasValue Then
            SelectedCase = Globals.GetGlobalCase(pCaseId.Value)
            ' A lookup that comes back with CaseID 0 or below is treated as no case, so the report
            ' runs without case context.
            If SelectedCase.CaseID <= 0 Then
                SelectedCase = Nothing
            End If
        End If
        Dim SelectedEvent As cEvent = Nothing
        If pEventId.HasValue Then
            SelectedEvent = New cEvent(DataLayer.DataBase, DataLayer.Globals)
            SelectedEvent.Load(pEventId.Value)
        End If
        If tPrinterName Is Nothing Then
            tPrinterName = String.Empty
        End If
        If tNumberCopies Is Nothing Then
            tNumberCopies = 1
        End If
        Printing.Print(query, Items, SelectedCase, SelectedEvent, pDestinationObject, tPrinterName, tNumberCopies, True, False, False, Nothing)
    End Sub

    ''' <summary>
    ''' The search form asks the main window to open cases and reports through these two events,
    ''' which reach OpenSingleCase and the batch summary report.
    ''' </summary>
    Private Sub ShowBatchSearch()
        If Not DoesTabExist("Citation Batch Search", True) Then
            Application.UseWaitCursor = True
            Dim batchSearch As New FENRIZA.Court.CivilTraffic.frmBatchSearch()
            AddHandler batchSearch.OpenCase, AddressOf BatchSearch_OpenCase
            AddHandler batchSearch.OpenReport, AddressOf BatchSearch_OpenReport
            batchSearch.MdiParent = Me
            batchSearch.Show()
            Application.UseWaitCursor = False
        End If
    End Sub
    ''' <summary>
    ''' Works only when at least one case is open and the active tab is a case information form.
    ''' After the transfer dialog returns OK, the new case opens in its own tab.
    ''' </summary>
    Private Sub TransferCase()
        If Globals.OpenCases.Count <> 0 Then
            If TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
                Dim frmCnt As frmCaseInformation
                frmCnt = CType(utMDI.ActiveTab.Form, frmCaseInformation)
                Dim ocase As cCase
                ocase = frmCnt.CaseObject
                Using transferForm As New frmTransferCase(ocase)
                    If transferForm.ShowDialog() = DialogResult.OK Then
                        ' If the source case form is showing the bond management tab, it is
                        ' displayed again before the new case opens.
                        If frmCnt.utcCase.SelectedTab IsNot Nothing Then
                            If String.Compare(frmCnt.utcCase.SelectedTab.Key, "ucBondManagement", True) = 0 Then
                                frmCnt.DisplayTab("ucBondManagement")
                            End If
                        End If
                        CourtGlobal.HandleToMainForm.OpenSingleCase(transferForm.NewCaseID)
                    End If
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as TransferCase, but the dialog copies the case. The case opened afterwards is the
    ''' copy's NewCaseID.
    ''' </summary>
    Private Sub CopyCase()
        If Globals.OpenCases.Count <> 0 Then
            If TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
                Dim frmCnt As frmCaseInformation
                frmCnt = CType(utMDI.ActiveTab.Form, frmCaseInformation)
                Dim ocase As cCase
                ocase = frmCnt.CaseObject
                Using CopyCase As New frmCopyCase(ocase)
                    If CopyCase.ShowDialog() = DialogResult.OK Then
                        If frmCnt.utcCase.SelectedTab IsNot Nothing Then
                            If String.Compare(frmCnt.utcCase.SelectedTab.Key, "ucBondManagement", True) = 0 Then
                                frmCnt.DisplayTab("ucBondManagement")
                            End If
                        End If

                        CourtGlobal.HandleToMainForm.OpenSingleCase(CopyCase.NewCaseID)
                    End If
                End Using
            End If
        End If


    End Sub
    ''' <summary>
    ''' The load-count status label opens the support form on its log tab, and only while
    ''' InDebugMode is True.
    ''' </summary>
    Private Sub StatusLabelLoadCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusLabelLoadCount.Click
        If InDebugMode = True Then
            ShowSupportForm("tabLog")
        End If
    End Sub


    ''' <summary>
    ''' The debug status item opens the support form with an empty tab key.
    ''' </summary>
    Private Sub ToolStripLoadIndicator_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ttslDebug.Click
        ShowSupportForm("")
    End Sub

#End Region

#Region "Pub Properties"
    ''' <summary>
    ''' Pasting images is enabled when a docket entry ID above zero is held together with a
    ''' non-negative document sequence. For example, docket 12 with sequence 0 gives True, and
    ''' docket 0 gives False.
    ''' </summary>
    Public ReadOnly Property EnablePasteImages() As Boolean
        Get
            Return _CaseDocketID > 0 AndAlso _DocumentSequence >= 0
        End Get
    End Property
    ''' <summary>
    ''' The attachment list is created lazily on first read, so callers never get Nothing back.
    ''' </summary>
    Public ReadOnly Property CurrentEmailAttachments() As System.Collections.Specialized.ListDictionary
        Get
            If _CurrentEmailAttachments Is Nothing Then
                _CurrentEmailAttachments = New System.Collections.Specialized.ListDictionary
            End If
            Return _CurrentEmailAttachments
        End Get

    End Property
    ''' <summary>
    ''' Setting the flag walks every tab in every MDI tab group and pushes the value to each open
    ''' case information form. It then shows or hides the main window's clear-attachments button.
    ''' Case forms opened later receive the value in OpenCourtDocket and OpenList.
    ''' </summary>
    Public Property AllowClearAttachments() As Boolean
        Get
            Return _AllowClearAttachments
        End Get
        Set(ByVal value As Boolean)
            _AllowClearAttachments = value

            Dim tabgroup As Infragistics.Win.UltraWinTabbedMdi.MdiTabGroup
            Dim tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab

            Dim tabGroupEnum As Infragistics.Win.UltraWinTabbedMdi.MdiTabGroupsCollection.MdiTabGroupEnumerator = utMDI.TabGroups.GetEnumerator()
            While tabGroupEnum.MoveNext()
                tabgroup = tabGroupEnum.Current
                Dim tabEnum As Infragistics.Win.UltraWinTabbedMdi.MdiTabsBaseCollection.MdiTabEnumerator = tabgroup.Tabs.GetEnumerator()
                While tabEnum.MoveNext()
                    tab = tabEnum.Current
                    If TypeOf tab.Form Is frmCaseInformation Then
                        CType(tab.Form, frmCaseInformation).AllowClearAttachments = _AllowClearAttachments
                    End If
                End While

            End While

            btnClearAttachments.Visible = _AllowClearAttachments
        End Set
    End Property
    Public Property DoLogout() As Boolean
        Get
            Return _bDoLogout
        End Get
        Set(ByVal value As Boolean)
            _bDoLogout = value
        End Set
    End Property
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' The loop runs once for each entry in OpenCases, and every pass works on pCaseID. If no cases
    ''' are open, the body never runs.
    ''' </summary>
    Private Sub HandleDLInfoChanged(pCaseID As Integer)
        For i As Integer = 0 To Globals.OpenCases.Count - 1
            Dim [case] As cCase
            ' An entry already in OpenCases supplies its case object. Otherwise the case is opened
            ' through the global cache so its citations can be validated, and it is then closed
            ' again.
            If Not Globals.OpenCases(pCaseID) Is Nothing Then
                [case] = CType((CType(Globals.OpenCases(pCaseID), cGlobal.OpenCaseInfo)).CaseObject, cCase)
            Else
                [case] = Globals.OpenGlobalCase(pCaseID)
            End If
            [case].Citations.ValidateForTCATS()
            Globals.CloseGlobalCase([case], False)
        Next
    End Sub

    ''' <summary>
    ''' The IsDisposed check skips Show for a form that was disposed while it was being constructed.
    ''' The same guard is used in the bond and storage openers below.
    ''' </summary>
    Private Sub ShowDashBoard()
        Dim FormName As String = "Dashboard"

        If Not DoesTabExist(FormName, True) Then
            Application.UseWaitCursor = True
            Dim dv As New frmDashboard
            dv.MdiParent = Me
            If dv.IsDisposed = False Then
                dv.Show()
            End If
            Application.UseWaitCursor = False
        End If
    End Sub


    Private Sub ShowBondForfeitureForm()

        Dim FormName As String = "Forfeiture Realization"

        If Not DoesTabExist(FormName, True) Then
            Application.UseWaitCursor = True
            Dim dv As New frmForfeitureRealization

            dv.MdiParent = Me
            If dv.IsDisposed = False Then
                dv.Show()
            End If
            Application.UseWaitCursor = False
        End If

    End Sub
    Private Sub ShowIssuedBondForm()

        Dim FormName As String = "Issued Bonds"

        If Not DoesTabExist(FormName, True) Then
            Application.UseWaitCursor = True
            Dim dv As New frmIssuedBonds

            dv.MdiParent = Me
            If dv.IsDisposed = False Then
                dv.Show()
            End If

            Application.UseWaitCursor = False
        End If

    End Sub

    ''' <summary>
    ''' The display mode chooses the tab caption, so Management and My Checkouts can be open side by
    ''' side as separate tabs. Any other mode leaves the caption empty.
    ''' </summary>
    Private Sub ShowStorageManagement(pdisplayMode As frmTrackingManagement.enumDisplayMode)
        Dim FormName As String = String.Empty
        Select Case pdisplayMode
            Case frmTrackingManagement.enumDisplayMode.Management
                FormName = "Evidence/Casefile Tracking Management"
            Case frmTrackingManagement.enumDisplayMode.MyCheckouts
                FormName = "My Checkouts"
        End Select
        If Not DoesTabExist(FormName, True) Then
            Application.UseWaitCursor = True
            Dim dv As New frmTrackingManagement(pdisplayMode)

            dv.MdiParent = Me
            If dv.IsDisposed = False Then
                dv.Show()
            End If

            Application.UseWaitCursor = False
        End If

    End Sub

    ''' <summary>
    ''' A Nothing party returns at once and leaves dResult untouched. Otherwise the party data is
    ''' loaded before the dialog is shown, and the dialog's result is returned through dResult.
    ''' </summary>
    Private Sub LaunchEditParty(ByVal pParty As cParty, ByRef dResult As DialogResult)
        If pParty Is Nothing Then Exit Sub
        Using PartyEdit As New frmEditParty(pParty, False, Nothing)
            PartyEdit.LoadPartyInformation()


            dResult = PartyEdit.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The active case form is read before the tab check, so a new payment plan screen opens
    ''' already scoped to that case's ID. With no case form active, it opens unscoped.
    ''' </summary>
    Private Sub OpenPaymentPlans()
        Dim cofrm As frmCaseInformation = GetActiveCaseForm()
        Dim ocase As cCase = Nothing
        If Not cofrm Is Nothing Then
            ocase = cofrm.CaseObject
        End If

        If Not DoesTabExist("Payment Plans", True) Then
            Application.UseWaitCursor = True
            ' The AllowSplitPaymentPlans setting chooses which of the two payment plan forms is
            ' used. Both share the "Payment Plans" caption, so only one of them can be open at a
            ' time.
            If Globals.Settings.AllowSplitPaymentPlans Then
                Dim cnt As frmManagePaymentPlan2 = Nothing
                If Not ocase Is Nothing Then
                    cnt = New frmManagePaymentPlan2(ocase.CaseID)
                Else
                    cnt = New frmManagePaymentPlan2()
                End If
                If cnt.IsDisposed = False Then
                    cnt.MdiParent = Me
                    cnt.Show()
                End If

            Else

                Dim cnt As frmManagePaymentPlan = Nothing
                If Not ocase Is Nothing Then
                    cnt = New frmManagePaymentPlan(ocase.CaseID)
                Else
                    cnt = New frmManagePaymentPlan()
                End If
                If cnt.IsDisposed = False Then
                    cnt.MdiParent = Me
                    cnt.Show()
                End If
            End If
            Application.UseWaitCursor = False
        End If
    End Sub

    Private Sub ShowCalculator()
        ' The wait cursor is cleared before the modal calculator opens, and the form is disposed
        ' when the dialog closes.
        Application.UseWaitCursor = False
        Using dv As New frmPayoffCalculator
            dv.ShowDialog()
        End Using
    End Sub
    ''' <summary>
    ''' Sets the caption and enabled state of the five security buttons from the case's security
    ''' level. A Nothing case, or a level not listed, leaves the buttons as they were.
    ''' </summary>
    Private Sub UpdateCaseSecurityButtons(ByVal pCase As cCase)
        If Not pCase Is Nothing Then
            Select Case pCase.CaseSecurity
                Case CaseSecurity.Normal
                    btnSeal.Enabled = True
                    btnSeal.Text = "Seal"
                    btnExpunge.Enabled = True
                    btnExpunge.Text = "Expunge"
                    btnHideFromWeb.Enabled = True
                    btnHideFromWeb.Text = "Hide From Web"
                    btnConfidential.Enabled = True
                    btnConfidential.Text = "Set Confidential"
                    btnVORRequired.Enabled = True
                    btnVORRequired.Text = "Set VOR Required"
                ' Only the security level currently applied gets the "Un-" or "Remove" caption.
                ' Seal is disabled for Expunged and HideFromWeb cases.
                Case CaseSecurity.Sealed
                    btnSeal.Enabled = True
                    btnSeal.Text = "Un-Seal"
                    btnExpunge.Enabled = True
                    btnExpunge.Text = "Expunge"
                    btnHideFromWeb.Enabled = True
                    btnHideFromWeb.Text = "Hide From Web"
                    btnConfidential.Enabled = True
                    btnConfidential.Text = "Set Confidential"
                    btnVORRequired.Enabled = True
                    btnVORRequired.Text = "Set VOR Required"
                Case CaseSecurity.Expunged
                    btnSeal.Enabled = False
                    btnSeal.Text = "Seal"
                    btnExpunge.Enabled = True
                    btnExpunge.Text = "Un-Expunge"
                    btnHideFromWeb.Enabled = True
                    btnHideFromWeb.Text = "Hide From Web"
                    btnConfidential.Enabled = True
                    btnConfidential.Text = "Set Confidential"
                    btnVORRequired.Enabled = True
                    btnVORRequired.Text = "Set VOR Required"
                Case CaseSecurity.HideFromWeb
                    btnSeal.Enabled = False
                    btnSeal.Text = "Seal"
                    btnExpunge.Enabled = True
                    btnExpunge.Text = "Expunge"
                    btnHideFromWeb.Enabled = True
                    btnHideFromWeb.Text = "Un-Hide From Web"
                    btnConfidential.Enabled = True
                    btnConfidential.Text = "Set Confidential"
                    btnVORRequired.Enabled = True
                    btnVORRequired.Text = "Set VOR Required"
                ' A confidential case shows the hide button as "Un-Hide From Web" and the
                ' Confidential button as "Set Public".
                Case CaseSecurity.Confidential
                    btnSeal.Enabled = True
                    btnSeal.Text = "Seal"
                    btnExpunge.Enabled = True
                    btnExpunge.Text = "Expunge"
                    btnHideFromWeb.Enabled = True
                    btnHideFromWeb.Text = "Un-Hide From Web"
                    btnConfidential.Enabled = True
                    btnConfidential.Text = "Set Public"
                    btnVORRequired.Enabled = True
                    btnVORRequired.Text = "Set VOR Required"
                Case CaseSecurity.VORRequired
                    btnSeal.Enabled = True
                    btnSeal.Text = "Seal"
                    btnExpunge.Enabled = True
                    btnExpunge.Text = "Expunge"
                    btnHideFromWeb.Enabled = True
                    btnHideFromWeb.Text = "Hide From Web"
                    btnConfidential.Enabled = True
                    btnConfidential.Text = "Set Confidential"
                    btnVORRequired.Enabled = True
                    btnVORRequired.Text = "Remove VOR Required"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The caption depends on the MuniSystem setting and on the court type, so each court type gets
    ''' its own search tab. For example, CourtTypeID 3 whose description is "Civil" gives "Case
    ''' Search - Civil", and 0 gives plain "Case Search".
    ''' </summary>
    Private Sub ShowSearch(Optional CourtTypeID as Integer = 0)
        Dim FormName As String = "Case Search"
        If Globals.Settings.MuniSystem = True Then
            FormName = "File Search"
        End If
        If CourtTypeID > 0 Then
            Dim [cType] As cCourtType = Globals.CourtTypes.GetByCourtTypeID(CourtTypeID)
            If Not [cType] Is Nothing Then
                FormName &= " - " & [cType].CourtTypeDescription
            End If
        End If
        If Not DoesTabExist(FormName, True) Then
            ' The search runs in Workspace mode and takes the computed caption. Size persistence
            ' is turned off for it.
            Dim frmCaseSearch As New FENRIZA.Court.Windows.frmSearchCase(Nothing) With {.SearchMode = FENRIZA.Court.Windows.frmSearchCase.eSearchMode.Workspace, .Text = FormName, .CourtTypeID = CourtTypeID}
            AddHandler frmCaseSearch.OpenCases, AddressOf OpenCaseFromSearch
            frmCaseSearch.SupportSizePersistance = False
            frmCaseSearch.MdiParent = Me
            frmCaseSearch.Show()
        End If
    End Sub
    ''' <summary>
    ''' Each case ID chosen in the search is opened as its own tab, in the order given.
    ''' </summary>
    Private Sub OpenCaseFromSearch(sender As Object, e As CaseSearchEventArgs)
        For Each sCase As Integer In e.CaseIDs
            OpenSingleCase(sCase)
        Next
    End Sub

    ''' <summary>
    ''' Cashier and finance closeout cannot be open together. Each opener refuses while the other's
    ''' tab exists.
    ''' </summary>
    Sub LaunchCashierCloseout()
        ' False is passed to DoesTabExist when only probing for the other screen, and True when
        ' checking for this screen's own tab.
        If DoesTabExist("Finance Closeout", False) = True Then
            MessageBox.Show("Please close the Finance Closeout screen before opening the Cashier Closeout screen.",
                            "Close Finance Closeout", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If DoesTabExist("Cashier Closeout", True) = False Then
            Dim Form As New frmCloseout(False)

            Form.MdiParent = Me
            Form.Text = "Cashier Closeout"
            Form.Show()
        End If
    End Sub

    ''' <summary>
    ''' Opens the closeout form in finance mode (True). Its tab must carry the "Finance Closeout"
    ''' caption that the cashier opener looks for.
    ''' </summary>
    Sub LaunchSupervisorCloseout()
        If DoesTabExist("Cashier Closeout", False) = True Then
            MessageBox.Show("Please close the Cashier Closeout screen before opening the Finance Closeout screen.",
                            "Close Cashier Closeout", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If DoesTabExist("Finance Closeout", True) = False Then
            Dim Form As New frmCloseout(True)

            Form.MdiParent = Me
            Form.Text = "Finance Closeout"
            Form.Show()
        End If
    End Sub



#End Region

#Region "Public Methods"
    Public Shared Sub ClearPersistUI()
        Globals.UserPreferences.ClearUI(True)
    End Sub
    ''' <summary>
    ''' The case is added to the most-recently-opened list, and the list is rebuilt straight away so
    ''' the UI shows it.
    ''' </summary>
    Public Sub AddMROCase(ByVal pCase As cCase)
        _mroCases.AddCase(pCase)
        RepopulateMostRecentlyOpenedCasesList()
    End Sub

    Public Sub ShowUserOptions()

        Using Options As New frmUserOptions
            Options.ShowDialog(Me)
        End Using

    End Sub
    ''' <summary>
    ''' Tabs are always closed, but the session is only torn down when DoLogout is True.
    ''' </summary>
    Public Sub Logoff(Optional bRelogin As Boolean = False)

        CloseAllTabs()

        If DoLogout = True Then
            Globals.CloseAllOpenCases()
            ' The saved default connection is set to -1 and saved before the login prompt appears.
            My.Settings.LoginDefaultConnection = -1
            My.Settings.Save()
            Application.DoEvents()
            DataLayer = Nothing

            Me.Hide()

            Application.UseWaitCursor = False
            Me.Hide()
            Me.Relog = bRelogin
            ' If the login dialog does not return OK, the main window closes.
            If DoLogin(False, bRelogin) <> DialogResult.OK Then
                Me.Close()
                Exit Sub
            End If

            ' On a successful login the load handler runs again, then the per-user toolbar state
            ' is rebuilt, before the window is shown.
            frmMain_Load(Me, EventArgs.Empty)
            ClearToolBarItems()
            Me.Show()
        End If

    End Sub


    ''' <summary>
    ''' The most-recently-opened list is cleared and dropped before InitializingPerUser runs, and
    ''' then the Shown handler is replayed for the new user.
    ''' </summary>
    Private Sub ClearToolBarItems()
        _mroCases.Clear()
        _mroCases = Nothing

        InitializingPerUser()

        frmMain_Shown(Me, EventArgs.Empty)

    End Sub
    ''' <summary>
    ''' Opens a case information form in court docket mode. The form's copy, paste, attachment and
    ''' email events are wired to the main window's handlers, and the current paste and
    ''' clear-attachment flags are copied onto it.
    ''' </summary>
    Public Sub OpenCourtDocket()

        Try
            Application.UseWaitCursor = True

            Dim f As New frmCaseInformation(frmCaseInformation.eOpenMode.CourtDocket)
            f.MdiParent = Me
            AddHandler f.CopyFromThisCaseDocket, AddressOf HoldImagesToCopy
            AddHandler f.PasteToThisCaseDocket, AddressOf PasteImages
            AddHandler f.PasteToThisCaseNote, AddressOf PasteImagesToNote
            AddHandler f.AddAttachment, AddressOf AddAttachment
            AddHandler f.ClearAttachments, Sub() ClearAttachments(False)
            AddHandler f.SendEmail, Sub() SendEmail(Nothing, Nothing)
            f.EnablePasteImages = EnablePasteImages
            f.AllowClearAttachments = AllowClearAttachments
            f.Show()
            UpdateTabColor(f)
            Application.UseWaitCursor = False
        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub
    ''' <summary>
    ''' Each call opens a new calendar, with no tab check. Layout is suspended while the form is
    ''' added.
    ''' </summary>
    Public Sub OpenJudgesCalender()
        Application.UseWaitCursor = True
        Dim dv As New frmYearlyCalendar
        Me.SuspendLayout()
        dv.MdiParent = Me
        dv.Show()
        Application.UseWaitCursor = False
        Me.ResumeLayout(True)
    End Sub

    Private Sub OpenOfficerCalendar()
        Me.SuspendLayout()
        Dim dv As New frmOfficerCalendar
        dv.MdiParent = Me
        dv.Show()
        Me.ResumeLayout(True)
    End Sub


    ''' <summary>
    ''' Opens a case list form, maximized, for the given query and wired the same way as the court
    ''' docket form.
    ''' </summary>
    Public Sub OpenList(ByVal pQueryID As Integer, Optional ByVal NewCaseList As Boolean = False)

        Try
            Application.UseWaitCursor = True

            Dim f As New frmCaseInformation(frmCaseInformation.eOpenMode.List)
            f.MdiParent = Me
            f.ListQueryID = pQueryID

            f.WindowState = FormWindowState.Maximized

            AddHandler f.CopyFromThisCaseDocket, AddressOf HoldImagesToCopy
            AddHandler f.PasteToThisCaseDocket, AddressOf PasteImages
            AddHandler f.PasteToThisCaseNote, AddressOf PasteImagesToNote
            AddHandler f.AddAttachment, AddressOf AddAttachment
            AddHandler f.ClearAttachments, Sub() ClearAttachments(False)
            AddHandler f.SendEmail, Sub() SendEmail(Nothing, Nothing)
            f.EnablePasteImages = EnablePasteImages
            f.AllowClearAttachments = AllowClearAttachments
            f.Show()
            UpdateTabColor(f)
            ' A caller that does not force NewCaseList still gets it when the query's key is
            ' "MyNewCases", compared without regard to case. For example, key "mynewcases" sets
            ' the flag, and key "Overdue" does not.
            If NewCaseList = False AndAlso Globals.Queries.Contains(pQueryID) Then
                NewCaseList = String.Compare(Globals.Queries(pQueryID).QueryKey, "MyNewCases", True) = 0
            End If
            If NewCaseList = True Then
                ' The new tab takes the key "MyNewCases" so it can later be found by key.
                utMDI.ActiveTab.Key = "MyNewCases"
            End If
            Application.UseWaitCursor = False
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' The parameterless overload passes 0 to the case-ID overload.
    ''' </summary>
    Public Function OpenSingleCase() As Boolean
        Return OpenSingleCase(0)
    End Function


#End Region


End Class
