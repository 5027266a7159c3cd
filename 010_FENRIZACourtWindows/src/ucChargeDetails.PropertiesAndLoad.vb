' Binds one case charge to this control and keeps its child controls in step with it. Assigning
' CaseCharge does most of the work. It swaps the bound object and narrows the offense-activity and
' drug-type lookups for each statute stage. It caches the first defendant's party names and the
' court type, then creates, reuses or replaces the sentencing control according to the court
' type's sentencing format. Citation events raised by the charge attach records to the parent case
' and show or hide the citations tab. Load sets date limits, tooltips and court-type-specific
' lookup groups, and Disposed detaches the event handlers.
Option Explicit On
Option Strict On
Imports FENRIZA.Core
Imports FENRIZA.Core.Extensions
Imports FENRIZA.Constants
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.BusinessObjectExtensions

Partial Public Class ucChargeDetails
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region " Class Level Declarations "

    Implements IChargeDetails

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Handles CitationAdded from the bound charge; the Disposed handler detaches it. It links the
    ''' new citation, and its docket when one came with it, to the parent case, stamps each with the
    ''' case ID and saves it. Either record is skipped if the case already holds it, so a repeated
    ''' event neither duplicates nor re-saves it.
    ''' </summary>
    Public Sub HandleCitationAdded(ByVal sender As Object, ByVal e As CitationAddedEventArgs)

        Try
            If Not CaseCharge.ParentCase.Citations.Contains(e.Citation) Then
                CaseCharge.ParentCase.Citations.Add(e.Citation)
                e.Citation.CaseID = CaseCharge.CaseID
                e.Citation.Save()
            End If

            If Not CaseCharge.ParentCase.CaseDockets.Contains(e.CaseDocket) AndAlso e.CaseDocket IsNot Nothing Then
                CaseCharge.ParentCase.CaseDockets.Add(e.CaseDocket)
                e.CaseDocket.CaseID = CaseCharge.CaseID
                e.CaseDocket.Save()
            End If

            ' The citation viewer is built once, on the first citation, and docked into the
            ' citations panel. Later events reuse it and only refresh it through DisplayCitation.
            ' It starts with this control's read-only state, and ReadOnlyChanged keeps the two in
            ' step afterwards.
            If _ucCitationViewer Is Nothing Then

                _ucCitationViewer = New ucCitationViewer(e.Citation, CaseCharge.ParentCase, CaseCharge)
                _ucCitationViewer.Dock = DockStyle.Fill
                _ucCitationViewer.ReadOnly = Me.ReadOnly
                _ucCitationViewer.CitationControl.CopyAvailable = False
                pnlCitations.Controls.Add(_ucCitationViewer)

            End If

            ' The citations tab shows only when the current phase statute requires a citation or
            ' the charge already has one. With no current phase statute it is hidden.
            ' HandleCitaitonRemoved applies the same rule.
            If CaseCharge.CurrentPhaseStatute IsNot Nothing Then
                utcCharge.Tabs("citations").Visible = CaseCharge.CurrentPhaseStatute.CitationRequired OrElse CaseCharge.Citation IsNot Nothing
            Else
                utcCharge.Tabs("citations").Visible = False
            End If

            DisplayCitation()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes the citations tab's visibility after a citation is removed. The Delete flag is
    ''' not read, so the result depends only on the charge's state when the event fires.
    ''' </summary>
    Public Sub HandleCitaitonRemoved(ByVal sender As Object, ByVal Delete As Boolean)

        If CaseCharge.CurrentPhaseStatute Is Nothing Then
            utcCharge.Tabs("citations").Visible = False
        Else
            utcCharge.Tabs("citations").Visible = CaseCharge.CurrentPhaseStatute.CitationRequired OrElse
                                              CaseCharge.Citation IsNot Nothing
        End If

    End Sub

#End Region

#Region " Interface Properties... "

    Public ReadOnly Property SentencingControl() As ISentencing
        Get
            '
            ' /// Return the Sentencing Control used.
            '
            Return _sentencing
        End Get
    End Property

    ''' <summary>
    ''' Creates the reopen control on first read, docks it into the reopen panel and brings it in
    ''' front of anything else there. Later reads return that same instance, which stays bound to
    ''' whichever charge was current when it was built.
    ''' </summary>
    Private ReadOnly Property ReopenControl As ucCaseChargeReopen
        Get
            If _reopenControl Is Nothing Then
                _reopenControl = New ucCaseChargeReopen(CaseCharge)
                _reopenControl.Dock = DockStyle.Fill
                pnlReopens.Controls.Add(_reopenControl)
                _reopenControl.BringToFront()
            End If

            Return _reopenControl
        End Get
    End Property

    ''' <summary>
    ''' Gets the associated cCaseCharges.
    ''' </summary>
    Public ReadOnly Property CaseCharges() As cCaseCharges
        Get
            Return CaseCharge.ParentCaseCharges
        End Get
    End Property

    ''' <summary>
    ''' Sets/Gets the associated Case Charge.
    ''' </summary>
    Public Property CaseCharge() As cCaseCharge Implements IChargeDetails.CaseCharge

        Get
            ' The charge is stored in the base class's ClassObject. The cast throws if anything
            ' other than a cCaseCharge was placed there.
            Return CType(ClassObject, cCaseCharge)
        End Get
        Set(ByVal value As cCaseCharge)

            ' ClassObject and _selectedCharge are reassigned only when a different instance
            ' arrives. Everything below still runs on every assignment, so setting the same charge
            ' again refreshes the whole display.
            If _selectedCharge IsNot value Then
                ClassObject = value
                _selectedCharge = value
            End If

            ' Dirty tracking and SelectedIndexChanged handling are switched off while the controls
            ' are refilled, so loading values is not treated as a user edit. Both are switched
            ' back on at the end of the setter.
            If _selectedCharge IsNot Nothing Then _selectedCharge.SuppressDirty = True
            _enableSelectedIndexChanged = False

            ' Narrows the offense-activity and drug-type lookups for the initial, prosecutor and
            ' court stages. A null charge clears the restrictions.
            SetAllowedCodesInChargeQualifierLookupComboBoxes(value)

            'Set upsome local variables for the Statutes - doing the nothing check just once
            Dim oCase As cCase = Nothing
            ' oCase stays Nothing when there is no charge or the charge has no parent collection,
            ' and each case-dependent step below checks for that.
            If _selectedCharge IsNot Nothing AndAlso _selectedCharge.ParentCaseCharges IsNot Nothing Then
                oCase = _selectedCharge.ParentCaseCharges.ParentCase
            End If

            ' Party names come from the first defendant only. With no case, defendant or party
            ' they are set to Nothing, so PartyNames never keeps a previous charge's names.
            If oCase IsNot Nothing AndAlso oCase.FirstDefendant IsNot Nothing AndAlso oCase.FirstDefendant.Party IsNot Nothing Then
                _PartyNames = oCase.FirstDefendant.Party.PartyNames
            Else
                _PartyNames = Nothing
            End If

            SetupDisplay(False)

            If oCase IsNot Nothing Then
                _courtType = oCase.CourtType
            Else
                _courtType = Nothing
            End If


            ' It is expected that the cases court type is already set (at this point, the DataEntry class has already set it in
            ' the SetCaseCharges call to the Control's Case Property. So, this check should never fail.  But, even if it did for
            ' ANY reason the Code should not have any effect - at least that possiblility was eliminated below using the Select ... Case 
            ' logic that defaults to processing for a Criminal Case...

            Dim sentencingFormat As String = String.Empty
            ' Chooses the sentencing format. With a court type, the format comes from its
            ' presentation record; if that record is missing, the user is told and Criminal is
            ' used. With no court type, Criminal is used only when no sentencing control exists
            ' yet. Otherwise the format stays empty and is compared with the existing control's
            ' format below. oCase is never Nothing inside this branch, because _courtType is set
            ' only from a non-null case.
            If _courtType IsNot Nothing Then
                If oCase.CourtTypePresentation IsNot Nothing Then
                    sentencingFormat = oCase.CourtTypePresentation.SentencingFormat
                Else
                    MessageBox.Show("Presentation Record Missing for Court Type - " & _courtType.CourtType, "Missing Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    sentencingFormat = "Criminal"
                End If

            ElseIf _sentencing Is Nothing Then

                sentencingFormat = "Criminal"

            End If

            ' There are three cases. With no sentencing control, one is created for the format.
            ' When the existing control's format matches case-insensitively (Criminal against
            ' CRIMINAL, say), it is kept and rebound to the new charge. Otherwise it is taken out
            ' of the panel, cleared and replaced. Moving between charges of the same kind of case
            ' therefore does not rebuild the control.
            If _sentencing Is Nothing Then
                _sentencing = GetSentencingControl(sentencingFormat, value)
                pnlSentencing.Controls.Clear()

                _sentencing.Dock = DockStyle.Fill
                _sentencing.BackColor = Color.Transparent

                pnlSentencing.Controls.Add(CType(_sentencing, Control))
                pnlSentencing.Update()
            ElseIf String.Compare(_sentencing.SentencingFormat, sentencingFormat, True) = 0 Then
                _sentencing.CaseCharge = value
            Else
                pnlSentencing.Controls.Clear()

                ' ClearSentencing gets the old control before the field is overwritten, since no
                ' reference to it remains here afterwards.
                ClearSentencing(_sentencing)
                _sentencing = GetSentencingControl(sentencingFormat, value)

                _sentencing.Dock = DockStyle.Fill
                _sentencing.BackColor = Color.Transparent

                pnlSentencing.Controls.Add(CType(_sentencing, Control))

                pnlSentencing.Update()
            End If
            oCase = Nothing


            SetChargeIdentifierFieldsEnabled()
            SetAllowedCourtActionTaken(value)

            ' Unsaved charges, with an ID of 0 or less, have no bond history to query, so N/A is
            ' shown instead of a lookup.
            If _selectedCharge IsNot Nothing AndAlso _selectedCharge.CaseChargeID > 0 Then
                BondStatusLabel.Text = cCaseCharge.GetMostRecentCaseBondStatus(_selectedCharge.CaseChargeID)
            Else
                BondStatusLabel.Text = "N/A"
            End If

            EnableDisableCourtTab(True)

            'Core toggler that will display Pre or Post Trial Tabs
            EnableDisableCourtTab()

            ' The essential-facts lookups for the three stages are set only when the global
            ' essential-facts list has entries. With an empty list they are left as they were.
            If CourtGlobal.Globals.EssentialFacts.Count() > 0 Then
                SetEssentialFactsLookup("Initial")
                SetEssentialFactsLookup("Prosecutor")
                SetEssentialFactsLookup("Court")
            End If

            If _selectedCharge IsNot Nothing Then _selectedCharge.SuppressDirty = False
            _enableSelectedIndexChanged = True

        End Set

    End Property

    ''' <summary>
    ''' Applies the same narrowing to the initial, prosecutor and court lookup pairs. Each pair is
    ''' driven by that stage's statute on the charge.
    ''' </summary>
    Private Sub SetAllowedCodesInChargeQualifierLookupComboBoxes(ByVal pcharge As cCaseCharge)

        SetInitialAllowedCodesInChargeQualifierLookupComboBoxes(pcharge)
        SetProsecutorAllowedCodesInChargeQualifierLookupComboBoxes(pcharge)
        SetCourtAllowedCodesInChargeQualifierLookupComboBoxes(pcharge)

    End Sub

    ''' <summary>
    ''' Current values are read from the charge before the allowed codes change and written back
    ''' afterwards, because new AllowedLookupCodes can change what the lookups display. A stage with
    ''' no statute gets an empty allowed-codes string. Statute codes are trimmed, so leading and
    ''' trailing blanks never reach the lookup.
    ''' </summary>
    Private Sub SetInitialAllowedCodesInChargeQualifierLookupComboBoxes(ByVal pcharge As cCaseCharge)
        If pcharge IsNot Nothing Then
            Dim offenseActivity As String = pcharge.InitialOffenseActivity
            Dim drugType As String = pcharge.InitialDrugType

            If pcharge.InitialStatute IsNot Nothing Then
                luInitialOffenseActivity.AllowedLookupCodes = pcharge.InitialStatute.AllowedOffenseActivity.Trim()
                luInitialDrugType.AllowedLookupCodes = pcharge.InitialStatute.AllowedDrugType.Trim()
            Else
                luInitialOffenseActivity.AllowedLookupCodes = String.Empty
                luInitialDrugType.AllowedLookupCodes = String.Empty
            End If
            ' Reset these values to what they used to be in case the above changed them
            SetControlValue(luInitialOffenseActivity, offenseActivity)
            SetControlValue(luInitialDrugType, drugType)
        Else
            luInitialOffenseActivity.AllowedLookupCodes = String.Empty
            luInitialDrugType.AllowedLookupCodes = String.Empty
            SetControlValue(luProsecutorOffenseActivity, "")
            SetControlValue(luProsecutorDrugType, "")
        End If

    End Sub
    ''' <summary>
    ''' Prosecutor-stage counterpart of the initial-stage method. With no charge, both prosecutor
    ''' lookups lose their restrictions and are blanked.
    ''' </summary>
    Private Sub SetProsecutorAllowedCodesInChargeQualifierLookupComboBoxes(ByVal pcharge As cCaseCharge)
        If pcharge IsNot Nothing Then
            Dim offenseActivity As String = pcharge.ProsecutorOffenseActivity
            Dim drugType As String = pcharge.ProsecutorDrugType

            If pcharge.ProsecutorStatute IsNot Nothing Then
                luProsecutorOffenseActivity.AllowedLookupCodes = pcharge.ProsecutorStatute.AllowedOffenseActivity.Trim()
                luProsecutorDrugType.AllowedLookupCodes = pcharge.ProsecutorStatute.AllowedDrugType.Trim()
            Else
                luProsecutorOffenseActivity.AllowedLookupCodes = String.Empty
                luProsecutorDrugType.AllowedLookupCodes = String.Empty
            End If
            ' Reset these values to what they used to be in case the above changed them
            SetControlValue(luProsecutorOffenseActivity, offenseActivity)
            SetControlValue(luProsecutorDrugType, drugType)
        Else
            luProsecutorOffenseActivity.AllowedLookupCodes = String.Empty
            luProsecutorDrugType.AllowedLookupCodes = String.Empty
            SetControlValue(luProsecutorOffenseActivity, "")
            SetControlValue(luProsecutorDrugType, "")
        End If

    End Sub
    ''' <summary>
    ''' Court-stage counterpart. Restrictions come from the court statute, and the charge's court
    ''' offense activity and drug type are restored once the restrictions are applied.
    ''' </summary>
    Private Sub SetCourtAllowedCodesInChargeQualifierLookupComboBoxes(ByVal pcharge As cCaseCharge)
        If pcharge IsNot Nothing Then
            Dim offenseActivity As String = pcharge.CourtOffenseActivity
            Dim drugType As String = pcharge.CourtDrugType

            If pcharge.CourtStatute IsNot Nothing Then
                luCourtOffenseActivity.AllowedLookupCodes = pcharge.CourtStatute.AllowedOffenseActivity.Trim()
                luCourtDrugType.AllowedLookupCodes = pcharge.CourtStatute.AllowedDrugType.Trim()
            Else
                luCourtOffenseActivity.AllowedLookupCodes = String.Empty
                luCourtDrugType.AllowedLookupCodes = String.Empty
            End If
            ' Reset these values to what they used to be in case the above changed them
            SetControlValue(luCourtOffenseActivity, offenseActivity)
            SetControlValue(luCourtDrugType, drugType)
        Else
            luCourtOffenseActivity.AllowedLookupCodes = String.Empty
            luCourtDrugType.AllowedLookupCodes = String.Empty
            SetControlValue(luProsecutorOffenseActivity, "")
            SetControlValue(luProsecutorDrugType, "")
        End If

    End Sub

    ''' <summary>
    ''' The three statute properties read straight through to the bound charge, so reading them with
    ''' no charge set throws.
    ''' </summary>
    Public ReadOnly Property InitialStatute As cStatute
        Get
            Return CaseCharge.InitialStatute
        End Get
    End Property

    Public ReadOnly Property ProsecutorStatute As cStatute
        Get
            Return CaseCharge.ProsecutorStatute
        End Get
    End Property

    Public ReadOnly Property CourtStatute As cStatute
        Get
            Return CaseCharge.CourtStatute
        End Get
    End Property

    ''' <summary>
    ''' Returns the names cached by the CaseCharge setter rather than looking them up again. It is
    ''' Nothing when the case has no first defendant with a party.
    ''' </summary>
    Public ReadOnly Property PartyNames As cPartyNames
        Get
            Return _PartyNames
        End Get
    End Property

    ''' <summary>
    ''' True only while the Load handler runs. The Finally block resets it even when a step in Load
    ''' throws.
    ''' </summary>
    Public ReadOnly Property Loading As Boolean
        Get
            Return _Loading
        End Get
    End Property

    Public ReadOnly Property ImpondmentLienHolder As cParty
        Get
            Return CaseCharge.ImpoundmentLienHolder
        End Get
    End Property

    Public ReadOnly Property ImpondmentOwner As cParty
        Get
            Return CaseCharge.ImpoundmentOwner
        End Get
    End Property

    ''' <summary>
    ''' Gets the associated cCaseParties without the Juge role.
    ''' </summary>
    Public ReadOnly Property CaseParties() As cCaseParties
        Get
            ' Filters the parent case's parties again on every read. The judge exclusion is done
            ' by GetNonJudgeParties.
            Return CaseCharge.ParentCase.CaseParties.GetNonJudgeParties()
        End Get
    End Property

#End Region

#Region " Private functions "

    ''' <summary>
    ''' Selects a tab by its position, so callers depend on the tab order in utcCharge.
    ''' </summary>
    Private Sub SelectTab(ByVal index As Integer)

        utcCharge.SelectedTab = utcCharge.Tabs(index)

    End Sub

#End Region

    ''' <summary>
    ''' Detaches the citation handlers from whichever charge is bound at disposal, and the
    ''' FocusCitationField handler from frmCaseInformation. Without these removals, the charge and
    ''' the form would still hold delegates to this disposed control and keep it reachable.
    ''' </summary>
    Private Sub ucCaseCharge_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        If ClassObject IsNot Nothing Then
            RemoveHandler CType(ClassObject, cCaseCharge).CitationAdded, AddressOf HandleCitationAdded
            RemoveHandler CType(ClassObject, cCaseCharge).CitationRemoved, AddressOf HandleCitaitonRemoved
        End If
        RemoveHandler frmCaseInformation.FocusCitationField, AddressOf FocusCitationField

        _PartyNames = Nothing
        _ucRestitution = Nothing
        _ucCitationViewer = Nothing

    End Sub

    ''' <summary>
    ''' _Loading is set for the whole handler, so code that checks Loading can tell that values are
    ''' being set during load. Finally clears the flag whether or not a step throws.
    ''' </summary>
    Private Sub ucCaseCharge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            _Loading = True

            ' Every charge date picker is capped at the database's current date and time rather
            ' than the local clock. No date can be entered later than the server's present.
            pdbPleaEnteredDate.MaxDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
            pdbArrestDate.MaxDate = pdbPleaEnteredDate.MaxDate()

            ' /// Court/Prosecutor Fields....
            '
            pdbCourtDecisionDate.MaxDate = pdbPleaEnteredDate.MaxDate()
            pdbProsecutorFileDate.MaxDate = pdbPleaEnteredDate.MaxDate()
            pdbProsecutorFinalDecisionDate.MaxDate = pdbPleaEnteredDate.MaxDate()
            ptgdOffenseDate.MaxDate = pdbPleaEnteredDate.MaxDate()

            EnableDisableSentencingTab()
            EnableDisableCourtTab()

            Dim fd As cFieldDefault

            ' Each block fetches the field-default record for one tblCaseCharge column and, when a
            ' record exists, uses its tooltip text for the matching control. Columns without a
            ' record keep their existing tooltip.
            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("InitialChargeStatus", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(cboInitialChargeStatus, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ArrestDate", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pdbArrestDate, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("OffenseDate", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(ptgdOffenseDate, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("InitialStatuteID", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pttInitialStatuteCode, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ArrestingAgencyID", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pttAgency, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("OBTSNumber", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(txtOBTSNumber, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ArrestingCaseNumber", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(txtAgencyCaseNumber, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("SetBondAmount", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pttBondAmount, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ArrestPartyNameID", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(cboArrestPartyName, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProsecutorChargeStatus", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(luProsecutorChargeStatus, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProsecutorStatuteID", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pttProsecutorStatuteCode, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProsecutorFileDate", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pdbProsecutorFileDate, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProsecutorFinalAction", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pttProsecutorFinalAction, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProsecutorFinalDecisionDate", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pdbProsecutorFinalDecisionDate, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("SAOCaseNumber", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(txtSAOCaseNumber, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("CourtChargeStatus", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(luCourtChargeStatus, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("CourtStatuteID", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pttCourtStatuteCode, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("CourtFinalPlea", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(luCourtFinalPlea, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("CourtActionTaken", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(luCourtActionTaken, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("CourtDecisionDate", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(pdbCourtDecisionDate, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("DispositionPartyNameID", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(cboDispositionPartyName, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("AppearanceTypeCode", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(luAppearanceType, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("TrialType", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(luTrialType, fd.ToolTipText)
            End If

            fd = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("VerdictTypeCode", "tblCaseCharge")
            If fd IsNot Nothing Then
                BaseTooltip.SetToolTip(luVerdict, fd.ToolTipText)
            End If

            ' When the case has a court type, the plea and action lookups switch to a group named
            ' by appending the court type to the base name. A court type of X, for example, gives
            ' CourtFinalPleaX, and the switch happens only if that group exists. Otherwise the
            ' design-time group stays. Whether all charges are disposed is also recorded here, as
            ' of load time.
            If _CaseCharges IsNot Nothing AndAlso _CaseCharges.ParentCase IsNot Nothing AndAlso _CaseCharges.ParentCase.CourtType IsNot Nothing Then
                Dim CourtTypeString As String = _CaseCharges.ParentCase.CourtType.CourtType
                _ChargesDisposedPrevious = CaseCharges.AllChargesDisposed

                If CourtGlobal.Globals.Lookups.LookupGroupExists("CourtFinalPlea" & CourtTypeString) Then
                    luCourtFinalPlea.LookupGroup = "CourtFinalPlea" & CourtTypeString
                End If

                If CourtGlobal.Globals.Lookups.LookupGroupExists("CourtActionTaken" & CourtTypeString) Then
                    luCourtActionTaken.LookupGroup = "CourtActionTaken" & CourtTypeString
                End If
            End If

            ' Records whether the offender number was blank when the control loaded, before the
            ' user could edit it.
            _offenderNumberNotSetOnLoad = CaseCharge.OBTSNumber.Trim() = String.Empty

            ' The vehicle owner and lien holder lists are refilled on every load.
            cboVehicleOwner.Repopulate()
            cboLienHolder.Repopulate()

        Finally

            _Loading = False

        End Try

    End Sub

    ''' <summary>
    ''' Reapplies the read-only rules to this control's fields and passes the new state to the
    ''' citation viewer if one exists. A viewer created later takes its state in
    ''' HandleCitationAdded.
    ''' </summary>
    Private Sub ucChargeDetails_ReadOnlyChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReadOnlyChanged

        SetReadonlyProperties()

        If _ucCitationViewer IsNot Nothing Then
            _ucCitationViewer.ReadOnly = Me.ReadOnly
        End If

    End Sub

End Class
