' Hosts the editing surface for one case charge and implements IChargeDetails so a parent charges
' list can drive it. Assigning CaseCharge is the main entry point. It records whether all sibling
' charges were already disposed, caches the first defendant's party names and the court type,
' arranges the tabs through SetupDisplay and rebuilds the template-driven grids, which Load and
' Refresh rebuild again. Property-change events from the charge flow back in: status and statute
' codes re-run SetupDisplay, and disposition fields run CheckIfDisposed, which may offer to close
' the case. Citation and restitution child controls are created on first need and rebound for
' later charges, while sentencing controls are cached per sentencing format.
Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion
Imports FENRIZALib.Shared

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucChargeDetailsMuni
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements IChargeDetails

    ''' <summary>
    ''' Prefix for template keys in SetupGrids. The court type code, "Default" or nothing is
    ''' appended to it, and the second grid adds a "2" after it.
    ''' </summary>
    Private _baseTemplateType As String = "InitialCaseCharge"

    ''' <summary>
    ''' Declared WithEvents so that any change to the defendant's names, whether an item added,
    ''' removed or changed, re-runs RepopulatePartyNameDropdowns. Reassigning the field moves those
    ''' handlers to the new collection.
    ''' </summary>
    Dim WithEvents _PartyNames As cPartyNames = Nothing
    Dim _ChargePhase As String = String.Empty
    ''' <summary>
    ''' While true, a tab change does not save the charge and the sentencing-tab check is skipped.
    ''' </summary>
    Dim _Loading As Boolean = False
    Private WithEvents _ucRestitution As ucCaseRestitution = Nothing
    Private WithEvents _ucCitationViewer As ucCitationViewer = Nothing
    ''' <summary>
    ''' Holds the same object as ClassObject after the CaseCharge setter runs. It is declared
    ''' WithEvents so the charge's citation, status and disposition events reach this control.
    ''' </summary>
    Private WithEvents _selectedCharge As cCaseCharge = Nothing
    Dim _sentencing As ISentencing = Nothing
    Dim _courtType As cCourtType = Nothing
    Dim _CaseCharges As cCaseCharges = Nothing
    ''' <summary>
    ''' True when the charge had a blank offender number at the moment the control loaded.
    ''' </summary>
    Dim _offenderNumberNotSetOnLoad As Boolean = False
    Private WithEvents _reopenControl As ucCaseChargeReopen = Nothing
    ''' <summary>
    ''' Baseline for CheckIfDisposed. The close-case prompt appears only when "all charges disposed"
    ''' changes from this value to true.
    ''' </summary>
    Dim _ChargesDisposedPrevious As Boolean = False
    ''' <summary>
    ''' Cache of sentencing controls keyed by sentencing format string. Both GetSentencingControl
    ''' overloads share it, so each format gets one control per instance of this class.
    ''' </summary>
    Private _ucSentencingCollection As New Dictionary(Of String, ISentencing)

    Sub New(ByVal pcCaseCharge As cCaseCharge)
        ' The base single-item control receives the charge's base item, which makes it available
        ' through ClassObject.
        MyBase.New(pcCaseCharge.ToBaseItem())

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitComponent() call.
        If pcCaseCharge.ParentCaseCharges.ParentCase.FirstDefendant Is Nothing = False Then
            ' Party names are taken only when both the first defendant and its party exist.
            ' Otherwise the field stays Nothing.
            If pcCaseCharge.ParentCaseCharges.ParentCase.FirstDefendant.Party Is Nothing = False Then
                _PartyNames = pcCaseCharge.ParentCaseCharges.ParentCase.FirstDefendant.Party.PartyNames
            End If
        End If

        ' Attaches to an event raised on the frmCaseInformation type rather than on a form
        ' instance. The Disposed handler removes this subscription; without that, the event would
        ' keep this control reachable after it is closed.
        AddHandler frmCaseInformation.FocusCitationField, AddressOf FocusCitationField

        ' Kept separately from the charge so that the grid setup and GetSentencingControl can
        ' check for a parent collection even before CaseCharge is assigned.
        _CaseCharges = pcCaseCharge.ParentCaseCharges
    End Sub

    ''' <summary>
    ''' A Shadows auto-property has its own storage. Setting Name through IChargeDetails does not
    ''' rename the underlying control.
    ''' </summary>
    Public Shadows Property Name As String Implements IChargeDetails.Name

    Public Overloads Sub SuspendLayoutCall() Implements IChargeDetails.SuspendLayoutCall
        MyBase.SuspendLayout()
    End Sub

    Public Overloads Sub ResumeLayoutCall() Implements IChargeDetails.ResumeLayoutCall
        MyBase.ResumeLayout()
    End Sub

    Public Overloads Sub ResumeLayoutCall(ByVal performLayout As Boolean) Implements IChargeDetails.ResumeLayoutCall
        MyBase.ResumeLayout(performLayout)
    End Sub

    ''' <summary>
    ''' Passes straight through to the base Dock so that the interface member and the control's
    ''' docking stay the same value.
    ''' </summary>
    Public Overrides Property Dock() As System.Windows.Forms.DockStyle Implements IChargeDetails.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal value As System.Windows.Forms.DockStyle)
            MyBase.Dock = value
        End Set
    End Property

    ''' <summary>
    ''' After the base repaint, the question grids are rebuilt from their templates so they reflect
    ''' the charge's current sentencing and prosecutor recommendation objects.
    ''' </summary>
    Public Overrides Sub Refresh() Implements IChargeDetails.Refresh
        MyBase.Refresh()
        SetupGrids()
        SetupProsecutorRecommendationGrid()
    End Sub

    Private Sub SetupGrids()
        ' Nothing is rebuilt until a parent collection, a selected charge and its case all exist.
        ' Before CaseCharge is assigned, this method does nothing.
        If _CaseCharges IsNot Nothing AndAlso _selectedCharge IsNot Nothing AndAlso _selectedCharge.ParentCase IsNot Nothing Then

            ' Templates are looked up from most to least specific. With court type code "X", the
            ' keys tried are "InitialCaseChargeX", then "InitialCaseChargeDefault", then
            ' "InitialCaseCharge".
            Dim myTemplate As cTemplate = Globals.Templates.GetByTemplateKey(_baseTemplateType & _selectedCharge.ParentCase.CourtTypeCode)

            If myTemplate Is Nothing = True Then
                myTemplate = Globals.Templates.GetByTemplateKey(_baseTemplateType & "Default")
            End If

            If myTemplate Is Nothing = True Then
                myTemplate = Globals.Templates.GetByTemplateKey(_baseTemplateType)
            End If

            ' When none of the three keys exists, both grids are hidden, a message is shown and
            ' the method returns before qa2 is configured.
            If myTemplate Is Nothing = True Then
                qa1.Visible = False
                qa2.Visible = False
                MessageBox.Show("There are no Templates setup to handle this Charge Sentencing.")
                Exit Sub
            End If
            ' The grid receives a delegate it can use to open the sentence-status dialog for a
            ' charge. See ShowSentenceStatusForm.
            qa1.SetShowSentenceStatusFormDelegate(AddressOf Me.ShowSentenceStatusForm)
            ' The grid's first row is hidden on every rebuild.
            qa1.Rows(0).Visible = False
            qa1.TemplateKey = myTemplate.TemplateKey
            qa1.CourtTypeCode = _selectedCharge.ParentCase.CourtTypeCode
            ' Source objects are cleared before the charge and its current sentencing are added,
            ' so a rebuild never binds to the objects of a previously shown charge.
            qa1.SourceObjects.Clear()
            qa1.SourceObjects.Add(_selectedCharge)
            qa1.SourceObjects.Add(_selectedCharge.CurrentSentencing)
            qa1.ReadOnly = Me.ReadOnly
            ' RebuildQA runs only after the template key, court type, source objects and read-only
            ' flag are set, so it builds against the new configuration.
            qa1.RebuildQA(False)

            myTemplate = Nothing
            ' The second grid uses the same fallback with "2" inserted. Court type "X" tries
            ' "InitialCaseCharge2X", "InitialCaseCharge2Default" and then "InitialCaseCharge2".
            myTemplate = Globals.Templates.GetByTemplateKey(_baseTemplateType & "2" & _selectedCharge.ParentCase.CourtTypeCode)

            If myTemplate Is Nothing = True Then
                myTemplate = Globals.Templates.GetByTemplateKey(_baseTemplateType & "2Default")
            End If

            If myTemplate Is Nothing = True Then
                myTemplate = Globals.Templates.GetByTemplateKey(_baseTemplateType & "2")
            End If

            ' A missing second template hides only qa2, with no message. The first grid stays as
            ' configured above.
            If myTemplate Is Nothing = True Then
                qa2.Visible = False
                Exit Sub
            End If

            qa2.SetShowSentenceStatusFormDelegate(AddressOf Me.ShowSentenceStatusForm)
            qa2.Rows(0).Visible = False
            qa2.TemplateKey = myTemplate.TemplateKey
            qa2.CourtTypeCode = _selectedCharge.ParentCase.CourtTypeCode
            qa2.SourceObjects.Clear()
            qa2.SourceObjects.Add(_selectedCharge)
            qa2.SourceObjects.Add(_selectedCharge.CurrentSentencing)
            qa2.ReadOnly = Me.ReadOnly
            qa2.RebuildQA(False)
        End If
    End Sub

    ''' <summary>
    ''' Builds the prosecutor-recommendation grid with the same three-step key fallback as
    ''' SetupGrids, using the "ProsecutorRecommendation" prefix. Its only source object is the
    ''' charge's current prosecutor recommendation. It gets no sentence-status delegate and no court
    ''' type code.
    ''' </summary>
    Private Sub SetupProsecutorRecommendationGrid()
        Dim BaseTemplatePref As String = "ProsecutorRecommendation"

        If _CaseCharges IsNot Nothing AndAlso _selectedCharge IsNot Nothing AndAlso _selectedCharge.ParentCase IsNot Nothing Then

            Dim myTemplatePR As cTemplate = Globals.Templates.GetByTemplateKey(BaseTemplatePref & _selectedCharge.ParentCase.CourtTypeCode)

            If myTemplatePR Is Nothing = True Then
                myTemplatePR = Globals.Templates.GetByTemplateKey(BaseTemplatePref & "Default")
            End If

            If myTemplatePR Is Nothing = True Then
                myTemplatePR = Globals.Templates.GetByTemplateKey(BaseTemplatePref)
            End If

            ' When no key matches, only this grid is hidden and the user is told. The sentencing
            ' grids are left alone.
            If myTemplatePR Is Nothing = True Then
                qaProc.Visible = False
                MessageBox.Show("There are no Templates setup to handle this Prosecutor Recommendation.")
                Exit Sub
            End If
            qaProc.Rows(0).Visible = False

            qaProc.TemplateKey = myTemplatePR.TemplateKey
            qaProc.SourceObjects.Clear()
            qaProc.SourceObjects.Add(_selectedCharge.CurrentProsecutorRecommendation)
            qaProc.ReadOnly = Me.ReadOnly
            qaProc.RebuildQA(False)
        End If
    End Sub

    ''' <summary>
    ''' Reads whether the current user holds the "EditChargeIdentifierFields_Initial" right. The
    ''' CaseCharge setter calls this, and so do the focus handlers of the charge-degree lookups.
    ''' </summary>
    Public Sub SetChargeIdentifierFieldsEnabled()
        Dim myEdit As Boolean = CurrentUser.Rights.CanAccess("EditChargeIdentifierFields_Initial")

    End Sub

    ''' <summary>
    ''' Handler for the frmCaseInformation FocusCitationField event. The request is forwarded only
    ''' once a citation viewer exists, so it is ignored before the first citation is shown.
    ''' </summary>
    Private Sub FocusCitationField(ByVal sender As String)
        If _ucCitationViewer IsNot Nothing Then
            _ucCitationViewer.FocusCitationField(sender)
        End If
    End Sub

    ''' <summary>
    ''' The charge is saved first, and then the viewer is rebound to the charge's Citation property,
    ''' so the viewer shows whatever citation the saved charge now references. Copying stays turned
    ''' off after every rebind.
    ''' </summary>
    Private Sub _ucCitationViewer_CitationChanged(ByVal NewCitation As cCitation, ByVal e As EventArgs) Handles _ucCitationViewer.CitationChanged
        CaseCharge.Save()
        If _ucCitationViewer IsNot Nothing Then
            _ucCitationViewer.CurrentCitation = CaseCharge.Citation

            _ucCitationViewer.CitationControl.CopyAvailable = False
        End If
    End Sub

    ''' <summary>
    ''' Links a newly added citation, and its docket when one comes with it, to this charge's case.
    ''' It then makes sure a viewer exists, recomputes whether the citations tab is shown and
    ''' refreshes the display through DisplayCitation.
    ''' </summary>
    Public Sub HandleCitationAdded(ByVal sender As Object, ByVal e As CitationAddedEventArgs)
        Try
            If Not CaseCharge.ParentCase.Citations.Contains(e.Citation) Then
                'Adds the citation to the collection of citations for the current case. The add method automatically adds the citation to the database.
                CaseCharge.ParentCase.Citations.Add(e.Citation)
                'Adjusts the CaseID of the citation to be equal to the current CaseID-necessary because the citation may have been added to a different case than the current one.
                e.Citation.CaseID = CaseCharge.CaseID
                e.Citation.Save()
            End If
            ' The docket is attached only when the case does not already hold it and the event
            ' actually carries one. It is then re-pointed to this case and saved.
            If CaseCharge.ParentCase.CaseDockets.Contains(e.CaseDocket) = False Then
                If e.CaseDocket IsNot Nothing Then
                    CaseCharge.ParentCase.CaseDockets.Add(e.CaseDocket)
                    e.CaseDocket.CaseID = CaseCharge.CaseID
                    e.CaseDocket.Save()
                End If
            End If
            ' The viewer is created once, for the first citation. Later calls reuse it, and
            ' DisplayCitation rebinds it to the charge's current citation.
            If _ucCitationViewer Is Nothing = True Then
                _ucCitationViewer = New ucCitationViewer(e.Citation, CaseCharge.ParentCase, CaseCharge)
                _ucCitationViewer.Dock = DockStyle.Fill
                _ucCitationViewer.ReadOnly = Me.ReadOnly
                _ucCitationViewer.CitationControl.CopyAvailable = False
                Me.pnlCitations.Controls.Add(_ucCitationViewer)
            End If
            ' The citations tab is shown when the current phase statute requires a citation or the
            ' charge already has one. With no current phase statute, it is hidden.
            If CaseCharge.CurrentPhaseStatute IsNot Nothing Then
                Me.utcCharge.Tabs("citations").Visible = CaseCharge.CurrentPhaseStatute.CitationRequired OrElse CaseCharge.Citation IsNot Nothing
            Else
                Me.utcCharge.Tabs("citations").Visible = False
            End If
            'Populates the case charge citation object
            DisplayCitation()
        Catch ex As Exception
            ' Rethrows the original exception unchanged, keeping its stack, so the caller sees the
            ' failure from the citation or docket save.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' After a citation is removed, the citations tab visibility is recomputed with the same rule
    ''' as HandleCitationAdded. The Delete flag does not affect the result.
    ''' </summary>
    Public Sub HandleCitaitonRemoved(ByVal sender As Object, ByVal Delete As Boolean)
        If CaseCharge.CurrentPhaseStatute Is Nothing Then
            Me.utcCharge.Tabs("citations").Visible = False
        Else
            Me.utcCharge.Tabs("citations").Visible = CaseCharge.CurrentPhaseStatute.CitationRequired OrElse CaseCharge.Citation IsNot Nothing
        End If
    End Sub

    ''' <summary>
    ''' Gets The Collection of Case Charges that is being Viewed by the Case Charges Control
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Gets The Collection of Case Charges that is being Viewed by the Case Charges Control</remarks>
    ''' <returns></returns>
    Public ReadOnly Property CaseCharges() As cCaseCharges
        Get
            ' Comes from the charge's own parent collection, not from the _CaseCharges field set
            ' in the constructor. The two differ if a charge from another collection is assigned.
            Return CaseCharge.ParentCaseCharges
        End Get
    End Property

    ''' <summary>
    ''' Gets or Sets the Case Charge that this Control displays/Edits/Views
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    Public Shadows Property CaseCharge() As cCaseCharge Implements IChargeDetails.CaseCharge
        Get
            ' The charge is stored in the base class ClassObject. The setter also copies it into
            ' _selectedCharge so that its events are handled here.
            Return ClassObject
        End Get
        Set(ByVal value As cCaseCharge)
            ' ClassObject must be set before SetAllDisposed, because that method reads the new
            ' charge's sibling charges through Me.CaseCharge.
            ClassObject = value
            _selectedCharge = value

            ' Records the disposed state of the new charge's siblings, so CheckIfDisposed prompts
            ' only if a later edit makes all of them disposed.
            SetAllDisposed()

            'Sets the allowecodes properties of all the Dropdowns to reflect the type of defendant on the case.
            SetAllowedCodesInChargeQualifierLookupComboBoxes(value)
            Dim myCase As cCase = Nothing
            If _selectedCharge Is Nothing = False Then
                If _selectedCharge.ParentCaseCharges Is Nothing = False Then
                    myCase = _selectedCharge.ParentCaseCharges.ParentCase
                End If
            End If
            ' Party names come from the case's first defendant only when the case, the defendant
            ' and the party all exist. In every other case the field is cleared, which also
            ' detaches the WithEvents handlers from the previous charge's names.
            If myCase Is Nothing = False AndAlso _selectedCharge.ParentCaseCharges.ParentCase.FirstDefendant Is Nothing = False AndAlso _selectedCharge.ParentCaseCharges.ParentCase.FirstDefendant.Party Is Nothing = False Then
                _PartyNames = myCase.FirstDefendant.Party.PartyNames
            Else
                _PartyNames = Nothing
            End If

            ' Passing False keeps the currently selected tab instead of jumping to the tab for the
            ' charge's phase.
            SetupDisplay(False)
            If myCase Is Nothing = False Then
                _courtType = myCase.CourtType
            Else
                _courtType = Nothing
            End If
            myCase = Nothing
            SetChargeIdentifierFieldsEnabled()

            ' The grids are rebuilt last, after the charge, the case and the court type are in
            ' place, because they read the selected charge's parent case and court type code.
            SetupGrids()
            SetupProsecutorRecommendationGrid()
        End Set
    End Property

    ''' <summary>
    ''' Resets the baseline to False, then sets it to the current AllChargesDisposed value only when
    ''' the charge, its parent collection, the parent case and the case's court type all exist.
    ''' </summary>
    Private Sub SetAllDisposed()
        _ChargesDisposedPrevious = False
        If Me.CaseCharge IsNot Nothing Then
            If Me.CaseCharge.ParentCaseCharges IsNot Nothing Then
                If Me.CaseCharge.ParentCaseCharges.ParentCase IsNot Nothing Then
                    If Me.CaseCharge.ParentCaseCharges.ParentCase.CourtType IsNot Nothing Then
                        Dim str As String = Me.CaseCharge.ParentCase.CourtType.CourtType

                        _ChargesDisposedPrevious = Me.CaseCharge.ParentCaseCharges.AllChargesDisposed
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks to close the case when an edit makes every charge disposed. The prompt needs four
    ''' things at once: the court type sets CloseCaseIfChargesDisposed, the case is still open, all
    ''' charges are now disposed, and they were not disposed at the previous check. For example, a
    ''' baseline of False and a result of True prompts once. The baseline then becomes True, so
    ''' later edits do not ask again until some charge becomes undisposed.
    ''' </summary>
    Private Sub CheckIfDisposed()
        If Me.CaseCharge IsNot Nothing Then
            If Me.CaseCharge.ParentCaseCharges IsNot Nothing Then
                If Me.CaseCharge.ParentCase IsNot Nothing Then
                    Dim ChargesDisposed As Boolean = Me.CaseCharge.ParentCaseCharges.AllChargesDisposed
                    If Me.CaseCharge.ParentCase.CourtType.CloseCaseIfChargesDisposed = True Then
                        If Not Me.CaseCharge.ParentCase.IsClosed Then
                            If ChargesDisposed = True Then
                                If ChargesDisposed <> _ChargesDisposedPrevious Then
                                    If MessageBox.Show("All charges have been disposed, do you wish to close the case?", "Close Case", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                        ' The charge is saved before closing, so the close acts on
                                        ' the persisted disposition. The closing date comes from
                                        ' the charge collection.
                                        Me.CaseCharge.Save()
                                        Me.CaseCharge.ParentCaseCharges.ParentCase.CloseCase(Me.CaseCharge.ParentCaseCharges.GetDateForCaseClosing())
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The baseline is updated whether or not the user agreed, and also when
                    ' closing does not apply, so answering No is not asked again for the same
                    ' state.
                    _ChargesDisposedPrevious = ChargesDisposed
                End If
            End If
        End If
    End Sub
    Private Sub SetAllowedCodesInChargeQualifierLookupComboBoxes(ByVal pcharge As cCaseCharge)

    End Sub

    ''' <summary>
    ''' The three statute properties read straight through to the current charge. Each throws if no
    ''' charge is assigned.
    ''' </summary>
    Public ReadOnly Property InitialStatute() As cStatute
        Get
            Return CaseCharge.InitialStatute
        End Get
    End Property

    Public ReadOnly Property ProsecutorStatute() As cStatute
        Get
            Return CaseCharge.ProsecutorStatute
        End Get
    End Property

    Public ReadOnly Property CourtStatute() As cStatute
        Get
            Return CaseCharge.CourtStatute
        End Get
    End Property

    Public ReadOnly Property PartyNames() As cPartyNames
        Get
            Return _PartyNames
        End Get
    End Property

    Public ReadOnly Property Loading() As Boolean
        Get
            Return _Loading
        End Get
    End Property

    ''' <summary>
    ''' Returns the party for the Interested Party - Impoundment Vehicle - Lien holder DDL
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    Public ReadOnly Property ImpondmentLienHolder() As cParty
        Get
            Return CaseCharge.ImpoundmentLienHolder
        End Get
    End Property
    ''' <summary>
    ''' Returns the party for the Interested Party - Impoundment Vehicle - Owner DDL
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    Public ReadOnly Property ImpondmentOwner() As cParty
        Get
            Return CaseCharge.ImpoundmentOwner
        End Get
    End Property

    Public ReadOnly Property CaseParties() As cCaseParties
        Get
            ' Returns the case's parties with judges excluded, as filtered by GetNonJudgeParties.
            Return CaseCharge.ParentCase.CaseParties.GetNonJudgeParties()
        End Get
    End Property

    ''' <summary>
    ''' Selects a tab by its position in utcCharge. SetupDisplay uses it to map a charge phase to a
    ''' tab.
    ''' </summary>
    Private Sub SelectTab(ByVal index As Integer)
        utcCharge.SelectedTab = utcCharge.Tabs.Item(index)
    End Sub

    ''' <summary>
    ''' Detaches this control from the charge's citation events, from the frmCaseInformation event
    ''' and from its child controls. Otherwise the charge and the shared event would keep references
    ''' to a disposed control.
    ''' </summary>
    Private Sub ucCaseCharge_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If ClassObject IsNot Nothing Then
            RemoveHandler DirectCast(ClassObject, cCaseCharge).CitationAdded, AddressOf HandleCitationAdded
            RemoveHandler DirectCast(ClassObject, cCaseCharge).CitationRemoved, AddressOf HandleCitaitonRemoved
        End If
        RemoveHandler frmCaseInformation.FocusCitationField, AddressOf FocusCitationField
        _PartyNames = Nothing
        _ucRestitution = Nothing
        _ucCitationViewer = Nothing
    End Sub

    Private Sub ucCaseCharge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _Loading = True
        _Loading = False
        EnableDisableSentencingTab()

        ' True when the offender number is empty or only whitespace at load time.
        _offenderNumberNotSetOnLoad = CaseCharge.OBTSNumber.Trim = String.Empty

        ' The grids are built again at load time. The control's ReadOnly state at this point is
        ' copied into each grid.
        SetupGrids()
        SetupProsecutorRecommendationGrid()
    End Sub

    Private Sub ucChargeDetailsMuni_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReadOnlyChanged
    End Sub

    ''' <summary>
    ''' Lays out the tabs for the current charge: restitution availability, an optional jump to the
    ''' phase tab, a restitution collection that always exists, and citation tab visibility. With no
    ''' charge, the whole control is disabled.
    ''' </summary>
    Private Sub SetupDisplay(Optional ByVal bDoTabChange As Boolean = True)
        RepopulatePartyNameDropdowns()

        ' A temporary charge cannot open the restitution tab.
        If CaseCharge IsNot Nothing Then Me.utcCharge.Tabs.Item("restitution").Enabled = Not CaseCharge.Temporary
        If CaseCharge IsNot Nothing Then
            Me.Enabled = True

            If bDoTabChange = True Then
                ' Each phase code maps to a fixed tab position: "I" to 0, "P" to 1, "C" to 2 and
                ' "S" to 3. Any other code falls back to the first tab.
                Select Case CaseCharge.ChargePhase
                    Case "I"
                        SelectTab(0)
                    Case "P"
                        SelectTab(1)
                    Case "C"
                        SelectTab(2)
                    Case "S"
                        SelectTab(3)
                    Case Else
                        SelectTab(0)
                End Select
            End If

            EnableDisableSentencingTab()

            'Following statement is to make sure that the Restitution collection is always initialized
            If CaseCharge.Restitution Is Nothing Then
                ' The restitution object is given empty constructor arguments, and its detail
                ' collection is emptied, so the restitution control always receives an empty but
                ' usable collection.
                CaseCharge.Restitution = New cRestitution(Nothing, Nothing)
                CaseCharge.Restitution.RestitutionDetails.DeleteAllItemsInCollection(False)
            End If

            ' The restitution control is built once, with the current ReadOnly state, and rebound
            ' to each later charge. Its ReadOnly is not updated on rebinding.
            If _ucRestitution Is Nothing Then
                pnlRestitution.Controls.Clear()
                _ucRestitution = New ucCaseRestitution(CaseCharge, Nothing)

                _ucRestitution.ReadOnly = Me.ReadOnly

                _ucRestitution.Dock = DockStyle.Fill
                Me.pnlRestitution.Controls.Add(_ucRestitution)
            Else
                _ucRestitution.CaseCharge = CaseCharge
            End If

            Me.utcCharge.Tabs.Item("restitution").Visible = True

            If CaseCharge.CurrentPhaseStatute IsNot Nothing Then

                ' The else branch below runs after this line. When the statute does not require a
                ' citation, the tab ends up hidden and titled "Citation" even if a citation is
                ' attached. Only a required citation leads to DisplayCitation here.
                Me.utcCharge.Tabs.Item("citations").Visible = CaseCharge.CurrentPhaseStatute.CitationRequired OrElse CaseCharge.Citation IsNot Nothing
                If CaseCharge.CurrentPhaseStatute.CitationRequired Then
                    DisplayCitation()
                Else
                    Me.utcCharge.Tabs.Item("citations").Text = "Citation"
                    Me.utcCharge.Tabs.Item("citations").Visible = False
                End If
            Else
                Me.utcCharge.Tabs.Item("citations").Visible = False
            End If
        Else
            Me.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Ensures the charge has a citation and shows it. If the charge has none, a new citation is
    ''' created with the case ID and the initial statute ID, saved to obtain its ID, linked to the
    ''' charge by CitationID and added to the case's citations unless already present. The tab title
    ''' then shows the citation number, and the viewer is created or rebound.
    ''' </summary>
    Public Sub DisplayCitation()
        Try
            If Not CaseCharge Is Nothing Then
                If CaseCharge.Citation Is Nothing Then
                    Dim pCitation As New cCitation(Globals.Database, Globals)
                    pCitation.CaseID = CaseCharge.ParentCase.CaseID
                    pCitation.StatuteID = CaseCharge.InitialStatuteID
                    pCitation.Save()
                    ' The charge is linked by ID, so CaseCharge.Citation below resolves to the
                    ' citation just saved.
                    CaseCharge.CitationID = pCitation.CitationID

                    If CaseCharge.ParentCase IsNot Nothing Then
                        If Not CaseCharge.ParentCase.Citations.Contains(CaseCharge.CitationID) Then
                            CaseCharge.ParentCase.Citations.Add(pCitation)
                        End If
                    End If
                End If



                If Not CaseCharge.Citation Is Nothing Then
                    Me.utcCharge.Tabs.Item("citations").Text = "Citation " & CaseCharge.Citation.CitationNumber
                    If _ucCitationViewer Is Nothing = True Then
                        _ucCitationViewer = New ucCitationViewer(CaseCharge.Citation, CaseCharge.ParentCase, CaseCharge)
                        _ucCitationViewer.Dock = DockStyle.Fill
                        _ucCitationViewer.ReadOnly = Me.ReadOnly
                        _ucCitationViewer.CitationControl.CopyAvailable = False
                        Me.pnlCitations.Controls.Add(_ucCitationViewer)
                    Else
                        ' An existing viewer is rebound to the current charge, its case and its
                        ' citation. This is how one viewer serves successive charges.
                        _ucCitationViewer.CaseCharge = CaseCharge
                        _ucCitationViewer.ParentCase = CaseCharge.ParentCase
                        _ucCitationViewer.CurrentCitation = CaseCharge.Citation
                        _ucCitationViewer.CitationControl.CopyAvailable = False
                    End If
                Else
                    ' This branch runs only when the charge still has no citation after the
                    ' creation step above.
                    Me.utcCharge.Tabs.Item("citations").Text = "No Citation Added "
                End If
            End If
        Catch ex As Exception
            ' Any failure is replaced by an ApplicationException that names the charge, its ID
            ' and, when the parent form is frmCaseInformation, the current case string.
            Dim strCase As String = ""
            If TypeOf Me.ParentForm Is frmCaseInformation Then
                strCase = "for Case " & CType(Me.ParentForm, frmCaseInformation).CurrentCaseString()
            End If
            Throw New ApplicationException("Could not Load Citation Control For Case Charge: " & CaseCharge.ToString & " ID#" & CaseCharge.ID & strCase)
        End Try
    End Sub

    Private Sub txtRestitutionAmount_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub pttProsecutorChargeStatus_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) _
    Handles _ClassObject.PropertyChanged
        ' Only changes to the two charge statuses and the initial and court statute codes trigger
        ' a layout refresh. The names are compared case-sensitively.
        If String.Compare(e.PropertyName, "ProsecutorChargeStatus") = 0 Or String.Compare(e.PropertyName, "CourtChargeStatus") = 0 Or String.Compare(e.PropertyName, "InitialStatuteCode") = 0 Or String.Compare(e.PropertyName, "CourtStatuteCode") = 0 Then

            ' Setting the prosecutor status to "C" (case-insensitive) opens the consolidation
            ' dialog. On OK, the target case is opened and the display is not refreshed.
            If String.Compare(e.PropertyName, "ProsecutorChargeStatus") = 0 AndAlso String.Compare(CaseCharge.ProsecutorChargeStatus, "C", True) = 0 Then
                Using f As New frmConsolidateCases(CaseCharge.ParentCase)
                    If f.ShowDialog() = DialogResult.OK Then
                        CourtGlobal.HandleToMainForm.OpenSingleCase(f.TargetCaseID)
                        Exit Sub
                    End If
                End Using
            End If
            ' The layout is recomputed without changing the tab, so citation and restitution
            ' visibility follow the new status or statute.
            SetupDisplay(False)
        End If
    End Sub

    ''' <summary>
    ''' Normalises fractional GUI entries on a 360-day year of 30-day months. Fractional years
    ''' become months, fractional months become days, and the day total becomes whole. Example: yrs
    ''' 1, months 2.5, days 3. The years stay 1. Half a month becomes 15 days and months becomes 2.
    ''' The days total is 18, the test value is 18 − 3 + 15 = 30, which is above 0.5, so days
    ''' becomes 18. Result: 1, 2, 18.
    ''' </summary>
    Private Sub GetGUIValues(ByRef yrs As Decimal, ByRef months As Decimal, ByRef days As Decimal)
        Dim iYearDays As Integer = 360
        Dim iMonthDays As Integer = 30
        Dim years, months_rem, days_rem As Decimal
        ' Only a fractional year spills into months. For a whole year, months_rem keeps its
        ' default of zero.
        If Math.Ceiling(yrs) - yrs > 0 Then
            'Get Integer for years
            years = CInt(Math.Floor(yrs))
            months_rem = (yrs - Math.Floor(yrs)) * iYearDays / iMonthDays
        Else
            years = yrs
        End If

        If (months + months_rem) - Math.Floor(months + months_rem) > 0 Then
            days_rem = ((months + months_rem) - Math.Floor(months + months_rem)) * iMonthDays
            months_rem = CInt(Math.Floor(months + months_rem))
        Else
            months_rem = months + months_rem
        End If

        Dim int_days As Integer = 0
        If (Math.Ceiling(days + days_rem) - days + days_rem) > 0.5 Then
            int_days = CInt(Math.Floor(days + days_rem))
        Else
            int_days = CInt(Math.Ceiling(days + days_rem))
        End If

        yrs = years
        months = months_rem
        days = int_days
    End Sub
    ''' <summary>
    ''' Rebalances a duration into years, months and days by converting everything to days (360 per
    ''' year, 30 per month) and splitting it again. Example: 1 year, 14 months, 5 days gives 785
    ''' days. Then 785 mod 30 = 5 days, (780 mod 360) / 30 = 2 months, and (785 − 5 − 60) / 360 = 2
    ''' years. Result: 2, 2, 5.
    ''' </summary>
    Private Sub GetCalculatedValues(ByRef yrs As Decimal, ByRef months As Decimal, ByRef days As Decimal)
        Dim iYearDays As Integer = 360
        Dim iMonthDays As Integer = 30

        Dim total_days As Decimal
        total_days = (yrs * iYearDays) + (months * 30) + days
        Dim pyears, pmonths, pdays As Decimal
        pyears = 0
        pmonths = 0
        pdays = 0

        pdays = total_days Mod iMonthDays

        pmonths = ((total_days - pdays) Mod iYearDays) / iMonthDays

        pyears = (total_days - pdays - (pmonths * iMonthDays)) / iYearDays

        Dim int_days As Integer = 0
        ' Fractional days round to the nearer whole day, with a half rounding up. For 5.3, the
        ' ceiling gap is 0.7, so the result is 5. For 5.6, the gap is 0.4, so the result is 6.
        ' Whole values are unchanged.
        If (Math.Ceiling(pdays) - pdays) > 0.5 Then
            int_days = CType(Math.Floor(pdays), Integer)
        Else
            int_days = CType(Math.Ceiling(pdays), Integer)
        End If

        yrs = CType(pyears, Decimal)
        months = CType(pmonths, Decimal)
        days = CType(int_days, Decimal)
    End Sub


    ''' <summary>
    ''' Turns credit-time-served entries into total hours on the charge, counting 360-day years,
    ''' 30-day months and 24-hour days. Example: 1.5 years, 2 months, 3 days. Half a year adds 6
    ''' months, so the values are 1 year, 8 months and 3 days. That gives 1 × 8640 + 8 × 720 + 3 ×
    ''' 24 = 14472 hours. A missing text box counts as zero.
    ''' </summary>
    Private Sub CalculateOBTSServedValues(ByVal tTextBoxYears As System.Windows.Forms.TextBox, ByVal tTextBoxMonths As System.Windows.Forms.TextBox, ByVal tTextBoxDays As System.Windows.Forms.TextBox)
        Dim tyears_rem, tmonths_rem As Decimal
        Try
            Dim pyears, pmonths, pdays As Decimal
            pyears = 0
            pmonths = 0
            pdays = 0
            If tTextBoxYears Is Nothing = False Then
                pyears = CDecFromString(tTextBoxYears.Text)
            End If
            If tTextBoxMonths Is Nothing = False Then
                pmonths = CDecFromString(tTextBoxMonths.Text)
            End If
            If tTextBoxDays Is Nothing = False Then
                pdays = CDecFromString(tTextBoxDays.Text)
            End If

            Dim iYearDays As Integer = 360
            Dim iMonthDays As Integer = 30

            Dim year_cy As Integer = 0
            Dim month_cy As Integer = 0
            Dim day_cy As Integer = 0
            ' A fractional year carries over as months, at 12 per year, which is 360 / 30. The
            ' leftover of a fractional month becomes days in the next step.
            If Math.Ceiling(pyears) - pyears > 0 Then
                year_cy = Math.Floor(pyears)
                tyears_rem = (pyears - Math.Floor(pyears)) * iYearDays / iMonthDays
            Else
                year_cy = CIntFromObj(pyears)
            End If

            If Math.Ceiling(pmonths + tyears_rem) - (pmonths + tyears_rem) > 0 Then
                month_cy = Math.Floor(pmonths + tyears_rem)
                tmonths_rem = ((pmonths + tyears_rem) - Math.Floor(pmonths + tyears_rem)) * iMonthDays
            Else
                month_cy = CIntFromObj(pmonths + tyears_rem)
            End If

            ' Days are rounded half up after the carried fraction is added. A total of 4.5 becomes
            ' 5, and 4.4 becomes 4.
            If ((pdays + tmonths_rem) - Math.Floor(pdays + tmonths_rem)) >= 0.5 Then
                day_cy = Math.Ceiling(pdays + tmonths_rem)
            Else
                day_cy = Math.Floor(pdays + tmonths_rem)
            End If

            Dim pTime As Integer = 0

            pTime += (year_cy * (360 * 24))

            'Calculate Months
            pTime += (month_cy * (30 * 24))

            'Calculate Days
            pTime += (day_cy * 24)
            ' No carry is done here. Days over 30 or months over 12 are simply counted into the
            ' hours total.
            CaseCharge.OBTSCreditTimeServedHours = pTime


        Catch ex As Exception
            ' Any conversion or assignment error is shown to the user, and the hours value is left
            ' as it was before the failure.
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Normalises one sentence component and writes it back to the charge's OBTS fields. Field
    ''' names come from the text box names with their first three characters dropped. For a years
    ''' box named txtJailYears, the code field checked is "JailCode", and the years value is written
    ''' to "OBTSJailYears". The months and days boxes give their own names in the same way.
    ''' </summary>
    Private Sub CalculateOBTSSentenceValues(ByVal tTextBoxYears As System.Windows.Forms.TextBox, ByVal tTextBoxMonths As System.Windows.Forms.TextBox, ByVal tTextBoxDays As System.Windows.Forms.TextBox)
        Dim tyears_rem, tmonths_rem As Decimal
        Try
            Dim codeFieldName As String = String.Format("{0}Code", tTextBoxYears.Name.Substring(3))
            codeFieldName = codeFieldName.Replace("Years", "")
            ' When the matching code field holds any text, the numeric values are left untouched.
            ' If reading that field fails, the error is swallowed and the calculation goes ahead.
            Try
                If CaseCharge.FieldByName(codeFieldName).ToString.Length > 0 Then
                    Exit Sub
                End If
            Catch
            End Try

            Dim pyears, pmonths, pdays As Decimal
            pyears = 0
            pmonths = 0
            pdays = 0
            If tTextBoxYears Is Nothing = False Then
                pyears = CDecFromString(tTextBoxYears.Text)
            End If
            If tTextBoxMonths Is Nothing = False Then
                pmonths = CDecFromString(tTextBoxMonths.Text)
            End If
            If tTextBoxDays Is Nothing = False Then
                pdays = CDecFromString(tTextBoxDays.Text)
            End If

            Dim iYearDays As Integer = 360
            Dim iMonthDays As Integer = 30

            Dim year_cy As Integer = 0
            Dim month_cy As Integer = 0
            Dim day_cy As Integer = 0
            If Math.Ceiling(pyears) - pyears > 0 Then
                year_cy = Math.Floor(pyears)
                tyears_rem = (pyears - Math.Floor(pyears)) * iYearDays / iMonthDays
            Else
                year_cy = CIntFromObj(pyears)
            End If

            ' Works like CalculateOBTSServedValues: a fractional year becomes months, a fractional
            ' month becomes days, and days round half up.
            If Math.Ceiling(pmonths + tyears_rem) - (pmonths + tyears_rem) > 0 Then
                month_cy = Math.Floor(pmonths + tyears_rem)
                tmonths_rem = ((pmonths + tyears_rem) - Math.Floor(pmonths + tyears_rem)) * iMonthDays
            Else
                month_cy = CIntFromObj(pmonths + tyears_rem)
            End If

            If ((pdays + tmonths_rem) - Math.Floor(pdays + tmonths_rem)) >= 0.5 Then
                day_cy = Math.Ceiling(pdays + tmonths_rem)
            Else
                day_cy = Math.Floor(pdays + tmonths_rem)
            End If

            'Carry whole months and years upwards
            Dim extraYears As Integer = 0
            Dim extraMonths As Integer = 0
            ' Unlike the served-time version, the values are carried upwards. Example: 0 years, 13
            ' months and 45 days becomes 15 days with one extra month. The 14 months then become 2
            ' months and 1 year, giving 1, 2, 15.
            While day_cy >= 30
                day_cy -= 30
                extraMonths += 1
            End While
            month_cy += extraMonths
            While month_cy >= 12
                month_cy -= 12
                extraYears += 1
            End While
            year_cy += extraYears

            Dim yearsFieldName As String = String.Format("OBTS{0}", tTextBoxYears.Name.Substring(3))
            Dim monthsFieldName As String = String.Format("OBTS{0}", tTextBoxMonths.Name.Substring(3))
            Dim daysFieldName As String = String.Format("OBTS{0}", tTextBoxDays.Name.Substring(3))
            ' The normalised values are stored as strings through FieldByName. A name that does
            ' not exist on the charge raises an error, which the Catch below shows to the user.
            With CaseCharge
                .FieldByName(yearsFieldName) = year_cy.ToString
                .FieldByName(monthsFieldName) = month_cy.ToString
                .FieldByName(daysFieldName) = day_cy.ToString
            End With
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns False, shows an error naming the field and clears the box when the text is not a
    ''' plain integer. Otherwise it returns True. The field name is the box name without its first
    ''' three characters. An exception during the check is shown to the user, and the result stays
    ''' True.
    ''' </summary>
    Private Function CheckValue(ByRef pTextBox As System.Windows.Forms.TextBox) As Boolean
        Dim bReturn As Boolean = True
        Try
            Dim sbMessage As StringBuilder
            If IsPlainInteger(pTextBox.Text) = False Then
                bReturn = False
                sbMessage = New StringBuilder
                sbMessage.Append("The value you have entered for " & pTextBox.Name.Substring(3) & " is not an integer." & vbLf)
                sbMessage.Append("Please correct this value." & vbLf)
                MessageBox.Show(sbMessage.ToString, "Incorrect Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                pTextBox.Text = ""
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try

        Return bReturn
    End Function

    Public Sub RepopulatePartyNameDropdowns() Implements IChargeDetails.RepopulatePartyNameDropdowns
    End Sub

    ''' <summary>
    ''' Any change to the defendant's name collection rebuilds the party-name dropdowns.
    ''' </summary>
    Private Sub _PartyNames_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _PartyNames.ChildChanged
        RepopulatePartyNameDropdowns()
    End Sub

    Private Sub _PartyNames_ItemAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _PartyNames.ItemAdded
        RepopulatePartyNameDropdowns()
    End Sub

    Private Sub _PartyNames_ItemRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles _PartyNames.ItemRemoved
        RepopulatePartyNameDropdowns()
    End Sub

    ''' <summary>
    ''' Walks up the parent chain to the hosting frmCaseInformation and, only when one is found,
    ''' opens the sentence-status dialog modally for all charges of the case. The grids receive this
    ''' method as their delegate.
    ''' </summary>
    <CLSCompliant(False)> Private Sub ShowSentenceStatusForm(ByVal pcharge As cCaseCharge)
        Dim myParent As Control = Me.Parent
        While myParent IsNot Nothing AndAlso TypeOf myParent Is frmCaseInformation = False
            myParent = myParent.Parent
        End While
        If myParent IsNot Nothing Then
            Using f As New FENRIZA.Court.InCourt.frmSentenceStatuses
                Try
                    f.StartPosition = FormStartPosition.CenterScreen
                    f.CaseCharges = pcharge.ParentCase.CaseCharges
                    ' The dialog's case-search request is routed to the host form only while the
                    ' dialog is open. Finally removes the handler even if the dialog throws.
                    AddHandler f.SentenceStatusesControl.ShowSearchCase, AddressOf CType(myParent, frmCaseInformation).InCourt_ShowCaseSearch
                    f.ShowDialog()
                Finally
                    RemoveHandler f.SentenceStatusesControl.ShowSearchCase, AddressOf CType(myParent, frmCaseInformation).InCourt_ShowCaseSearch
                End Try
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Sets Focus to the Control that contain the Charge tabs.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub SetFocusToTabControl() Implements IChargeDetails.SetFocusToTabControl
        utcCharge.Focus()
    End Sub

    ''' <summary>
    ''' Selects the TAB specified by the tab number
    ''' </summary>
    ''' <param name="tab">Number of the Tab Being Selected</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub SelectATab(ByVal tab As Integer) Implements IChargeDetails.SelectATab
        ' A tab index at or beyond the tab count is ignored, and nothing is selected.
        If Me.utcCharge.Tabs.Count > tab Then
            Me.utcCharge.Tabs(tab).Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Selects the TAB specified by the tab Key
    ''' </summary>
    ''' <param name="tab">Key of the Tab Being Selected</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub SelectATab(ByVal tab As String) Implements IChargeDetails.SelectATab
        ' An unknown key is ignored instead of raising an error.
        If Me.utcCharge.Tabs.Exists(tab) Then
            Me.utcCharge.Tabs(tab).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Mimics the User Selecting the Tab Specified by the Number Passed.
    ''' </summary>
    ''' <param name="tab">Tab to be shown to the user.</param>
    ''' <remarks> 
    ''' </remarks>
    Public Sub SetSelectedTab(ByVal tab As Integer) Implements IChargeDetails.SetSelectedTab
        ' Sets SelectedTab directly, which raises the tab control's change events the same way a
        ' user click does.
        If Me.utcCharge.Tabs.Count > tab Then
            Me.utcCharge.SelectedTab = Me.utcCharge.Tabs(tab)
        End If
    End Sub

    ''' <summary>
    ''' Shows the Court Tab to the User.
    ''' </summary>
    ''' <remarks> 
    ''' Selects the Court Tab if Found
    ''' </remarks>
    Public Sub ShowCourtTab() Implements IChargeDetails.ShowCourtTab
        ' Re-marks the currently active tab as selected. It does not look up a tab by key.
        utcCharge.ActiveTab.Selected = True
    End Sub

    ''' <summary>
    ''' Every active-tab change saves the charge before listeners hear about it, unless the control
    ''' is loading. TabChanged carries the new tab's key.
    ''' </summary>
    Private Sub utcCharge_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles utcCharge.ActiveTabChanged
        If _Loading = False Then
            Me.CaseCharge.Save()
            RaiseEvent TabChanged(Me, EventArgs.Empty, e.Tab.Key)
        End If
    End Sub
    Private Sub utcCharge_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles utcCharge.SelectedTabChanged
        ' On the citations tab, focus goes to the viewer only when it exists and shows a citation.
        If utcCharge.SelectedTab.Key.ToLower = "citations" Then
            If _ucCitationViewer IsNot Nothing Then
                If _ucCitationViewer.CurrentCitation IsNot Nothing Then
                    _ucCitationViewer.Focus()
                End If
            End If
        End If
        If String.Compare(utcCharge.SelectedTab.Key, "restitution", True) = 0 Then
            ' On the restitution tab, the details grid first clears its current row and then moves
            ' to the first row after the fixed rows. This is done only if the grid is not being
            ' disposed and has at least one data row.
            If _ucRestitution Is Nothing = False AndAlso _ucRestitution.fgDetails.Disposing = False Then
                If _ucRestitution.fgDetails.Rows.Count > _ucRestitution.fgDetails.Rows.Fixed Then
                    _ucRestitution.fgDetails.Row = -1
                    _ucRestitution.fgDetails.Row = _ucRestitution.fgDetails.Rows.Fixed
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Linear search for the first item whose Value equals the given code. Returns -1 when none
    ''' matches. Every item must be a SentencingCodeItem, or the cast throws.
    ''' </summary>
    Private Function GetCodeDropdownIndex(ByVal control As ComboBox, ByVal value As String) As Integer
        For i As Integer = 0 To control.Items.Count - 1
            If CType(control.Items(i), SentencingCodeItem).Value = value Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Sub txtAgencyCaseNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub txtOBTSNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Only for a temporary charge outside loading, this ANDs a completeness test over every charge
    ''' selected in the parent ucCharges control. The parent collection control must be a ucCharges,
    ''' or the cast throws. A charge passes when the court status, court action and trimmed final
    ''' plea are non-empty, the court statute ID and disposition party ID are positive, and a
    ''' decision date is set.
    ''' </summary>
    Private Sub EnableDisableSentencingTab()
        If _Loading = False Then
            If _selectedCharge IsNot Nothing AndAlso _selectedCharge.Temporary Then

                Dim myTempResult As Boolean = True

                For Each ocharge As cCaseCharge In CType(ParentCollectionControl, ucCharges).SelectedCharges
                    myTempResult = myTempResult And ocharge.CourtChargeStatus.Length > 0 AndAlso ocharge.CourtStatuteID > 0 AndAlso ocharge.CourtFinalPlea.Trim.Length > 0 AndAlso ocharge.CourtActionTaken.Length > 0 AndAlso ocharge.CourtDecisionDate > Date.MinValue AndAlso ocharge.DispositionPartyNameID > 0
                Next


            End If
        End If
    End Sub

    Private Sub pttInitialStatuteCode_ValidateTranslation(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.ValidateTranslationEventArgs)
        CheckChargeCodeCourt(e)
    End Sub

    ''' <summary>
    ''' Returns False, and sets e.Cancel, when the user rejects a statute whose default court type
    ''' differs from the case's. The prompt appears only for a positive statute ID, a court type
    ''' with WarningCourtTypeStatute set, and a statute with a positive default court type. Example:
    ''' a default court type of 3 on a case with court type 5 prompts. A default of 0 never prompts.
    ''' Choosing to stop warning is stored under "ASKShowStatuteWarning".
    ''' </summary>
    Public Function CheckChargeCodeCourt(ByVal e As FENRIZA.DradaNo.ValidateTranslationEventArgs) As Boolean
        If CIntFromObj(e.Value) > 0 Then
            If _selectedCharge.ParentCase.CourtType.WarningCourtTypeStatute Then
                Dim myStatute As cStatute = Globals.Statutes(CInt(e.Value))
                If myStatute IsNot Nothing AndAlso myStatute.DefaultCourtTypeID <> CaseCharge.ParentCase.CourtTypeID AndAlso myStatute.DefaultCourtTypeID > 0 Then
                    Dim myResult As DialogResult = CourtControls.frmDontAskMessageBox.ShowMessage("The Statute " & myStatute.ToString & " is not valid for the court type " & CaseCharge.ParentCase.CourtTypeCode & vbNewLine & "(Normally for " & Globals.CourtTypes.GetCodeByID(myStatute.DefaultCourtTypeID, "N/A") & "/" & Globals.CourtTypes.GetDescriptionByID(myStatute.DefaultCourtTypeID) & ")" & vbNewLine & "Do you wish to use it anyway?", "ASKShowStatuteWarning", "Court Type/Statute Mismatch", MessageBoxButtons.YesNo, "Do not &warn me about this anymore", False)

                    ' Both No and Cancel reject the statute. Only Yes accepts it.
                    If myResult = DialogResult.No OrElse myResult = DialogResult.Cancel Then
                        e.Cancel = True
                    End If
                End If
            End If
        End If

        Return Not e.Cancel
    End Function

    ''' <summary>
    ''' For the three statute code lookups, the lookup grid is pre-filtered to the case's court type
    ''' code when that court type has FilterStatutes set.
    ''' </summary>
    Private Sub FenrizaClassAssigner1_LookupRequested(ByVal sender As System.Object, ByVal e As FENRIZA.DradaNo.FENRIZAClassAssigner.LookupRequestedEventArgs) Handles FenrizaClassAssigner1.LookupRequested
        Select Case e.RequestedControl.Name
            Case "pttInitialStatuteCode", "pttProsecutorStatuteCode", "pttCourtStatuteCode"
                If _selectedCharge.ParentCase.CourtType.FilterStatutes Then
                    e.LookupForm.LookupControl.GridColumns.SearchText("DefaultCourtTypeCode") = CaseCharge.ParentCase.CourtTypeCode
                End If
        End Select
    End Sub

    Private Sub FenrizaClassAssigner1_LookupRequestedBeforeForm(ByVal sender As System.Object, ByVal e As FENRIZA.DradaNo.FENRIZAClassAssigner.LookupRequestedEventArgs) Handles FenrizaClassAssigner1.LookupRequestedBeforeForm
        Select Case e.RequestedControl.Name
            ' The standard lookup for the sentencing judge is suppressed and replaced by a party
            ' search limited to the "JDG" code. The charge's judge changes only when a party is
            ' chosen with OK.
            Case "pttSentencingJudgeID"
                e.ShowLookup = False
                Using f As New frmSearchParty("", "JDG")

                    f.Text = "Select Sentencing Judge"
                    f.SearchOnShow = True
                    If f.ShowDialog() = DialogResult.OK Then
                        CaseCharge.SentencingJudgeID = f.Party.PartyID

                    End If
                End Using
        End Select
    End Sub
    ''' <summary>
    ''' When the charge signals that it needs a citation, the tab is forced visible before
    ''' DisplayCitation runs, which creates the citation if the charge has none.
    ''' </summary>
    Private Sub _selectedCharge_CitationNeeded(ByVal sender As Object, ByVal e As System.EventArgs) Handles _selectedCharge.CitationNeeded
        Me.utcCharge.Tabs("citations").Visible = True
        DisplayCitation()
    End Sub
    ''' <summary>
    ''' All six disposition-related change events re-run the sentencing-tab check, except during
    ''' loading.
    ''' </summary>
    Private Sub EnableSentencingHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles _selectedCharge.CourtChargeStatusChanged, _selectedCharge.CourtStatuteIDChanged, _selectedCharge.CourtFinalPleaChanged, _selectedCharge.CourtActionTakenChanged, _selectedCharge.CourtDecisionDateChanged, _selectedCharge.DispositionPartyNameIDChanged
        If _Loading = False Then
            EnableDisableSentencingTab()
        End If
    End Sub

    Private Sub _selectedCharge_InitialStatuteIDChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _selectedCharge.InitialStatuteIDChanged

    End Sub


    Private Sub _selectedCharge_ProsecutorStatuteIDChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _selectedCharge.ProsecutorStatuteIDChanged

    End Sub


    Private Sub _selectedCharge_CourtStatuteIDChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _selectedCharge.CourtStatuteIDChanged

    End Sub
    ''' <summary>
    ''' Returns the cached sentencing control for the court type's presentation format, creating and
    ''' caching it on first request. The case passed to Presentation comes from _CaseCharges and is
    ''' Nothing when that field is unset. A cached control is returned as it is, and pCaseCharge is
    ''' used only when a new control is created.
    ''' </summary>
    Public Function GetSentencingControl(ByVal pCourtType As cCourtType, ByVal pCaseCharge As cCaseCharge) As ISentencing
        Dim tmpCase As cCase = Nothing
        If _CaseCharges IsNot Nothing Then
            tmpCase = CType(_CaseCharges, cBaseCaseCharges).ParentCase
        End If

        ' A court type with no presentation record for the case stops here with an exception
        ' naming the court type.
        If (pCourtType.Presentation(tmpCase) Is Nothing) Then
            Throw New Exception("Presentation Record Missing for Court Type - " & pCourtType.CourtType)
        End If

        If _ucSentencingCollection.ContainsKey(pCourtType.Presentation(tmpCase).SentencingFormat) Then
            Return _ucSentencingCollection(pCourtType.Presentation(tmpCase).SentencingFormat)
        Else
            Dim newSentencing As ISentencing = Nothing
            newSentencing = ControlService.GetSentencingControl(pCourtType.Presentation(tmpCase).SentencingFormat, pCaseCharge)
            _ucSentencingCollection.Add(pCourtType.Presentation(tmpCase).SentencingFormat, newSentencing)
            Return newSentencing
        End If
    End Function
    ''' <summary>
    ''' Same cache as the court-type overload, keyed directly by the format string. A control
    ''' created through either overload is found by the other.
    ''' </summary>
    Public Function GetSentencingControl(ByVal pFormat As String, ByVal pCaseCharge As cCaseCharge) As ISentencing
        If _ucSentencingCollection.ContainsKey(pFormat) Then
            Return _ucSentencingCollection(pFormat)
        Else
            Dim newSentencing As ISentencing = Nothing
            newSentencing = ControlService.GetSentencingControl(pFormat, pCaseCharge)
            _ucSentencingCollection.Add(pFormat, newSentencing)
            Return newSentencing
        End If
    End Function

    ''' <summary>
    ''' Detaches the charge from the cached control that shares the given control's format. The
    ''' control stays in the cache for reuse.
    ''' </summary>
    Public Sub ClearSentencing(ByVal pucSentencing As ISentencing)
        If _ucSentencingCollection.ContainsKey(pucSentencing.SentencingFormat) Then
            _ucSentencingCollection(pucSentencing.SentencingFormat).CaseCharge = Nothing
        End If
    End Sub

    Private Sub pdbProsecutorDefermentDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    ''' <summary>
    ''' Handles Adding a lien holder to a case participant for impoundments
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>OBTS requires a lien holder for its filings</remarks>
    Private Sub btnAddLienHolder_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Adds the chosen party to the case with the "LH" code. Turning off code selection keeps
        ' the search on that code.
        Dim strCodes As String = "LH"
        Using f As New frmSearchParty("", "LH")
            f.AllowPartyCodeSelection = False
            If f.ShowDialog = DialogResult.OK Then
                Dim pCaseParty As cCaseParty = DirectCast(CaseCharges, cBaseCaseCharges).ParentCase.CaseParties.CreateNew("LH")
                pCaseParty.Party = f.Party
                ' A party that was never stored (ID 0) is saved first, so the case party refers to
                ' a persisted party, and only then is the case party saved.
                If pCaseParty.Party.PartyID = 0 Then
                    pCaseParty.Party.Save()
                End If
                pCaseParty.CasePartyType = strCodes
                pCaseParty.Save()
                Dim casePartyID As Integer = pCaseParty.ID
            End If
        End Using
    End Sub

    Private Sub btnAddVehicleOwner_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Works the same way as the "LH" handler, using the "OWNER" party code for both the search
        ' and the new case party.
        Dim strCodes As String = "OWNER"
        Using f As New frmSearchParty("", "OWNER")
            f.AllowPartyCodeSelection = False
            If f.ShowDialog = DialogResult.OK Then
                Dim pCaseParty As cCaseParty = DirectCast(CaseCharges, cBaseCaseCharges).ParentCase.CaseParties.CreateNew("OWNER")
                pCaseParty.Party = f.Party
                If pCaseParty.Party.PartyID = 0 Then
                    pCaseParty.Party.Save()
                End If
                pCaseParty.CasePartyType = strCodes
                pCaseParty.Save()
                Dim casePartyID As Integer = pCaseParty.ID
            End If
        End Using
    End Sub

    Private Sub luInitialChargeDegree_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetChargeIdentifierFieldsEnabled()

    End Sub

    Private Sub luProsecutorChargeDegree_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetChargeIdentifierFieldsEnabled()
    End Sub

    Private Sub luCourtChargeDegree_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetChargeIdentifierFieldsEnabled()
    End Sub

    ''' <summary>
    ''' Forwards a cleared sentencing to the current sentencing control, if there is one. Without
    ''' one, nothing happens.
    ''' </summary>
    Public Sub SentencingCleared(ByVal caseCharge As cCaseCharge) Implements IChargeDetails.SentencingCleared
        If _sentencing IsNot Nothing Then
            _sentencing.SentencingCleared(caseCharge)
        End If
    End Sub

    ''' <summary>
    ''' Raised after a non-loading tab change has saved the charge. It carries the key of the new
    ''' tab.
    ''' </summary>
    Public Event TabChanged As IChargeDetails.TabChangedEventHandler Implements IChargeDetails.TabChanged

    Private Sub _selectedCharge_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _selectedCharge.PropertyChanged
        Select Case e.PropertyName
            ' These disposition fields decide whether every charge on the case is disposed, so a
            ' change to any of them re-evaluates the close-case prompt.
            Case "CourtFinalPlea", "CourtDecisionDate", "DispositionPartyNameID", "CourtActionTaken", "CourtFinalPleaEnteredDate"
                CheckIfDisposed()
        End Select
    End Sub

End Class
