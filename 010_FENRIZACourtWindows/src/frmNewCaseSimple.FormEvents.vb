' Runs a window that builds one new court case at a time. Load creates a fresh case dated from the
' database clock, may copy court, agency, judge and numbering from a co-defendant base case, and
' then applies any preset court type and the user's preferences. While _bLoading is False,
' property changes raised by the case re-run court-type setup and party selection. Charges are
' copied and deleted through the charge grid, whose rows hold their cCaseCharge in UserData, and a
' citation chosen in the lazily built viewer is saved onto the current charge. Closing saves
' preferences and may finish, discard or keep an unfinished case; disposal releases the case and
' the lookup collections.
Imports FENRIZA.Core
Imports FENRIZA.Shared
Imports FENRIZA.Shared.Forms
Imports System.ComponentModel
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Partial Public Class frmNewCaseSimple
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Declarations"

    ''' <summary>
    ''' The case being built. WithEvents lets this form handle its PropertyChanged,
    ''' CaseOpenDateChanged and ChildChanged events. Load replaces it with a new cCase, and disposal
    ''' sets it to Nothing.
    ''' </summary>
    Private WithEvents _case As FENRIZA.Court.Business.cCase
    
    ''' <summary>
    ''' Not created by the designer: the CitationViewer property builds it on first read, and its
    ''' CitationChanged event is handled below.
    ''' </summary>
    Private WithEvents _ucCitationViewer As ucCitationViewer

    Private WithEvents _caseEvents As ucGeneralCaseEvents

#End Region

#Region "Public Properties"
    ''' <summary>
    ''' The setter reads CitationViewer, which builds the viewer and adds it to ugbCitation if it
    ''' does not exist yet, so setting this property also creates the viewer.
    ''' </summary>
    Public Property CaseFile() As FENRIZA.Court.Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As FENRIZA.Court.Business.cCase)
            _case = Value
            ' Allow the citation to have access to the case file AFTER its been updated with values.
            Me.CitationViewer.CitationControl.ParentCase = _case
        End Set
    End Property

    ''' <summary>
    ''' ID of an existing case that the new case is a co-defendant of. Load acts on it only when it
    ''' is greater than zero, so it must be set before the form loads.
    ''' </summary>
    Public Property CodefendentBaseCaseID() As Integer
        Get
            Return Me._CodefendentBaseCaseID
        End Get
        Set(ByVal Value As Integer)
            Me._CodefendentBaseCaseID = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing instead of failing when there is no case, as happens before Load or after
    ''' disposal.
    ''' </summary>
    Public ReadOnly Property CaseParties() As FENRIZA.Court.Business.cCaseParties
        Get
            If _case Is Nothing Then Return Nothing
            Return _case.CaseParties
        End Get
    End Property

    ''' <summary>
    ''' The charge whose citation the viewer edits. CitationChanged writes the new citation ID onto
    ''' it, so it must be set before a citation can change.
    ''' </summary>
    Private Property CurrentCharge() As FENRIZA.Court.Business.cCaseCharge
        Get
            Return _CurrentCharge
        End Get
        Set(ByVal Value As FENRIZA.Court.Business.cCaseCharge)
            _CurrentCharge = Value
        End Set
    End Property

#End Region

#Region "Citation Viewer"

    ''' <summary>
    ''' Builds the viewer from the current citation, case and charge, then docks it to fill
    ''' ugbCitation. Every read sets ParentCase again, so the control follows _case even after Load
    ''' has replaced the case.
    ''' </summary>
    Private ReadOnly Property CitationViewer() As ucCitationViewer
        Get
            If _ucCitationViewer Is Nothing Then
                _ucCitationViewer = New ucCitationViewer(_Citation, _case, _CurrentCharge)
                _ucCitationViewer.Dock = DockStyle.Fill
                ugbCitation.Controls.Add(_ucCitationViewer)
            End If

            _ucCitationViewer.CitationControl.ParentCase = _case
            Return _ucCitationViewer
        End Get
    End Property

    ''' <summary>
    ''' Saves the previous citation before switching to the one raised, so its edits are kept. It
    ''' then links the charge to the new citation by ID, copies the charge's offense date into the
    ''' violation date and saves the charge. The viewer is refreshed only if it already exists,
    ''' because reading CitationViewer would otherwise create it.
    ''' </summary>
    Private Sub CitationViewer_CitationChanged(ByVal sender As FENRIZA.Court.Business.cCitation, ByVal e As EventArgs) Handles _ucCitationViewer.CitationChanged
        If Not _Citation Is Nothing Then _Citation.Save()
        _Citation = sender
        ' Necessary to save the citation ID to the current charge
        CurrentCharge.CitationID = sender.CitationID
        CurrentCharge.Citation.ViolationDate = CurrentCharge.OffenseDate
        CurrentCharge.Save()
        If Not _ucCitationViewer Is Nothing Then
            CitationViewer.CurrentCitation = CurrentCharge.Citation
            CitationViewer.CaseCharge = CurrentCharge
        End If
    End Sub
#End Region

#Region "Form Events"

    ''' <summary>
    ''' Only a case that was never saved (ID zero or less) is disposed here; a saved case is just
    ''' released. Each lookup collection is cleared, disposed and set to Nothing, so a second
    ''' Disposed event skips it.
    ''' </summary>
    Private Sub frmNewCaseSimple_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not _case Is Nothing AndAlso _case.ID <= 0 Then _case.Dispose()
        _case = Nothing

        If Not _AllowedCourtTypes Is Nothing Then
            _AllowedCourtTypes.Clear()
            _AllowedCourtTypes.Dispose()
            _AllowedCourtTypes = Nothing
        End If

        If Not _AllowedCaseTypes Is Nothing Then
            _AllowedCaseTypes.Clear()
            _AllowedCaseTypes.Dispose()
            _AllowedCaseTypes = Nothing
        End If

        ' Disposes the combo's data source only when it is a cCaseTypes; any other data source is
        ' left alone.
        If Not Me.cboCaseType.DataSource Is Nothing AndAlso TypeOf Me.cboCaseType.DataSource Is cCaseTypes Then
            CType(Me.cboCaseType.DataSource, cCaseTypes).Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Preferences are saved on every close attempt, including one that is cancelled below. The
    ''' prompt appears only if the case is not already finished or cancelled, a court type is
    ''' chosen, no sequence number is assigned, and it is not a pending case.
    ''' </summary>
    Private Sub frmNewCaseSimple_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.SavePreferences()
        If Not _FinishedOrCanceled AndAlso _case.CourtTypeID <> 0 AndAlso _case.CaseSequenceNumber = 0 AndAlso Not Me._PendingCase Then

            Select Case MessageBox.Show("This case has not been completed.  Do you want to finish the case and assign a case number?" _
                                        & Environment.NewLine _
                                        & "Press Yes to save the case, press No to not save the case, or press Cancel to stay in the New Case Wizard." _
                                        , "Save Case?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                ' Yes finishes the case and closes the form; DialogResult OK tells the caller that
                ' a case was created.
                Case System.Windows.Forms.DialogResult.Yes
                    FinishAndOpen()
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK

                ' No discards the work. _bLoading stops PropertyChangeHandler from reacting while
                ' the case changes. A saved case is closed in the global case list without saving,
                ' and then every child item of every child collection is deleted with
                ' auto-docketing turned off.
                Case System.Windows.Forms.DialogResult.No
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Try
                        _bLoading = True


                        If Not Me._case Is Nothing AndAlso Me._case.ID > 0 Then CourtGlobal.Globals.CloseGlobalCase(Me._case, False)

                        'Dont Save if the user decided not to...
                        For Each myCol As FENRIZA.SharedRemoting.IPTGBaseClassCollection In Me._case.ChildCollections
                            ' Walks from the end, so that if Delete removes an item from its
                            ' collection, the indexes still to be visited do not shift.
                            For i As Integer = myCol.Count - 1 To 0 Step -1
                                With CType(myCol.InnerList(i), FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                                    .EnableAutoDocket = False
                                    .Delete(True)
                                End With
                            Next
                        Next
                        ' The Finally below runs on this exit and on any exception, so _bLoading
                        ' does not stay True.
                        Exit Sub
                    Finally
                        _bLoading = False
                    End Try

                ' Cancel cancels the FormClosing, so the form stays open.
                Case System.Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The finish key finishes and adds the case only when every required party type is present. If
    ''' auto close is checked, the form is then marked finished, so FormClosing does not prompt, and
    ''' closed. In any other case, the key is stored in _sChar while the parties grid has focus, and
    ''' _sChar is cleared otherwise.
    ''' </summary>
    Private Sub frmNewCaseSimple_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' A finish key left unset (Keys.None) is no key: Mono raises KeyDown with Keys.None for keys it
        ' cannot map, such as the Windows key.
        If e.KeyData <> Keys.None AndAlso e.KeyData = CourtGlobal.CourtKeys.WizardFinish Then
            e.Handled = True
            If Me.AllRequiredPartyTypesPresent = True Then
                Me.FinishAndAdd()
                pittCourtType.Enabled = True
                If chkAutoClose.Checked Then
                    _FinishedOrCanceled = True
                    Me.Close()
                End If
            End If
        ElseIf fgParties.Focused Then
            ' Turns the key code into a character, for example Keys.A (65) gives "A".
            _sChar = Chr(e.KeyCode)
        Else
            _sChar = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Keeps a copy of the case's open date each time the case raises this event.
    ''' </summary>
    Private Sub _case_CaseOpenDateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _case.CaseOpenDateChanged
        _CaseOpenDate = _case.CaseOpenDate
    End Sub

    ''' <summary>
    ''' Does nothing while _bLoading is set, as it is during Load and the discard path in
    ''' FormClosing, so that assignments made by code do not start setup or dialogs. AgencyID has an
    ''' empty branch and only reaches the title refresh.
    ''' </summary>
    Private Sub PropertyChangeHandler(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _case.PropertyChanged
        If _bLoading Then Exit Sub

        Select Case e.PropertyName
            Case "CourtTypeID"
                Me.DoCourtType(False)
            Case "AgencyID"
            Case "BookingNumber"
                ' For BookingNumber, parties are selected only when the court type has a default
                ' plaintiff party or uses the agency as plaintiff.
                CourtGlobal.Database.CurrentUser.Rights.CanAccess("AssignBondsToNewCaseByBookingNumber")
                'the line below prevents a freeze with ClearCard()
                If Not _case.CourtType Is Nothing AndAlso (_case.CourtType.DefaultPlaintiffPartyID > 0 OrElse _case.CourtType.UseAgencyAsPlaintiff) Then Me.SelectCaseParties()
            Case "JudgeID"
                Me.DisplayCaseParties()
            Case "CaseTypeID"

                ' When the court type assigns case numbers automatically but the chosen case type
                ' needs manual assignment, the user enters the number in a modal dialog before
                ' DoCourtType runs with True.
                If Not _case.CourtType Is Nothing AndAlso _case.CourtType.AutoAssignCaseNumber _
                 AndAlso Not _case.CaseType Is Nothing AndAlso _case.CaseType.ManualAssignCaseNumber Then
                    Using f As New frmEditCaseNumber(Me._case, False)
                        f.ShowDialog()
                    End Using
                End If

                Me.DoCourtType(True)

        End Select
        ' Runs for every property that gets past the loading check, including names not listed
        ' above.
        Me.ShowCaseNumberInTitlebar()
    End Sub

    Private Sub _Case_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _case.ChildChanged

    End Sub

    Public Sub ShowCaseNumberInTitlebar()
    End Sub

    ''' <summary>
    ''' Runs with _bLoading set, so the many assignments to the case do not fire
    ''' PropertyChangeHandler. _bLoading is cleared only after preferences are loaded.
    ''' </summary>
    Private Sub frmNewCaseSimple_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        _bLoading = True

        _case = New cCase(CourtGlobal.Database, CourtGlobal.Globals)

        Dim currentDate As DateTime
        ' Takes the time from the database instead of the local clock, so the open year, the open
        ' date and the latest date allowed all match it.
        currentDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()

        _case.CaseOpenYear = currentDate.Year
        _case.CaseOpenDate = currentDate
        ttpToolTip1.SetToolTip(btnBack, String.Format("Previous Page ({0} or Ctrl+Left Arrow)", CourtGlobal.CourtKeys.WizardPrevious.ToString))
        ttpToolTip1.SetToolTip(btnNext, String.Format("Next Page ({0} or Ctrl+Right Arrow)", CourtGlobal.CourtKeys.WizardNext.ToString))
        ttpToolTip1.SetToolTip(btnFinish, String.Format("Finish Case ({0})", CourtGlobal.CourtKeys.WizardFinish.ToString))
        ttpToolTip1.SetToolTip(Me.picDuplicate, String.Format("Duplicate Charge ({0})", CourtGlobal.CourtKeys.DuplicateRow.ToString))
        ttpToolTip1.SetToolTip(Me.picDeleteCharge, String.Format("Delete Charge ({0})", CourtGlobal.CourtKeys.DeleteRow.ToString))
        ' Uses only the date part, so today is allowed at any time of day but a future day is not.
        Me.pdbCaseOpenDate.MaxDate = currentDate.Date

        SetupTranslation()

        ' A role that may add no court type gets a warning and the form closes. Return is needed
        ' because Close does not stop the rest of Load from running.
        If _AllowedCourtTypes.Count = 0 Then
            MsgBox(String.Format("Your role ({0}) does not have the rights to Add any Court Types!", CourtGlobal.Globals.Roles.Item(CourtGlobal.CurrentUser.RoleID).RoleName), MsgBoxStyle.Exclamation, "Action Not Allowed")
            Me.Close()
            Return
        End If

        ' Sets up a translated text box for case party types, and the parties grid gets a
        ' CasePartyType style with a data map from the same table and field.
        Dim ttpCasePartyType As New FENRIZAIndTranslatedTextBox() With {.UseTextOnFlexGrid = False, _
                                                                        .FENRIZADisplayClassObject = CourtGlobal.Globals.CasePartyTypes}
        ttpCasePartyType.SetTranslationFromFieldDefaults("tblCaseParty", "CasePartyType")

        ttpCasePartyType.ShowMessageBoxOnError = False
        ttpCasePartyType.BorderStyle = BorderStyle.None
        ttpCasePartyType.Init()

        fgParties.Styles.Add("CasePartyType").DataMap = GetDataMap("tblCaseParty", "CasePartyType")

        Me.InitFGCharge()

        pdbCaseOpenDate.Value = CourtGlobal.Database.GetCurrentDateTime

        'If this is a co-defendant case then copy relevant date from the base case
        If _CodefendentBaseCaseID > 0 Then
            ' The base case is opened through the global case list only to copy its values, and it
            ' is closed again without saving once they are copied.
            Dim caseBase As FENRIZA.Court.Business.cCase = CourtGlobal.Globals.OpenGlobalCase(_CodefendentBaseCaseID)
            If Not caseBase Is Nothing Then
                Me.Text = "New Co-Defendant Case"

                ' These assignments happen while _bLoading is True, so none of them runs
                ' DoCourtType through the handler; it is called directly at the end of this block.
                _case.CourtTypeID = caseBase.CourtTypeID
                ' this will tell the database layer to create a record in the tblCaseCodefendants table
                _case.BaseCaseIDForCodefendant = _CodefendentBaseCaseID
                _case.AgencyID = caseBase.AgencyID
                _case.JurisdictionID = caseBase.JurisdictionID
                _case.JudgeID = caseBase.JudgeID
                _case.JudgeAssignReason = "Co-Defendant Case"
                _case.CaseOpenYear = caseBase.CaseOpenYear
                ' The new case takes the base case's year and sequence number, so both cases share
                ' a number and are told apart by the defendant identifier letter.
                _case.CaseSequenceNumber = caseBase.CaseSequenceNumber
                _case.CaseOpenDate = caseBase.CaseOpenDate
                ' "A" is used when the case has no court type; otherwise the court type's first
                ' identifier is used, and the base case gives the next free letter after it.
                Dim defIdentifier As String = "A"
                If Not _case.CourtType Is Nothing Then
                    defIdentifier = _case.CourtType.FirstDefendantIdentifier
                End If
                ' The case type combo becomes editable so it can show the letter as text, and it
                ' is then disabled so the user cannot change it.
                cboCaseType.DropDownStyle = ComboBoxStyle.DropDown
                cboCaseType.Text = caseBase.GetNextAvailableCaseNumberLetter(defIdentifier)
                _case.DefendantIdentifier = cboCaseType.Text
                If Not _case.CourtType Is Nothing Then
                    _case.CaseNumber = _case.CourtType.AssignCaseNumber(_case, False)
                    _case.UniformCaseNumber = _case.CourtType.AssignCaseNumber(_case, True)
                End If
                'appropriate case number is assigned in the database layer when the case is saved (based 
                'on base case ID specified above) as long as the appropriate Court Type Settings have been established.
                cboCaseType.Enabled = False
                CourtGlobal.Globals.CloseGlobalCase(caseBase, False)
                Me.ShowCaseNumberInTitlebar()

                ' The open date is reset to Date.MinValue only after both case numbers have been
                ' computed with the base case's date.
                _case.CaseOpenDate = Date.MinValue
                Me.pittCourtType.Readonly = True
                Me.DoCourtType(False)

            End If
        End If

        Me.PopulateCourtType()
        Me.LoadAttorneyTypes()

        ' The option to open new cases in a list is shown only when a "MyNewCases" CaseList query
        ' exists.
        Me.chkOpenInList.Visible = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("MyNewCases", "CaseList") IsNot Nothing

        ' Loaded last, so the saved choices override any checkbox state set earlier in Load.
        Me.LoadPreferences()
        Me._bLoading = False
        Me.btnAddCodefendant.Enabled = False
    End Sub


    ''' <summary>
    ''' Applies a preset court type and locks the picker. A value of zero or less leaves the choice
    ''' to the user.
    ''' </summary>
    Private Sub PopulateCourtType()
        If Me._CourtTypeID > 0 Then
            Me._case.CourtTypeID = Me._CourtTypeID
            Me.DoCourtType(False)
            Me.pittCourtType.Readonly = True
        End If
    End Sub

    Private Sub LoadPreferences()
        Me.chkOpenInList.Checked = CourtGlobal.Globals.UserPreferences.NewCaseOpenInList
        Me.chkOpenInTabs.Checked = CourtGlobal.Globals.UserPreferences.NewCaseOpenInTabs
        ' One case per charge is forced on and hidden, so SavePreferences stores True for it once
        ' preferences are loaded.
        Me.chkSeparateCasePerCharge.Checked = True
        Me.chkSeparateCasePerCharge.Visible = False
    End Sub

    Private Sub SavePreferences()
        CourtGlobal.Globals.UserPreferences.NewCaseOpenInList = Me.chkOpenInList.Checked
        CourtGlobal.Globals.UserPreferences.NewCaseOpenInTabs = Me.chkOpenInTabs.Checked
        CourtGlobal.Globals.UserPreferences.NewCaseSeparateCasePerCharge = Me.chkSeparateCasePerCharge.Checked
    End Sub

    ''' <summary>
    ''' Court-type setup runs again once the form is visible: when exactly one court type and one
    ''' case type are allowed, or when a preset court type was given. In that case PopulateCourtType
    ''' already ran it during Load.
    ''' </summary>
    Private Sub frmNewCaseSimple_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        If _AllowedCourtTypes.Count = 1 AndAlso _AllowedCaseTypes.Count = 1 Then
            Me.DoCourtType(False)
        Else
            ' Check if a court type id was specified to open on.
            If Me._CourtTypeID > 0 Then
                Me.DoCourtType(False)
            End If
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Moves focus to the picture so the charge grid loses focus before it is changed.
    ''' </summary>
    Private Sub picDuplicate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDuplicate.Click
        picDuplicate.Focus()
        Me.DuplicateCharges()
    End Sub
    Private Sub picDeleteCharge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDeleteCharge.Click
        picDeleteCharge.Focus()
        Me.DeleteSelectedCharge()
    End Sub
    ''' <summary>
    ''' Acts on the charge in the last selected row (Selection.r2). A row with no UserData is
    ''' ignored.
    ''' </summary>
    Public Sub DeleteSelectedCharge()
        Dim charge As FENRIZA.Court.Business.cCaseCharge = Nothing
        Dim o As Object = fgCaseCharges.Rows(fgCaseCharges.Selection.r2).UserData
        If Not o Is Nothing Then
            charge = CType(o, FENRIZA.Court.Business.cCaseCharge)
            If MessageBox.Show("Are you sure you wish to delete the charge """ & charge.ToString & """?", "Confirm Delete Charge", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then


                charge.Delete(True)
                ' After the delete, the charges are resequenced and each remaining row's first
                ' cell is refreshed from ChargeCount. The last row then shows Rows.Count - 1: with
                ' a header row and three rows left, it shows 3.
                _case.CaseCharges.ResequenceCharges()

                fgCaseCharges.Rows.Remove(fgCaseCharges.Selection.r2)
                fgCaseCharges.Row = 1
                For Each row As C1.Win.C1FlexGrid.Row In fgCaseCharges.Rows
                    If Not row.UserData Is Nothing Then
                        charge = CType(row.UserData, FENRIZA.Court.Business.cCaseCharge)
                        row.Item(0) = charge.ChargeCount
                    End If
                Next
                fgCaseCharges.Rows(fgCaseCharges.Rows.Count - 1).Item(0) = fgCaseCharges.Rows.Count - 1
            End If
        End If
    End Sub


    ''' <summary>
    ''' Empty input does nothing, non-numeric input shows an error, and zero or a negative count
    ''' runs no copies. Each copy is a new charge with the source copied onto it. When the source
    ''' has a citation, the copy keeps the citation ID and docket ID it was created with, so it does
    ''' not share the source's citation. When the source has no citation, the copy's CitationID is
    ''' set to 0.
    ''' </summary>
    Public Sub DuplicateCharges()
        Dim charge As FENRIZA.Court.Business.cCaseCharge
        Dim o As Object = fgCaseCharges.Rows(fgCaseCharges.Selection.r2).UserData
        If Not o Is Nothing Then
            charge = CType(o, FENRIZA.Court.Business.cCaseCharge)
            Dim sCount As String = InputBox("How many times would you like to copy this charge?", "Duplicate " & charge.ToString)
            If sCount.Length > 0 Then
                Dim iNumberOfCounts As Int32
                If Not Int32.TryParse(sCount.Trim, iNumberOfCounts) Then
                    MessageBox.Show("Value Must Be Numeric", "Invalid Value", MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim newcharge As FENRIZA.Court.Business.cCaseCharge = Nothing

                For i As Integer = 1 To iNumberOfCounts
                    newcharge = _case.CaseCharges.CreateNew()

                    Dim citationid As Integer = 0
                    Dim caseDocketID As Integer = 0


                    If Not charge.Citation Is Nothing Then
                        newcharge.InitialStatuteID = charge.InitialStatuteID
                        citationid = newcharge.CitationID
                        caseDocketID = newcharge.Citation.CaseDocketID
                    End If
                    charge.CopyTo(newcharge, Nothing)

                    newcharge.CitationID = citationid
                    ' The sequence number and count come from the collection size; with two
                    ' charges, the first copy becomes 3.
                    newcharge.InitialSequenceNumber = _case.CaseCharges.Count
                    newcharge.ChargeCount = newcharge.InitialSequenceNumber

                    If Not newcharge.Citation Is Nothing Then
                        If Not charge.Citation Is Nothing Then charge.Citation.CopyTo(newcharge.Citation, Nothing)
                        newcharge.Citation.CaseDocketID = caseDocketID
                        newcharge.Citation.Save()
                    End If

                    newcharge.Save()
                    ' The copy fills the grid's last row, and a new empty row is then added for
                    ' the next charge.
                    Dim chargeRow As C1.Win.C1FlexGrid.Row = fgCaseCharges.Rows(fgCaseCharges.Rows.Count - 1)
                    chargeRow.UserData = newcharge
                    UpdateCaseChargeRow(chargeRow)
                    AddCaseChargeRow(Nothing)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Limits the charge lookup to statutes whose default court type matches the case; nothing is
    ''' filtered when there is no case.
    ''' </summary>
    Protected Sub FilterOutLookupByCourtType(ByVal sender As Object, ByVal e As FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbInitialCaseChargeTextBox.LookupRequested
        If _case Is Nothing Then Exit Sub
        e.LookupForm.LookupControl.GridColumns.SearchText("DefaultCourtTypeCode") = _case.CourtTypeCode
    End Sub

    ''' <summary>
    ''' Shows the display name of the party picked in the search dialog, but only if the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Using f As New frmSearchParty()
            If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                MessageBox.Show(f.Party.DisplayName)
            End If
        End Using
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Me.StartNewCase()
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Me.FinishAndOpen()
    End Sub
    ''' <summary>
    ''' If FinishCase fails, this returns False and the form stays open. Otherwise the form is
    ''' marked finished, so FormClosing does not prompt, and it closes.
    ''' </summary>
    Protected Function FinishAndOpen() As Boolean
        If Not Me.FinishCase() Then Return False
        _FinishedOrCanceled = True
        Me.Close()
    End Function

    ''' <summary>
    ''' Returns the result of FinishCase. On success the form resets for another case unless auto
    ''' close is checked, in which case the caller closes it.
    ''' </summary>
    Protected Function FinishAndAdd() As Boolean
        FinishAndAdd = Me.FinishCase
        If FinishAndAdd AndAlso Not Me.chkAutoClose.Checked Then
            Me.StartNewCase()
        End If
    End Function

    ''' <summary>
    ''' For each required party type of the case's court type, adds one party of that type if the
    ''' case has none; party types already present are not added again.
    ''' </summary>
    Private Sub AddMissingPartyTypes()
        Dim bFound As Boolean = False
        For Each objPartyType As FENRIZA.Court.Business.cCasePartyType In CourtGlobal.Globals.CasePartyTypes
            If objPartyType.CourtTypeID = _case.CourtTypeID AndAlso objPartyType.Required Then
                bFound = False
                For Each objParty As FENRIZA.Court.Business.cCaseParty In _case.CaseParties
                    If objParty.CasePartyType = objPartyType.CasePartyType Then
                        bFound = True
                        Exit For
                    End If
                Next
                If Not bFound Then _case.CaseParties.CreateNew(objPartyType.CasePartyType)
            End If
        Next
    End Sub

End Class
