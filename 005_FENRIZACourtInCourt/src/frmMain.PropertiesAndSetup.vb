' Builds and wires up the main in-court form: the constructor or the CourtDocketManager setter
' takes a docket manager, copies its case list, and creates the case-information and
' court-appearance controls. The sentencing, sentence-status and case-fee controls are instead
' created on first property access, docked into their panels, and given an action that calls back
' into UpdateForAllTabs. The charge filter combo pushes its selection to the sentencing and
' prosecutor controls, then to the form's own ChargeFilter, which repopulates the charge grid.
' Many child-control events are raised again as the form's own events, unchanged or with defaults,
' for the hosting code to handle.
#Region "Imports"

Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.SharedRemoting
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports FENRIZA.Court.Business.CommonEnum
Imports C1.Win.C1FlexGrid
Imports CourtConstants
Imports Court.CivilTraffic
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Method Events"
    ''' <summary>
    ''' Raised by RefreshDocket, only after the case-information control has requeried its docket.
    ''' </summary>
    Public Event RefreshDocketScreen As RefreshDocketScreenEventHandler
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Set up the screen
    ''' </summary>
    Public Sub New(pCourtDocketManager As cCourtDocketManager)
        ' Runs the parameterless constructor first; SetupDisplay then reads utmMain and adds to
        ' pnlCases, so those must already exist when it runs.
        Me.New()
        _courtDocketManager = pCourtDocketManager
        ' _caseList must be set before SetupDisplay, because the ucCaseInfo it builds is created
        ' from this list.
        _caseList = pCourtDocketManager.Cases
        Me.SetupDisplay()
    End Sub

#End Region

#Region "Properties & Methods"


    Private ReadOnly Property _useChargeSelection As Boolean
        Get
            ' True only when all four checks pass: the charges grid exists and is visible, and the
            ' case-info control exists and is not forcing a case refresh. If the grid is hidden,
            ' the result is False whatever the case-info state.
            Return (Me.ChargesGrid IsNot Nothing AndAlso Me.ChargesGrid.Visible) AndAlso (_ucCaseInfo IsNot Nothing AndAlso Not _ucCaseInfo.ForceCasesRefresh)
        End Get
    End Property

    ''' <summary>
    ''' The control is created on the first read and the same instance is returned after that. The
    ''' combo handler reads the _munisentencing field directly, so changing the filter never creates
    ''' this control.
    ''' </summary>
    Public ReadOnly Property MuniSentencingControl() As ucMuniSentencing
        Get
            If (_munisentencing Is Nothing) Then
                _munisentencing = New ucMuniSentencing
                _munisentencing.Dock = DockStyle.Fill
                _munisentencing.MainForm = Me
                Me.pnlMuniSentencing.Controls.Add(_munisentencing)
            End If
            Return _munisentencing
        End Get
    End Property

    Public Property CourtDocketManager() As cCourtDocketManager
        Get
            Return _courtDocketManager
        End Get
        Set(ByVal Value As cCourtDocketManager)
            _courtDocketManager = Value
            If CourtDocketManager IsNot Nothing Then
                _caseList = CourtDocketManager.Cases
                Me.SetupDisplay()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pub Property to track whether the form is loaded or not.
    ''' Using this property to travel across forms.
    ''' </summary>
    Public Property frmCaseInformationLoaded() As Boolean
        Get
            Return _frmCaseInformationLoaded
        End Get
        Set(ByVal value As Boolean)
            _frmCaseInformationLoaded = value
        End Set
    End Property


    ''' <summary>
    ''' Declared WithEvents so that HandleShowSearchCase can handle this control's ShowSearchCase
    ''' event.
    ''' </summary>
    Private WithEvents _sentenceStatusControl As ucSentenceStatuses
    ''' <summary>
    ''' Created on first read and kept after that. Its update action is built with no case, event or
    ''' date, so each update it triggers goes to UpdateForAllTabs with those defaults.
    ''' </summary>
    Private ReadOnly Property SentenceStatusControl() As ucSentenceStatuses
        Get
            If (_sentenceStatusControl Is Nothing) Then
                _sentenceStatusControl = New ucSentenceStatuses()
                _sentenceStatusControl.SetUpdateAction(CreateUpdateActionForAllTabs())
                _sentenceStatusControl.Dock = DockStyle.Fill
                Me.PanelSentenceStatus.Controls.Add(_sentenceStatusControl)
            End If
            Return _sentenceStatusControl
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing while no cases are loaded, and stays unbuilt until a later read finds cases.
    ''' The fees come only from the first case: with three cases loaded, the control shows
    ''' _caseList(0).CaseFees. Once built, it is not rebuilt when the case list changes.
    ''' </summary>
    Private ReadOnly Property ucCaseFees() As ucCaseFees
        Get
            If _ucCaseFees Is Nothing AndAlso
                    _caseList IsNot Nothing AndAlso
                     _caseList.Count > 0 Then
                _ucCaseFees = New ucCaseFees(_caseList(0).CaseFees)
                _ucCaseFees._updateAction = CreateUpdateActionForAllTabs()
                _ucCaseFees.Dock = DockStyle.Fill
                Me.pnlCaseFees.Controls.Add(_ucCaseFees)
            End If
            Return _ucCaseFees
        End Get
    End Property


    Public ReadOnly Property ListTabActive As Boolean
        Get
            Return Me.utcMain.Tabs("List").Active
        End Get
    End Property

    ''' <summary>
    ''' The query list is fetched from the globals on first read and cached, so later changes to the
    ''' global queries are not seen here.
    ''' </summary>
    Private ReadOnly Property CaseListByCaseQueries() As List(Of cQuery)
        Get
            If _caseListByCaseQueries Is Nothing Then
                _caseListByCaseQueries = CourtGlobals.Globals.Queries.GetByQueryType("CaseListByCase").ToList
            End If
            Return _caseListByCaseQueries
        End Get
    End Property

#Region "CourtChargeFilter"
    Private ReadOnly Property BtnShowAllResults As StateButtonTool
        Get
            ' TryCast gives Nothing if the tool keyed here is not a StateButtonTool.
            Return TryCast(Me.utmMain.Tools.Item("btnShowAllResults"), StateButtonTool)
        End Get
    End Property

    Private ReadOnly Property BtnShowNoCourtResults As StateButtonTool
        Get
            Return TryCast(Me.utmMain.Tools.Item("btnNoCourtResults"), StateButtonTool)
        End Get
    End Property

    Public ReadOnly Property ShowAllCourtResults As Boolean
        Get
            ' Reads the toolbar button's current checked state each time, with no cached copy.
            Return BtnShowAllResults.Checked
        End Get
    End Property

    Public Property ChargeFilter() As ChargeFilterEnum
        Get
            Return _chargeFilter
        End Get
        Set(value As ChargeFilterEnum)
            _chargeFilter = value
            'populate charge on grid
            PopulateChargesList(_ucCaseInfo.SelectedCases, False)
        End Set
    End Property

    ''' <summary>
    ''' Fills the combo only once, while it has no DataSource. The values 0, 1 and 2 are stored as
    ''' objects, and the change handler converts them to integers and compares them with
    ''' ChargeFilterEnum.
    ''' </summary>
    Private Sub PopulateChargeFilter()
        Try
            ' Setting DataSource and SelectedIndex raises SelectedValueChanged. The flag makes the
            ' handler exit, so the default selection at index 1 is not pushed to any control. The
            ' Finally clears the flag even if filling the combo throws.
            _loadingcombo = True
            If cboChargeFilter.DataSource Is Nothing Then
                Dim courtfilters As New List(Of cComboItem)()

                Dim citem As New cComboItem("All Charges", CType(0, Object))
                courtfilters.Add(citem)
                Dim citem1 As New cComboItem("Active Charges", CType(1, Object))
                courtfilters.Add(citem1)
                Dim citem2 As New cComboItem("Undisposed Charges", CType(2, Object))
                courtfilters.Add(citem2)

                cboChargeFilter.DisplayMember = "Display"
                cboChargeFilter.ValueMember = "Value"
                cboChargeFilter.DataSource = courtfilters
                cboChargeFilter.SelectedIndex = 1
            End If
        Finally
            _loadingcombo = False
        End Try
    End Sub


    ''' <summary>
    ''' For the chosen filter it updates the sentencing control and the prosecutor control, but only
    ''' those already created, then the form's own ChargeFilter. Each is assigned only when it
    ''' differs, which avoids needless repopulation. A value that matches no case changes nothing.
    ''' </summary>
    Private Sub cboChargeFilter_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboChargeFilter.SelectedValueChanged
        If _loadingcombo Then Exit Sub
        ' SelectedValue is Nothing when no item is selected, for example while the data source is
        ' being replaced.
        If cboChargeFilter.SelectedValue Is Nothing Then Exit Sub

        Select Case FENRIZALib.Conversion.CIntFromObj(cboChargeFilter.SelectedValue)
            Case ChargeFilterEnum.ALL
                If _munisentencing IsNot Nothing AndAlso _munisentencing.ChargeFilter <> ChargeFilterEnum.ALL Then
                    _munisentencing.ChargeFilter = ChargeFilterEnum.ALL
                End If

                If _ucProsecutorPhase IsNot Nothing AndAlso _ucProsecutorPhase.ChargeFilter <> ChargeFilterEnum.ALL Then
                    _ucProsecutorPhase.ChargeFilter = ChargeFilterEnum.ALL
                End If

                If ChargeFilter <> ChargeFilterEnum.ALL Then
                    ChargeFilter = ChargeFilterEnum.ALL
                End If
            Case ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED
                If _munisentencing IsNot Nothing AndAlso _munisentencing.ChargeFilter <> ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED Then
                    _munisentencing.ChargeFilter = ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED
                End If

                If _ucProsecutorPhase IsNot Nothing AndAlso _ucProsecutorPhase.ChargeFilter <> ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED Then
                    _ucProsecutorPhase.ChargeFilter = ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED
                End If

                If ChargeFilter <> ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED Then
                    ChargeFilter = ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED
                End If

            Case ChargeFilterEnum.NONDISPOSED
                If _munisentencing IsNot Nothing AndAlso _munisentencing.ChargeFilter <> ChargeFilterEnum.NONDISPOSED Then
                    _munisentencing.ChargeFilter = ChargeFilterEnum.NONDISPOSED
                End If

                If _ucProsecutorPhase IsNot Nothing AndAlso _ucProsecutorPhase.ChargeFilter <> ChargeFilterEnum.NONDISPOSED Then
                    _ucProsecutorPhase.ChargeFilter = ChargeFilterEnum.NONDISPOSED
                End If
                If ChargeFilter <> ChargeFilterEnum.NONDISPOSED Then
                    ChargeFilter = ChargeFilterEnum.NONDISPOSED
                End If
        End Select
    End Sub
#End Region

    Public Sub UpdateGrid()
        If _ucCaseInfo IsNot Nothing Then _ucCaseInfo.UpdateGrid()
    End Sub

    Public Sub ShowDockLookups(ByVal caseDockets As cCaseDockets, ByVal docketTextBox As DocketEntryTextBox)
        RaiseEvent ShowDocketLookups(caseDockets, docketTextBox)
    End Sub

    ''' <summary>
    ''' The lambda captures the arguments as they are when the action is created, not when it runs.
    ''' The default date equals DateTime.MinValue, so an action built with no arguments always calls
    ''' UpdateForAllTabs(Nothing, Nothing, DateTime.MinValue).
    ''' </summary>
    Private Function CreateUpdateActionForAllTabs(Optional ByVal firstCase As FENRIZA.Court.Business.cCase = Nothing, Optional ByVal firstEvent As cEvent = Nothing, Optional ByVal todayDate As DateTime = #1/1/0001#) As Action
        Return Sub() Me.UpdateForAllTabs(firstCase, firstEvent, todayDate)
    End Function

    ''' <summary>
    ''' Same as the all-tabs version, but the captured tab button limits the update to that tab
    ''' through UpdateForTab.
    ''' </summary>
    Private Function CreateUpdateActionForTab(ByVal tabButton As GlassButton, Optional ByVal firstCase As FENRIZA.Court.Business.cCase = Nothing, Optional ByVal firstEvent As cEvent = Nothing, Optional ByVal todayDate As DateTime = #1/1/0001#) As Action
        Return Sub() Me.UpdateForTab(tabButton, firstCase, firstEvent, todayDate)
    End Function

    ''' <summary>
    ''' results is ByRef, so a list that the form's ShowSearchCase handlers fill or replace reaches
    ''' the sentence-status control.
    ''' </summary>
    Private Sub HandleShowSearchCase(ByVal partyID As Integer, ByRef results As List(Of Integer)) Handles _sentenceStatusControl.ShowSearchCase
        RaiseEvent ShowSearchCase(partyID, results)
    End Sub

    Private Sub HandlePrintCPA_Type(ByVal processAction As cCaseProcessAction, ByVal pshowdialog As Boolean)
        RaiseEvent PrintCPA_Type(processAction, pshowdialog)
    End Sub

#Region "PrintInCourtFormWithItems"
    Private Sub HandlePrintInCourtFormWithItems(ByVal query As cQuery, ByVal items As List(Of FENRIZABaseClassItem), ByVal pCase As cCase, ByVal pEvent As cEvent, ByVal pDestinationObject As FENRIZABaseClassItem)
        ' Fills in the extra arguments of the wider event: print with a dialog, no query save
        ' header, and no PDF stream.
        RaiseEvent PrintInCourtFormWithItems(query, items, pCase, pEvent, pDestinationObject, False, Nothing, False)
    End Sub

#End Region

    ''' <summary>
    ''' Exits quietly when the form is gone. Off the UI thread, Invoke passes the button and text as
    ''' the delegate's two arguments, so _delSetTabText must accept a Control and a String.
    ''' </summary>
    Private Sub SetButtonText(ByVal button As Control, ByVal [text] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.IsDisposed OrElse Me.Disposing Then Exit Sub

        If Me.InvokeRequired Then
            Dim parameters() As Object = {button, [text]}
            Me.Invoke(_delSetTabText, parameters)
        Else
            button.Text = [text]
        End If
    End Sub

    ''' <summary>
    ''' Tell the embedded case information control to requery the data.
    ''' </summary>
    Public Sub RefreshDocket()
        ' Without a case-information control there is nothing to requery, so the event is not
        ' raised. The show-all button state tells the refresh whether resulted events are
        ' included.
        If _ucCaseInfo IsNot Nothing Then
            _ucCaseInfo.RefreshDocket(BtnShowAllResults.Checked)
            RaiseEvent RefreshDocketScreen(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Needs a non-null CourtDocketManager, because it reads SelectedEvent. The appearance control
    ''' is built first because ucCaseInfo takes it as a constructor argument.
    ''' </summary>
    Private Sub SetupDisplay()

        Me.utmMain.Tools.Item("lblActiveProcess").SharedProps.Visible = False

        'We're going to send currentEvent ID to each control so when cases refresh for a selected cases
        '  control can check if an event is selected. This time, we are letting cases refresh with a message
        '  for selected case AND the event clicked on.
        '  See ucCaseInfo.RefreshCaseListByCases
        Dim currentEvent As cEvent = Me.CourtDocketManager.SelectedEvent
        _ucCourtAppearance = New ucCourtAppearance(Me.CreateUpdateActionForAllTabs(), currentevent)
        _ucCourtAppearance.Dock = DockStyle.Fill

        _ucCaseInfo = New ucCaseInfo(_caseList, currentEvent, _ucCourtAppearance, _courtDocketManager)
        _ucCaseInfo.Dock = DockStyle.Fill
        Me.pnlCases.Controls.Add(_ucCaseInfo)

        ' Runs the appearance tab button's click handler as if clicked, so that tab is the one set
        ' up at the end of display setup.
        TabButton_Click(AppearanceButton, EventArgs.Empty)

        ' Must follow creation of the case-info control: the appearance control starts with
        ' whatever cases it reports as selected.
        _ucCourtAppearance.Cases = _ucCaseInfo.SelectedCases

        SetLocationLabelText()
    End Sub

    ''' <summary>
    ''' Checks one of the two result buttons from the global setting, then refreshes the grid with
    ''' whatever the show-all button now reads. The flag is set around the button changes and
    ''' cleared in Finally.
    ''' </summary>
    Private Sub InitializeCourtResultFilter()
        Try
            _loadingCourtResult = True
            Dim hasResult As Boolean = CourtGlobals.Globals.Settings.HideResultedCaseEventsICP
            If hasResult Then
                BtnShowNoCourtResults.Checked = True
            Else
                BtnShowAllResults.Checked = True
            End If
            _ucCaseInfo.RefreshGridForCourtResultFilter(BtnShowAllResults.Checked)
        Finally
            _loadingCourtResult = False
        End Try
    End Sub

    Private Sub PopulateLookupDropdowns()
        ' Items are added sorted by Description. The combos are not cleared first, so a second
        ' call would add each lookup again.
        For Each chlevel As cLookup In CourtGlobals.Globals.Lookups.Where(Function(x) x.LookupGroup = "ChargeLevel").OrderBy(Function(x) x.Description).ToList()
            Me.cboCourtChargeLevel.Items.Add(chlevel)
        Next

        For Each chdegree As cLookup In CourtGlobals.Globals.Lookups.Where(Function(x) x.LookupGroup = "ChargeDegree").OrderBy(Function(x) x.Description).ToList()
            Me.cboCourtChargeDegree.Items.Add(chdegree)
        Next

    End Sub

    ''' <summary>
    ''' Adds named styles that grid cells use by name. NoCell has matching back and fore colours, so
    ''' any text in it cannot be seen. The currency format shows 1234.5 as $1,234.50, and Count
    ''' shows it as 1,234.50.
    ''' </summary>
    Private Sub AddSentencingFeeGridCellStyles()

        Dim csCurrency As CellStyle

        csCurrency = Me.fgSentencingFees.Styles.Add("NoCell")
        With csCurrency
            .Border.Style = BorderStyleEnum.None
            .BackColor = Color.AliceBlue
            .ForeColor = Color.AliceBlue
        End With

        csCurrency = Me.fgSentencingFees.Styles.Add("Currency")
        With csCurrency
            .DataType = System.Type.GetType("System.Decimal")
            .Format = "$#,##0.00"
            .TextAlign = TextAlignEnum.RightCenter
        End With

        csCurrency = Me.fgSentencingFees.Styles.Add("NoEditCurrency")
        With csCurrency
            .Border.Style = BorderStyleEnum.None
            .BackColor = Color.AliceBlue
            .DataType = System.Type.GetType("System.Decimal")
            .Format = "$#,##0.00"
            .TextAlign = TextAlignEnum.RightCenter
        End With

        csCurrency = Me.fgSentencingFees.Styles.Add("Count")
        With csCurrency
            .DataType = System.Type.GetType("System.Decimal")
            .Format = "#,##0.00"
            .TextAlign = TextAlignEnum.RightCenter
        End With

        csCurrency = Me.fgSentencingFees.Styles.Add("NoEditString")
        With csCurrency
            .Border.Style = BorderStyleEnum.None
            .BackColor = Color.AliceBlue
            .DataType = System.Type.GetType("System.String")
        End With

    End Sub

    ''' <summary>
    ''' Sets the DefaultPrinterName according to what is stored in tblUserPreference.
    ''' </summary>
    Private Sub SetDefaultPrinterName()

        ' Loads the logged-in party's printer preference row, copies its ElementData into
        ' DefaultPrinterName, and disposes the preference object.
        Dim userPref As New cUserPreference(CourtGlobals.Globals.Database, CourtGlobals.Globals)
        'Find out if user has preference for report printing.
        userPref.Load("SELECT * FROM tblUserPreference WHERE UserID = " & CourtGlobals.Globals.LoggedInParty.PartyID & " AND  ElementName = 'Report printer'")
        DefaultPrinterName = userPref.ElementData
        userPref.Dispose()

    End Sub


    ''' <summary>
    ''' The summary control's events are raised again on the form with the same arguments; ByRef
    ''' arguments pass back through to the summary control.
    ''' </summary>
    Private Sub _ucSummary_ClearAttachments(ByVal sender As Object, ByVal e As EventArgs) Handles _ucSummary.ClearAttachments
        RaiseEvent ClearAttachments(sender, e)
    End Sub

    Private Sub _ucSummary_SendEmail(ByVal pcase As cCase, ByVal e As System.EventArgs) Handles _ucSummary.SendEmail
        RaiseEvent SendEmail(pcase, e)
    End Sub

    Private Sub _ucSummary_PrintInCourtFormWithItems(ByVal query As cQuery, ByVal items As System.Collections.Generic.List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem), ByVal pCase As cCase, ByVal pEvent As cEvent, ByVal pDestinationObject As FENRIZA.SharedRemoting.FENRIZABaseClassItem, ByVal printWithoutDialog As Boolean, ByRef querysaveheader As cQuerySaveHeader, ByVal returnPDFStream As Boolean) Handles _ucSummary.PrintInCourtFormWithItems
        RaiseEvent PrintInCourtFormWithItems(query, items, pCase, pEvent, pDestinationObject, printWithoutDialog, querysaveheader, returnPDFStream)
    End Sub

    Private Sub ReleaseBondClick_EventHandler(ByRef caseBond As cCaseBond, ByRef summaryItem As ucSummaryItem, ByRef summary As ucSummary, ByRef extraFees As List(Of cCaseFee)) Handles _ucSummary.ReleaseBondClick
        RaiseEvent ShowReleaseBond(caseBond, summaryItem, summary, extraFees)
    End Sub

    ''' <summary>
    ''' Returns the court result of the case event whose EventID matches the docket manager's
    ''' selected event. It returns an empty string when no event is selected, its ID is 0, the case
    ''' or its events are Nothing, or no case event matches.
    ''' </summary>
    Private Function GetCourtResultFromCase(pcase As cCase) As String
        Dim currentDocketId As Integer = 0
        If _courtDocketManager IsNot Nothing AndAlso _courtDocketManager.SelectedEvent IsNot Nothing Then
            currentDocketId = _courtDocketManager.SelectedEvent.EventID
        End If

        If pcase IsNot Nothing AndAlso pcase.CaseEvents IsNot Nothing AndAlso currentDocketId <> 0 Then
            Dim caseevent As cCaseEvent = pcase.CaseEvents.GetByEventID(currentDocketId)
            If caseevent IsNot Nothing Then
                Return caseevent.CourtResult
            End If
        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' Off the UI thread it calls itself again through _delUpdateDefendantMenu, unless the form is
    ''' being disposed. On the UI thread it first resets every caption and colour to its defaults,
    ''' so nothing from an earlier selection is left behind.
    ''' </summary>
    Private Sub UpdateDefendantMenu()
        If Me.InvokeRequired Then
            If Me.IsDisposed OrElse Me.Disposing Then Exit Sub
            Me.Invoke(_delUpdateDefendantMenu)
        Else
            MenuDefendant.SharedProps.Caption = ""
            MenuCaseNumber.SharedProps.Caption = "Case #"
            MenuDefendant.SharedProps.AppearancesSmall.Appearance.ForeColor = MenuCourtResult.SharedProps.AppearancesSmall.Appearance.ForeColor
            MenuCaseNumber.SharedProps.AppearancesSmall.Appearance.ForeColor = MenuCourtResult.SharedProps.AppearancesSmall.Appearance.ForeColor

            MenuDefAtty.SharedProps.Caption = "DefendingAttorney:"
            MenuCourtResult.SharedProps.Caption = "Court Result:"

            ' The suspension item starts hidden and is shown again only if a matching compliance
            ' is found.
            Menu6BIssued.SharedProps.Visible = False
            Dim selectedCase As cCase = GetSelectedCase()
            If selectedCase IsNot Nothing Then
                For Each compliance As cCaseCompliance In selectedCase.CaseCompliances
                    ' Only compliances that are neither complete nor on hold count. "6B" is tested
                    ' first, so an action containing both codes gets the 6B caption. When several
                    ' match, the last one in the list sets the caption.
                    If compliance.ComplianceAction.Length > 0 AndAlso (compliance.ComplianceAction.Contains("6B") OrElse compliance.ComplianceAction.Contains("25")) AndAlso
                            Not compliance.Complete AndAlso
                            Not compliance.Hold Then


                        If compliance.ComplianceAction.Contains("6B") Then
                            Menu6BIssued.SharedProps.Caption = "UTC 6B SUSPENSION ISSUED - PRINT CLEARANCE"
                        Else
                            Menu6BIssued.SharedProps.Caption = "UTC 25 SUSPENSION ISSUED - PRINT CLEARANCE"
                        End If

                        Menu6BIssued.SharedProps.Visible = True
                    End If
                Next
            End If

            Dim selectedCharges As List(Of cCaseCharge) = GetSelectedCharges()
            ' The loop always ends on its first pass. With three selected charges the menu shows
            ' "(3) selected" and "Multi-Cases" in red, with the first charge's court result. With
            ' exactly one charge it shows that charge's case details. With none, the defaults set
            ' above remain.
            For Each charge As cCaseCharge In selectedCharges
                If selectedCharges.Count > 1 Then
                    MenuDefendant.SharedProps.Caption = "(" & selectedCharges.Count.ToString() & ") selected"
                    MenuCaseNumber.SharedProps.Caption = "Multi-Cases"
                    MenuDefendant.SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Red
                    MenuCaseNumber.SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Red
                    MenuDefAtty.SharedProps.Caption = "DefendingAttorney:"
                    MenuCourtResult.SharedProps.Caption = "Court Result:" & GetCourtResultFromCase(charge.ParentCase)
                    Exit For
                Else
                    MenuDefendant.SharedProps.Caption = charge.ParentCase.FirstDefendantName
                    MenuCaseNumber.SharedProps.Caption = charge.ParentCase.CaseNumber
                    MenuCourtResult.SharedProps.Caption = "Court Result: " & GetCourtResultFromCase(charge.ParentCase)
                    MenuDefAtty.SharedProps.Caption = "DefendingAttorney: " & charge.ParentCase.DefendantAttorneyName
                    Exit For
                End If
            Next
        End If
    End Sub

#End Region

End Class
