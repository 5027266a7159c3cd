' Builds the general case screen and keeps it in step with the assigned case. When a case is set,
' the court type presentation on that case decides which section controls are created. Those
' sections are stacked with splitters into the two panels of scMainBottom, and a header control
' goes into scMain.Panel1. Assigning CaseObject either rebuilds this layout, when the
' presentation's GeneralPresentationKey differs from the one stored at the last rebuild, or just
' rebinds the case to the existing sections. Header events for case status, reopen reason and
' reopen dates apply the close and reopen rules here, prompting the user, saving the case and
' raising the shared CaseInformationChanged event, while party and case property events refresh
' the header and parties section.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting

''' <summary>
''' General Screen information
''' <para>The general screen is the area of CourtWin that shows the basic case informaiton including the Header, Parties, Case Events, Compliances, Charges, Dockets, Active Process, and Registry Information. The majority of this information is cCase information.</para>
''' <para>This class is used to house each of the individual sections of case information (Header, Parties, Events, Etc.)</para>
''' <para>The information that is shown is dependent upon the CourtType setup. The end user may define which items are shown on the screen in the Case Presentation Studio that is defined on Tools / Settings / Court Management / Case Presentations.</para>
''' <para>This window is loaded from FrmCaseInformation via the uiManager.</para>
''' </summary>
''' <remarks>Part of ContainerUI</remarks>
Public Class ucGeneralScreen
    Inherits FENRIZAUserControl

    ''' <summary>
    ''' Contains the areas to refresh on this window. Typical calling code would use something like ucGeneralScreen.GeneralArea.Charges.
    ''' </summary>
    Public Enum GeneralArea
        ''' <summary>
        ''' All is 0 and each later member takes the next integer, so Header is 1 and ActiveProcess
        ''' is 7. No member names the registry or garnishment sections, so Refresh reaches those
        ''' only through All.
        ''' </summary>
        All = 0
        Header
        Parties
        Events
        Compliances
        Charges
        Dockets
        ActiveProcess
    End Enum

#Region " Class Variables "

    ''' <summary>
    ''' Declared WithEvents, so reassigning this field moves the Handles _case methods from the old
    ''' case object to the new one, and setting it to Nothing detaches them.
    ''' </summary>
    Private WithEvents _case As cCase
    ''' <summary>
    ''' Holds the case's party collection so its ChildAdded, ChildChanged and ChildRemoved events
    ''' can refresh the parties section; it is replaced whenever a different case is assigned.
    ''' </summary>
    Private WithEvents _caseParties As cCaseParties
    Private _courtTypeCode As String = String.Empty
    ''' <summary>
    ''' Staging lists for the sections and splitters of the left and right panels. Each new item is
    ''' inserted at index 0, so the lists end up in reverse setup order before SortAndAddControls
    ''' copies them into the panels.
    ''' </summary>
    Private _leftControls As New List(Of Control)
    Private _rightControls As New List(Of Control)
    ''' <summary>
    ''' Typed by interface but created as ucCaseParties2; it is cast to Control when it is added to
    ''' a panel or hidden.
    ''' </summary>
    Private WithEvents _parties As IPartiesView
    Private WithEvents _caseEvents As ucGeneralCaseEvents
    Private WithEvents _compliances As ucGeneralCompliances
    Private WithEvents _charges As ucGeneralCharges
    Private WithEvents _dockets As ucGeneralDockets
    Private WithEvents _processAction As ucGeneralProcessActions
    Private WithEvents _registry As ucRegistry = Nothing
    Private WithEvents _garnishment As ucGarnishment = Nothing
    ''' <summary>
    ''' The header is created per presentation header format, and its ReopenDateChanged,
    ''' CaseStatusLookupChanged and related events drive most of the case-rule handlers below.
    ''' </summary>
    Private WithEvents _header As IGeneralHeader
    Private _loading As Boolean = True
    ''' <summary>
    ''' The presentation key in effect at the last full rebuild; the CaseObject setter compares it,
    ''' ignoring case, to the incoming case's key to choose between a rebuild and a rebind.
    ''' </summary>
    Private _GeneralPresentationKey As String = String.Empty
#End Region
#Region "Public Events"
    ''' <summary>
    ''' These events are Shared, so a listener subscribes on the class rather than on one screen,
    ''' and a raise from any instance reaches every listener.
    ''' </summary>
    Public Shared Event ShowPartiesTab(ByVal sender As Object, ByVal e As EventArgs)
    Public Shared Event ShowChargesTab(ByVal sender As Object, ByVal e As EventArgs)
    Public Shared Event ShowCaseDocketsTab(ByVal sender As Object, ByVal e As EventArgs)
    Public Shared Event CaseInformationChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region
#Region " Constructors "

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Goes through the CaseObject setter, so the complete layout is built and bound during
    ''' construction.
    ''' </summary>
    Public Sub New(ByVal [case] As cCase)
        Me.New()
        CaseObject = [case]
    End Sub

#End Region
#Region " Properties "

    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            ' The wait cursor is shown for the whole assignment and turned off in Finally, even
            ' when setup throws and the exception is rethrown.
            Try
                Application.UseWaitCursor = True
                _loading = True
                If value Is Nothing Then
                    ClearData()
                Else
                    ' Assigning the same case object again skips SetupDisplay and only rebinds the
                    ' existing sections through RefreshAllItems.
                    If Not value Is _case Then
                        Dim ResetNeeded As Boolean = False
                        ' For example, a stored key of "CIVIL" and an incoming key of "civil"
                        ' compare equal, so the layout is kept; an incoming "CRIMINAL" forces a
                        ' full rebuild. A case with no presentation never triggers a rebuild.
                        If value.CourtTypePresentation IsNot Nothing AndAlso Not String.Compare(Me.GeneralPresentationKey, value.CourtTypePresentation.GeneralPresentationKey, True) = 0 Then
                            ResetNeeded = True
                        Else
                            ResetNeeded = False
                        End If
                        ' The new case and its party collection must be stored before
                        ' SetupDisplay, because every Setup method reads CaseObject and its
                        ' presentation.
                        _case = value
                        _caseParties = _case.CaseParties
                        SetupDisplay(ResetNeeded)
                    End If
                    RefreshAllItems()
                End If
            Catch
                Throw
            Finally
                ' Runs on both success and failure, so the loading flag and wait cursor are always
                ' restored.
                _loading = False
                Application.UseWaitCursor = False
            End Try
        End Set
    End Property

    Private ReadOnly Property CaseParties() As cCaseParties
        Get
            Return _caseParties
        End Get
    End Property

    Private ReadOnly Property CourtTypeCode() As String
        Get
            Return _courtTypeCode
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing when no case is set, when the case has no presentation, or when reading it
    ''' throws. Callers that test it for Nothing skip every section step, while Refresh and
    ''' RefreshAllItems use it without a check.
    ''' </summary>
    Private ReadOnly Property Presentation() As cCourtTypePresentation
        Get
            Try
                If CaseObject Is Nothing OrElse CaseObject.CourtTypePresentation Is Nothing Then
                    Return Nothing
                Else
                    Return CaseObject.CourtTypePresentation
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' The two halves of scMainBottom hold the stacked sections; the left side gets parties, events
    ''' and compliances, and the right side gets charges, dockets, active process, registry and
    ''' garnishment.
    ''' </summary>
    Private ReadOnly Property LeftContent() As Panel
        Get
            Return scMainBottom.Panel1
        End Get
    End Property

    Private ReadOnly Property RightContent() As Panel
        Get
            Return scMainBottom.Panel2
        End Get
    End Property

    Private ReadOnly Property LeftControls() As List(Of Control)
        Get
            Return _leftControls
        End Get
    End Property

    Private ReadOnly Property RightControls() As List(Of Control)
        Get
            Return _rightControls
        End Get
    End Property
    ''' <summary>
    ''' Read-only outside the class; it changes only during a full rebuild in SetupDisplay.
    ''' </summary>
    Public ReadOnly Property GeneralPresentationKey() As String
        Get
            Return _GeneralPresentationKey
        End Get
    End Property
#End Region


#Region "Methods"
    Public Sub ClearCase()

    End Sub

    Public Sub SetControlReadOnly(ByVal [ReadOnly] As Boolean)
        ' This affects only the header, which must already exist and derive from
        ' FENRIZABaseSingleUC.
        DirectCast(_header, FENRIZABaseSingleUC).SetControlReadOnly(DirectCast(_header, Control), [ReadOnly])

    End Sub
    ''' <summary>
    ''' Either rebuilds every section for the current case's presentation or, when no rebuild is
    ''' needed, rebinds the case to the sections already on screen.
    ''' </summary>
    Private Sub SetupDisplay(ByVal reset As Boolean)
        _loading = True
        ' A case whose court type yields no presentation stops setup here with an exception naming
        ' the court type code and case type ID, before any controls are torn down.
        If CaseObject IsNot Nothing AndAlso CaseObject.CourtType.Presentation(CaseObject) Is Nothing Then
            Throw New Exception("Presentation Record Missing for Court Type - " & CaseObject.CourtTypeCode & " and CaseTypeID = " & CStr(CaseObject.CaseTypeID))
        End If
        If reset Then
            ' The key is stored before the controls are rebuilt, so the next assignment compares
            ' against this presentation even if a later Setup step throws.
            _GeneralPresentationKey = CaseObject.CourtTypePresentation.GeneralPresentationKey
            ' Order matters. Old sections must be disposed before new ones are staged, and the
            ' Setup calls for each panel run in the order the sections appear from top to bottom.
            ' SortAndAddControls must come last because it reads the staged lists.
            ClearControls()
            SetupHeader()
            SetupParties()
            SetupCaseEvents()
            SetupCompliances()
            SetupCharges()
            SetupDockets()
            SetupProcessAction()
            SetupRegistry()
            SetupGarnishment()
            SortAndAddControls()
        Else
            RefreshAllItems()
        End If
        _loading = True
    End Sub

    ''' <summary>
    ''' Empties both staging lists and disposes every child of both panels; the header is not in
    ''' these panels, so SetupHeader clears its own panel.
    ''' </summary>
    Private Sub ClearControls()
        LeftControls.Clear()
        RightControls.Clear()

        ' Disposing a child control removes it from its parent's collection, so the loop walks
        ' from the last index down to keep the remaining indexes valid. The Clear that follows
        ' removes anything still left.
        For i As Integer = LeftContent.Controls.Count - 1 To 0 Step -1
            LeftContent.Controls(i).Dispose()
        Next
        LeftContent.Controls.Clear()

        For i As Integer = RightContent.Controls.Count - 1 To 0 Step -1
            RightContent.Controls(i).Dispose()
        Next
        RightContent.Controls.Clear()

    End Sub

    ''' <summary>
    ''' Docked controls lay out in reverse collection order. For a left list of [Compliances,
    ''' splitter, Events, splitter, Parties], Parties docks at the top first, then a splitter,
    ''' Events and a splitter, and Compliances, being the first non-splitter, fills the remaining
    ''' space.
    ''' </summary>
    Private Sub SortAndAddControls()

        If LeftControls.Count > 0 Then
            Dim tmpControl As Control
            For i As Integer = 0 To LeftControls.Count - 1
                tmpControl = LeftControls.Item(i)
                ' Splitters are skipped so that the fill goes to a real section; only one control
                ' per panel ever gets DockStyle.Fill.
                If Not TypeOf tmpControl Is Splitter Then
                    tmpControl.Dock = DockStyle.Fill
                    Exit For
                End If
            Next
        End If
        If RightControls.Count > 0 Then
            Dim tmpControl1 As Control
            For i As Integer = 0 To RightControls.Count - 1
                tmpControl1 = RightControls.Item(i)
                If Not TypeOf tmpControl1 Is Splitter Then
                    tmpControl1.Dock = DockStyle.Fill
                    Exit For
                End If
            Next
        End If
        ' The panels are populated in one AddRange each after all docking is set, then invalidated
        ' with children and updated so they repaint at once.
        LeftContent.Controls.AddRange(LeftControls.ToArray)
        RightContent.Controls.AddRange(RightControls.ToArray)
        LeftContent.Invalidate(True)
        LeftContent.Update()
        RightContent.Invalidate(True)
        RightContent.Update()

    End Sub

    ''' <summary>
    ''' The sections are unbound while _case still holds the old case, because ClearAllItems reads
    ''' the presentation through CaseObject; nulling the fields first would skip every section
    ''' except the header.
    ''' </summary>
    Public Sub ClearData()
        ClearAllItems()

        _case = Nothing
        _caseParties = Nothing
    End Sub

    ''' <summary>
    ''' Nulling the WithEvents fields also detaches this class's Handles methods from those controls
    ''' and from the case objects that ClearData released.
    ''' </summary>
    Public Sub ManualDispose()
        ClearData()

        _parties = Nothing
        _caseEvents = Nothing
        _compliances = Nothing
        _charges = Nothing
        _dockets = Nothing
        _processAction = Nothing
        _registry = Nothing
        _garnishment = Nothing
        ' Header handlers are removed from the form only while ParentForm still returns a
        ' FENRIZAForm. Otherwise this step is skipped.
        Dim form As FENRIZAForm = TryCast(Me.ParentForm, FENRIZAForm)
        If form IsNot Nothing AndAlso _header IsNot Nothing Then DirectCast(_header, FENRIZABaseSingleUC).RemoveHandlers(form)
        _header = Nothing
        _rightControls.Clear()
        _leftControls.Clear()
    End Sub

    ''' <summary>
    ''' Unbinds the case from the header and from each section the current presentation enables,
    ''' then refreshes splitters and invalidates both panels. With no presentation, only the header
    ''' is unbound.
    ''' </summary>
    Private Sub ClearAllItems()
        If _header IsNot Nothing Then _header.CaseObject = Nothing

        ' A section is unbound only when its presentation flag is on; a section control left over
        ' with its flag off keeps its case reference.
        If Presentation IsNot Nothing Then
            If Presentation.General_Parties Then
                If _parties IsNot Nothing Then
                    _parties.CaseObject = Nothing
                End If
            End If

            If Presentation.General_Events Then
                If _caseEvents IsNot Nothing Then _caseEvents.CaseObject = Nothing
            End If

            If Presentation.General_Compliances Then
                If _compliances IsNot Nothing Then _compliances.CaseObject = Nothing
            End If

            If Presentation.General_Charges Then
                If _charges IsNot Nothing Then _charges.CaseObject = Nothing
            End If

            If Presentation.General_Dockets Then
                If _dockets IsNot Nothing Then _dockets.CaseObject = Nothing
            End If

            If Presentation.General_ActiveProcess Then
                If _processAction IsNot Nothing Then _processAction.CaseObject = Nothing
            End If

            If Presentation.General_Registry Then
                If _registry IsNot Nothing Then _registry.CaseObject = Nothing
            End If

            If Presentation.General_Garnishment Then
                If _garnishment IsNot Nothing Then _garnishment.CaseObject = Nothing
            End If

        End If

        ' Splitters are refreshed separately and both panels are invalidated with children, so the
        ' emptied sections redraw.
        If LeftContent IsNot Nothing Then
            For Each c As Control In LeftContent.Controls
                If TypeOf c Is Splitter Then
                    c.Refresh()
                End If
            Next
        End If
        If RightContent IsNot Nothing Then
            For Each c As Control In RightContent.Controls
                If TypeOf c Is Splitter Then
                    c.Refresh()
                End If
            Next
        End If

        If LeftContent IsNot Nothing Then LeftContent.Invalidate(True)
        If RightContent IsNot Nothing Then RightContent.Invalidate(True)
    End Sub
    ''' <summary>
    ''' Public entry point for a refresh of a General Screen area
    ''' </summary>
    ''' <param name="area"></param>
    ''' <remarks></remarks>
    Public Sub Refresh(ByVal area As GeneralArea)
        ' Rebinding a section means assigning CaseObject again, which each section control uses to
        ' reload itself. Every case except Header needs a case with a presentation and a section
        ' that was built.
        Select Case area
            Case GeneralArea.All
                Me.RefreshAllItems()
            Case GeneralArea.Header
                ' The header is rebound without any presentation check, because every layout has a
                ' header.
                _header.CaseObject = Me.CaseObject
            Case GeneralArea.Parties
                If Me.Presentation.General_Parties Then
                    _parties.CaseObject = Me.CaseObject
                End If
            Case GeneralArea.Events
                If Me.Presentation.General_Events Then
                    ' Presentation settings are copied to the section before the case is assigned,
                    ' so the control already has them when it reloads for that case.
                    _caseEvents.ShowAppearanceReason = Me.Presentation.General_Events_AppearanceReason
                    _caseEvents.CaseObject = Me.CaseObject
                End If
            Case GeneralArea.Compliances
                If Me.Presentation.General_Compliances Then
                    _compliances.CaseObject = Me.CaseObject
                End If
            Case GeneralArea.Charges
                If Me.Presentation.General_Charges Then
                    _charges.CaseObject = Me.CaseObject
                End If
            Case GeneralArea.Dockets
                If Me.Presentation.General_Dockets Then
                    _dockets.CaseObject = Me.CaseObject
                End If
            Case GeneralArea.ActiveProcess
                If Me.Presentation.General_ActiveProcess Then
                    _processAction.GeneralHeaderFormat = Me.Presentation.General_HeaderFormat
                    _processAction.CaseObject = Me.CaseObject
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Refresh all items in general screen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshAllItems()
        ' This assumes the header and presentation exist, which setting a case ensures.
        ' Garnishment is rebound here along with the other sections.
        _header.CaseObject = CaseObject

        If Presentation.General_Parties Then
            If _parties IsNot Nothing Then
                _parties.CaseObject = CaseObject
            End If
        End If

        If Presentation.General_Events Then
            If _caseEvents IsNot Nothing Then
                _caseEvents.ShowAppearanceReason = Presentation.General_Events_AppearanceReason
                _caseEvents.CaseObject = CaseObject
            End If
        End If

        If Presentation.General_Compliances Then
            If _compliances IsNot Nothing Then _compliances.CaseObject = CaseObject
        End If

        If Presentation.General_Charges Then
            If _charges IsNot Nothing Then _charges.CaseObject = CaseObject
        End If

        If Presentation.General_Dockets Then
            If _dockets IsNot Nothing Then _dockets.CaseObject = CaseObject
        End If

        If Presentation.General_ActiveProcess Then
            If _processAction IsNot Nothing Then
                _processAction.GeneralHeaderFormat = Presentation.General_HeaderFormat
                _processAction.CaseObject = CaseObject
            End If
        End If

        If Presentation.General_Registry Then
            If _registry IsNot Nothing Then
                _registry.CaseObject = CaseObject
            End If
        End If

        If Presentation.General_Garnishment Then
            If _garnishment IsNot Nothing Then
                _garnishment.CaseObject = CaseObject
            End If
        End If

        ' After the sections are rebound, splitters are refreshed and both panels invalidated with
        ' children so the new data is drawn.
        For Each c As Control In LeftContent.Controls
            If TypeOf c Is Splitter Then
                c.Refresh()
            End If
        Next
        For Each c As Control In RightContent.Controls
            If TypeOf c Is Splitter Then
                c.Refresh()
            End If
        Next
        LeftContent.Invalidate(True)
        RightContent.Invalidate(True)
    End Sub
    ''' <summary>
    ''' Setup the tags for the Proper header user control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupHeader()
        ' The header's panel is cleared here because ClearControls only empties the two
        ' scMainBottom panels.
        scMain.Panel1.Controls.Clear()
        ' ControlService chooses the header control from the presentation's header format.
        ' Assigning it to the WithEvents field hooks this class's header handlers to the new
        ' control.
        _header = ControlService.GetGeneralHeaderControl(Presentation.General_HeaderFormat, _case)
        Dim c As Control = _header

        c.Dock = DockStyle.Fill

        scMain.Panel1.Controls.Add(c)


    End Sub
    ''' <summary>
    ''' Set up the Parties section of the general screen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupParties()
        ' When parties are enabled, the parties control becomes the first entry in the left list,
        ' so it is displayed at the top of the left panel.
        If Presentation.General_Parties Then

            _parties = New ucCaseParties2(_case, True)
            Dim c As Control = _parties
            AddControl(True, c)
        Else
            ' When parties are off, the designer-placed party panel and its splitter are hidden,
            ' along with any parties control kept from an earlier layout.
            pnlCivilParties.Visible = False
            splitCivilParties.Visible = False

            If _parties IsNot Nothing Then DirectCast(_parties, Control).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Set up to display Case Events
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupCaseEvents()
        ' A splitter is staged only when something is already in the left list, so no splitter
        ' sits above the topmost section. For example, with parties off, events become the first
        ' left section and get no splitter.
        If Presentation.General_Events Then
            'Add the Division line before the Case Event User Control
            If LeftControls.Count > 0 Then
                Dim sCaseEvents As New Splitter
                sCaseEvents.Name = CaseObject.CourtTypeCode & "_General_splitCaseEvents"

                sCaseEvents.Dock = DockStyle.Top
                LeftControls.Insert(0, sCaseEvents)
            End If
            ' The appearance-reason setting is applied before the case is assigned, as in Refresh.
            _caseEvents = New ucGeneralCaseEvents
            _caseEvents.ShowAppearanceReason = Presentation.General_Events_AppearanceReason 'CT_Specific mods.
            _caseEvents.CaseObject = CaseObject
            AddControl(True, _caseEvents)
        End If
    End Sub
    ''' <summary>
    ''' Set up case compliances
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupCompliances()
        ' Follows the same splitter rule as events; compliances are the last left section, so when
        ' present they take the Fill docking.
        If Presentation.General_Compliances Then
            'Add the Division line before the case compliances UI
            If LeftControls.Count > 0 Then
                Dim sCaseCompliances As New Splitter
                sCaseCompliances.Name = CaseObject.CourtTypeCode & "_General_splitCaseCompliances"
                sCaseCompliances.Dock = DockStyle.Top
                LeftControls.Insert(0, sCaseCompliances)

            End If

            _compliances = New ucGeneralCompliances(CaseObject)
            AddControl(True, _compliances)
        End If
    End Sub
    ''' <summary>
    ''' Set up active case charges in the general screen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupCharges()
        ' Charges start the right list, so they get a splitter only when another right section is
        ' already staged, which does not happen with the current call order.
        If Presentation.General_Charges Then
            If RightControls.Count > 0 Then
                Dim sCaseCharges As New Splitter
                sCaseCharges.Name = CaseObject.CourtTypeCode & "_General_splitCaseCharges"
                sCaseCharges.Dock = DockStyle.Top
                RightControls.Insert(0, sCaseCharges)
            End If

            _charges = New ucGeneralCharges(CaseObject)
            AddControl(False, _charges)

        End If
    End Sub
    ''' <summary>
    ''' Set up Active Case Dockets in the General Screen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupDockets()
        If Presentation.General_Dockets Then
            If RightControls.Count > 0 Then
                Dim sCaseDockets As New Splitter
                sCaseDockets.Name = CaseObject.CourtTypeCode & "_General_splitCaseDockets"
                sCaseDockets.Dock = DockStyle.Top
                RightControls.Insert(0, sCaseDockets)

            End If

            _dockets = New ucGeneralDockets(CaseObject)
            AddControl(False, _dockets)
        End If
    End Sub
    ''' <summary>
    ''' Registry is staged after active process, placing it below it; the False argument is passed
    ''' through to the registry control as given.
    ''' </summary>
    Private Sub SetupRegistry()
        If Presentation.General_Registry Then
            If RightControls.Count > 0 Then
                Dim sRegistry As New Splitter
                sRegistry.Name = CaseObject.CourtTypeCode & "_General_splitRegistry"
                sRegistry.Dock = DockStyle.Top
                RightControls.Insert(0, sRegistry)
            End If


            _registry = New ucRegistry(CaseObject, False)
            AddControl(False, _registry)
        End If
    End Sub

    ''' <summary>
    ''' Garnishment is the last right section set up, so when present it is first in the right list
    ''' and takes the Fill docking.
    ''' </summary>
    Private Sub SetupGarnishment()
        If Presentation.General_Garnishment Then
            If RightControls.Count > 0 Then
                Dim sGarnishment As New Splitter
                sGarnishment.Name = CaseObject.CourtTypeCode & "_General_splitGarnishment"
                sGarnishment.Dock = DockStyle.Top
                RightControls.Insert(0, sGarnishment)
            End If

            _garnishment = New ucGarnishment(CaseObject, False)
            AddControl(False, _garnishment)
        End If
    End Sub
    ''' <summary>
    ''' Set up Active Process information in the general screen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupProcessAction()
        ' The header format is passed to the active-process control before the case, and the
        ' control goes below dockets in the right panel.
        If Presentation.General_ActiveProcess Then
            'Add the Division line before the Active Process User Control
            If RightControls.Count > 0 Then
                Dim sCaseProcessActions As New Splitter
                sCaseProcessActions.Name = CaseObject.CourtTypeCode & "_General_splitCaseProcessActions"
                sCaseProcessActions.Dock = DockStyle.Top
                RightControls.Insert(0, sCaseProcessActions)

            End If
            _processAction = New ucGeneralProcessActions

            _processAction.GeneralHeaderFormat = Presentation.General_HeaderFormat

            _processAction.CaseObject = CaseObject
            AddControl(False, _processAction)
        End If
    End Sub
    ''' <summary>
    ''' Prepares a section for stacking and stages it. Inserting at index 0 is what makes the lists
    ''' reverse order, which SortAndAddControls depends on for top-to-bottom placement.
    ''' </summary>
    Private Sub AddControl(ByVal left As Boolean, ByVal c As Control)
        c.Dock = DockStyle.Top
        With c
            .Dock = DockStyle.Top
            ' The court type code is prefixed to the control name, and that prefixed name is in
            ' place before PersistUI.GetControlSize receives the control.
            .Name = CourtTypeCode & "_" & .Name
            PersistUI.GetControlSize(c)
            Dim hostForm As Form = Me.FindForm
            ' FindForm returns Nothing until the control is on a form, and TypeOf on Nothing is
            ' False, so text replacement runs only when the screen is already hosted by the
            ' project's base form type.
            If TypeOf hostForm Is FENRIZAForm Then
                CType(hostForm, FENRIZAForm).ReplaceTextInControls(c)
            End If
        End With
        ' The boolean picks the panel: True stages the control for the left panel and False for
        ' the right.
        If left Then
            LeftControls.Insert(0, c)
        Else
            RightControls.Insert(0, c)
        End If
    End Sub

#Region "Event Handling"
    ''' <summary>
    ''' Handles changes to the Reopen Date
    ''' </summary>
    ''' <param name="ptgdbReopenDate">date picker control</param>
    ''' <param name="e">cancel event arguments</param>
    ''' <remarks></remarks>
    Private Sub HandleReopenDateChanged(ByVal ptgdbReopenDate As FENRIZADateBox, ByVal e As ComponentModel.CancelEventArgs) Handles _header.ReopenDateChanged
        ' With no reopen records the date box just snaps back to the case's ReOpenDate. Otherwise
        ' the new date is checked and then applied according to how many reopen records are still
        ' unclosed.
        If CaseObject.CaseReopens.Count = 0 Then
            ptgdbReopenDate.Value = CaseObject.ReOpenDate
        Else
            Dim newdate As DateTime = DateTime.MinValue
            newdate = ptgdbReopenDate.Value
            ' Only the date parts are compared with the database's current time. If today is the
            ' 10th, a value of the 10th at 23:59 passes and the 11th is rejected, which reverts
            ' the box and cancels the change.
            If newdate.Date > CourtGlobal.Database.GetCurrentDateTime.Date Then
                MessageBox.Show("Cannot set this date to a future date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ptgdbReopenDate.Value = CaseObject.ReOpenDate
                e.Cancel = True
            ElseIf CaseObject.CaseReopens.UnclosedReopensCount = 0 Then
                ptgdbReopenDate.Value = CaseObject.CaseReopens.CaseReopenHistory.ReopenDate
            ElseIf CaseObject.CaseReopens.UnclosedReopensCount = 1 Then
                CaseObject.CaseReopens.FindUnclosedRecord.ReopenDate = ptgdbReopenDate.Value
            Else
                Me.HandleManageReopens(CaseObject, System.EventArgs.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles changes to the Reopen Close Date
    ''' </summary>
    ''' <param name="ptgdbReopenCloseDate">date picker control</param>
    ''' <param name="e">cancel event arguments</param>
    ''' <remarks></remarks>
    Private Sub HandleReopenCloseDateChanged(ByVal ptgdbReopenCloseDate As FENRIZADateBox, ByVal e As ComponentModel.CancelEventArgs) Handles _header.ReopenCloseDateChanged
        ' Same flow as the reopen date handler, but it reverts to the case's ReOpenCloseDate or
        ' the latest reopen close date, and writes to the unclosed record's ReopenCloseDate.
        If CaseObject.CaseReopens.Count = 0 Then
            ptgdbReopenCloseDate.Value = CaseObject.ReOpenCloseDate
            ' Refresh and Update repaint the date box at once, so the reverted value shows before
            ' the handler returns.
            ptgdbReopenCloseDate.Refresh()
            ptgdbReopenCloseDate.Update()
        Else
            Dim newdate As DateTime = DateTime.MinValue
            newdate = ptgdbReopenCloseDate.Value
            If newdate.Date > CourtGlobal.Database.GetCurrentDateTime.Date Then
                MessageBox.Show("Cannot set this date to a future date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ptgdbReopenCloseDate.Value = CaseObject.ReOpenCloseDate
                ptgdbReopenCloseDate.Refresh()
                ptgdbReopenCloseDate.Update()
                e.Cancel = True
            ElseIf CaseObject.CaseReopens.UnclosedReopensCount = 0 Then
                ptgdbReopenCloseDate.Value = CaseObject.CaseReopens.MaxReopenClosedDate
                ptgdbReopenCloseDate.Refresh()
                ptgdbReopenCloseDate.Update()
            ElseIf CaseObject.CaseReopens.UnclosedReopensCount = 1 Then
                CaseObject.CaseReopens.FindUnclosedRecord.ReopenCloseDate = ptgdbReopenCloseDate.Value
            Else
                Me.HandleManageReopens(CaseObject, System.EventArgs.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' handles changes to the case status from the lookup combo provided by the header user control
    ''' </summary>
    ''' <param name="luCaseStatus">the reference to the lookup control</param>
    ''' <param name="e">standard event args</param>
    ''' <remarks>In CourtWin68 a method named LuCaseStatus_TextChanged existed</remarks>
    Private Sub HandleCaseStatusLookupChanged(ByVal luCaseStatus As LookupComboBox, ByVal e As System.EventArgs) Handles _header.CaseStatusLookupChanged
        ' The starting status is the case field's original value from ToBaseItem, not whatever the
        ' lookup just set, and nothing happens when both codes compare equal, ignoring case.
        Dim fromCaseStatus As String = CaseObject.ToBaseItem.GetFieldOriginalValue("CaseStatus").ToString
        Dim toCaseStatus As String = luCaseStatus.SelectedCode
        If Not (String.Compare(fromCaseStatus, toCaseStatus, True) = 0) Then
            ' The list test is case-sensitive, unlike the comparison above. A code outside these
            ' eight, such as a lowercase "clos", skips every rule below and is written to the case
            ' as selected.
            If Not {"OPEN", "CLOS", "REOP", "PEND", "BOOKINGP", "EFILEP", "WARRANTP", "DELETED"}.Contains(fromCaseStatus) Or Not {"OPEN", "CLOS", "REOP", "PEND", "BOOKINGP", "EFILEP", "WARRANTP", "DELETED"}.Contains(toCaseStatus) Then
                'This is an invalid value from an old version of the program or an invalid lookup value. Just force the value
                CaseObject.CaseStatus = toCaseStatus
            Else
                ' Only transitions out of REOP, CLOS and OPEN have rules. For any other pair,
                ' CaseStatus is not assigned here, and the combo is later reset to whatever
                ' CaseStatus holds.
                Select Case fromCaseStatus
                    ' From REOP, choosing OPEN is reverted and choosing CLOS is confirmed and
                    ' validated before CloseCase runs.
                    Case "REOP"
                        If toCaseStatus = "OPEN" Then
                            'We allowed them to choose open, intercept that and force them to use the reopen button instead.
                            CaseObject.CaseStatus = fromCaseStatus
                        ElseIf toCaseStatus = "CLOS" Then
                            'Confirm They really want to do this action since we allowed them to change it.
                            'Do an extra prompt here.
                            Dim msg As String = String.Empty
                            'there is an active process that is not seting to be closed.
                            If CaseObject.ActiveProcess Then
                                msg = "This case has an outstanding " + CaseObject.ActiveProcessDescription + ". Are you sure you wish to close this case?"
                            Else
                                msg = "Are you sure you wish to close this case?"
                            End If
                            ' The second button, No, is the default, so pressing Enter keeps the
                            ' case reopened.
                            If MessageBox.Show(msg, "Confirm Case Close (" & CaseObject.ToString & ")", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                                CaseObject.CaseStatus = fromCaseStatus
                            ElseIf Not CaseObject.AllChargesDisposed AndAlso CaseObject.CourtType IsNot Nothing AndAlso Not CaseObject.CourtType.AllowCloseCaseWithUndisposedCharges Then
                                'Added to stop the user from closing a case with undisposed charges.
                                MessageBox.Show("All charges must be disposed prior to closing the case.", "All Charges Not Disposed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                CaseObject.CaseStatus = fromCaseStatus
                            Else
                                ' The close date comes from the case's ReOpenCloseDate, then
                                ' TempReopenCloseDate, then a date dialog; cancelling the dialog
                                ' uses the database's current time, so a close always has a date.
                                Dim ReopenCloseDate As DateTime = If(CaseObject.ReOpenCloseDate > DateTime.MinValue, CaseObject.ReOpenCloseDate, DateTime.MinValue)
                                If ReopenCloseDate = DateTime.MinValue AndAlso CaseObject.TempReopenCloseDate > DateTime.MinValue Then
                                    ReopenCloseDate = CaseObject.TempReopenCloseDate
                                End If
                                If ReopenCloseDate = DateTime.MinValue Then
                                    Using frm As New frmGetDate("Reopen Close", CourtGlobal.Database.GetCurrentDateTime)
                                        If frm.ShowDialog = DialogResult.OK Then
                                            ReopenCloseDate = frm.SelectedDate
                                        Else
                                            ReopenCloseDate = CourtGlobal.Database.GetCurrentDateTime()
                                        End If
                                    End Using
                                End If
                                ' If CloseCase reports failure, the status goes back to REOP.
                                If Not CaseObject.CloseCase(ReopenCloseDate) Then
                                    CaseObject.CaseStatus = fromCaseStatus
                                End If
                            End If
                        End If

                    ' From CLOS, going to OPEN or blank needs the host form not to be clearing the
                    ' case, and going to REOP needs a reopen reason.
                    Case "CLOS"
                        ' FindForm is cast to frmCaseInformation, so this branch expects the
                        ' screen to be hosted by that form.
                        If (toCaseStatus = "OPEN" Or toCaseStatus = "") AndAlso Not CType(FindForm, frmCaseInformation)._bClearingcase Then
                            ' Reverting to OPEN is allowed only for a case never reopened and a
                            ' user holding the named right. AndAlso means the right is not checked
                            ' when a reopen date exists, and success also clears the close date.
                            If CaseObject.ReOpenDate = DateTime.MinValue AndAlso CourtGlobal.CheckRights(CaseObject.ToBaseItem, "Set Case Status back to OPEN", "SetCaseStatusToOpen") Then
                                CaseObject.CaseCloseDate = DateTime.MinValue
                                CaseObject.CaseStatus = toCaseStatus
                            Else
                                'Throwing a msg box because if we allow them to change this to OPEN, then no one can find it again because there is no such thing as an open case
                                MessageBox.Show("You cannot set this case back to Open, you must Reopen it instead.", "Cannot Reset to Open", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                CaseObject.CaseStatus = fromCaseStatus
                            End If
                        ElseIf toCaseStatus = "REOP" Then
                            ' Whitespace-only reasons count as missing because of Trim. ReopenCase
                            ' is called with DateTime.MinValue and empty values, leaving the
                            ' choice of those to the case object.
                            If CaseObject.ReOpenReason.Trim = "" Then
                                'User did not enter a reopen reason
                                MessageBox.Show("You must enter a reopen reason before reopening the case!", "Enter Reopen Reason First", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                CaseObject.CaseStatus = fromCaseStatus
                            Else
                                CaseObject.ReopenCase(DateTime.MinValue, "", Nothing, Nothing, "")
                            End If
                        End If
                    ' From OPEN, choosing REOP is reverted, and choosing CLOS runs the close
                    ' checks.
                    Case "OPEN"
                        If toCaseStatus = "REOP" Then
                            CaseObject.CaseStatus = fromCaseStatus
                        ElseIf toCaseStatus = "CLOS" Then
                            ' The message names the outstanding process when there is one. The
                            ' confirmation is skipped entirely for auto-disposed cases, and unlike
                            ' the REOP path it has no explicit default button.
                            Dim msg As String = String.Empty
                            'there is an active process that is not seting to be closed.
                            If CaseObject.ActiveProcess Then
                                msg = "This case has an outstanding " + CaseObject.ActiveProcessDescription + ". Are you sure you wish to close this case?"
                            Else
                                msg = "Are you sure you wish to close this case?"
                            End If
                            'code added to hide the prompt for our jurisdictions when their rule disposes the charges automatically.
                            If Not CaseObject.AutoDisposed AndAlso MessageBox.Show(msg, "Confirm Case Close (" & CaseObject.ToString & ")", MessageBoxButtons.YesNo) = DialogResult.No Then
                                CaseObject.CaseStatus = fromCaseStatus
                            ElseIf Not CaseObject.AllChargesDisposed AndAlso CaseObject.CourtType IsNot Nothing AndAlso Not CaseObject.CourtType.AllowCloseCaseWithUndisposedCharges Then
                                'Added to stop the user from closing a case with undisposed charges.
                                MessageBox.Show("All charges must be disposed prior to closing the case.", "All Charges Not Disposed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                CaseObject.CaseStatus = fromCaseStatus
                            ElseIf fromCaseStatus = "REOP" Then
                                CaseObject.CaseStatus = toCaseStatus
                            Else
                                ' An existing close date is kept and otherwise the database's
                                ' current time is used. DispositionDate is then copied from
                                ' CaseCloseDate after CloseCase, so it reflects the date CloseCase
                                ' stored.
                                If CaseObject.CaseCloseDate = DateTime.MinValue Then
                                    CaseObject.CloseCase(CourtGlobal.Database.GetCurrentDateTime)
                                Else
                                    CaseObject.CloseCase(CaseObject.CaseCloseDate)
                                End If
                                CaseObject.DispositionDate = CaseObject.CaseCloseDate
                            End If
                        End If
                End Select
            End If
            ' This runs for every changed status, including reverted ones. The case is saved only
            ' if dirty, the combo is synced to the final status, and the shared event is raised.
            If CaseObject.IsDirty Then CaseObject.Save()
            luCaseStatus.SelectedValue = CaseObject.CaseStatus
            RaiseEvent CaseInformationChanged(Me, EventArgs.Empty)

        End If

    End Sub

    ''' <summary>
    ''' Lets the user choose which case charges a new reopen record covers, then saves that choice.
    ''' It does nothing without a reopen or when the case has no charges.
    ''' </summary>
    Private Sub SelectCharges(ByVal reopen As cCaseReopen)
        If reopen Is Nothing OrElse _case.CaseCharges.Count = 0 Then Exit Sub

        Dim existingCharges As New List(Of cCaseCharge)
        'This code assumes all charges carry forward if 0

        Using frm As New frmSearchCaseCharges(CaseObject)
            frm.ShowBondAmount = False
            frm.SelectionMode = frmSearchCaseCharges.eSelectionMode.Multiple
            frm.AllowSearchCase = False
            frm.Text = "Please choose the charges for which this reopen is applicable."
            For Each charge As cCaseCharge In existingCharges
                If _case.CaseCharges.Contains(charge.CaseChargeID) Then
                    frm.SelectedCharges.Add(charge)
                End If
            Next

            ' Chosen charges are added without duplicates. Cancelling leaves the list empty, so
            ' EditCaseCharges is skipped but both saves below still run.
            If frm.ShowDialog = DialogResult.OK Then
                For Each charge As cCaseCharge In frm.SelectedCharges
                    If Not existingCharges.Contains(charge) Then existingCharges.Add(charge)
                Next
            End If

        End Using

        ' The reopen's charge collection is saved before the reopen record itself.
        If existingCharges.Count > 0 Then reopen.EditCaseCharges(existingCharges)
        reopen.CaseReopenCaseCharges.Save()
        reopen.Save()
    End Sub
    ''' <summary>
    ''' Same flow as SelectCharges, but for case parties and the reopen's party collection.
    ''' </summary>
    Private Sub SelectParties(ByVal reopen As cCaseReopen)
        If reopen Is Nothing OrElse _case.CaseParties.Count = 0 Then Exit Sub

        Dim existingParties As New List(Of cCaseParty)
        'This code assumes all parties carry forward if 0

        Using frm As New frmSearchCaseParties(CaseObject)
            frm.SelectionMode = frmSearchCaseParties.eSelectionMode.Multiple
            frm.Text = "Please choose the parties for which this reopen is applicable."

            For Each party As cCaseParty In existingParties
                If _case.CaseParties.Contains(party.CasePartyID) Then
                    frm.SelectedParties.Add(party)
                End If
            Next

            If frm.ShowDialog = DialogResult.OK Then
                For Each party As cCaseParty In frm.SelectedParties
                    If Not existingParties.Contains(party) Then existingParties.Add(party)
                Next
            End If

        End Using
        If existingParties.Count > 0 Then reopen.EditCaseParties(existingParties)
        reopen.CaseReopenCasePartys.Save()
        reopen.Save()
    End Sub
    ''' <summary>
    ''' Handles changes to the Reopen Reason
    ''' </summary>
    ''' <param name="luReopenReason">lookup combo control reference</param>
    ''' <param name="e">standard event args</param>
    ''' <remarks></remarks>
    Private Sub HandleReopenReasonLookupChanged(ByVal luReopenReason As LookupComboBox, ByVal e As System.EventArgs) Handles _header.ReopenReasnLookupChanged

        ' The new reason is the lookup's SelectedValue and the old one the case field's original
        ' value; an unchanged reason, ignoring case, ends the handler.
        Dim toReason As String = luReopenReason.SelectedValue
        Dim fromReason As String = CaseObject.ToBaseItem.GetFieldOriginalValue("ReOpenReason").ToString
        If String.Compare(fromReason, toReason, True) = 0 Then Exit Sub

        ' A case with no reopen date is treated as reopening now, at the database's current time.
        Dim newReopenDate As DateTime = CaseObject.ReOpenDate
        If newReopenDate = DateTime.MinValue Then newReopenDate = CourtGlobal.Database.GetCurrentDateTime()
        ' Unlike the date handlers, this compares full date and time values, and a rejected reason
        ' reverts both the case field and the lookup's first entry.
        If newReopenDate > CourtGlobal.Database.GetCurrentDateTime() Then
            MessageBox.Show("Cannot set the reopen date to a future date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            CaseObject.ReOpenReason = fromReason
            luReopenReason.SelectedIndex = 0
            Exit Sub
        End If
        ' With no unclosed reopen, a non-empty reason acts by status: an OPEN case is refused, a
        ' REOP case is left alone, and a CLOS case is reopened as of the reopen date worked out
        ' above. An empty reason does nothing here.
        If CaseObject.CaseReopens.UnclosedReopensCount = 0 Then
            'When this reason is removed by the user, they are _Not_ allowing the system to clear the reopen dtm
            'for us.

            If toReason.Length > 0 Then
                'we can get here if a REOP happens and there is no reopen record.  Create one.
                Select Case CaseObject.CaseStatus
                    Case "OPEN"
                        MessageBox.Show("You cannot reopen an open case!", "Invalid Operation", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        CaseObject.ReOpenReason = fromReason
                    Case "REOP" ' do nothing if they already ReOpened
                    Case "CLOS"
                        CaseObject.ReOpenReason = toReason
                        CaseObject.ReopenCase(newReopenDate, "", Nothing, Nothing, "")
                End Select

            End If

        ElseIf CaseObject.CaseReopens.UnclosedReopensCount = 1 Then
            ' With one unclosed reopen, the reason is written to that record. Clearing it is
            ' refused while the case is REOP, and is otherwise left with no action.
            If toReason.Length > 0 Then
                CaseObject.CaseReopens.FindUnclosedRecord.ReopenReason = toReason
            ElseIf toReason.Length = 0 AndAlso CaseObject.CaseStatus = "REOP" Then
                MessageBox.Show("The case cannot have a status of ReOpened and not have a ReOpenReason", "Invalid Selection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                CaseObject.ReOpenReason = fromReason
            End If
        Else
            ' With more than one unclosed reopen, the user is sent to the reopen management dialog
            ' instead of changing a single record.
            Me.HandleManageReopens(CaseObject, System.EventArgs.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Handles event raised when Reopen History form is double clicked
    ''' </summary>
    ''' <param name="sender">reference to the case</param>
    ''' <param name="e">standard event args</param>
    ''' <remarks></remarks>
    Private Sub HandleManageReopens(ByVal sender As cCase, ByVal e As System.EventArgs) Handles _header.ManageReopens
        ' A missing sender falls back to the screen's case. If there is none, the user is told and
        ' no dialog opens.
        If sender Is Nothing Then
            If _case IsNot Nothing Then
                sender = _case
            Else
                MessageBox.Show("There is a problem with the case and the manage reopens could not be opened!", "Cannot Edit Re-Opens", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' The open-without-history check reads _case rather than sender, and the dialog is modal
        ' and disposed after it closes.
        If _case.CaseStatus = "OPEN" AndAlso _case.CaseReopens.Count() = 0 Then
            MessageBox.Show("This case has not been closed, cannot edit re-open reasons.", "Cannot Edit Re-Opens", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            Using frm As New frmEditReopens(sender)
                frm.ShowDialog()
            End Using
        End If

    End Sub
    ''' <summary>
    ''' Each add, change or remove in the case's party collection reloads the parties section; these
    ''' handlers follow _caseParties whenever it is reassigned.
    ''' </summary>
    Private Sub case_PartiesAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _caseParties.ChildAdded
        If _parties IsNot Nothing Then
            _parties.RefreshParties()
        End If
    End Sub

    Private Sub case_PartiesChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _caseParties.ChildChanged
        If _parties IsNot Nothing Then
            _parties.RefreshParties()
        End If
    End Sub
    Private Sub case_PartiesRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _caseParties.ChildRemoved
        If _parties IsNot Nothing Then
            _parties.RefreshParties()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the case saves a new child. Only reopen records act here, prompting for charges or
    ''' parties when the matching setting is on and the reopen has none yet.
    ''' </summary>
    Private Sub _case_NewChildSaved(ByVal sender As Object, ByVal e As SharedRemoting.ItemAddedEventArgs) Handles _case.NewChildSaved
        If TypeOf e.ItemAdded Is cCaseReopen Then
            ' The charges flag is taken from the global court type list by the case's CourtTypeID,
            ' not from the case's own presentation.
            If CourtGlobal.Globals.Settings.SelectChargesOnCaseReopen AndAlso CourtGlobal.Globals.CourtTypes(CaseObject.CourtTypeID).CourtTypePresentation.Charges AndAlso (TryCast(e.ItemAdded, cCaseReopen)).CaseReopenCaseCharges.Count = 0 AndAlso (TryCast(e.ItemAdded, cCaseReopen)).CaseReopenCaseCharges.Count = 0 Then
                SelectCharges(TryCast(e.ItemAdded, cCaseReopen))
            End If
            If CourtGlobal.Globals.Settings.SelectPartiesOnCaseReopen AndAlso (TryCast(e.ItemAdded, cCaseReopen)).CaseReopenCasePartys.Count = 0 AndAlso (TryCast(e.ItemAdded, cCaseReopen)).CaseReopenCasePartys.Count = 0 Then
                SelectParties(TryCast(e.ItemAdded, cCaseReopen))
            End If
        End If

    End Sub
    ''' <summary>
    ''' Any case property change except ModifyDate repaints the header. Changes to the first
    ''' plaintiff or defendant, the judge, or either attorney also reload the parties section, and
    ''' nothing runs before a header exists.
    ''' </summary>
    Private Sub case_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _case.PropertyChanged
        If _header IsNot Nothing Then
            If Not e.PropertyName = "ModifyDate" Then
                _header.Refresh()
            End If
            Select Case e.PropertyName
                Case "FirstDefendantID", "FirstPlaintiffID", "JudgeID", "PlaintiffAttorneyID", "DefendantAttorneyID"
                    If _parties IsNot Nothing Then _parties.RefreshParties()
            End Select

        End If

    End Sub
    ''' <summary>
    ''' Forwarded through the shared event with this screen as sender, so listeners get the screen
    ''' rather than the parties control.
    ''' </summary>
    Private Sub parties_ShowPartiesTab(ByVal sender As Object, ByVal e As System.EventArgs) Handles _parties.ShowPartiesTab
        RaiseEvent ShowPartiesTab(Me, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Unlike the parties and dockets handlers, this forwards the charges control's own sender.
    ''' </summary>
    Private Sub charges_ShowChargesTab(ByVal sender As Object, ByVal e As System.EventArgs) Handles _charges.ShowChargesTab
        RaiseEvent ShowChargesTab(sender, EventArgs.Empty)
    End Sub

    Private Sub dockets_ShowCaseDoccketsTab(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dockets.ShowCaseDocketsTab
        RaiseEvent ShowCaseDocketsTab(Me, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' This routine resizes all of the controls that are contained in the Left Content when the
    ''' case windows gets resized.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PartitionLeftContentControlsHeight()
        ' Splits the left panel's height evenly among its non-splitter sections, with each
        ' splitter set to 5 pixels and each section 5 pixels shorter than its share.
        Dim lcHeight As Integer = LeftContent.Height
        Dim numberOfSplitters As Integer = 0
        Dim numberOfOtherControls As Integer = 0
        Dim splitterHeight As Double = 0.0

        If Not LeftContent Is Nothing AndAlso LeftContent.Controls.Count > 0 Then
            For i As Integer = 0 To LeftContent.Controls.Count - 1
                Dim o As Control = LeftContent.Controls(i)
                numberOfSplitters += If(TypeOf o Is Splitter, 1, 0)
                numberOfOtherControls += If(TypeOf o Is Splitter, 0, 1)
            Next

            ' Floating-point division is used; for a 600 pixel panel with three sections and two
            ' splitters, each section gets 600 / 3 - 5 = 195 and each splitter 5, for 595 in
            ' total. The Fill-docked section is then sized by layout to the space left.
            splitterHeight = LeftContent.Height / numberOfOtherControls

            ' resize the LeftContent control collection..
            For i As Integer = 0 To LeftContent.Controls.Count - 1
                With LeftContent.Controls(i)
                    If TypeOf (LeftContent.Controls(i)) Is Splitter Then
                        .Height = 5
                    Else
                        .Height = CInt(splitterHeight - 5.0)
                    End If
                End With
            Next i
            LeftContent.Invalidate()
            LeftContent.Update()
        End If
    End Sub
#End Region


#End Region
    ''' <summary>
    ''' After Load the loading flag is False.
    ''' </summary>
    Private Sub ucGeneralScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _loading = True
        _loading = False
    End Sub


    ''' <summary>
    ''' Repartitions the left panel on every resize of this control; the right panel keeps its
    ''' sizes.
    ''' </summary>
    Private Sub ucGeneralScreen_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        PartitionLeftContentControlsHeight()
    End Sub

End Class
