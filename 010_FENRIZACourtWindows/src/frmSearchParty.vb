' Lets a user find parties by name, identifiers, date of birth, party type and race, then pick,
' edit, create, merge or total the outstanding amounts of the parties found. Search assembles a
' SQL command from a query stored under the chosen party type plus a WHERE clause built from the
' filled-in criteria. It runs the command on a background thread and marshals the results back
' through Invoke to BindResults, or to FailedSearch on error. If no stored query text exists,
' DoOldSearch runs a fixed query synchronously instead. The grid's current and selected rows then
' feed SelectRow, CloseForm, merge and add, which fill SelectedParties and the Party property for
' the caller.
Imports System.Threading
Imports FENRIZA.Court.Business
Imports FENRIZA.GalsaLix
Imports FENRIZA.DradaNo
Imports FENRIZALib
Imports FENRIZALib.Conversion

''' <summary>
''' Search Party Form -- Customized for the new Party Search Parameters
''' </summary>
''' <remarks></remarks>
Public Class frmSearchParty
    Inherits FENRIZAForm

    ''' <summary>
    ''' Raised by the Add button with a fresh list of the party IDs selected in the grid, so a host
    ''' can take parties without the dialog closing.
    ''' </summary>
    Public Event PartiesAdded(ByVal selectedParties As List(Of Int32), ByVal e As System.EventArgs)
#Region "Member Declarations"
    'this three are for doing the search via thread so it doesn't lock up the UI
    Protected _RetrieveThread As Threading.Thread
    ''' <summary>
    ''' Filled by BackgroundGetResults on the worker thread and read by BindResults on the UI
    ''' thread; each new search disposes the previous set first.
    ''' </summary>
    Protected _Results As DataSet
    ''' <summary>
    ''' Row limit parsed from the TOP clause of the last SQL in BindResults; zero means no limit was
    ''' found, so no truncation note is shown.
    ''' </summary>
    Protected _TopMax As Int32 = 0
    Private mbIsAdminEdit As Boolean
    Private _Party As Business.cParty
    Private mbs As New BindingSource
    ''' <summary>
    ''' Initial text passed by a constructor: "-" sends focus to the driver's license box, and any
    ''' other value is typed into the last/business name box.
    ''' </summary>
    Private msSearchCharacter As String = String.Empty
    ''' <summary>
    ''' Party type the combo is preselected to on load; it also decides whether New Party is
    ''' offered, so it is kept in step with the combo after loading.
    ''' </summary>
    Private _partyTypeCode As String = String.Empty
    Private mbAllowPartyTypeSelect As Boolean

    ''' <summary>
    ''' Times one search from thread start to binding; BindResults reports the elapsed seconds and
    ''' then resets it so the next search starts from zero.
    ''' </summary>
    Protected _SearchStopwatch As New System.Diagnostics.Stopwatch
    ''' <summary>
    ''' Text of the last command plus its parameter list, shown with Ctrl+Shift+S and included in
    ''' error messages from the background search.
    ''' </summary>
    Protected _LastSQL As String = String.Empty
    ''' <summary>
    ''' Set on FormClosing so the worker thread skips Invoke once the form is going away.
    ''' </summary>
    Protected _Closed As Boolean = False
    ''' <summary>
    ''' Shared result collection returned by SelectedParties; CloseForm, the merge button and the
    ''' Add button fill it from the grid.
    ''' </summary>
    Protected _partyIds As New Collections.ObjectModel.Collection(Of Int32)
    Protected _ReturnOnOne As Boolean = True
    ''' <summary>
    ''' Extended allows multi-row selection, which is what makes the merge button visible and makes
    ''' CloseForm collect every selected row.
    ''' </summary>
    Private _SelectType As Infragistics.Win.UltraWinGrid.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
    Private _ShowMerge As Boolean = True
    Private _SearchOnshow As Boolean
    Private _LastName As String = String.Empty
    Private _FirstName As String = String.Empty
    Private _MiddleName As String = String.Empty
    ''' <summary>
    ''' Lazily loaded by TotalAmountOutstandingQuery; SetTotalAmountOutstanding checks this field
    ''' directly, so it only sums once the property has loaded a query.
    ''' </summary>
    Private _totalamountoutstandingquery As Business.cQuery = Nothing

    ''' <summary>
    ''' Signature used to marshal an exception from the worker thread onto the UI thread into
    ''' FailedSearch.
    ''' </summary>
    Public Delegate Sub delTypeFailedSearch(ByVal pEX As Exception)
    ''' <summary>
    ''' True while InitializeDropDowns fills the combos, so cboPartyTypeCodes_SelectedValueChanged
    ''' does not overwrite PartyTypeCode with the transient values seen during binding.
    ''' </summary>
    Private _loading As Boolean = False
    Private _isCaseNew As Boolean = False
    ''' <summary>
    ''' Shared across all instances, so each construction replaces the globals used by every open
    ''' search form.
    ''' </summary>
    Private Shared Globals As cGlobal
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Base constructor that every other overload chains to: it picks the supplied globals or falls
    ''' back to CourtGlobal.Globals, and sets the DOB box to Date.MinValue, which Search and
    ''' DoOldSearch treat as no date filter.
    ''' </summary>
    Public Sub New(Optional ByVal icpGlobals As cGlobal = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If icpGlobals IsNot Nothing Then
            Globals = icpGlobals
        Else
            Globals = CourtGlobal.Globals
        End If
        pdbDOB.Value = Date.MinValue
    End Sub

    ''' <summary>
    ''' Pre-fills the search with a trimmed starting character or string, applied in Load.
    ''' </summary>
    Public Sub New(ByVal psSearchCharacter As String)
        Me.New()
        Me.msSearchCharacter = psSearchCharacter.Trim()
    End Sub

    ''' <summary>
    ''' Adds a default party type on top of the search text; setting PartyTypeCode also recomputes
    ''' whether New Party is visible.
    ''' </summary>
    Public Sub New(ByVal psSearchCharacter As String, ByVal psPartyTypeCode As String)
        Me.New()
        Me.msSearchCharacter = psSearchCharacter.Trim()
        Me.PartyTypeCode = psPartyTypeCode
    End Sub

    ''' <summary>
    ''' Enables or disables the party type combo so a caller can lock the search to one type.
    ''' </summary>
    Public Sub New(ByVal pbAllowPartyTypeSelect As Boolean)
        Me.New()
        Me.AllowPartyCodeSelection = pbAllowPartyTypeSelect
    End Sub

    Public Sub New(ByVal pbAllowPartyTypeSelect As Boolean, ByVal psSearchCharacter As String)
        Me.New()
        Me.AllowPartyCodeSelection = pbAllowPartyTypeSelect
        Me.msSearchCharacter = psSearchCharacter.Trim()
    End Sub

    ''' <summary>
    ''' Admin edit mode makes selecting a row open the edit dialog instead of returning the party,
    ''' and always shows New Party.
    ''' </summary>
    Public Sub New(ByVal pbIsAdminEdit As Boolean, ByVal pbAllowPartyTypeSelect As Boolean)
        Me.New()
        IsAdminEdit = pbIsAdminEdit
        AllowPartyCodeSelection = pbAllowPartyTypeSelect
    End Sub

    Public Sub New(ByVal pbIsAdminEdit As Boolean, ByVal pbAllowPartyTypeSelect As Boolean, _
                   ByVal psSearchCharacter As String)
        Me.New()
        IsAdminEdit = pbIsAdminEdit
        AllowPartyCodeSelection = pbAllowPartyTypeSelect
        Me.msSearchCharacter = psSearchCharacter.Trim()
    End Sub

    ''' <summary>
    ''' Pre-fills the three name boxes; Load then turns on SearchOnShow so the search runs as soon
    ''' as the form appears.
    ''' </summary>
    Public Sub New(ByVal psLastName As String, ByVal psFirstName As String, ByVal psMiddleName As String)
        Me.New()
        Me._LastName = psLastName.Trim()
        Me._FirstName = psFirstName.Trim()
        Me._MiddleName = psMiddleName.Trim()
    End Sub

#End Region

#Region "TotalAmountOutstandingQuery"
    ''' <summary>
    ''' Looks the query up once by key and caches it; if the lookup returns Nothing the field stays
    ''' empty and the lookup is repeated on the next read.
    ''' </summary>
    Private ReadOnly Property TotalAmountOutstandingQuery() As Business.cQuery
        Get
            If _totalamountoutstandingquery Is Nothing Then
                _totalamountoutstandingquery = Globals.Queries.GetQueryByKey("TotalAmountOutstandingByPartyID")
            End If
            Return _totalamountoutstandingquery
        End Get
    End Property
#End Region
    <System.ComponentModel.Description("If True, will search automatically on Form Shown"), _
        System.ComponentModel.DefaultValue(False)> _
    Public Property SearchOnShow() As Boolean
        Get
            Return _SearchOnshow
        End Get
        Set(ByVal value As Boolean)
            _SearchOnshow = value
        End Set
    End Property

    ''' <summary>
    ''' The party opened for the caller by CloseForm or CreateNewParty; it is Nothing after an edit
    ''' through SelectRow, which closes the party again.
    ''' </summary>
    Public ReadOnly Property Party() As Business.cParty
        Get
            Return _Party
        End Get
    End Property


#Region "AllowPartyCodeSelection"
    <System.ComponentModel.Description("Gets or Sets the Default Party Type Code used on the Party Search")> _
    Public Property PartyTypeCode As String
        Get
            Return _partyTypeCode
        End Get
        Set(ByVal value As String)
            _partyTypeCode = value
            SetAvailablitiyOfCreatePartyButton()
        End Set
    End Property

    <System.ComponentModel.Description("Turns On/Off the ability for the Party Code Select to be used"), _
      System.ComponentModel.DefaultValue(True)> _
    Public Property AllowPartyCodeSelection() As Boolean
        Get
            Return mbAllowPartyTypeSelect
        End Get
        Set(ByVal value As Boolean)
            ' Applies straight to the combo, so setting it before or after Load both take effect.
            mbAllowPartyTypeSelect = value
            cboPartyTypeCodes.Enabled = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Passed on to the edit party dialogs, and when True it stops the text boxes from selecting
    ''' their whole text on focus.
    ''' </summary>
    Public Property IsCaseNew() As Boolean
        Get
            Return _isCaseNew
        End Get
        Set(ByVal value As Boolean)
            _isCaseNew = value
        End Set
    End Property

#Region "IsAdminEdit"
    <System.ComponentModel.Description("Get/Set the flag indicating this form was launched as an ""Admin"" style search rather than a plain party lookup/selection search"), _
      System.ComponentModel.DefaultValue(False)> _
    Public Property IsAdminEdit() As Boolean
        Get
            Return mbIsAdminEdit
        End Get
        Set(ByVal value As Boolean)
            mbIsAdminEdit = value
            SetAvailablitiyOfCreatePartyButton()
        End Set
    End Property
#End Region

#Region "SelectedParties"
    ''' <summary>
    ''' Same collection instance for the life of the form; GetCurrentlySelectedPartyIDs clears it
    ''' before refilling, so callers holding it see the contents change.
    ''' </summary>
    Public ReadOnly Property SelectedParties As Collections.ObjectModel.Collection(Of Int32)
        Get
            Return _partyIds
        End Get
    End Property

#End Region

    <System.ComponentModel.DefaultValue(Infragistics.Win.UltraWinGrid.SelectType.Single)> _
    Public Property SelectType() As Infragistics.Win.UltraWinGrid.SelectType
        Get
            Return _SelectType
        End Get
        Set(ByVal sType As Infragistics.Win.UltraWinGrid.SelectType)
            Me.ug.DisplayLayout.Override.SelectTypeRow = sType
            _SelectType = sType
        End Set
    End Property

    ''' <summary>
    ''' Only hides the merge button when False; it also needs Extended selection to show.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowMerge() As Boolean
        Get
            Return _ShowMerge
        End Get
        Set(ByVal value As Boolean)
            _ShowMerge = value
        End Set
    End Property

#Region "Form Events"

    ''' <summary>
    ''' Runs only when hosted as an MDI child: it sets the tab icon the first time and clears the
    ''' application wait cursor that a search may have left on.
    ''' </summary>
    Private Sub frmSearchParty_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If MdiParent IsNot Nothing Then

            ' Assumes the MDI parent is frmMain; the cast throws for any other parent type.
            Dim CurrentTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = CType(MdiParent, Court.Windows.frmMain).utMDI.TabFromForm(Me)

            'only set image if it hasn't been set yet.
            If CurrentTab.Settings.TabAppearance.Image Is Nothing Then
                CurrentTab.Settings.TabAppearance.Image = My.Resources.UserGroupDiverseFind_24
            End If

            Application.UseWaitCursor = False

            sstripStatus.SizingGrip = False
        End If

    End Sub

    ''' <summary>
    ''' Drops references and unbinds the combos and grid so the lookup tables and result data are
    ''' not held after the form goes away.
    ''' </summary>
    Private Sub frmSearchParty_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _Party = Nothing

        _SearchStopwatch = Nothing

        cboPartyTypeCodes.DataSource = Nothing
        cboRace.DataSource = Nothing

        If mbs IsNot Nothing Then
            mbs.Dispose()
            mbs = Nothing
        End If

        If ug IsNot Nothing Then
            ug.Dispose()
            ug = Nothing
        End If

    End Sub

    Private Sub frmSearchParty_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _Closed = True

    End Sub

    ''' <summary>
    ''' StartEdit acts as accept when the grid has focus and as search otherwise; FocusOnSearch
    ''' toggles focus between the grid and the name box.
    ''' </summary>
    Private Sub frmSearchParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.StartEdit
                If ug.Focused Then
                    CloseForm(pbCancel:=False)
                Else
                    btnSearch.Focus()
                    Search()
                End If

            Case CourtGlobal.CourtKeys.EditParty
                Me.SelectRow(bEditParty:=True)

            Case CourtGlobal.CourtKeys.FocusOnSearch
                If ug.Focused Then
                    Me.txtLastOrBusinessName.Focus()
                Else
                    Me.ug.Focus()
                End If
            Case CourtGlobal.CourtKeys.CancelOperation
                CloseForm(pbCancel:=True)

            ' Ctrl+Shift+S shows the last SQL and its parameters for diagnosis.
            Case Keys.S Or Keys.Shift Or Keys.Control
                InfoBox.ShowInfoBox(_LastSQL, "Last Party Search SQL")

        End Select

    End Sub

    ''' <summary>
    ''' Called on the opening of the PartySearch Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSearchParty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' Reassigns the select type so the value stored before the grid layout existed is
            ' applied to the grid now.
            Me.SelectType = Me._SelectType
            InitializeDropDowns()

            ' Merge is offered only for multi-row selection, and stays disabled until
            ' ug_AfterSelectChange sees more than one selected row.
            btnMergeSelected.Visible = (Me.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended) AndAlso Me.ShowMerge
            btnMergeSelected.Enabled = False
            btnEditParty.Enabled = False

            Me.EnterBehavesAsTab = False

            ' Search text from a constructor wins over the name fields; the caret is put at the
            ' end so typing continues the text.
            If msSearchCharacter <> String.Empty Then
                If (msSearchCharacter = "-") Then
                    txtDriversLicenseNumber.Focus()
                Else
                    Me.txtLastOrBusinessName.Text = Me.msSearchCharacter
                    txtLastOrBusinessName.SelectionStart = Me.txtLastOrBusinessName.Text.Length
                End If
            Else
                If _LastName <> String.Empty Then
                    Me.txtLastOrBusinessName.Text = _LastName
                    txtFirstName.Text = _FirstName
                    txtMiddleName.Text = _MiddleName
                    SearchOnShow = True
                End If

            End If
            txtLastOrBusinessName.Focus()

            ' Reading the property loads and caches the query; when none is configured the amount
            ' label is blanked for good.
            If TotalAmountOutstandingQuery Is Nothing Then
                lblTotalAmountOutstanding.Text = String.Empty
            End If

            SetAvailablitiyOfCreatePartyButton()
            ' ShowAddButton is only applied here, so it must be set before the form loads to take
            ' effect.
            btnAdd.Visible = ShowAddButton
        Catch ex As Exception
            Throw New ApplicationException("Could not load the Search Party Form: " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Cancels every read-only change the base form tries to apply, so the search controls always
    ''' stay editable.
    ''' </summary>
    Private Sub frmSearchParty_ReadOnlyBeingSetForControl(ByVal sender As Object, ByVal e As DradaNo.ReadOnlyBeingSetEventArgs) Handles MyBase.ReadOnlyBeingSetForControl
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Called after the party search form is openned.  Fires the first Search
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSearchParty_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs in Shown rather than Load so the form is visible before the search starts.
        If SearchOnShow Then
            Search()
        Else
            Me.txtLastOrBusinessName.Focus()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' New Party is shown when no type is set, when the type has no CasePartyType lookup, or when
    ''' that lookup's key is blank; a lookup with a key hides it unless the form is in admin edit
    ''' mode.
    ''' </summary>
    Private Sub SetAvailablitiyOfCreatePartyButton()
        If PartyTypeCode.Length > 0 Then
            Dim lookup As cLookup = Globals.Lookups.GetByLookupGroupCode("CasePartyType", Me.PartyTypeCode)
            If lookup Is Nothing Then
                btnNewParty.Visible = True
            Else
                btnNewParty.Visible = lookup.LookupKey.Trim.Length = 0 OrElse IsAdminEdit
            End If
        Else
            btnNewParty.Visible = True
        End If
    End Sub

#Region "InitialzeDropDowns - Sets Combo boxes to Initial values"

    ''' <summary>
    ''' Initailizes dropdowns to their "Any" Values
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub InitializeDropDowns()
        ' Blocks the combo's change handler from writing PartyTypeCode while the data source is
        ' being swapped in.
        _loading = True
        'Initialize combo boxes on new party contols
        Me.cboPartyTypeCodes.BeginUpdate()
        Me.cboPartyTypeCodes.DisplayMember = "Description"
        Me.cboPartyTypeCodes.ValueMember = "Code"
        ' Index 0 of both combos is the inserted "all" entry; Search and DoOldSearch only filter
        ' when SelectedIndex is above 0.
        Me.cboPartyTypeCodes.DataSource = Globals.Lookups.PrimaryPartyType.CanAccess().InsertSelection("", "AllPartyNames", 0).ToTable
        cboPartyTypeCodes.SelectedValue = PartyTypeCode
        ' If the requested type is not among the accessible types, the combo falls back to the
        ' "all" entry instead of having no selection.
        If cboPartyTypeCodes.SelectedIndex = -1 Then cboPartyTypeCodes.SelectedIndex = 0
        cboPartyTypeCodes.EndUpdate()

        ' When opened with search text, the type combo is removed from tab order so Tab goes
        ' straight to the other criteria.
        If Me.msSearchCharacter.Length <> 0 Then
            Me.cboPartyTypeCodes.TabStop = False

        End If

        'Lookups
        Me.cboRace.BeginUpdate()
        Me.cboRace.DisplayMember = "Description"
        Me.cboRace.ValueMember = "Code"
        Me.cboRace.DataSource = Globals.Lookups.Race().InsertSelection("", "(All)", 0).ToTable
        Me.cboRace.SelectedIndex = 0
        Me.cboRace.EndUpdate()
        _loading = False
    End Sub

#End Region

    ''' <summary>
    ''' Creates a new party, filling in information from the search criteria
    ''' </summary>
    ''' <remarks>If a new Party was inserted, the applications global party is changed to match the new party, 
    ''' and the dialog result is DialogResult.OK</remarks>
    Public Sub CreateNewParty()
        ' Takes the party type from the combo, so a new party gets the visible choice even if the
        ' combo is on the "all" entry, whose value is blank.
        PartyTypeCode = cboPartyTypeCodes.SelectedValue.ToString()
        Dim lParty As Business.cParty = New Business.cParty(Globals.Database, Globals)
        lParty.PrimaryPartyType = PartyTypeCode

        ' The criteria typed for the search become the new party's first name record, upper-cased
        ' and trimmed, with name type 0.
        Dim lPartyName As Business.cPartyName = lParty.PartyNames.Add()
        lPartyName.PartyNameType = 0
        lPartyName.LastOrBusinessName = txtLastOrBusinessName.Text.Trim.ToUpper()
        lPartyName.MiddleName = txtMiddleName.Text.Trim().ToUpper
        lPartyName.FirstName = txtFirstName.Text.Trim().ToUpper()

        lParty.PartyCode = txtPartyCode.Text.Trim
        lParty.DOB = CDateFromObj(pdbDOB.Value)

        lParty.DriversLicenseNumber = txtDriversLicenseNumber.Text.Trim.ToUpper
        lParty.SSN = txtSSN.Text.Trim.ToUpper
        lParty.Race = cboRace.SelectedValue.ToString.Trim.ToUpper
        lParty.Active = True

        ' Copies the global password rules onto the new party before it is edited.
        lParty.PasswordDigitRequired = Globals.Settings.PasswordDigitRequired
        lParty.PasswordDuplicateControlCount = Globals.Settings.PasswordDuplicateControlCount
        lParty.PasswordExpiredDays = Globals.Settings.PasswordExpiredDays
        lParty.PasswordLetterRequired = Globals.Settings.PasswordLetterRequired
        lParty.PasswordMaximumLength = Globals.Settings.PasswordMaximumLength
        lParty.PasswordMinimumLength = Globals.Settings.PasswordMinimumLength
        lParty.PasswordSpecialCharacterRequired = Globals.Settings.PasswordSpecialCharacterRequired


        Using lpartyForm As New frmEditParty(lParty, True, Globals)
            lpartyForm.IsCaseNew = Me.IsCaseNew
            lpartyForm.LoadPartyInformation()

            ' On OK the dialog's party object is disposed and replaced by a freshly opened global
            ' party for the new ID; an ID of 0 leaves Party unset but the search dialog still
            ' returns OK.
            If lpartyForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim newpartyID As Integer = 0
                newpartyID = lpartyForm.Party.ID
                lpartyForm.Party.Dispose()
                lpartyForm.Party = Nothing
                If newpartyID > 0 Then
                    Me._Party = Globals.OpenGlobalParty(newpartyID)
                End If

                DialogResult = System.Windows.Forms.DialogResult.OK
            End If

        End Using


    End Sub

#Region "Button Click Handlers"

    Private Sub btnEditParty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditParty.Click
        Me.SelectRow(bEditParty:=True)
    End Sub
    Private Sub btnNewParty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewParty.Click
        CreateNewParty()
    End Sub

    ''' <summary>
    ''' Only an MDI child touches the wait cursor here; Search returns once the thread starts, so
    ''' the cursor is cleared before results arrive.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If Me.MdiParent IsNot Nothing Then
            Application.UseWaitCursor = True
        End If
        Search()
        If Me.MdiParent IsNot Nothing Then
            Application.UseWaitCursor = False
        End If
    End Sub

    ''' <summary>
    ''' Uses a familiar search form to select the destination party for the merge, then loads up an instance of
    ''' frmMergeParty and shows it as a dialog.  If OK or Cancel are Dialog result, then Search is called to 
    ''' refresh the grid to current data after the merge.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMergeSelected_Click(sender As System.Object, e As System.EventArgs) Handles btnMergeSelected.Click
        ' Permission is checked again on click because the button state is only refreshed when the
        ' grid selection changes.
        If (Not Globals.Database.CurrentUser.Rights.CanAccess("MergeParties")) Then
            MessageBox.Show("You do not have permission to Merge Parties", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim searchagain As Boolean = False
        ' Refreshes SelectedParties from the grid, then opens each selected party so the pick
        ' dialog can list them by PINWithName.
        GetCurrentlySelectedPartyIDs()
        Dim parties As New Collections.ObjectModel.Collection(Of Court.Business.cParty)
        For Each lid As Int32 In Me.SelectedParties
            parties.Add(Globals.OpenGlobalParty(lid))
        Next
        Dim destParty As Business.cParty = Nothing
        Using lsearch As New frmPickParty
            lsearch.DropDown.DataSource = parties
            lsearch.DropDown.DisplayMember = "PINWithName"
            lsearch.DropDown.ValueMember = "PartyID"
            If lsearch.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                destParty = DirectCast(lsearch.DropDown.SelectedItem, Business.cParty)
            End If
        End Using

        If destParty IsNot Nothing Then
            Using lmerge As New frmMergeParty(destParty)
                For Each lid As Int32 In Me.SelectedParties
                    ' Every selected party except the chosen destination is queued as a merge
                    ' source; AutoStart begins the merge when the dialog opens.
                    If destParty.ID <> lid Then
                        lmerge.AddFromParty(lid, False)
                    End If
                Next
                lmerge.AutoStart = True

                Dim res As DialogResult = lmerge.ShowDialog(Me)
                Select Case res
                    ' Both OK and Cancel trigger a fresh search, since the merge may have run
                    ' partly before a cancel; any other result leaves the grid alone.
                    Case System.Windows.Forms.DialogResult.OK, System.Windows.Forms.DialogResult.Cancel
                        searchagain = True
                End Select
            End Using
        End If
        ' The opened parties are closed whether or not a merge ran, including when the pick dialog
        ' was cancelled.
        For Each lparty As Business.cParty In parties
            Globals.CloseGlobalParty(lparty)
        Next
        parties.Clear()


        'search again to clear the grid of the merged parties
        If searchagain Then
            Search()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Selects the whole text when tabbing into a filled box so typing replaces it, except when
    ''' IsCaseNew is set.
    ''' </summary>
    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.GotFocus, _
     txtLastOrBusinessName.GotFocus, txtBadgeNumber.GotFocus, txtDriversLicenseNumber.GotFocus, txtEmployer.GotFocus, _
     txtPartyCode.GotFocus, txtUserLogin.GotFocus, txtMiddleName.GotFocus, txtInmateID.GotFocus, _
     txtPartyID.GotFocus, txtSSN.GotFocus, txtDOCNumber.GotFocus
        Dim lbox As TextBox = TryCast(sender, TextBox)
        If lbox IsNot Nothing Then
            If Not String.IsNullOrEmpty(lbox.Text) Then
                If Not IsCaseNew Then
                    lbox.SelectAll()
                End If
                lbox = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets the criteria for the search based on the text entered in the text box
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged, _
     txtPartyCode.TextChanged, txtUserLogin.TextChanged, txtMiddleName.TextChanged, txtLastOrBusinessName.TextChanged
        ' Each criteria box "txtX" pairs with a match-mode combo "cboX" in the same container;
        ' boxes with no such combo leave this handler with nothing to do.
        Dim lbox As TextBox = CType(sender, TextBox)
        Dim lcbo As System.Windows.Forms.ComboBox = CType(lbox.Parent.Controls(String.Format("cbo{0}", lbox.Name.Substring(3))), System.Windows.Forms.ComboBox)
        If lcbo IsNot Nothing Then
            ' An empty box clears and skips its match mode; a first entry defaults the mode to
            ' "Starts With", which Search turns into a trailing % wildcard.
            If lbox.Text.Trim = String.Empty Then
                lcbo.SelectedIndex = -1
                lcbo.TabStop = False
            Else
                If lcbo.SelectedIndex = -1 Then
                    lcbo.Text = "Starts With"
                End If
                lcbo.TabStop = True
            End If
            ' Any change to the criteria unbinds the old results, so the grid never shows rows
            ' that do not match what is typed.
            If Me.mbs.DataSource IsNot Nothing Then
                Me.Text = "Search Party"
                Me.mbs.DataSource = Nothing
            End If
        End If
    End Sub

    Private Sub ug_AfterSelectChange(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles ug.AfterSelectChange
        ' Merge needs the MergeParties right and at least two selected rows.
        btnMergeSelected.Enabled = (Globals.Database.CurrentUser.Rights.CanAccess("MergeParties") AndAlso ug.Selected.Rows.Count > 1)
        ' The outstanding total is shown only when the type combo is on the "all" entry, and is
        ' recomputed from the current selection each time it changes.
        If cboPartyTypeCodes.SelectedIndex = 0 Then
            lblTotalAmountOutstanding.Visible = True
            SetTotalAmountOutstanding()
        Else
            lblTotalAmountOutstanding.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The scroll tip shows the first sorted column, so scrolling reports the key the rows are
    ''' ordered by.
    ''' </summary>
    Private Sub ug_AfterSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles ug.AfterSortChange
        If e.Band.SortedColumns.Count > 0 Then
            ug.DisplayLayout.Bands(0).ScrollTipField = e.Band.SortedColumns(0).Key
        End If
    End Sub

    ''' <summary>
    ''' Double-click goes through SelectRow, which edits in admin mode and otherwise accepts the row
    ''' and closes.
    ''' </summary>
    Private Sub ug_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ug.DoubleClickRow
        SelectRow()
    End Sub

    ''' <summary>
    ''' Fires on losing Focus from Last or Business Name field, and validates that if commas are not supposed to be
    ''' allowed and a comma is in the name, correctly splits the string between the Last name text box and First
    ''' name text box
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtLastOrBusinessName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLastOrBusinessName.Validating
        ' Splits on every comma but keeps only the first two parts, for example "SMITH, JOHN, A"
        ' gives last "SMITH" and first "JOHN"; the third part is dropped.
        If txtLastOrBusinessName.Text.Contains(",") AndAlso Not CourtGlobal.Settings.AllowCommasInLastOrBusinessName Then
            Dim nameparts() As String = txtLastOrBusinessName.Text.Split(","c)
            txtLastOrBusinessName.Text = nameparts(0).Trim
            txtFirstName.Text = nameparts(1).Trim
        End If
    End Sub


#Region "SelectRow"
    ''' <summary>
    ''' Edits the current row's party when in admin mode or when asked to edit; otherwise it accepts
    ''' the selection through CloseForm.
    ''' </summary>
    Protected Sub SelectRow(Optional bEditParty As Boolean = False)
        If IsAdminEdit Or bEditParty Then
            ' Uses the binding source's current row, which follows the grid's active row; a party
            ' already held is closed first so only one is open.
            Dim lID As Int32 = CInt(CType(mbs.Current, DataRowView)("PartyID"))
            If _Party IsNot Nothing Then
                Globals.CloseGlobalParty(_Party)
                _Party = Nothing
            End If

            Try
                _Party = Globals.OpenGlobalParty(lID)

                Using lpartyForm As New frmEditParty(_Party, False, Nothing)
                    lpartyForm.IsCaseNew = Me.IsCaseNew
                    ' The dialog is read-only when the user lacks update rights on
                    ' "AccessPartyType_" plus the party's primary type.
                    lpartyForm.ReadOnly = Not Globals.Database.CurrentUser.Rights.CanUpdate("AccessPartyType_" & _Party.PrimaryPartyType)
                    lpartyForm.IsCaseParty = False
                    lpartyForm.PartyTypeCode = _Party.PrimaryPartyType
                    lpartyForm.LoadPartyInformation()

                    ' On OK the dialog's party is saved, and in every case it is closed again, so
                    ' Party is Nothing after an edit.
                    If lpartyForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        _Party = lpartyForm.Party
                        _Party.Save()
                        Me.Refresh()
                    End If
                    Globals.CloseGlobalParty(_Party)
                    _Party = Nothing
                End Using
            Catch ex As Exception
                ' Wraps any failure with the party ID so the error names the record involved.
                Throw New ApplicationException("Failure during Showing Edit Party Form for PartyID " & lID & ": " & ex.Message, ex)
            End Try
        Else

            CloseForm(False)
        End If
    End Sub


#End Region

#Region "GetCurrentlySeledtedPartyIDs - stores currently selected ids in CurrentlySelectedPartyIDs"

    ''' <summary>
    ''' Refreshes the button and pumps messages on set, but the button's visibility itself is only
    ''' taken from this value in Load.
    ''' </summary>
    Public Property ShowAddButton As Boolean
        Get
            Return _showAddButton
        End Get
        Set(ByVal value As Boolean)
            _showAddButton = value
            btnAdd.Refresh()
            System.Windows.Forms.Application.DoEvents()
        End Set
    End Property
    Private _showAddButton As Boolean = False

    ''' <summary>
    ''' Rebuilds SelectedParties from the grid's selected rows, skipping duplicate IDs, and returns
    ''' the same collection.
    ''' </summary>
    Protected Function GetCurrentlySelectedPartyIDs() As Collections.ObjectModel.Collection(Of Int32)
        Me.SelectedParties.Clear()
        Dim lID As Int32 = 0
        For Each lrow As Infragistics.Win.UltraWinGrid.UltraGridRow In CourtGlobal.GetRows(ug)

            If lrow.Selected Then
                lID = CIntFromObj(lrow.Cells("PartyID").Value)

                If Not Me.SelectedParties.Contains(lID) Then
                    Me.SelectedParties.Add(lID)
                End If

            End If
        Next
        Return SelectedParties

    End Function
#End Region


#Region "CloseForm"
    ''' <summary>
    ''' Cancel always returns Cancel; accept returns Cancel when there is no current row, otherwise
    ''' fills SelectedParties, opens Party and returns OK.
    ''' </summary>
    Private Sub CloseForm(ByVal pbCancel As Boolean)
        Try
            If pbCancel Then 'Close Form
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            Else
                'Dialog Selected

                If Me.mbs.Current Is Nothing Then
                    'User clicks ok with nothing selected;. 
                    DialogResult = System.Windows.Forms.DialogResult.Cancel
                Else
                    ' With single or no-row selection the current row is the answer; a held party
                    ' for a different ID is closed before the new one is opened.
                    If SelectType <> Infragistics.Win.UltraWinGrid.SelectType.Extended Then
                        Dim lID As Int32 = CInt(CType(mbs.Current, DataRowView)("PartyID"))
                        If Not Me.SelectedParties.Contains(lID) Then
                            Me.SelectedParties.Add(lID)
                            If _Party IsNot Nothing AndAlso lID <> _Party.ID Then
                                Globals.CloseGlobalParty(_Party)
                                _Party = Nothing
                            End If
                        End If
                        If _Party Is Nothing Then
                            _Party = Globals.OpenGlobalParty(lID)
                        End If

                        ' The returned party's primary type is overwritten with the combo's value,
                        ' or "DEF" when the combo has no value.
                        If cboPartyTypeCodes.SelectedValue IsNot Nothing Then
                            _Party.PrimaryPartyType = cboPartyTypeCodes.SelectedValue.ToString
                        Else
                            _Party.PrimaryPartyType = "DEF"
                        End If

                    Else
                        ' With extended selection every selected row's ID is added, and Party is
                        ' opened for the first one in the order GetRows returns them.
                        Dim lID As Int32 = 0
                        'Get all selected ids
                        Dim lrows As Collection = CourtGlobal.GetRows(ug)
                        For Each lrow As Infragistics.Win.UltraWinGrid.UltraGridRow In lrows

                            If lrow.Selected Then
                                lID = CIntFromObj(lrow.Cells("PartyID").Value)

                                If Not Me.SelectedParties.Contains(lID) Then
                                    Me.SelectedParties.Add(lID)
                                End If
                                If _Party Is Nothing Then
                                    _Party = Globals.OpenGlobalParty(lID)
                                End If
                            End If
                        Next
                        lrows.Clear()
                        lrows = Nothing
                    End If

                    DialogResult = System.Windows.Forms.DialogResult.OK
                End If

            End If
        Catch ex As Exception
            ' Errors are shown here instead of thrown, so the dialog stays open when opening a
            ' party fails.
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

#End Region


#Region "Set TotalAmountOutstanding"
    ''' <summary>
    ''' Only runs after TotalAmountOutstandingQuery has loaded a query into the field.
    ''' </summary>
    Private Sub SetTotalAmountOutstanding()
        If _totalamountoutstandingquery IsNot Nothing Then

            Dim lPartyIDs As New Text.StringBuilder
            For Each lid As Int32 In GetCurrentlySelectedPartyIDs()
                ' Joins the selected IDs with commas; for example IDs 12 and 40 give "12,40",
                ' which replaces the @PartyIDs token in the query text as plain text, not as a
                ' parameter.
                lPartyIDs.AppendFormat("{0}{1}", IIf(lPartyIDs.Length = 0, "", ","), lid)
            Next
            If lPartyIDs.Length > 0 Then
                Dim lsql As String = TotalAmountOutstandingQuery.QueryText
                lsql = lsql.Replace("@PartyIDs", lPartyIDs.ToString())
                Dim totalamountoutstanding As Decimal = CDecFromObj(Globals.Database.ExecuteScalar(lsql))
                ' Format "N" gives thousands separators and two decimals, so 1234.5 reads "Total
                ' Amount Owed:  $1,234.50".
                lblTotalAmountOutstanding.Text = String.Format("Total Amount Owed:  ${0}", Format(totalamountoutstanding, "N"))
            Else
                lblTotalAmountOutstanding.Text = "Total Amount Owed:  $0.00"
            End If
        End If

    End Sub
#End Region


#Region "Search"
    ''' <summary>
    ''' Builds the query and hands it to a background thread; a second call while that thread is
    ''' still alive returns at once without searching.
    ''' </summary>
    Private Sub Search()
        If Me._RetrieveThread IsNot Nothing AndAlso Me._RetrieveThread.IsAlive Then Return
        Dim lSearchString As String = ""
        Dim lSearchCategory As String = "General"

        Application.UseWaitCursor = True
        Me.btnSearch.Text = "Searching..."
        Me.btnSearch.Enabled = False
        Application.DoEvents()


        ' The chosen type value plus "PartySearch" names the stored query, so a value of "DEF"
        ' looks up "DEFPartySearch"; the "all" entry gives just "PartySearch".
        lSearchCategory = StringUtils.GetString(cboPartyTypeCodes.SelectedValue, "").Trim & "PartySearch"

        Dim aquery As Business.cQuery = Globals.Queries.GetByQueryKeyQueryType(lSearchCategory, "PartySearch")
        If aquery Is Nothing Then
            aquery = Globals.Queries.GetByQueryKeyQueryType("GeneralPartySearch", "PartySearch")
        End If
        If aquery IsNot Nothing Then
            lSearchString = aquery.QueryText
        End If

        ' With no stored query text at all, the synchronous fixed-column search is used and the
        ' button is restored here, since no thread will do it.
        If lSearchString = "" Then
            DoOldSearch()
            Me.btnSearch.Text = "Search"
            Me.btnSearch.Enabled = True

            Return
        End If
        Dim lcmd As Common.DbCommand = Nothing
        Dim where As New Text.StringBuilder
        Dim showallphonenumbers As Boolean = False

        ' A query that returns addresses is limited to one address per party unless Show All
        ' Addresses is ticked.
        If lSearchString.Contains("Address1") AndAlso Not Me.chkShowAllAddresses.Checked Then
            showallphonenumbers = True
        End If

        ' The shared timeout is raised to 240 only while GetCommand runs and is then restored, so
        ' later commands see the old setting.
        Dim temp As Int32 = Globals.Database.CommandTimeout
        Globals.Database.CommandTimeout = 240
        lcmd = Globals.Database.GetCommand()
        Globals.Database.CommandTimeout = temp

        ' Each non-empty text box adds "Tag + column = @column", where the column is the box name
        ' after "txt" and the Tag supplies any prefix; for example, txtFirstName with "Contains"
        ' and text JO gives FirstName LIKE @FirstName with value %JO%.
        For Each lctl As Control In pnlSearchCriteria.Controls
            If TypeOf (lctl) Is TextBox Then
                Dim lbox As TextBox = CType(lctl, TextBox)
                If lbox.Text.Trim <> String.Empty Then
                    Dim lcboctl As System.Windows.Forms.ComboBox = _
                        CType(pnlSearchCriteria.Controls(String.Format("cbo{0}", lbox.Name.Substring(3))), System.Windows.Forms.ComboBox)
                    Dim lStartsWith As String = ""
                    Dim lEndsWith As String = ""
                    Dim lEqual As String = "="
                    If lcboctl IsNot Nothing Then
                        ' "Ends with" puts % before the text, "Starts with" after it, "Contains"
                        ' on both sides; anything other than "exact match" compares with LIKE, so
                        ' an empty mode gives LIKE with no wildcard.
                        lStartsWith = _
                        IIf(lcboctl.Text.ToLower = "ends with", "%", IIf(lcboctl.Text.ToLower = "contains", "%", "")).ToString()
                        lEndsWith = _
                            IIf(lcboctl.Text.ToLower = "starts with", "%", IIf(lcboctl.Text.ToLower = "contains", "%", "")).ToString()
                        lEqual = _
                         IIf(lcboctl.Text.ToLower = "exact match", "=", " LIKE ").ToString()
                    End If

                    With where
                        If where.Length > 0 Then where.Append(" And ")
                        .Append(lbox.Tag.ToString)
                        .Append(lbox.Name.Substring(3))
                        .Append(lEqual)
                        .Append("@")
                        .Append(lbox.Name.Substring(3))

                        lcmd.Parameters.Add(Globals.Database.Param(lbox.Name.Substring(3), lStartsWith & (lbox.Text) & lEndsWith))
                    End With
                End If
            End If
        Next
        Dim dt As Date = CDateFromObj(pdbDOB.Value)

        ' Date.MinValue is the DOB box's empty value, so only a real date adds the filter.
        If dt > Date.MinValue Then
            If where.Length > 0 Then where.Append(" And")
            where.Append(" p.DOB = @DOB ")
            lcmd.Parameters.Add(Globals.Database.Param("@DOB", dt))
        End If

        ' Dashes are ignored only when checking for input; the parameter gets the SSN text exactly
        ' as typed.
        If txtSSN.Text.Replace("-", "").Trim.Length > 0 Then
            If where.Length > 0 Then where.Append(" And")
            where.Append(" p.SSN = @SSN ")
            lcmd.Parameters.Add(Globals.Database.Param("@SSN", txtSSN.Text))

        End If

        If Me.cboPartyTypeCodes.SelectedIndex > 0 AndAlso cboPartyTypeCodes.SelectedValue.ToString <> "" Then
            If where.Length > 0 Then where.Append(" And ")
            where.Append(" p.PrimaryPartyType=@PrimaryPartyType")
            lcmd.Parameters.Add(Globals.Database.Param("@PrimaryPartyType", Me.cboPartyTypeCodes.SelectedValue.ToString))
        End If

        If Me.cboRace.SelectedIndex > 0 AndAlso Me.cboRace.SelectedValue.ToString <> "" Then
            If where.Length > 0 Then where.Append(" And ")
            where.Append(" p.Race=@Race")
            lcmd.Parameters.Add(Globals.Database.Param("@Race", Me.cboRace.SelectedValue.ToString))
        End If

        'ShowAllPhoneNumbers was changed so that by default it only shows the most recent address.
        'If anybody needs to see all addresses, then the Show All Addresses button becomes relevant.
        If showallphonenumbers Then
            If where.Length > 0 Then where.Append(" And ")
            ' Keeps parties with no address, or the one address that sorts first by Active then by
            ' newest ModifyDate.
            where.Append("(pa.PartyID IS NULL OR pa.PartyAddressID = (SELECT TOP 1 PartyAddressID FROM tblPartyAddress WITH (NOLOCK) WHERE PartyID = p.PartyID ORDER BY Active DESC, ModifyDate DESC))")
        End If

        If Not Me.chkIncludeInactive.Checked Then
            If where.Length > 0 Then where.Append(" And ")
            where.Append(" p.Active=1")
        End If

        ' The WHERE keyword is added only when at least one condition exists, then the stored
        ' query text is put in front of the whole clause.
        If where.Length > 0 Then
            where.Insert(0, " WHERE ")
        End If

        where.Insert(0, lSearchString)
        Dim lstrSQLFinal = where.ToString
        lcmd.CommandText = lstrSQLFinal

        ' Queries touching case tables are limited to case security levels 0, 3 and 5 plus 1, 2
        ' and 4 for the matching Seal, Expunge and confidential rights; for example Seal and
        ' confidential rights give "0,3,5,1,4".
        If lcmd.CommandText.ToLower.IndexOf("tblcase") > 0 Or lcmd.CommandText.ToLower.IndexOf("view_case") > 0 Then
            Dim lExpunge As Boolean = CourtGlobal.Rights.CanAccess("ExpungeCase")
            Dim lSeal As Boolean = CourtGlobal.Rights.CanAccess("SealCase")
            Dim lViewConfidential As Boolean = CourtGlobal.Rights.CanAccess("AllowViewConfidentialCase")

            Dim lSecurityLevels As String = "0,3,5"
            If lSeal Then lSecurityLevels &= ",1"
            If lExpunge Then lSecurityLevels &= ",2"
            If lViewConfidential Then lSecurityLevels &= ",4"

            ' Joins with AND when the text already holds a WHERE anywhere, including one inside
            ' the stored query, and adds WHERE otherwise.
            If lcmd.CommandText.ToUpper.IndexOf("WHERE") > 0 Then
                lcmd.CommandText &= " AND ISNULL(CaseSecurity,0) IN (" & lSecurityLevels & ")"
            Else
                lcmd.CommandText &= " WHERE ISNULL(CaseSecurity,0) IN (" & lSecurityLevels & ")"
            End If
        End If

        If CourtGlobal.Settings.AddSingleProcessorQueryHint Then
            lcmd.CommandText &= Environment.NewLine & "OPTION (MAXDOP 1)"

        End If

        ' The connection is opened here on the UI thread and handed to the worker with the
        ' command, which closes and disposes both.
        Dim lcon As New SqlClient.SqlConnection(Globals.Database.GetConnectionStringFull())
        lcon.Open()
        lcmd.Connection = lcon


        Application.UseWaitCursor = True

        Me._SearchStopwatch.Start()

        If Me._Results IsNot Nothing Then
            Me._Results.Dispose()
            Me._Results = Nothing
        End If

        _LastSQL = lcmd.CommandText & vbCrLf & " --- PARAMS --- " & vbCrLf & Globals.Database.GetParamList(lcmd) & vbCrLf & "TopMax: " & _TopMax.ToString()

        ToolStripProgressBar1.Visible = True
        ToolStripProgressBar1.MarqueeAnimationSpeed = 25

        ' The worker receives the command as its start argument; BindResults or FailedSearch later
        ' restores the button and progress bar on the UI thread.
        Me._RetrieveThread = New Threading.Thread(AddressOf BackgroundGetResults)
        Me._RetrieveThread.Name = "Background Party Search"
        Me._RetrieveThread.Start(lcmd)

        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Runs on the worker thread: it fills _Results, releases the command and connection, then
    ''' marshals to BindResults, or to FailedSearch on error.
    ''' </summary>
    Protected Sub BackgroundGetResults(ByVal tCommand As Object)
        Try
            Using lDA As New SqlClient.SqlDataAdapter(CType(tCommand, SqlClient.SqlCommand))
                If Me._Results IsNot Nothing Then
                    Me._Results.Dispose()
                    Me._Results = Nothing
                End If
                Me._Results = New DataSet
                ' The adapter opens nothing itself here, since the connection was already opened
                ' by Search.
                lDA.Fill(Me._Results)
            End Using
            CType(tCommand, SqlClient.SqlCommand).Connection.Close()
            CType(tCommand, SqlClient.SqlCommand).Connection.Dispose()
            CType(tCommand, IDisposable).Dispose()
            ' Invoke on a closed or disposed form would throw, so binding is skipped once the form
            ' is going away. An error from binding itself is reported through FailedSearch.
            If Not (Me._Closed OrElse Me.IsDisposed OrElse Me.Disposing) Then
                Try

                    Me._SearchStopwatch.Stop()

                    Me.Invoke(New MethodInvoker(AddressOf BindResults))
                Catch ex As Exception
                    If Not (Me._Closed OrElse Me.IsDisposed OrElse Me.Disposing) Then
                        Me.Invoke(New delTypeFailedSearch(AddressOf FailedSearch), ex)
                    End If
                End Try
            End If
        Catch ex As Exception
            ' On a query failure the command and connection are still released, and the error
            ' carries the SQL text so it can be reproduced.
            CType(tCommand, SqlClient.SqlCommand).Connection.Close()
            CType(tCommand, SqlClient.SqlCommand).Connection.Dispose()
            CType(tCommand, IDisposable).Dispose()
            Dim nex As New ApplicationException("Could not run SQL: " & _LastSQL & " Error:" & ex.Message, ex)
            Me._SearchStopwatch.Stop()
            ' Skips reporting when the form is closing, since Invoke on a closed form would throw.
            If Not _Closed Then
                Me.Invoke(New delTypeFailedSearch(AddressOf FailedSearch), nex)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Called on BackgroundGetResults failure.
    ''' </summary>
    ''' <param name="pEX"></param>
    ''' <remarks></remarks>
    Public Sub FailedSearch(ByVal pEX As Exception)
        ' Clears PreLoadComplete only around showing the error and sets it back afterwards.
        CourtGlobal.PreLoadComplete = False
        Call CourtGlobal.ShowError(pEX, "")
        CourtGlobal.PreLoadComplete = True

        ' Puts the button and progress bar back as BindResults would, so another search can start.
        Me.btnSearch.Enabled = True
        Me.btnSearch.Text = "Search"
        Me.btnSearch.Refresh()

        Me.ToolStripProgressBar1.Visible = False
        Me.ToolStripProgressBar1.MarqueeAnimationSpeed = 0

    End Sub

    Protected Sub BindResults()
        Application.UseWaitCursor = True

        ' Results go through the binding source so mbs.Current tracks the grid's active row for
        ' SelectRow and CloseForm.
        Me.mbs.DataSource = _Results.Tables(0)
        Me.ug.DataSource = Me.mbs
        Me.ug.DataBind()
        Try
            ' Default sort is name ascending, then Name Type and DOB descending; the Boolean on
            ' each Add marks descending order, and any sort failure just leaves the rows unsorted.
            If ug.DisplayLayout.Bands(0).Columns.Exists("Last/Business") Then
                ug.DisplayLayout.Bands(0).SortedColumns.Clear()
                ug.DisplayLayout.Bands(0).SortedColumns.Add("Last/Business", False)
                If ug.DisplayLayout.Bands(0).Columns.Exists("First") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("First", False)
                End If
                If ug.DisplayLayout.Bands(0).Columns.Exists("Middle") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("Middle", False)
                End If
                If ug.DisplayLayout.Bands(0).Columns.Exists("Name Type") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("Name Type", True)
                End If
                If ug.DisplayLayout.Bands(0).Columns.Exists("DOB") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("DOB", True)
                End If

            ElseIf ug.DisplayLayout.Bands(0).Columns.Exists("Last Name") Then

                ug.DisplayLayout.Bands(0).SortedColumns.Add("Last Name", False)
                If ug.DisplayLayout.Bands(0).Columns.Exists("First") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("First", False)
                End If
                If ug.DisplayLayout.Bands(0).Columns.Exists("Middle") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("Middle", False)
                End If
            End If

        Catch
            'Do not sort
        End Try
        Me._SearchStopwatch.Stop()
        Dim lRecordsFound As Int32 = _Results.Tables(0).Rows.Count


        ' Reads the row limit between "TOP (" and the next ")", so "SELECT TOP (500) ..." gives
        ' 500; when that yields 0, the form without parentheses is tried.
        If _LastSQL.Contains("TOP") Then
            _TopMax = CIntFromObj(_LastSQL.Substring(_LastSQL.IndexOf("TOP") + 5, _LastSQL.IndexOf(")", _LastSQL.IndexOf(" TOP") + 5) - _LastSQL.IndexOf("TOP") - 5))
            If _TopMax = 0 Then
                _TopMax = CIntFromObj(_LastSQL.Substring(_LastSQL.IndexOf("TOP") + 4, _LastSQL.IndexOf(" ", _LastSQL.IndexOf(" TOP") + 4) - _LastSQL.IndexOf("TOP") - 4))
            End If
        End If

        Me.ttslText.Text = lRecordsFound & " Record" & IIf(lRecordsFound = 1, "", "s").ToString & " Found  Search took " & (Me._SearchStopwatch.ElapsedMilliseconds / 1000.0).ToString("0.000") & " seconds."
        ' Reaching the limit means more rows may exist; for example a limit of 500 and 500 rows
        ' found adds the truncation note.
        If _TopMax > 0 AndAlso _TopMax <= lRecordsFound Then
            Me.ttslText.Text &= " (List Truncated... First " & _TopMax & " shown.)"
        End If
        Me._SearchStopwatch.Reset()

        CourtGlobal.AutoSizeGridColumns(ug, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)

        Application.UseWaitCursor = False
        ' Hides columns kept only for lookups and internal use; PartyID must stay in the data
        ' because selection code reads it from the cells.
        Dim lcolsHide() As String = {"PartyID", "Address1", "InsurerPartyId"}
        HideUgColumns(lcolsHide)

        ' Activates and selects the first row so keyboard accept and edit work straight away; an
        ' empty result gets a message instead.
        If ug.Rows.Count > 0 Then
            ug.Focus()
            ug.Rows(0).Activated = True
            ug.Rows(0).Selected = True
        Else
            MessageBox.Show("No party records found matching your criteria.", "No Records Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Application.UseWaitCursor = False
        Me.btnSearch.Text = "Search"
        Me.btnSearch.Enabled = True

        ' Edit is enabled here regardless of the type-specific update right that
        ' cboPartyTypeCodes_SelectedValueChanged checks.
        If ug.Rows.Count > 0 Then
            btnEditParty.Enabled = True
        Else
            btnEditParty.Enabled = False
        End If
        Me.ToolStripProgressBar1.Visible = False
        Me.ToolStripProgressBar1.MarqueeAnimationSpeed = 0
    End Sub

    Private Sub HideUgColumns(colNames As String())
        For Each col As String In colNames
            If (ug.DisplayLayout.Bands(0).Columns.Exists(col)) Then
                ug.DisplayLayout.Bands(0).Columns(col).Hidden = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fixed fallback query capped at 10000 rows that runs on the UI thread, with only text, DOB,
    ''' party type and active filters.
    ''' </summary>
    Private Sub DoOldSearch()
        Dim lSearchStr As String = String.Format( _
            "SELECT TOP {0} pn.LastOrBusinessName As [Last/Business], pn.FirstName As [First], pn.MiddleName As [Middle], p.DOB, p.Gender, p.DriversLicenseNumber As [DL#], p.DriversLicenseState As [DL State], p.SSN, p.PartyCode As [Party Code], p.UserLogin As [Login], p.PartyID FROM tblParty p WITH (NOLOCK) " & _
            "INNER JOIN tblPartyName pn WITH (NOLOCK) ON p.PartyID=pn.PartyID ", 10000.ToString)
        Dim lWhereOR As String = " WHERE "
        Dim lWhereAND As String = ""
        Dim dt As Date = CDateFromObj(pdbDOB.Value)
        Dim lSearch As New Text.StringBuilder(lSearchStr)
        Dim lParams As New List(Of Object)

        Application.UseWaitCursor = True

        Try
            For Each lctl As Control In Me.pnlSearchCriteria.Controls
                If TypeOf (lctl) Is TextBox Then
                    Dim lbox As TextBox = CType(lctl, TextBox)
                    If lbox.Text.Trim <> String.Empty Then
                        ' " WHERE " is appended only if the text does not already contain it, and
                        ' lWhereAND supplies " AND " from the second condition onwards.
                        If Not lSearch.ToString.Contains(lWhereOR) Then
                            lSearch.Append(lWhereOR)
                        End If
                        Dim lcboctl As System.Windows.Forms.ComboBox = _
                            CType(pnlSearchCriteria.Controls(String.Format("cbo{0}", lbox.Name.Substring(3))), System.Windows.Forms.ComboBox)
                        Dim lStartsWith As String = ""
                        Dim lEndsWith As String = ""
                        Dim lEqual As String = "="
                        If lcboctl IsNot Nothing Then
                            lStartsWith = _
                            IIf(lcboctl.Text.ToLower = "ends with", "%", IIf(lcboctl.Text.ToLower = "contains", "%", "")).ToString()
                            lEndsWith = _
                                IIf(lcboctl.Text.ToLower = "starts with", "%", IIf(lcboctl.Text.ToLower = "contains", "%", "")).ToString()
                            lEqual = _
                             IIf(lcboctl.Text.ToLower = "exact match", "=", " LIKE ").ToString()
                        End If
                        With lSearch
                            .Append(lWhereAND)
                            .Append(lbox.Tag.ToString)
                            .Append(lbox.Name.Substring(3))
                            .Append(lEqual)
                            .Append("@")
                            .Append(lbox.Name.Substring(3))
                            lWhereAND = " AND "
                        End With
                        lParams.Add(Globals.Database.Param(lbox.Name.Substring(3), lStartsWith & lbox.Text & lEndsWith))
                    End If
                End If
            Next
            If dt > Date.MinValue Then
                If Not lSearch.ToString.Contains(lWhereOR) Then
                    lSearch.Append(lWhereOR)
                End If
                ' After the DOB condition the joiner is reset to empty, so the party type and
                ' active checks set " AND " again when a WHERE already exists.
                lSearch.Append(lWhereAND)
                lWhereAND = ""
                lSearch.Append(" p.DOB = @DOB ")
            End If

            If Me.cboPartyTypeCodes.SelectedIndex > 0 AndAlso cboPartyTypeCodes.SelectedValue.ToString <> "" Then
                With lSearch
                    If Not lSearch.ToString.Contains(lWhereOR) Then
                        lSearch.Append(lWhereOR)
                    Else
                        lWhereAND = " AND "
                    End If
                    .Append(lWhereAND)
                    .Append(" p.PrimaryPartyType=@PrimaryPartyType")
                End With
                lParams.Add(Globals.Database.Param("@PrimaryPartyType", cboPartyTypeCodes.SelectedValue.ToString))
            End If

            ' Searching by a party ID ticks Include Inactive, so the checkbox stays changed for
            ' later searches as well.
            If CIntFromObj(Me.txtPartyID.Text) > 0 Then
                Me.chkIncludeInactive.Checked = True
            End If
            If Not Me.chkIncludeInactive.Checked Then
                If Not lSearch.ToString.Contains(lWhereOR) Then
                    lSearch.Append(lWhereOR)
                Else
                    lWhereAND = " AND "
                End If
                With lSearch
                    .Append(lWhereAND)
                    .Append(" p.Active=1")
                End With

            End If

            Dim lcmd As Common.DbCommand = Globals.Database.GetCommand(lSearch.ToString)
            For Each lParam As Object In lParams
                lcmd.Parameters.Add(lParam)
            Next
            ' The DOB parameter is added last, after the text-box and party type parameters
            ' collected in lParams.
            If dt > Date.MinValue Then
                lcmd.Parameters.Add(Globals.Database.Param("DOB", dt))
            End If

            Me._LastSQL = lcmd.CommandText & vbCrLf & " --- PARAMS --- " & vbCrLf & Globals.Database.GetParamList(lcmd)
            Me._SearchStopwatch.Start()
            Dim ds As DataSet = Globals.Database.GetDataSet(lcmd, False)
            lcmd.Dispose()
            lcmd = Nothing
            Me.mbs.DataSource = ds.Tables(0)
            Me.ug.DataSource = Me.mbs

            Me.ug.DataBind()

            Me._SearchStopwatch.Stop()
            Dim lRecordsFound As Int32 = ds.Tables(0).Rows.Count

            Me.ttslText.Text = lRecordsFound & " Record" & IIf(lRecordsFound = 1, "", "s").ToString & " Found  Search took " & (Me._SearchStopwatch.ElapsedMilliseconds / 1000.0).ToString("0.000") & " seconds."
            ' Hitting the fixed 10000 cap is reported as a truncated list.
            If lRecordsFound >= 10000 Then
                Me.ttslText.Text &= " (List Truncated)"
            End If
        Catch ex As Exception
            Me.ttslText.Text = "Error During Last Search: " & ex.Message
            CourtGlobal.ShowError(ex, "")
        Finally
            Application.UseWaitCursor = False

            ' Runs after success or error, so an empty grid always ends with the no-records
            ' message.
            If ug.Rows.Count > 0 Then
                ug.Focus()
                If ug.Rows(0).IsActiveRow = False Then
                    ug.Rows(0).Activated = True
                End If
                ug.Rows(0).Selected = True
            Else
                MessageBox.Show("No records found matching your criteria.", "No Records Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' When the PartyType changes, enables the New Party and Edit buttons based on permissions
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboPartyTypeCodes_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboPartyTypeCodes.SelectedValueChanged
        ' New and Edit follow the user's add and update rights for the chosen type; Edit also
        ' needs a current row.
        If cboPartyTypeCodes.SelectedValue IsNot Nothing Then
            btnNewParty.Enabled = Globals.Database.CurrentUser.Rights.CanAdd("AccessPartyType_" & cboPartyTypeCodes.SelectedValue.ToString)
            btnEditParty.Enabled = Globals.Database.CurrentUser.Rights.CanUpdate("AccessPartyType_" & cboPartyTypeCodes.SelectedValue.ToString) AndAlso Me.mbs.Current IsNot Nothing
        End If
        ' After loading, the combo drives PartyTypeCode, which in turn recomputes New Party
        ' visibility.
        If Not _loading Then
            If cboPartyTypeCodes.SelectedValue IsNot Nothing Then
                PartyTypeCode = cboPartyTypeCodes.SelectedValue.ToString
            Else
                PartyTypeCode = String.Empty
            End If

        End If

    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        Dim lID As Int32 = 0
        'Get all selected ids
        For Each lrow As Infragistics.Win.UltraWinGrid.UltraGridRow In CourtGlobal.GetRows(ug)

            If lrow.Selected Then
                lID = CIntFromObj(lrow.Cells("PartyID").Value)

                If Not Me.SelectedParties.Contains(lID) Then
                    Me.SelectedParties.Add(lID)
                End If

            End If
        Next
        ' GetCurrentlySelectedPartyIDs clears and rebuilds SelectedParties from the selected rows,
        ' and ToList hands subscribers a separate copy of it.
        RaiseEvent PartiesAdded(GetCurrentlySelectedPartyIDs().ToList, EventArgs.Empty)
    End Sub
End Class
