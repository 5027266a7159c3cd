Option Explicit On
Option Strict On
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Shared.Tracing
Imports FENRIZALib
Imports System.Drawing.Imaging
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DataLayer

<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucCitationWizard

#Region "Member Variables"

    ' Holds a reference to the current Statute object
    Private _statute As cStatute = Nothing

    ' Holds a reference to the current party on screen
    Private _party As cParty = Nothing

    ' Holds a reference to the previous party on screen
    Private _previousParty As cParty = Nothing
    ' Holds a reference to the previous citation on screen
    Private _previousCitation As cCitation = Nothing
    ' Holds a reference to the previous caseCharge on screen
    Private _previousCaseCharge As cCaseCharge = Nothing

    ' References to the grids
    Private _partyGrid As ucPartyGrid = Nothing
    Private _chargeGrid As ucChargeGrid = Nothing

    ' Holds a reference to the citation grid
    Private WithEvents _citationGrid As ucCitationGrid = Nothing

    '' Holds a reference to the current citation
    Private _batchCitation As cBatchCitation = Nothing

    ' Holds the current step
    Private _step As WizardStep

    ' Holds a reference to the Case object
    Private _case As cCase = Nothing

    ' Holds a reference to the case information user control on the second tab
    Private _caseInfo As ucCaseInformation = Nothing

    ' Holds a reference to the batch object
    Private _batch As cBatch = Nothing

    ' The county branch id that new cases will be placed in.
    Public CountyBranchID As Integer = 0

    Private _additionalPartiesControl As ucCitationAdditionalParties = Nothing

#End Region

    Private WithEvents QAGrid As PTGQAGrid = Nothing

#Region "Events"

    ' This event is raised when the image shown in the viewer should be refreshed
    Public Event RefreshImage(ByVal sender As Object, ByVal e As System.EventArgs)

    ' This event is raised when a citation has been loaded into the wizard
    Public Event Citation_Loaded(ByVal sender As Object, ByVal e As EventArgs)

    ' This event is raised when the Statute field has been filled in
    Public Event Statute_Selected(ByVal sender As Object, ByVal e As EventArgs)

    ' This event is raised when the Party field has been filled in
    Public Event Party_Selected(ByVal sender As Object, ByVal e As EventArgs)

    'This event is raised when the viewer settings need to be updated
    Public Event UpdateViewerSettings(sender As Object, e As EventArgs)

    'This event is raised to Load the next Citation into the Wizard
    Public Event SupplyNextCitation()

    'This event is raised when a field needs to be highlighted in the viewer
    Public Event HighlightField(ByVal fieldTableNameDotfieldName As String, e As EventArgs)

    Public Event DisplayDocuments(ByVal docs As cDocuments, ByVal e As EventArgs)

    ''' <summary>
    ''' Highlight the field in the viewer that we are working with in the QAGrid.
    ''' </summary>
    ''' <param name="thto"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event HighlightFieldQAGrid(ByVal thto As cTemplateHighlightTemplateObject, ByVal e As EventArgs)

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Set up the display
        SetupDisplay()

        ' Register the PartySelected method to fire when the ucPartyLookup control raises the PartySelected event
        AddHandler ucPartyLookup.PartySelected, AddressOf Me.PartySelectedFromucPartyLookup

        ' Register the StatuteSelected method to fire when the ucChargeGrid control raises the StatuteSelected event
        AddHandler _chargeGrid.StatuteSelected, AddressOf Me.StatuteSelected

        ' Register the btnNext_Click method to fire when the ucPartyGrid control gets tabs out
        AddHandler ucPartyGrid.NextStep, AddressOf Me.btnNext_Click
        ' Each AddHandler here has a matching RemoveHandler in DisposeMyStuff, and the two lists
        ' must stay in step.
        AddHandler ucPartyGrid.PreviousStep, AddressOf Me.btnPrev_Click

        AddHandler ucChargeGrid.NextStep, AddressOf Me.btnNext_Click
        AddHandler ucChargeGrid.PreviousStep, AddressOf Me.btnPrev_Click

        AddHandler ucCitationGrid.NextStep, AddressOf Me.btnNext_Click
        AddHandler ucCitationGrid.PreviousStep, AddressOf Me.btnPrev_Click

        AddHandler ucCitationAdditionalParties.PreviousStep, AddressOf Me.btnPrev_Click
        AddHandler ucCitationAdditionalParties.NextStep, AddressOf Me.btnNext_Click

        AddHandler ucCitationGrid.GetStatuteID, AddressOf Me.SetStatuteID
        AddHandler ucCitationGrid.SetPreviousCitation, AddressOf Me.SetPreviousCitation

        AddHandler ucPartyGrid.FocusNextStep, AddressOf FocusNextStep
        AddHandler ucCitationGrid.FocusNextStep, AddressOf FocusNextStep
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Gets value that indicates if data has been keyed into the grid.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property HasDataKeyed() As Boolean
        Get
            ' True when the party grid has keyed data or a statute has been chosen in the charge
            ' grid.
            If (PartyGrid IsNot Nothing AndAlso PartyGrid.HasDataKeyed) OrElse _
                            (_chargeGrid IsNot Nothing AndAlso _chargeGrid.Statute IsNot Nothing) Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns a reference to the party grid
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property PartyGrid() As ucPartyGrid
        Get
            Return _partyGrid
        End Get
    End Property

    ''' <summary>
    ''' Returns a reference to the charge grid
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ChargeGrid() As ucChargeGrid
        Get
            Return _chargeGrid
        End Get
    End Property


    ''' <summary>
    ''' Returns a reference to the Additional Parties control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property AdditionalPartiesControl As ucCitationAdditionalParties
        Get
            ' The control is created on first access and docked into the Additional Parties tab.
            ' Code should always reach it through this property.
            If _additionalPartiesControl Is Nothing Then
                ' create the control
                _additionalPartiesControl = New ucCitationAdditionalParties()

                ' add it to the tab
                tabAdditionalParties.Controls.Add(_additionalPartiesControl)

                ' size and position it
                _additionalPartiesControl.Dock = DockStyle.Fill
                _additionalPartiesControl.BringToFront()
            End If

            Return _additionalPartiesControl
        End Get
    End Property

    ''' <summary>
    ''' Returns the current step of the process
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CurrentStep() As ucCitationWizard.WizardStep
        Get
            Return _step
        End Get
    End Property

    ''' <summary>
    ''' Sets the current case object. This value will be used to fill in the location information
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            ' The case held before is disposed on every assignment, so callers must not keep using
            ' it.
            If _case IsNot Nothing Then
                _case.Dispose()
            End If
            _case = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the current citation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Citation() As cCitation
        Get
            If _batchCitation IsNot Nothing Then
                Return _batchCitation.Citation
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the batch citation object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BatchCitation() As cBatchCitation
        Get
            Return _batchCitation
        End Get
        Set(ByVal value As cBatchCitation)

            ' Check to see if the load is of the same object.
            If (_batchCitation IsNot Nothing) AndAlso (value IsNot Nothing) Then
                ' When the same cCitation instance is assigned again, the value is not stored,
                ' nothing is reloaded, and the counters below keep their values.
                If _batchCitation.Citation Is value.Citation Then
                    Return
                Else
                    ' Clean up before reassignment
                    _batchCitation.Dispose()
                End If
            End If

            ' Assign the new object and display the data
            _batchCitation = value
            ' The citation control must be set before the FHP check, and both must finish before
            ' Citation_Loaded is raised, so listeners see the party and statute already filled.
            If (_batchCitation IsNot Nothing) Then

                ' Set the appropriate citation control
                SetCitationControl(_batchCitation)
                'Check if citation is FHP, load party, statute & event if it is
                CheckIfFHPCitation()

                ' Load the values for each input field on the screen
                RaiseEvent Citation_Loaded(_batchCitation, EventArgs.Empty)

                ' _previousCitation is seeded only from the first citation loaded. After that it
                ' changes through the citation grid or on reaching the completion step.
                If _previousCitation Is Nothing Then
                    _previousCitation = value.Citation
                End If
            End If


            ' The three event requirement counters are reset on every assignment, including
            ' Nothing. The highest requirement therefore applies only to the citation just loaded.
            ' The early Return above skips this reset when the same citation is assigned again.
            _caseEventRequiredSpeed = 0
            _caseEventRequiredSerious = 0
            _caseEventRequiredFatal = 0
        End Set
    End Property

    ''' <summary>
    ''' Supplies and accepts the statute information
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Statute() As cStatute
        Get
            Return _statute
        End Get
        Set(ByVal value As cStatute)
            _statute = value
            If _statute IsNot Nothing Then
                Dim statuteString As String
                ' For example, statute number 12.3, code A1 and description Speeding display as
                ' "12.3 - (A1) Speeding".
                statuteString = String.Format("{0} - ({1}) {2}", _statute.StatuteNumber, _statute.UserDefinedCode, _statute.StatuteShortDescription)
                RaiseEvent Statute_Selected(statuteString, EventArgs.Empty)
            Else
                ' Clearing the statute also clears it from the charge grid.
                _chargeGrid.ClearStatute()
                RaiseEvent Statute_Selected("No Statute", EventArgs.Empty)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Supplies and accepts party information
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Party() As cParty
        Get
            Return _party
        End Get
        Set(ByVal value As cParty)
            _party = value

            ' Load the party grid with the information
            _partyGrid.Party = value

            ' Generate the message that it is loading
            Dim partyMessage As String
            If _party IsNot Nothing Then
                ' For example, PartyID 1234 displays as "PIN: 1234 - " followed by the display
                ' name.
                partyMessage = String.Format("PIN: {0} - {1}", _party.PartyID.ToString, _party.DisplayName)
                RaiseEvent Party_Selected(partyMessage, EventArgs.Empty)

                ' Promote party to the previous party
                _previousParty = value
                ' The party's driver's licence number is passed to the citation grid. A missing
                ' party clears it.
                _citationGrid.DLNumber = Party.DriversLicenseNumber
            Else
                _partyGrid.ClearParty()
                _citationGrid.DLNumber = String.Empty
                RaiseEvent Party_Selected("No Party", EventArgs.Empty)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the party from the previous citation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PreviousParty() As cParty
        Get
            Return _previousParty
        End Get
        Set(ByVal value As cParty)
            _previousParty = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the citation from the previous citation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PreviousCitation() As cCitation
        Get
            Return _previousCitation
        End Get
        Set(ByVal value As cCitation)
            _previousCitation = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the case charge from the previous citation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PreviousCaseCharge() As cCaseCharge
        Get
            Return _previousCaseCharge
        End Get
        Set(ByVal value As cCaseCharge)
            _previousCaseCharge = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the previous citation from the citation grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPreviousCitation(ByVal sender As Object, ByVal e As EventArgs)
        _previousCitation = CType(sender, cCitation)
    End Sub

    ''' <summary>
    ''' sender is passed by reference and works as an output for the citation grid. It is set to 0
    ''' when no statute is selected.
    ''' </summary>
    Private Sub SetStatuteID(ByRef sender As Integer, ByVal e As EventArgs)
        If Statute IsNot Nothing Then
            sender = Statute.StatuteID
        Else
            sender = 0
        End If
    End Sub

    ''' <summary>
    ''' Sets the party object from a selected party
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PartySelected(ByVal sender As cParty, ByVal e As EventArgs)
        If sender IsNot Nothing Then
            Party = sender
        End If
    End Sub

    ''' <summary>
    ''' Sets the party object from a party selected in the party lookup and makes the party grid read only
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PartySelectedFromucPartyLookup(ByVal sender As cParty, ByVal e As EventArgs)
        If sender IsNot Nothing Then
            Party = sender
            ' A party picked in the lookup locks the party grid. A party saved through NextTab
            ' does not.
            PartyGrid.ReadOnlyGrid = True
        End If
    End Sub

    ''' <summary>
    ''' sets the statute object from a selected statute
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StatuteSelected(ByVal sender As cStatute, ByVal e As EventArgs)
        If sender IsNot Nothing Then
            Statute = sender
        End If

        ' The citation control is set after the statute, because the template depends on the selected statute
        If Statute IsNot Nothing Then
            ' The citation control is rebuilt whenever a statute is selected, since the template
            ' follows the statute. The court type is inherited only when the default is greater
            ' than 0 and a citation is loaded.
            SetCitationControl(BatchCitation)
            ' Inherit the court type from the statute if it has one
            If Statute.DefaultCourtTypeID > 0 AndAlso Not Citation Is Nothing Then
                Citation.CourtType = CourtGlobals.Globals.CourtTypes.GetByID(Statute.DefaultCourtTypeID)
            End If
        End If
    End Sub

#End Region

#Region "Event Wrappers"

    ''' <summary>
    ''' Returns the case Event enforcement value
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CitationEventRequired() As Integer
        Get
            ' This is the largest of the three requirements. For example, speed 2, serious 0 and
            ' fatal 3 give 3.
            Return Math.Max(_caseEventRequiredFatal, Math.Max(_caseEventRequiredSpeed, _caseEventRequiredSerious))
        End Get
    End Property

    Private _caseEventRequiredSpeed As Integer = 0
    ''' <summary>
    ''' Is raised when a statute has been selected that needs an event scheduled
    ''' </summary>
    ''' <param name="caseEventRequirement"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandlePromptForEventSpeed(ByVal caseEventRequirement As Integer, ByVal e As EventArgs) Handles _citationGrid.PromptForEventSpeed
        ' Only a higher requirement replaces the stored one, so a later prompt with a lower value
        ' never lowers it. The same rule holds for the serious and fatal handlers.
        If caseEventRequirement > _caseEventRequiredSpeed Then
            _caseEventRequiredSpeed = caseEventRequirement
        End If
    End Sub

    Private _caseEventRequiredSerious As Integer = 0
    ''' <summary>
    ''' Is raised when a statute has been selected that needs an event scheduled
    ''' </summary>
    ''' <param name="caseEventRequirement"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandlePromptForEventSerious(ByVal caseEventRequirement As Integer, ByVal e As EventArgs) Handles _citationGrid.PromptForEventSerious
        If caseEventRequirement > _caseEventRequiredSerious Then
            _caseEventRequiredSerious = caseEventRequirement
        End If
    End Sub

    Private _caseEventRequiredFatal As Integer = 0
    ''' <summary>
    ''' Is raised when a statute has been selected that needs an event scheduled
    ''' </summary>
    ''' <param name="caseEventRequirement"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandlePromptForEventFatal(ByVal caseEventRequirement As Integer, ByVal e As EventArgs) Handles _citationGrid.PromptForEventFatal
        If caseEventRequirement > _caseEventRequiredFatal Then
            _caseEventRequiredFatal = caseEventRequirement
        End If
    End Sub

    ''' <summary>
    ''' Is raised when a field is selected that needs to be highlighted in the viewer
    ''' </summary>
    ''' <param name="fieldTableNameDotfieldName">A string containing the field name of the field to highlight</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub HandleHighlightField(ByVal fieldTableNameDotfieldName As String, ByVal e As EventArgs)
        RaiseEvent HighlightField(fieldTableNameDotfieldName, e)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Sets the focus to the party grid
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FocusGrid()
        _partyGrid.fgParty.Focus()
    End Sub

    ''' <summary>
    ''' Removes a citation from the current batch
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveCitationFromBatch()
        ' A BatchID of 0 detaches the citation from its batch. It is saved immediately without
        ' confirmation.
        If Citation IsNot Nothing Then
            ' Detach the citation from the batch and save it
            Citation.BatchID = 0
            Citation.Save()
        End If
    End Sub

    ''' <summary>
    ''' Opens a citation for display
    ''' </summary>
    ''' <param name="cit"></param>
    ''' <remarks></remarks>
    Public Sub OpenCitation(ByRef cit As cCitation)
        ' Check the citation in, if it was checked out and is opened elsewhere
        If (Citation IsNot Nothing) AndAlso (Citation IsNot cit) AndAlso (Citation.CheckOutByUserID > 0) Then
            ' A citation is checked in only when it is checked out, that is when CheckOutByUserID
            ' is greater than 0.
            bCitation.CheckInCitation(Citation, False)
        End If

        ' Clear the display
        _chargeGrid.ClearStatute()
        _partyGrid.ClearParty()
        AdditionalPartiesControl.ClearParties()

        ' Create the new BatchCitation object
        Dim bc As cBatchCitation = Nothing
        If cit IsNot Nothing Then
            ' The citation is reloaded before it is wrapped, so the wizard shows its stored state.
            cit.Refresh()
        End If

        ' Get the new citation
        If cit IsNot Nothing Then
            bc = New cBatchCitation(cit)
        End If

        ' If we got a valid citation, load it into the wizard
        If bc IsNot Nothing Then
            BatchCitation = bc

            ' Look for a case object if this is supposed to have one assigned to it
            If BatchCitation.Citation.CaseID > 0 Then

                ' Add the case object to the list of sources to load from
                Dim existingCase As New cCase(Nothing, Nothing)
                ' The loaded case is assigned to _case directly, bypassing the CaseObject setter,
                ' so the previously held case is not disposed here.
                existingCase.Load(Citation.CaseID)
                _case = existingCase
                ' The QA sources are rebuilt from scratch. The citation always comes first, then
                ' the defendant's party, name, address and phone when the case has a first
                ' defendant with a party.
                QAGrid.SourceObjects.Clear()
                QAGrid.SourceObjects.Add(bc.Citation)

                ' Set up the party
                If (existingCase.FirstDefendant IsNot Nothing) AndAlso (existingCase.FirstDefendant.Party IsNot Nothing) Then
                    Party = existingCase.FirstDefendant.Party
                    ' Add the appropriate items to the list of sources for the QA Grid
                    QAGrid.SourceObjects.Add(Party)
                    QAGrid.SourceObjects.Add(existingCase.FirstDefendant.PrimaryPartyName)
                    QAGrid.SourceObjects.Add(existingCase.FirstDefendant.CurrentAddress)
                    QAGrid.SourceObjects.Add(existingCase.FirstDefendant.Party.PrimaryPhone)
                End If

                ' Set up the case charge
                If existingCase.CaseCharges.Count() > 0 Then
                    ' The charge shown is the one linked to this citation, falling back to the
                    ' first item. The statute comes from charge count 1, else from the charge shown.
                    If existingCase.CaseCharges.GetByCitationID(bc.Citation.CitationID) IsNot Nothing OrElse
                       existingCase.CaseCharges.GetByChargeCount(1) IsNot Nothing Then

                        ' Get the case charge if we have a valid citation id
                        _chargeGrid.CaseCharge = existingCase.CaseCharges.GetByCitationID(bc.Citation.CitationID)

                        ' If we don't have one for this citationid, get the first charge
                        If _chargeGrid.CaseCharge Is Nothing Then
                            _chargeGrid.CaseCharge = existingCase.CaseCharges.Items(0)
                        End If

                        ' Add the case charge to the list of sources to load from
                        If _chargeGrid.CaseCharge IsNot Nothing Then
                            QAGrid.SourceObjects.Add(_chargeGrid.CaseCharge)
                        End If

                        ' Set up the statute
                        If existingCase.CaseCharges.GetByChargeCount(1) IsNot Nothing Then
                            Statute = existingCase.CaseCharges.GetByChargeCount(1).CurrentPhaseStatute
                        Else
                            Statute = _chargeGrid.CaseCharge.CurrentPhaseStatute
                        End If
                        _chargeGrid.SetStatute(Statute)
                        QAGrid.SourceObjects.Add(Statute)

                    End If
                End If

                ' Set the ability to view differently
                _citationGrid.Enabled = (ucCitationGrid.CitationValid(_citationGrid, CourtGlobals.Globals.Templates.GetByTemplateID(BatchCitation.Citation.TemplateID)).Length <> 0)
                _partyGrid.Enabled = (Party Is Nothing)
                _chargeGrid.Enabled = (Statute Is Nothing)
                Me.Enabled = _citationGrid.Enabled OrElse _partyGrid.Enabled OrElse _chargeGrid.Enabled
            Else
                ' Set the case to nothing
                _case = Nothing
                Party = Nothing
                Statute = Nothing

                ' Check if the whole form is enabled and make the grids enabled appropriately
                _citationGrid.Enabled = True
                _partyGrid.Enabled = True
                _chargeGrid.Enabled = True

                Me.Enabled = True
            End If

            ' Set the appropriate citation in the grid
            _citationGrid.Citation = bc.Citation
            ' _chargeGrid.CaseCharge must not be Nothing here and at the matching line in the Else
            ' branch, because its CitationID is written unconditionally.
            _chargeGrid.CaseCharge.CitationID = bc.Citation.CitationID

            ' If the form is not enabled, that means item is complete
            If Not Me.Enabled Then
                ' A disabled wizard means the citation is already complete, so the CompleteDate
                ' change notification is raised to inform listeners.
                BatchCitation.Citation.RaiseThePropertyChangedEvent(BatchCitation.Citation, New System.ComponentModel.PropertyChangedEventArgs("CompleteDate"))
            End If

            ' Ensure that the QA Grid is rebuilt
            If QAGrid IsNot Nothing Then
                QAGrid.RebuildQA(False)
            End If
        Else
            ' Set the appropriate citation in the grid
            _citationGrid.Citation = Nothing
            _chargeGrid.CaseCharge.CitationID = 0
        End If

        ' Opening a citation always returns the wizard to the first tab and resyncs _step from the
        ' selected tab.
        If Me.utcWizard.SelectedTab IsNot Nothing Then
            If Me.utcWizard.SelectedTab.Index <> 0 Then
                Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(0)
            End If
            _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)
        End If
    End Sub

    ''' <summary>
    ''' Gets the next citation - special case, if next was pressed while the party tab is active
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetNextCitation()
        ' Only the Party and completion steps react. The Party step re-enables a wizard disabled
        ' for a completed citation before asking for the next one.
        Select Case CurrentStep
            Case WizardStep.StepParty
                ' Load the next citation
                If Not Me.Enabled Then
                    Me.Enabled = True
                End If

                RaiseEvent SupplyNextCitation()

            Case WizardStep.StepComplete
                ' Start over and get a new batch citation to process
                StartNew()

            Case Else
                ' do nothing.
        End Select
    End Sub

    Public Sub RaiseTheSupplyCitationEvent()
        RaiseEvent SupplyNextCitation()
        RaiseEvent UpdateViewerSettings(Me, EventArgs.Empty)
        _partyGrid.HighlightField("DefendantName")
    End Sub

    ''' <summary>
    ''' Copies the party from the previous citation to the current party fields and 
    ''' fills the citation fields from the previous citation
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CopyPartyFromPrevious()
        ' Copy the party fields from the previous citation to the current party fields
        Party = _previousParty
        If _party IsNot Nothing Then
            _partyGrid.ReadOnlyGrid = True
        End If
        ' Both _citationGrid.Citation and _previousCitation must be set. Actual and posted speeds
        ' are never carried over, and the result is saved at once.
        _citationGrid.Citation.JurisdictionID = _previousCitation.JurisdictionID
        _citationGrid.Citation.OfficerID = _previousCitation.OfficerID
        _citationGrid.FillCitationFields(_previousCitation)
        _citationGrid.txtActualSpeed.Text = String.Empty
        _citationGrid.txtPostedSpeed.Text = String.Empty

        _citationGrid.SaveCitation()

        ' Update the current step
        _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)

    End Sub

    ''' <summary>
    ''' Clears the party object and the party fields on the screen.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearPartyInfo()
        Party = Nothing
        _partyGrid.ClearParty()
        _partyGrid.ReadOnlyGrid = False
    End Sub

    ''' <summary>
    ''' Clears all the information in the form, preparing for a new item to be entered.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartNew()
        ' Reset the text on the next button
        btnNext.Text = "Next"

        ' Clear the necessary fields, showing a record that is ready for entry
        _chargeGrid.ClearStatute()
        _chargeGrid.Charges.Clear()
        _chargeGrid.SetCharges(New List(Of cCaseCharge))

        ' If on the last tab, send it back to the first tab and initialize it to a new record
        If Me.utcWizard.SelectedTab.Index = (Me.utcWizard.Tabs.Count - 1) Then

            Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(0)
            RaiseEvent SupplyNextCitation()

        End If
    End Sub

    ''' <summary>
    ''' Checks if a citation exists in the FHP spreadsheet and populates the party & statute information into the wizard
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckIfFHPCitation()

        ' An FHPID of 0 means no match was found yet, so the lookup by number and check digit
        ' repeats each time this citation is loaded until it finds one.
        If Citation.FHPID = 0 Then
            Citation.FHPID = bFHP.eCitaionDataExists(Citation.CitationNumber, Citation.CheckDigit)
        End If

        ' Party and statute are loaded from FHP data only for a positive ID.
        If Citation.FHPID > 0 Then
            'If citation found load party & statute to populate controls
            _partyGrid.LoadFHPPartyData(Citation.FHPID)
            _chargeGrid.LoadFHPStatute(Citation.FHPID)
        End If
    End Sub

#End Region

#Region "wizard Events"


    ''' <summary>
    ''' Need to handle the case of tabbing into the first tab from another method,
    ''' like from the standard tabbed interface
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub utcWizard_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles utcWizard.ActiveTabChanged
        ' Only tabs 0 to 3 change the buttons. On the case information tab, the buttons keep the
        ' state NextTab left.
        Select Case e.Tab.Index
            Case 0
                btnPrev.Enabled = False
                btnNext.Enabled = True
            Case 1, 2, 3
                btnPrev.Enabled = True
                btnNext.Enabled = True
        End Select

        SetPnlCommandsParent()
    End Sub

    ''' <summary>
    ''' Routes the focus back to the next button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FocusNextStep(ByVal sender As Object, ByVal e As System.EventArgs)
        btnNext.Focus()
    End Sub

    ''' <summary>
    ''' Selects the next tab in the tab control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NextTab()
    End Sub

    ''' <summary>
    ''' Selects the previous tab in the tab control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Me.PreviousTab()
    End Sub

    ''' <summary>
    ''' Moves to the next tab in the series
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub NextTab()
        Dim errs As String = String.Empty

        ' Handle the next step based on the current step
        Select Case Me.CurrentStep

            Case WizardStep.StepParty
                ' SaveParty reports missing fields through errs. On failure the wizard stays on
                ' the Party step.
                If _partyGrid.SaveParty(errs) Then
                    ' Set the party into the party object and fire the Party_Selected event
                    PartySelected(_partyGrid.Party, EventArgs.Empty)
                Else
                    errs = String.Format("Some fields are missing data.{0}{1}", vbLf, errs)
                    MessageBox.Show(errs, "Party Information Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                ' Move forward to the Charge entry step
                Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index + 1)
                _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)

            Case WizardStep.StepAdditionalParties

                ' Additional parties must be complete or removed before the case is saved and the
                ' completion tab is shown.
                If AdditionalPartiesControl.DataMissing() Then
                    MessageBox.Show("Please complete or remove all additional parties.", "Incomplete Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If Not SaveCitationAndCreateCase() Then
                    Exit Sub
                End If

                Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index + 1)
                _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)

            Case WizardStep.StepCharge
                ' Check the appropriate charge object
                If Not _chargeGrid.Multiple Then
                    ' With a single charge, either a statute selected in the grid or the current
                    ' charge's initial statute is enough.
                    If _chargeGrid.Statute Is Nothing AndAlso (_chargeGrid.CaseCharge Is Nothing OrElse _chargeGrid.CaseCharge.InitialStatute Is Nothing) Then
                        MessageBox.Show("Invalid or Missing Statute", "Statute Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Else
                    If Not _chargeGrid.AllChargesOK() Then
                        MessageBox.Show("One or more charges do not have a statue selected.", "Statute Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If

                ' Move forward to the citation entry step
                Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index + 1)
                _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)

                ' Reset the focus to the CitationNumber field if CitationGrid visible
                If _citationGrid.Citation IsNot Nothing Then
                    _citationGrid.FocusField("CitationNumber")
                    _citationGrid.Focus()
                End If
                ' The party is added to the QA sources only once. The grid is rebuilt only when it
                ' is added.
                If Not _partyGrid.Party Is Nothing Then
                    If Not QAGrid.SourceObjects.Contains(_partyGrid.Party) Then
                        QAGrid.SourceObjects.Add(_partyGrid.Party)
                        QAGrid.RebuildQA(False)
                    End If
                End If

            Case WizardStep.StepCitation
                Select Case CitationMode
                    Case enumCitationMode.CitationGrid
                        If Not _citationGrid.SaveCitation(True, errs) Then
                            MessageBox.Show(errs, "Missing Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Case enumCitationMode.QAGrid
                        If Not SaveCitationQAGrid(True, errs) Then
                            MessageBox.Show(errs, "Missing Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                End Select

                ' The setting decides which step creates the case. When off, leaving Citation
                ' saves and creates the case. When on, leaving Citation only moves to Additional
                ' Parties, and that step calls SaveCitationAndCreateCase.
                If Not CourtGlobals.Globals.Settings.AllowAdditionalPartiesInCitationWizard Then

                    If Not SaveCitationAndCreateCase() Then
                        Exit Sub
                    End If

                    ' Adding 2 skips the Additional Parties tab (index 3) and lands on the case
                    ' information tab (index 4). With the setting off, the case is created here
                    ' when leaving the Citation step instead of on the Additional Parties step.
                    Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index + 2)
                    _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)
                Else

                    Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index + 1)
                    _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)
                    AdditionalPartiesControl.Focus()
                End If

            ' State is reset and _step becomes StepParty before GetNextCitation, so that call
            ' raises SupplyNextCitation.
            Case WizardStep.StepComplete
                ' Get the next citation to load up
                _step = ucCitationWizard.WizardStep.StepParty
                _case = Nothing
                Statute = Nothing
                _chargeGrid.Charges.Clear()
                _chargeGrid.SetCharges(New List(Of cCaseCharge))
                Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(0)
                GetNextCitation()

        End Select

        ' Called on every step
        If CurrentStep = ucCitationWizard.WizardStep.StepComplete Then
            btnPrev.Enabled = False
        Else
            btnPrev.Enabled = True
        End If

        If (CurrentStep = ucCitationWizard.WizardStep.StepCitation AndAlso Not CourtGlobals.Globals.Settings.AllowAdditionalPartiesInCitationWizard) OrElse
            (CurrentStep = ucCitationWizard.WizardStep.StepAdditionalParties AndAlso CourtGlobals.Globals.Settings.AllowAdditionalPartiesInCitationWizard) Then
            ' This step is where the case is saved, so the button shows whether it will create a
            ' new case or update the existing one. Citation must not be Nothing here.
            If Citation.CaseID = 0 Then
                btnNext.Text = "Create Case"
            Else
                btnNext.Text = "Save Information"
            End If
        ElseIf CurrentStep = ucCitationWizard.WizardStep.StepComplete Then
            btnNext.Text = "Next Citation"

            ' Save the current citation, statute and charges as the previous ones
            PreviousCitation = Citation
            If _chargeGrid.CaseCharge IsNot Nothing Then
                PreviousStatuteID = _chargeGrid.CaseCharge.InitialStatuteID
            End If

            ' The charges are copied into PreviousCharges before the next line clears the charge
            ' grid's list. Reversing the two lines would leave nothing to copy for CopyPrevious.
            SetPreviousCharges(_chargeGrid.Charges)

            _chargeGrid.Charges.Clear()

            _citationGrid.CopiedPrevious = False
        Else
            btnNext.Text = "Next"
        End If

    End Sub

    Private Property PreviousStatuteID As Integer = 0

    Private _charges As List(Of cCaseCharge) = Nothing

    ''' <summary>
    ''' The list is created on first read, so it is never Nothing.
    ''' </summary>
    Private Property PreviousCharges As List(Of cCaseCharge)
        Get
            If _charges Is Nothing Then
                _charges = New List(Of cCaseCharge)
            End If
            Return _charges
        End Get
        Set(value As List(Of cCaseCharge))
            _charges = value
        End Set
    End Property

    ''' <summary>
    ''' Element references are copied into a separate list, so clearing the charge grid's list does
    ''' not empty this one. The cCaseCharge objects themselves are shared.
    ''' </summary>
    Private Sub SetPreviousCharges(plist As List(Of cCaseCharge))
        PreviousCharges.Clear()
        For i As Integer = 0 To plist.Count - 1
            PreviousCharges.Add(plist(i))
        Next
    End Sub

    ''' <summary>
    ''' Copies the citation information from the previous citation for the submitting officer,
    ''' the jurisdiction that JP/Court/CD are in, Location, Speed, Serious, Statute
    ''' </summary>
    ''' <returns>True if data was copied from the previous citation</returns>
    ''' <remarks></remarks>
    Public Function CopyPrevious() As Boolean
        Dim bRet As Boolean = False

        ' Answering No returns False with nothing copied. There are three branches: multiple
        ' charges with saved previous charges, a single charge with a previous statute, or only a
        ' previous citation.
        If MessageBox.Show("Copy citation data from citation number " & PreviousCitation.CitationNumber & "?", "Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            If _chargeGrid IsNot Nothing Then
                If _chargeGrid.Multiple Then
                    If PreviousCharges.Count > 0 AndAlso PreviousCitation IsNot Nothing Then
                        bRet = True
                        _chargeGrid.SetCharges(PreviousCharges)
                        'Can only copy one Citation into the citation grid, need to handle multiple charge copies differently
                        If CitationMode = enumCitationMode.CitationGrid Then
                            _citationGrid.FillCitationFields(PreviousCitation)
                            _citationGrid.CopiedPrevious = True 'resets event counts in ucCitationGrid for multiple copies
                        Else
                            QAGrid.SourceObjects.Clear()
                            If Citation IsNot Nothing Then
                                ' The listed names are left out of the copy, so the current
                                ' citation keeps its own number, check digit, case, docket,
                                ' completion date and statute.
                                PreviousCitation.CopyTo(Citation, {"CitationNumber", "CaseID", "CaseDocketID", "CheckDigit", "CompleteDate", "StatuteID"})
                            End If
                            ' The party, the case charge and then the citation are pushed onto the source objects
                            If PartyGrid.Party IsNot Nothing Then
                                QAGrid.SourceObjects.Add(PartyGrid.Party)
                            End If
                            If PreviousCaseCharge IsNot Nothing AndAlso ChargeGrid IsNot Nothing AndAlso ChargeGrid.CaseCharge IsNot Nothing Then
                                If ChargeGrid.CaseCharge.InitialStatuteID > 0 Then
                                    ' When the current charge already has a statute,
                                    ' InitialStatuteID is also left out so that statute is kept.
                                    ' When it is 0, the previous charge's statute is copied in.
                                    PreviousCaseCharge.CopyTo(ChargeGrid.CaseCharge, {"CaseChargeID", "CaseID", "CitationID", "InitialStatuteID", "CreateDate", "CreateByUserID"})
                                Else
                                    PreviousCaseCharge.CopyTo(ChargeGrid.CaseCharge, {"CaseChargeID", "CaseID", "CitationID", "CreateDate", "CreateByUserID"})
                                End If
                                QAGrid.SourceObjects.Add(ChargeGrid.CaseCharge)
                            End If
                            QAGrid.SourceObjects.Add(Citation)
                            QAGrid.RebuildQA(False)

                        End If
                    End If
                ElseIf PreviousStatuteID > 0 AndAlso PreviousCitation IsNot Nothing Then
                    bRet = True

                    If CitationMode = enumCitationMode.CitationGrid Then
                        _citationGrid.FillCitationFields(PreviousCitation)
                        _citationGrid.CopiedPrevious = True
                    Else
                        QAGrid.SourceObjects.Clear()
                        If Citation IsNot Nothing Then
                            PreviousCitation.CopyTo(Citation, {"CitationNumber", "CaseID", "CaseDocketID", "CheckDigit", "CompleteDate", "StatuteID"})
                        End If
                        ' The party, the case charge and then the citation are pushed onto the source objects
                        If PartyGrid.Party IsNot Nothing Then
                            QAGrid.SourceObjects.Add(PartyGrid.Party)
                        End If

                        If PreviousCaseCharge IsNot Nothing AndAlso ChargeGrid IsNot Nothing AndAlso ChargeGrid.CaseCharge IsNot Nothing Then
                            If ChargeGrid.CaseCharge.InitialStatuteID > 0 Then
                                PreviousCaseCharge.CopyTo(ChargeGrid.CaseCharge, {"CaseChargeID", "CaseID", "CitationID", "InitialStatuteID", "CreateDate", "CreateByUserID"})
                            Else
                                PreviousCaseCharge.CopyTo(ChargeGrid.CaseCharge, {"CaseChargeID", "CaseID", "CitationID", "CreateDate", "CreateByUserID"})
                            End If
                            QAGrid.SourceObjects.Add(ChargeGrid.CaseCharge)
                        End If
                        QAGrid.SourceObjects.Add(Citation)
                        QAGrid.RebuildQA(False)

                    End If
                ElseIf PreviousCitation IsNot Nothing Then
                    bRet = True

                    If CitationMode = enumCitationMode.CitationGrid Then
                        ' Copy the data from the previous citation for the submitting officer, the jurisdiction that JP/Court/CD are in, Location, Speed, Serious
                        CopyPartyFromPrevious()
                        _citationGrid.FillCitationFields(PreviousCitation)
                        _citationGrid.CopiedPrevious = True
                    Else
                        Party = PreviousParty
                        QAGrid.SourceObjects.Clear()
                        If Citation IsNot Nothing Then
                            PreviousCitation.CopyTo(Citation, {"CitationNumber", "CaseID", "CaseDocketID", "CheckDigit", "CompleteDate", "StatuteID"})
                        End If
                        ' The party, the case charge and then the citation are pushed onto the source objects
                        If Party IsNot Nothing Then
                            QAGrid.SourceObjects.Add(Party)
                        End If

                        If PreviousCaseCharge IsNot Nothing AndAlso ChargeGrid IsNot Nothing AndAlso ChargeGrid.CaseCharge IsNot Nothing Then
                            If ChargeGrid.CaseCharge.InitialStatuteID > 0 Then
                                PreviousCaseCharge.CopyTo(ChargeGrid.CaseCharge, {"CaseChargeID", "CaseID", "CitationID", "InitialStatuteID", "CreateDate", "CreateByUserID"})
                            Else
                                PreviousCaseCharge.CopyTo(ChargeGrid.CaseCharge, {"CaseChargeID", "CaseID", "CitationID", "CreateDate", "CreateByUserID"})
                            End If
                            QAGrid.SourceObjects.Add(ChargeGrid.CaseCharge)
                        End If
                        QAGrid.SourceObjects.Add(Citation)
                        QAGrid.RebuildQA(False)

                    End If
                End If
            End If

        End If

        Return bRet
    End Function

    ''' <summary>
    ''' Validates the current citation and asks the user whether to proceed if there are problems.
    ''' </summary>
    ''' <returns>True if the citation is valid or the user chose to proceed anyway.</returns>
    ''' <remarks></remarks>
    Private Function ValidateCitation() As Boolean
        Dim bRet As Boolean = True
        Dim validation As cValidation = Nothing
        Dim validations As New List(Of cValidation)

        If Citation IsNot Nothing Then
            validation = Citation.Validate(Nothing, "", False, Nothing)
            If validation IsNot Nothing Then
                validations.Add(validation)
            End If
        End If

        Dim message As New System.Text.StringBuilder()
        If validations.Count > 0 Then
            For Each item As cValidation In validations.OrderBy(Function(x) x.Key).ToList()
                If item.Validations.Count > 0 Then
                    message.AppendLine(item.Key)
                    For Each field As cValidationField In item.Validations.OrderBy(Function(x) x.ValidationLevel).ThenBy(Function(x) x.Type).ThenBy(Function(x) x.FieldName).ToList()
                        message.AppendLine(String.Format("  {0}", field.Message))
                    Next
                End If
            Next
        End If

        If message.Length > 0 Then
            bRet = False
            message.Insert(0, "The following problems are present with this citation:" & vbCrLf)
            message.AppendLine()
            message.AppendLine("Do you wish to proceed anyway?")
            If MessageBox.Show(message.ToString(), "Validation Problems", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                bRet = True
            End If
        End If

        Return bRet
    End Function

    ''' <summary>
    ''' Validates and saves the current citation.  Creates a new case if the citation does not have one assigned.
    ''' </summary>
    ''' <returns>Returns true if the save was successful or false if it did not save for some reason.</returns>
    ''' <remarks></remarks>
    Public Function SaveCitationAndCreateCase() As Boolean
        Dim bRet As Boolean = True
        Dim multiple As Boolean = _chargeGrid.Multiple

        'For a multiple charge case use the first prosecutor sequence number to find the first charge for the charge grid control
        If multiple Then
            ' In multiple-charge mode, the charge with prosecutor sequence 1 becomes the charge
            ' grid's current charge and the wizard statute. If there is none, or it has no initial
            ' statute, CaseCharge and Statute stay unchanged.
            Dim oCaseCharge = _chargeGrid.Charges.Where(Function(x) x.ProsecutorSequenceNumber = 1).FirstOrDefault
            If Not oCaseCharge Is Nothing AndAlso Not oCaseCharge.InitialStatute Is Nothing Then
                _chargeGrid.CaseCharge = oCaseCharge
                Statute = oCaseCharge.InitialStatute
                Citation.StatuteID = oCaseCharge.InitialStatuteID
            End If
        End If

        ' Validate that we want to save and that we have the appropriate information entered on 
        ' the screen to save. This if statement saves a charge if the case already exists.

        If _case IsNot Nothing AndAlso Statute IsNot Nothing AndAlso _chargeGrid.CaseCharge IsNot Nothing AndAlso Citation IsNot Nothing AndAlso Party IsNot Nothing AndAlso
            (Not multiple OrElse (_chargeGrid.Charges.Count > 0 AndAlso _chargeGrid.AllChargesOK())) Then

            ' Save the current charge, party and citation for the case
            bCitation.SaveCitationInfo(_case, _chargeGrid.CaseCharge, Party, Statute, Citation, AdditionalPartiesControl.AdditionalParties, _chargeGrid.Charges)

            ' Ensure the docket images are stamped with the case number
            _case.ResaveDocketImagesIfNecessary(0)

            ' Notify the caller that the citation has been saved
            Citation.RaiseThePropertyChangedEvent(Citation, New System.ComponentModel.PropertyChangedEventArgs("CompleteDate"))

            ' A requirement of 2 or more on the statute or the citation triggers an attempt to
            ' schedule an event, but only when the case has no events yet.
            If Statute.CaseEventRequired >= 2 OrElse CitationEventRequired >= 2 Then
                If _case IsNot Nothing Then
                    If _case.CaseEvents.Count() = 0 Then
                        HandleHighlightField("tblCaseEvent.CaseStartDateTime", Nothing)
                        HandleHighlightField("tblCitation.OfficerCourtDate", Nothing)
                        ' Pending messages are processed so the viewer highlights the event and
                        ' court date fields before scheduling, which may open its own dialog.
                        Application.DoEvents()

                        Try

                            'Call to create the case event with the appropriate event type.  
                            'If this fails while an event is required, prompt the user to schedule one
                            If Not StatuteCaseEvent.SetCaseEventWhenStatuteRequired(_case) AndAlso (Statute.CaseEventRequired = 5 OrElse CitationEventRequired >= 3) Then
                                MessageBox.Show("An event is required for this citation.", "Case Event Is Required", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                ' The second attempt comes after the warning. If it fails again,
                                ' the refusal is only logged, and the save still returns True.
                                If Not StatuteCaseEvent.SetCaseEventWhenStatuteRequired(_case) Then
                                    CourtGlobals.Globals.LogMessage(String.Format("{0} declined scheduling an event for {1}.", CourtGlobals.Globals.LoggedInParty.UserLogin, Citation.CitationNumber), Nothing, TraceEventType.Information, False)
                                End If
                            End If

                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Error in Case Event", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Finally
                            Me.Cursor = System.Windows.Forms.Cursors.Default
                        End Try
                    End If
                End If
            End If

            If _chargeGrid.CaseCharge IsNot Nothing Then
                Me.PreviousCaseCharge = _chargeGrid.CaseCharge
            End If

            DisplayCaseInformation()

            'Makes a new Case
        ElseIf _case Is Nothing AndAlso Statute IsNot Nothing AndAlso Citation IsNot Nothing AndAlso Party IsNot Nothing AndAlso _chargeGrid.CaseCharge.InitialStatute IsNot Nothing AndAlso
            (Not multiple OrElse (_chargeGrid.Charges.Count > 0 AndAlso _chargeGrid.AllChargesOK())) Then

            ' Save the current citation, charge and party for a new case. Get the new case object
            Try
                ' This branch runs only when no case is loaded yet. The condition above reads
                ' _chargeGrid.CaseCharge.InitialStatute, so CaseCharge must not be Nothing at that
                ' point.
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                ' The returned case replaces _case. The Nothing check below makes the method
                ' report failure when no case came back.
                _case = bCitation.SaveCitationAndCreateCase(_chargeGrid.CaseCharge, Party, Citation, CourtGlobals.Globals.LoggedInParty.PartyID, CourtGlobals.Globals, CountyBranchID, AdditionalPartiesControl.AdditionalParties, _chargeGrid.Charges)

                ' Display the citation image before any other case objects are added or removed from the case
                If CourtGlobals.Globals.Settings.CentralScanImprint Then
                    RaiseEvent DisplayDocuments(BatchCitation.Citation.CitationAutoDocket().Documents(0), EventArgs.Empty)
                End If

                ' The case type falls back to the statute's default only when the created case has
                ' none, that is when CaseTypeID is 0.
                If _case IsNot Nothing Then
                    ' Ensure the docket images are stamped with the case number
                    _case.ResaveDocketImagesIfNecessary(0)

                    If _case.CaseTypeID = 0 AndAlso Statute IsNot Nothing Then
                        _case.CaseTypeID = Statute.DefaultCaseTypeID
                    End If
                    If Me._chargeGrid.CaseCharge IsNot Nothing Then
                        Me.PreviousCaseCharge = Me._chargeGrid.CaseCharge
                    End If
                    _case.Save()
                Else
                    bRet = False
                End If

                ' The signature is stamped only in a muni system. It runs inside the Try, so the
                ' cursor is reset even if stamping throws.
                If CourtGlobals.Globals.Settings.MuniSystem AndAlso _case IsNot Nothing Then
                    StampSignatureOnImage()
                End If

            Finally
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try

            If (Not Statute Is Nothing AndAlso Statute.CaseEventRequired >= 2) OrElse (CitationEventRequired >= 2) Then
                If _case IsNot Nothing Then
                    If _case.CaseEvents.Count() = 0 Then
                        Try
                            HandleHighlightField("tblCaseEvent.CaseStartDateTime", Nothing)
                            HandleHighlightField("tblCitation.OfficerCourtDate", Nothing)
                            Application.DoEvents()

                            'Call to create the case event with the appropriate event type.  
                            'If this function fails, default prompt will be given if required
                            If Not StatuteCaseEvent.SetCaseEventWhenStatuteRequired(_case) Then
                                'If function fails while Statute.CaseEventRequired = 5, "Prompt User Before Scheduling"
                                If Statute.CaseEventRequired = 5 OrElse CitationEventRequired = 3 Then
                                    MessageBox.Show("An event is required for this citation.", "Case Event Is Required", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    If Not StatuteCaseEvent.SetCaseEventWhenStatuteRequired(_case) Then
                                        CourtGlobals.Globals.LogMessage(String.Format("{0} declined scheduling an event for {1}.", CourtGlobals.Globals.LoggedInParty.UserLogin, Citation.CitationNumber), Nothing, TraceEventType.Information, False)
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Error in Case Event", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Finally
                            Me.Cursor = System.Windows.Forms.Cursors.Default
                        End Try

                    End If
                End If
            End If

            DisplayCaseInformation()

            CourtGlobals.Globals.CloseGlobalCase(_case, False)

        Else
            ' One of the required items was missing. Display where the problem is
            Dim errorMessage As New System.Text.StringBuilder()
            errorMessage.AppendLine("Please correct the following error(s)")

            If Not _chargeGrid.Multiple Then
                If Statute Is Nothing Then
                    errorMessage.AppendLine("   - Statute has not been set")
                End If
            Else
                If Not _chargeGrid.AllChargesOK() Then
                    errorMessage.AppendLine("Not all charges have a statute selected.")
                End If
            End If

            If Citation Is Nothing Then
                errorMessage.AppendLine("   - Citation is not complete")
            End If

            If Party Is Nothing Then
                errorMessage.AppendLine("   - Party has not been set")
            End If

            If Not _chargeGrid.Multiple Then
                If _chargeGrid.CaseCharge.InitialStatute Is Nothing Then
                    errorMessage.AppendLine("   - Statute has not been set")
                End If
            End If

            MessageBox.Show(errorMessage.ToString(), "Errors in Citation Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)

            bRet = False

        End If

        'Begin Validation
        If (bRet AndAlso Citation IsNot Nothing) Then
            If (Not ValidateCitation()) Then
                ' This is reached only when bRet is True, so it returns False. The citation,
                ' charges and case have already been saved above. False here means the clerk
                ' answered No to the validation warnings, and NextTab stays on the current tab.
                Return (Not bRet)
            End If
        End If

        Return bRet

    End Function

    Private Sub StampSignatureOnImage()
        'Stamp the Magistrate Signature on the image
        If _case.Citations.Count() >= 1 Then
            ' Only the first citation of the case is stamped. Both its docket ID and batch ID must
            ' be non-zero.
            Dim nCaseDocketID As Integer = _case.Citations.Items(0).CaseDocketID
            Dim nBatchID As Integer = _case.Citations.Items(0).BatchID
            If nCaseDocketID <> 0 AndAlso nBatchID <> 0 Then

                'Read in the active batch record to find out if there is a magistrate signature to load.
                Dim oBatch As New cBatch(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                oBatch.Load(nBatchID)
                ' A BatchID of 0 after Load means no batch record was found, so nothing is
                ' stamped.
                If oBatch.BatchID <> 0 Then
                    Dim docket As cCaseDocket = _case.CaseDockets.GetByCaseDocketID(nCaseDocketID)
                    If Not docket Is Nothing Then

                        ' Only the first document of the first document set on the docket receives
                        ' the stamp.
                        If docket.Documents(0).Count() >= 1 Then
                            Dim doc As cDocument = docket.Documents(0).Items(0)
                            If Not doc Is Nothing Then
                                Dim nLocationX As Integer = 0
                                Dim nLocationY As Integer = 0

                                'Only stamp when the citation has a template and a template highlight assigned
                                If _case.Citations.Items(0).TemplateID > 0 AndAlso _case.Citations.Items(0).TemplateHighlightID > 0 Then
                                    Dim oTH As cTemplateHighlight = CourtGlobals.Globals.Templates(_case.Citations.Items(0).TemplateID).TemplateHighlights(_case.Citations.Items(0).TemplateHighlightID)

                                    'Magistrate Signature Position
                                    Dim oTHTO As cTemplateHighlightTemplateObject = Nothing
                                    If oTH IsNot Nothing Then
                                        oTHTO = oTH.TemplateHighlightTemplateObjects.GetByTableNameFieldName("tblCitation", "magistratesignature")
                                    End If
                                    If oTHTO IsNot Nothing Then
                                        nLocationX = oTHTO.FieldLocationX
                                        nLocationY = oTHTO.FieldLocationY
                                        ' A coordinate of 0 is treated as unset. Both coordinates
                                        ' must be positive and an image must exist.
                                        If nLocationX > 0 AndAlso nLocationY > 0 AndAlso doc.ImageStream IsNot Nothing Then
                                            Try
                                                'Load image
                                                Using cBmpModified As New System.Drawing.Bitmap(doc.ImageStream)

                                                'merge in magistrate signature if supplied
                                                Using cBmpStamp As Bitmap = New Bitmap(oBatch.GetMagistrateSignatureStream())

                                                'create merged image
                                                Using cBmpTemp As New Bitmap(cBmpModified.Width, cBmpModified.Height)
                                                ' Drawing goes onto a new bitmap of the same size,
                                                ' not onto the loaded scan. GDI+ cannot create a
                                                ' Graphics object from an indexed pixel format such
                                                ' as a bilevel scan. The new Bitmap uses a
                                                ' non-indexed format, so both the signature and the
                                                ' date can be drawn.
                                                Using objGraphic As Graphics = Graphics.FromImage(cBmpTemp)
                                                'draw blank image
                                                objGraphic.DrawImage(cBmpModified, 0, 0, cBmpModified.Width, cBmpModified.Height)
                                                'draw stamp
                                                objGraphic.DrawImage(cBmpStamp, nLocationX, nLocationY, cBmpStamp.Width, cBmpStamp.Height)

                                                'set date stamp field at the location stored in the template fields
                                                Dim oTHTO2 As cTemplateHighlightTemplateObject = oTH.TemplateHighlightTemplateObjects.GetByTableNameFieldName("tblCitation", "magistratedatesworn")
                                                If oTHTO2 IsNot Nothing Then
                                                    nLocationX = oTHTO2.FieldLocationX
                                                    nLocationY = oTHTO2.FieldLocationY
                                                    'ok to add timestamp
                                                    If oBatch.SwornByDate <> Date.MinValue Then
                                                        'create font to draw with
                                                        Dim objFont As New Font("Arial", 45.0F)

                                                        'get our magistrate sworn by date template field
                                                        Dim magistrateSwornByDateTemplateobject As cTemplateObject
                                                        ' The font comes from the global template object for
                                                        ' this field, not from the highlight. Empty names,
                                                        ' sizes of 0 or less, and unrecognised styles fall
                                                        ' back to Arial, 45 and Regular.
                                                        magistrateSwornByDateTemplateobject = CourtGlobals.Globals.TemplateObjects.GetByTableNameFieldName("tblCitation", "magistratedatesworn")
                                                        'test to make sure we got it
                                                        If magistrateSwornByDateTemplateobject IsNot Nothing Then
                                                            '(re)create font using template field, if we got it
                                                            Dim magistrateSwornByDateFontFamily As FontFamily = New FontFamily("Arial")
                                                            Dim magistrateSwornByDateFontStyle As System.Drawing.FontStyle = FontStyle.Regular
                                                            Dim magistrateSwornByDateFontSize As Single = 45.0
                                                            'Test that the font field is valid since it could be empty string as well it could be nothing
                                                            If magistrateSwornByDateTemplateobject.FontName IsNot Nothing AndAlso magistrateSwornByDateTemplateobject.FontName <> "" Then
                                                                'Set the font name to the one stored in the database
                                                                Try
                                                                    ' FontFamily throws for a font name that is not
                                                                    ' installed. The exception is swallowed and Arial
                                                                    ' stays in place.
                                                                    magistrateSwornByDateFontFamily = New FontFamily(magistrateSwornByDateTemplateobject.FontName)
                                                                Catch ex As Exception
                                                                    'The font was most likely not found; Arial is already set as the font
                                                                End Try
                                                            End If
                                                            'Test if the font size is valid
                                                            If magistrateSwornByDateTemplateobject.FontSize > 0 Then
                                                                magistrateSwornByDateFontSize = magistrateSwornByDateTemplateobject.FontSize
                                                            End If
                                                            'Test that the font style is valid
                                                            If magistrateSwornByDateTemplateobject.FontStyle IsNot Nothing AndAlso magistrateSwornByDateTemplateobject.FontStyle <> "" Then
                                                                ' Only one style can be chosen, matched without
                                                                ' regard to case. A combined value such as "Bold,
                                                                ' Italic" matches nothing and stays Regular.
                                                                Select Case magistrateSwornByDateTemplateobject.FontStyle.ToLower
                                                                    Case "Bold".ToLower
                                                                        magistrateSwornByDateFontStyle = FontStyle.Bold
                                                                    Case "Italic".ToLower
                                                                        magistrateSwornByDateFontStyle = FontStyle.Italic
                                                                    Case "Regular".ToLower
                                                                        magistrateSwornByDateFontStyle = FontStyle.Regular
                                                                    Case "Strikeout".ToLower
                                                                        magistrateSwornByDateFontStyle = FontStyle.Strikeout
                                                                    Case "Underline".ToLower
                                                                        magistrateSwornByDateFontStyle = FontStyle.Underline
                                                                End Select
                                                            End If
                                                            'new Font to draw the date on the image stamped with
                                                            objFont.Dispose()
                                                            objFont = New Font(magistrateSwornByDateFontFamily, magistrateSwornByDateFontSize, magistrateSwornByDateFontStyle)
                                                        End If

                                                        ' The date is drawn in black in the
                                                        ' month/day/four-digit-year format at the sworn-date
                                                        ' field position.
                                                        Try
                                                            objGraphic.DrawString(oBatch.SwornByDate.ToString("MM/dd/yyyy"), objFont, Brushes.Black, nLocationX, nLocationY)
                                                        Finally
                                                            objFont.Dispose()
                                                        End Try
                                                    End If
                                                End If

                                                'setup ram area to write image to
                                                Dim ramStream As New System.IO.MemoryStream()

                                                'The middle step keeps white lined lettering from being lumped with surrounding
                                                'black text, helping image recognition to read the text appropriately
                                                Dim ramStreamTemp As New System.IO.MemoryStream()

                                                ' The TIFF from GDI+ is reloaded through WPF because
                                                ' TiffBitmapEncoder takes a BitmapFrame built from a
                                                ' BitmapSource. ramStreamTemp is disposed only after
                                                ' tiffEncoder.Save, because the BitmapImage reads
                                                ' from it.
                                                Dim bitmapImage As New System.Windows.Media.Imaging.BitmapImage()
                                                bitmapImage.BeginInit()
                                                'First save the annotated image in TIF format
                                                cBmpTemp.Save(ramStreamTemp, System.Drawing.Imaging.ImageFormat.Tiff)
                                                bitmapImage.StreamSource = ramStreamTemp
                                                bitmapImage.EndInit()

                                                'Then re-save the image with CCITT group 4 compression
                                                Dim tiffEncoder As New System.Windows.Media.Imaging.TiffBitmapEncoder
                                                ' CCITT Group 4 is a 1-bit compression, so the
                                                ' colour composite is reduced to black and white
                                                ' when it is encoded.
                                                tiffEncoder.Compression = System.Windows.Media.Imaging.TiffCompressOption.Ccitt4
                                                tiffEncoder.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(bitmapImage))
                                                tiffEncoder.Save(ramStream)

                                                ' release the temporary objects
                                                bitmapImage = Nothing
                                                ramStreamTemp.Dispose()
                                                ramStreamTemp = Nothing

                                                'save drawn image using the ORIGINAL PAGE NUMBER
                                                doc.SaveImage(ramStream, True, 0, True, "", True, True)
                                                'Raise an event to notify the container that it should refresh the current image to the screen
                                                RaiseEvent RefreshImage(_batchCitation, EventArgs.Empty)
                                                End Using
                                                End Using
                                                End Using
                                                End Using
                                            Catch ex As Exception
                                                ' Only exceptions whose message contains this text
                                                ' are reported to the clerk and logged, and the save
                                                ' continues. Any other exception is wrapped and
                                                ' rethrown below.
                                                If ex.Message.ToLower.IndexOf("Parameter is not valid".ToLower) > -1 Then
                                                    Dim strMessage As String = "Please check Both Magistrate stamp field positions/size, they are not setup properly for this Citation Template and one or both will not appear on the image."
                                                    MessageBox.Show(strMessage,
                                                                    "Magistrate Stamp Fields",
                                                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                    CourtGlobals.Globals.LogMessage(strMessage, ex, TraceEventType.Error, False)

                                                Else
                                                    ' This propagates out of SaveCitationAndCreateCase
                                                    ' through its Finally block. The case has already
                                                    ' been created and saved by then.
                                                    Throw New Exception("Error in StampSignatureOnImage: " & ex.Message, ex)
                                                End If
                                            End Try
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns and ImageCodecInfo object based on a given MimeType string.
    ''' </summary>
    ''' <param name="mimeType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEncoderInfo(ByRef mimeType As String) As ImageCodecInfo
        ' Get image encoders.
        Dim imageEncoders As ImageCodecInfo() = ImageCodecInfo.GetImageEncoders()
        Dim imageEncoder As ImageCodecInfo

        ' Return the specified image encoder.
        For Each imageEncoder In imageEncoders
            ' The MIME type must match exactly, including case. When nothing matches, this throws
            ' instead of returning Nothing.
            If imageEncoder.MimeType.Equals(mimeType) Then
                Return imageEncoder
            End If
        Next

        ' Else returned nothing so throw exception
        Throw New Exception(mimeType & " mime type not found inImageCodecInfo()")
    End Function

    ''' <summary>
    ''' Moves to the previous tab in the series
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PreviousTab()
        ' On the first tab this does nothing.
        If Me.utcWizard.SelectedTab.Index <> 0 Then
            ' Handle the previous step based on the current step
            Select Case Me.CurrentStep
                Case WizardStep.StepParty
                    Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index - 1)
                    _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)

                Case WizardStep.StepAdditionalParties
                    Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index - 1)
                    _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)

                Case WizardStep.StepCharge
                    Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index - 1)
                    _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)
                Case WizardStep.StepCitation
                    ' Save the current citation
                    _citationGrid.SaveCitation()

                    Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index - 1)
                    _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)

                Case WizardStep.StepComplete
                    If CourtGlobals.Globals.Settings.AllowAdditionalPartiesInCitationWizard Then
                        Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index - 1)
                    Else
                        ' This mirrors the forward skip. From the completion tab (4) it goes back
                        ' to Additional Parties (3) when the setting is on, or to Citation (2)
                        ' when it is off.
                        Me.utcWizard.SelectedTab = Me.utcWizard.Tabs(Me.utcWizard.SelectedTab.Index - 2)
                    End If
                    _step = CType(Me.utcWizard.SelectedTab.Index, ucCitationWizard.WizardStep)

            End Select

            If CurrentStep = ucCitationWizard.WizardStep.StepCitation AndAlso Not CourtGlobals.Globals.Settings.AllowAdditionalPartiesInCitationWizard OrElse
                    CurrentStep = ucCitationWizard.WizardStep.StepAdditionalParties AndAlso CourtGlobals.Globals.Settings.AllowAdditionalPartiesInCitationWizard Then

                btnNext.Text = "Create Case"
            ElseIf CurrentStep = ucCitationWizard.WizardStep.StepComplete Then
                btnNext.Text = "Next Citation"
            Else
                btnNext.Text = "Next"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the information about a particular case.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DisplayCaseInformation()
        ' The case must have a first defendant and at least one charge. Without a case,
        ' placeholder text and a zero balance are shown.
        If _case IsNot Nothing Then
            ' Fill the values into the screen
            _caseInfo.DisplayInformation(_case.CaseNumber, _case.FirstDefendant.DisplayName, _case.CaseCharges.Items(0).ToString(), _case.CaseFees.GetTotalAmountOutstanding(), _case.CaseEvents)
        Else
            _caseInfo.DisplayInformation("Cannot Display Case", "", "", 0D, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' F7 goes back and F8 goes forward from either button. Handled stops further processing of the
    ''' key.
    ''' </summary>
    Private Sub btnNext_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles btnPrev.KeyDown, btnNext.KeyDown
        Select Case e.KeyCode
            Case Keys.F7
                e.Handled = True
                PreviousTab()
            Case Keys.F8
                e.Handled = True
                NextTab()
        End Select
    End Sub

    ''' <summary>
    ''' This runs from Dispose before the designer components are disposed. The additional parties
    ''' control is not disposed here, because it sits in the tab's Controls collection and is
    ''' disposed with its parent.
    ''' </summary>
    Private Sub DisposeMyStuff()
        ' Unregister the PartySelected method to fire when the ucPartyLookup control raises the PartySelected event
        RemoveHandler ucPartyLookup.PartySelected, AddressOf Me.PartySelectedFromucPartyLookup

        ' Unregister the StatuteSelected method to fire when the ucChargeGrid control raises the StatuteSelected event
        RemoveHandler _chargeGrid.StatuteSelected, AddressOf Me.StatuteSelected

        ' Unregister the btnNext_Click method to fire when the ucPartyGrid control gets tabs out
        RemoveHandler ucPartyGrid.NextStep, AddressOf Me.btnNext_Click
        RemoveHandler ucPartyGrid.PreviousStep, AddressOf Me.btnPrev_Click

        RemoveHandler ucChargeGrid.NextStep, AddressOf Me.btnNext_Click
        RemoveHandler ucChargeGrid.PreviousStep, AddressOf Me.btnPrev_Click

        RemoveHandler ucCitationGrid.NextStep, AddressOf Me.btnNext_Click
        RemoveHandler ucCitationGrid.PreviousStep, AddressOf Me.btnPrev_Click

        RemoveHandler ucCitationAdditionalParties.PreviousStep, AddressOf Me.btnPrev_Click
        RemoveHandler ucCitationAdditionalParties.NextStep, AddressOf Me.btnNext_Click

        RemoveHandler ucCitationGrid.GetStatuteID, AddressOf Me.SetStatuteID
        RemoveHandler ucCitationGrid.SetPreviousCitation, AddressOf Me.SetPreviousCitation

        RemoveHandler ucPartyGrid.FocusNextStep, AddressOf FocusNextStep
        RemoveHandler ucCitationGrid.FocusNextStep, AddressOf FocusNextStep

        _statute = Nothing
        If _party IsNot Nothing Then
            _party.Dispose()
        End If
        _party = Nothing

        If _previousParty IsNot Nothing Then
            _previousParty.Dispose()
        End If
        _previousParty = Nothing

        If _previousCitation IsNot Nothing Then
            _previousCitation.Dispose()
        End If
        _previousCitation = Nothing

        If _partyGrid IsNot Nothing Then
            _partyGrid.Dispose()
        End If
        _partyGrid = Nothing

        If _chargeGrid IsNot Nothing Then
            _chargeGrid.Dispose()
        End If
        _chargeGrid = Nothing

        If _citationGrid IsNot Nothing Then
            _citationGrid.Dispose()
        End If
        _citationGrid = Nothing

        If _batchCitation IsNot Nothing Then
            _batchCitation.Dispose()
        End If
        _batchCitation = Nothing

        _case = Nothing

        If _caseInfo IsNot Nothing Then
            _caseInfo.Dispose()
        End If
        _caseInfo = Nothing

        _batch = Nothing
        _additionalPartiesControl = Nothing
    End Sub

#End Region

#Region "Citation Controls"

    ''' <summary>
    ''' These values match the tab indexes in utcWizard.Tabs (Party 0, Charge 1, Citation 2,
    ''' Additional Parties 3, case information 4). _step is set by casting SelectedTab.Index to this
    ''' enum, so reordering either the tabs or these values shifts every step.
    ''' </summary>
    Public Enum WizardStep
        StepParty = 0
        StepCharge = 1
        StepCitation = 2
        StepAdditionalParties = 3
        StepComplete = 4
    End Enum

    Private Enum enumCitationMode
        CitationGrid
        QAGrid
    End Enum

    ''' <summary>
    ''' The citation grid is the default until a template names the QA grid.
    ''' </summary>
    Private Property CitationMode As enumCitationMode = enumCitationMode.CitationGrid

    ''' <summary>
    ''' Sets the citation control in the tab to match the citation that we are going to display
    ''' </summary>
    ''' <param name="bc">The batch citation object we are going to use to display</param>
    ''' <remarks></remarks>
    Private Sub SetCitationControl(ByVal bc As cBatchCitation)

        ' Get the new template based on the current statute
        Template = Nothing
        TemplateHighLight = Nothing
        ' A statute with a known template takes precedence and overwrites the citation's
        ' TemplateID. In that case bc must not be Nothing, because bc.Citation is written before
        ' bc is checked.
        If Statute IsNot Nothing AndAlso Statute.TemplateID > 0 AndAlso CourtGlobals.Globals.Templates.Contains(Statute.TemplateID) Then
            Template = CourtGlobals.Globals.Templates(Statute.TemplateID)
            bc.Citation.TemplateID = Template.TemplateID
        ElseIf bc Is Nothing OrElse bc.Citation Is Nothing Then
            Exit Sub
        ElseIf bc.Citation.TemplateID > 0 Then
            Template = CourtGlobals.Globals.Templates(bc.Citation.TemplateID)
        End If
        'Get The Citation template highlight if it is filled in.
        If Template IsNot Nothing Then
            tabCitation.Controls.Clear()

            ' The citation's stored highlight is kept when the template still has it. Otherwise
            ' the first highlight is used and its ID is written back to the citation.
            If bc.Citation.TemplateID > 0 AndAlso Template.TemplateHighlights.Contains(bc.Citation.TemplateHighlightID) Then
                TemplateHighLight = Template.TemplateHighlights(bc.Citation.TemplateHighlightID)
            ElseIf Template.TemplateHighlights.Count() > 0 Then
                TemplateHighLight = Template.TemplateHighlights.ElementAt(0)
                bc.Citation.TemplateHighlightID = TemplateHighLight.ID
            End If

            ' The comparison ignores case and surrounding spaces. Any other control name leaves
            ' the Citation tab empty, because its controls were cleared above, and CitationMode is
            ' left unchanged.
            Select Case Template.ControlName.ToLower.Trim

                Case "ucCitationGrid".ToLower
                    CitationMode = enumCitationMode.CitationGrid
                    QAGrid.SourceObjects.Clear()
                    tabCitation.Controls.Add(_citationGrid)
                    _citationGrid.Citation = bc.Citation

                Case "ucCitationQAGrid".ToLower
                    CitationMode = enumCitationMode.QAGrid
                    _citationGrid.Citation = Nothing
                    tabCitation.Controls.Add(QAGrid)
                    ' Row 0 is the field header row and is hidden.
                    QAGrid.Rows(0).Visible = False ' hide the field column header row
                    QAGrid.TemplateKey = Template.TemplateKey
                    QAGrid.SourceObjects.Clear()
                    QAGrid.SourceObjects.Add(bc.Citation)
                    If Not _partyGrid.Party Is Nothing Then
                        QAGrid.SourceObjects.Add(_partyGrid.Party)
                    End If
                    If Not _chargeGrid.CaseCharge Is Nothing Then
                        QAGrid.SourceObjects.Add(_chargeGrid.CaseCharge)
                    End If
                    ' The rebuild flag follows whether the citation is a new record.
                    QAGrid.RebuildQA(bc.Citation.NewRecord)

            End Select
        Else
            tabCitation.Controls.Add(_citationGrid)

            _citationGrid.Citation = bc.Citation

        End If

    End Sub

    ''' <summary>
    ''' Gets the current citation template based on the current statute or the citation that has been supplied, if any.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Template() As cTemplate = Nothing

    Public Property TemplateHighLight As cTemplateHighlight = Nothing

    ''' <summary>
    ''' Highlights the template field of the current QAGrid row in the viewer and completes year fields.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub QAGrid_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles QAGrid.AfterRowColChange
        ' IndexOutOfRange also covers a missing or disposed grid. Fixed header rows are ignored,
        ' and nothing is highlighted without a template and a highlight.
        If IndexOutOfRange(e.NewRange.r1) OrElse Template Is Nothing OrElse TemplateHighLight Is Nothing Then Return

        Dim ci As PTGQAGrid.QAGridItemInfo = TryCast(QAGrid.Rows.Item(QAGrid.Row).UserData, PTGQAGrid.QAGridItemInfo)
        If ci Is Nothing Then Return

        If ci.FieldDefault.FieldTableName = "tblCitation" Then
            Select Case ci.FieldDefault.FieldName
                Case "VehicleYear", "VehicleTagExpirationYear"
                    ' Only vehicle year fields on the citation table are expanded. Column 1 holds
                    ' the entered value.
                    Dim theYear As String = FENRIZALib.Conversion.StringFromObject(QAGrid.Rows(QAGrid.Row).Item(1)).Trim
                    'Try to expand the value to a full year
                    If ucCitationGrid.CompleteYear(theYear) Then
                        ' The grid cell and the citation field are updated only when CompleteYear
                        ' succeeds. Convert.ToInt32 throws if the result is not numeric.
                        QAGrid.Rows(QAGrid.Row).Item(1) = theYear
                        Citation.FieldByName(ci.FieldName) = Convert.ToInt32(theYear)
                    End If

            End Select
        End If

        ' The template object is matched by table and field name. The event may be raised with
        ' Nothing when the highlight has no entry for that object.
        Dim templateObject As cTemplateObject = Template.TemplateObjects.Where(Function(x) x.FieldTableName = ci.FieldDefault.FieldTableName AndAlso x.FieldName = ci.FieldDefault.FieldName).FirstOrDefault()
        If templateObject IsNot Nothing Then
            Dim thto As cTemplateHighlightTemplateObject = TemplateHighLight.TemplateHighlightTemplateObjects.Where(Function(x) x.TemplateObjectID = templateObject.ID).FirstOrDefault()
            RaiseEvent HighlightFieldQAGrid(thto, EventArgs.Empty)
            thto = Nothing
        End If
        templateObject = Nothing

    End Sub

    Private Function BugOff() As Boolean
        Return QAGrid Is Nothing OrElse QAGrid.IsDisposed OrElse QAGrid.Disposing
    End Function

    Private Function IndexOutOfRange(index As Integer) As Boolean
        ' Rows.Fixed is the count of header rows at the top of the C1FlexGrid, so valid data rows
        ' run from Fixed to Count - 1.
        Return BugOff() OrElse index < QAGrid.Rows.Fixed OrElse index >= QAGrid.Rows.Count
    End Function

    ''' <summary>
    ''' Validates and saves a citation entered using the QAGrid
    ''' </summary>
    ''' <param name="validate"></param>
    ''' <param name="errors"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SaveCitationQAGrid(validate As Boolean, ByRef errors As String) As Boolean

        ' With no citation there is nothing to save, and this counts as success.
        If Citation Is Nothing Then
            Return True
        End If

        If validate Then
            errors = ucCitationGrid.CitationValid(QAGrid, Template)
            ' Any non-blank text from CitationValid blocks the save. The text is returned through
            ' errors for NextTab to show.
            If errors.Trim.Length > 0 Then
                errors = String.Format("Some fields are missing data.{0}{1}", vbLf, errors)
                Return False
            End If
        End If

        ' Save the citation object
        Citation.Save()

        Return True
    End Function

    Private _SettingPnlCommandsParent As Boolean = False
    Private Sub SetPnlCommandsParent()
        ' The flag prevents re-entry while the panel is being reparented. The panel is moved only
        ' when it has lost its parent.
        If _SettingPnlCommandsParent Then Exit Sub
        If utcWizard.SelectedTab Is Nothing Then Exit Sub
        _SettingPnlCommandsParent = True
        ' Move the command panel into the shared controls page so that it always appears
        If pnlCommands.Parent Is Nothing Then
            UltraTabSharedControlsPage1.Controls.Add(pnlCommands)
            pnlCommands.Dock = DockStyle.Bottom
            pnlCommands.BringToFront()
        End If

        _SettingPnlCommandsParent = False
    End Sub

#End Region

End Class
