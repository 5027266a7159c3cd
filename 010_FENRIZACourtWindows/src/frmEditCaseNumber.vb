' Lets the user change a court case's number parts (court type, branch, case type, year, sequence
' number and defendant letters) or type a free-text number, and applies the result. All edits go
' into a scratch case, _tempCase, whose CaseNumberChanged event keeps the preview label current.
' The caller's case is written and saved only in btnOK_Click. The Load handler binds and locks the
' controls, strictly for an existing case and openly for a pending one. The _loading flag stops
' the selection handlers from writing back into _tempCase while controls are bound
' programmatically. The display of case types follows a per-user preference that is read on load
' and saved when its checkbox changes.
Option Explicit On

Imports System.Globalization
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class frmEditCaseNumber
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' The caller's case. It stays Nothing when the form is built from IDs, and it is only changed
    ''' when OK passes every check, so Cancel leaves it untouched.
    ''' </summary>
    Dim _case As FENRIZA.Court.Business.cCase = Nothing
    ''' <summary>
    ''' The scratch copy that every control edits. It is created when the field initializes, before
    ''' either constructor runs. It is declared WithEvents so the preview label can follow its
    ''' CaseNumberChanged event.
    ''' </summary>
    Dim WithEvents _tempCase As New FENRIZA.Court.Business.cCase(CourtGlobal.Database, CourtGlobal.Globals)
    ''' <summary>
    ''' True while controls are bound or set in code. The SelectedIndexChanged handlers return early
    ''' while it is set, so binding never overwrites values in _tempCase.
    ''' </summary>
    Dim _loading As Boolean = False
    ''' <summary>
    ''' A pending case gets every field enabled on load and skips the duplicate-number check on OK.
    ''' </summary>
    Dim _bPendingCase As Boolean = False
    ''' <summary>
    ''' Set while SetUseCaseTypeDescription ticks the preference checkbox in code, so that change is
    ''' not saved back as a new preference.
    ''' </summary>
    Dim _settingCheck As Boolean = False

    Public Sub New(ByRef courttypeid As Integer, ByVal CountyBranchID As Integer, ByVal CaseOpenYear As Integer, ByVal CaseTypeID As Integer, ByVal caseid As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With _tempCase
            ' SuppressDirty is raised only while the IDs are seeded and is lowered right after, so
            ' later edits from the controls happen with it off.
            .SuppressDirty = True
            .CaseID = caseid
            .CourtTypeID = courttypeid
            .CountyBranchID = CountyBranchID
            .CaseOpenYear = CaseOpenYear
            .CaseTypeID = CaseTypeID
            .SuppressDirty = False
            _bPendingCase = False
        End With

    End Sub

    ''' <summary>
    ''' Copies the given case into _tempCase, and the form edits only that copy. The original is
    ''' assigned again from the copy's fields in btnOK_Click.
    ''' </summary>
    Public Sub New(ByRef pcCase As FENRIZA.Court.Business.cCase, Optional ByVal bPendingCase As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _case = pcCase
        _tempCase.SuppressDirty = True
        _case.CopyTo(_tempCase)
        _tempCase.SuppressDirty = False
        _bPendingCase = bPendingCase

    End Sub

    Public ReadOnly Property TempCase() As FENRIZA.Court.Business.cCase
        Get
            Return _tempCase
        End Get
    End Property

    ''' <summary>
    ''' Keeps only the court types for which the user has update rights on a right named
    ''' "AccessCourtType_" followed by the type's CourtType text. An empty input gives an empty
    ''' list.
    ''' </summary>
    Private Function CourtTypeUserAccess(ByVal courtTypes As FENRIZA.Court.Business.cCourtTypes) As List(Of FENRIZA.Court.Business.cCourtType)
        Dim validCourtTypes As New List(Of FENRIZA.Court.Business.cCourtType)
        For Each courtType As cCourtType In courtTypes
            If CourtGlobal.CurrentUser.Rights.CanUpdate("AccessCourtType_" & courtType.CourtType) Then
                validCourtTypes.Add(courtType)
            End If
        Next
        Return validCourtTypes
    End Function

    ''' <summary>
    ''' Both branches uncheck the free-text box. When it was checked, this fires its CheckedChanged
    ''' handler, which re-enables every number field, so callers must apply their own enable rules
    ''' afterwards.
    ''' </summary>
    Private Sub ToggleFreeTextCaseNumberVisibility(ByVal enabled As Boolean)
        txtFreeTextCaseNumber.Text = Nothing
        txtFreeTextCaseNumber.Visible = False
        If (enabled) Then
            cbFreeTextCaseNumber.Checked = False
            cbFreeTextCaseNumber.Visible = True
        Else
            cbFreeTextCaseNumber.Checked = False
            cbFreeTextCaseNumber.Visible = False
        End If
    End Sub

    Private Sub cbFreeTextCaseNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFreeTextCaseNumber.CheckedChanged
        ' When checked, the text box starts from the currently built number and every part field
        ' is disabled, so the typed text is the only thing that can change the number.
        If (cbFreeTextCaseNumber.Checked) Then
            txtFreeTextCaseNumber.Text = _tempCase.CaseNumber
            txtFreeTextCaseNumber.Visible = True
            txtYear.Enabled = False
            txtSequenceNumber.Enabled = False
            cboCourtType.Enabled = False
            cboCaseType.Enabled = False
            cboDefendantIdentifier.Enabled = False
            cboDefendantIdentifier2.Enabled = False
            cboBranchLocation.Enabled = False
        Else
            txtFreeTextCaseNumber.Text = Nothing
            txtFreeTextCaseNumber.Visible = False
            txtYear.Enabled = True
            txtSequenceNumber.Enabled = True
            cboCourtType.Enabled = True
            cboCaseType.Enabled = True
            cboDefendantIdentifier.Enabled = True
            cboDefendantIdentifier2.Enabled = True
            cboBranchLocation.Enabled = True
        End If
    End Sub

    Private Sub frmEditCaseNumber_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Load is also re-run by the case-type preference checkbox, so everything here must
            ' rebind cleanly on a form that is already shown.
            _loading = True
            SetUseCaseTypeDescription()
            ' The free-text option is reset before any enable rule below is applied, because
            ' unchecking it can re-enable every field.
            ToggleFreeTextCaseNumberVisibility(False)
            ' A pending case unlocks every field and offers every court type the user may access.
            ' An existing case gets the rule-based locks in the Else branch.
            If _bPendingCase Then
                With _tempCase
                    cboBranchLocation.DataSource = CourtGlobal.Globals.CountyBranches
                    cboBranchLocation.DisplayMember = "CountyBranchCode"
                    cboBranchLocation.ValueMember = "CountyBranchID"
                    cboBranchLocation.SelectedValue = .CountyBranchID
                    cboBranchLocation.Enabled = True
                    cboDefendantIdentifier.Enabled = True
                    cboDefendantIdentifier2.Enabled = True
                    ' ****************************************
                    txtSequenceNumber.Text = .CaseSequenceNumber.ToString
                    txtSequenceNumber.Enabled = True
                    txtYear.Text = _tempCase.CaseOpenYear.ToString
                    txtYear.Enabled = True
                    ' ****************************************
                    _tempCase.CourtType.CaseTypes.Sort(CaseTypeDisplayMember)
                    cboCaseType.DataSource = _tempCase.CourtType.CaseTypes
                    cboCaseType.DisplayMember = CaseTypeDisplayMember
                    cboCaseType.ValueMember = "CaseTypeID"
                    ' A missing case type (ID zero or less) sets the selected value to -1 instead
                    ' of the case's ID.
                    If .CaseTypeID <= 0 Then
                        cboCaseType.SelectedValue = -1
                    Else
                        cboCaseType.SelectedValue = .CaseTypeID
                    End If

                    cboCaseType.Enabled = True
                    ' ****************************************
                    If String.Equals(CaseTypeDisplayMember, "CaseTypeDescription", StringComparison.CurrentCultureIgnoreCase) Then
                        cboCaseType.DropDownWidth = 225
                    Else
                        cboCaseType.DropDownWidth = 100
                    End If
                    ' ****************************************
                    cboCourtType.DataSource = CourtTypeUserAccess(CourtGlobal.Globals.CourtTypes)
                    cboCourtType.DisplayMember = "CourtType"
                    cboCourtType.ValueMember = "CourtTypeID"
                    cboCourtType.SelectedValue = _tempCase.CourtTypeID
                    cboCourtType.Enabled = True
                    ' ****************************************

                End With
            Else
                With _tempCase
                    cboBranchLocation.DataSource = CourtGlobal.Globals.CountyBranches
                    cboBranchLocation.DisplayMember = "CountyBranchCode"
                    cboBranchLocation.ValueMember = "CountyBranchID"
                    ' Branch selection opens only when the court type uses branches and more than
                    ' one branch exists. The case's branch is selected only in that case, and only
                    ' when its ID is positive.
                    cboBranchLocation.Enabled = (.CourtType.UseBranch AndAlso CourtGlobal.Globals.CountyBranches.Count > 1)
                    If cboBranchLocation.Enabled AndAlso _tempCase.CountyBranchID > 0 Then cboBranchLocation.SelectedValue = _tempCase.CountyBranchID

                    ' When the court type's sequence number has an entry, the court-type choice is
                    ' limited to the court types that use that same sequence. Its Enabled state is
                    ' judged on the unfiltered UsedByCourtTypes count, not on the filtered list
                    ' bound here.
                    If CourtGlobal.Globals.SequenceNumbers(.CourtType.SequenceNumberID) IsNot Nothing Then

                        cboCourtType.DataSource = CourtTypeUserAccess(CourtGlobal.Globals.SequenceNumbers(.CourtType.SequenceNumberID).UsedByCourtTypes)
                        cboCourtType.DisplayMember = "CourtType"
                        cboCourtType.ValueMember = "CourtTypeID"
                        cboCourtType.Enabled = (CourtGlobal.Globals.SequenceNumbers(.CourtType.SequenceNumberID).UsedByCourtTypes.Count > 1)
                        cboCourtType.SelectedValue = _tempCase.CourtTypeID
                    ElseIf (.CourtType.AutoAssignCaseNumber = False AndAlso .CaseSequenceNumber = 0) Then
                        cboCourtType.DataSource = Nothing
                        cboCourtType.Items.Clear()
                        cboCourtType.Items.Add(_tempCase.CourtType)
                        cboCourtType.DisplayMember = "CourtType"
                        cboCourtType.ValueMember = "CourtTypeID"
                        cboCourtType.Enabled = True
                        cboCourtType.SelectedItem = cboCourtType.Items(0)
                    Else
                        cboCourtType.Enabled = False
                    End If

                    _tempCase.CourtType.CaseTypes.Sort(CaseTypeDisplayMember)
                    cboCaseType.DataSource = _tempCase.CourtType.CaseTypes
                    cboCaseType.DisplayMember = CaseTypeDisplayMember
                    cboCaseType.ValueMember = "CaseTypeID"
                    ' The case type can only be changed when the court type has more than one to
                    ' choose from.
                    cboCaseType.Enabled = (.CourtType.CaseTypes.Count > 1)
                    If _tempCase.CaseType Is Nothing Then
                        cboCaseType.SelectedIndex = -1
                    Else

                        cboCaseType.SelectedValue = .CaseTypeID
                    End If

                    If String.Equals(CaseTypeDisplayMember, "CaseTypeDescription", StringComparison.CurrentCultureIgnoreCase) Then
                        cboCaseType.DropDownWidth = 225
                    Else
                        cboCaseType.DropDownWidth = 100
                    End If

                    txtYear.Text = _tempCase.CaseOpenYear.ToString
                    ' The year can be typed only for court types that do not assign numbers
                    ' automatically.
                    txtYear.Enabled = (Not .CourtType.AutoAssignCaseNumber)

                    txtSequenceNumber.Text = .CaseSequenceNumber.ToString
                    ' The sequence number stays editable under automatic numbering when the case
                    ' type allows manual assignment. For example, if AutoAssignCaseNumber is True
                    ' and ManualAssignCaseNumber is True, the box is enabled.
                    txtSequenceNumber.Enabled = ((Not .CourtType.AutoAssignCaseNumber) Or (Not _tempCase.CaseType Is Nothing AndAlso _tempCase.CaseType.ManualAssignCaseNumber))

                    lblCaseNumber.Text = .CaseNumber

                    ' A defendant identifier is split across two boxes, one character each. For
                    ' example, "AB" shows as "A" and "B", a single "C" goes into the first box
                    ' only, and characters after the second are not shown.
                    If .CourtType.UseDefendantExtension Then
                        If .CourtType.AllowCodefendants = True Then
                            cboDefendantIdentifier.Items.Clear()
                            cboDefendantIdentifier.Items.Add("")
                            ' Codes 65 to 90 are the letters A to Z. A blank entry comes first, so
                            ' "no letter" can be chosen. Only the first box is filled here.
                            For ir As Integer = 65 To 90
                                cboDefendantIdentifier.Items.Add(Chr(ir).ToString)
                            Next
                            If _tempCase.DefendantIdentifier.Length <= 1 Then
                                cboDefendantIdentifier.Text = _tempCase.DefendantIdentifier
                            Else
                                cboDefendantIdentifier.Text = _tempCase.DefendantIdentifier.Substring(0, 1)
                                cboDefendantIdentifier2.Text = _tempCase.DefendantIdentifier.Substring(1, 1)
                            End If
                            cboDefendantIdentifier.Enabled = True
                            cboDefendantIdentifier2.Enabled = True
                        Else
                            If _tempCase.DefendantIdentifier.Length <= 1 Then
                                cboDefendantIdentifier.Text = _tempCase.DefendantIdentifier
                            Else
                                cboDefendantIdentifier.Text = _tempCase.DefendantIdentifier.Substring(0, 1)
                                cboDefendantIdentifier2.Text = _tempCase.DefendantIdentifier.Substring(1, 1)
                            End If
                            cboDefendantIdentifier.Enabled = False
                            cboDefendantIdentifier2.Enabled = False
                        End If
                    Else
                        cboDefendantIdentifier.Text = String.Empty
                        cboDefendantIdentifier2.Text = String.Empty
                        cboDefendantIdentifier.Enabled = False
                        cboDefendantIdentifier2.Enabled = False
                    End If

                End With
            End If
        Finally
            _loading = False
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim newCaseNumber As String = String.Empty
        Dim oldUCN As String = String.Empty
        Dim iModified As Integer

        ' The free text, when used, replaces the built number completely. A blank or
        ' whitespace-only result is rejected before any database check.
        If cbFreeTextCaseNumber.Checked Then
            newCaseNumber = txtFreeTextCaseNumber.Text
        Else
            newCaseNumber = _tempCase.CaseNumber
        End If
        If String.IsNullOrWhiteSpace(newCaseNumber) Then
            System.Windows.Forms.MessageBox.Show(String.Format("Empty case number detected! {0}Please enter a case number.", Environment.NewLine), "Cannot Save Case Number Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Counts cases with this number, passing the edited case's ID. Any nonzero count blocks
        ' saving, except for pending cases, and the message names whichever input the user should
        ' change.
        iModified = cCase.CaseNumberCount(newCaseNumber, If(_case IsNot Nothing, _case.CaseID, _tempCase.CaseID))
        If iModified <> 0 AndAlso Not _bPendingCase Then
            Dim caseExistsMsg As String = String.Empty

            If cbFreeTextCaseNumber.Checked Then
                caseExistsMsg = "Case Number " + newCaseNumber + " already exists." + Environment.NewLine + "Please change the free text to create a unique case number."
            Else
                caseExistsMsg = "Case Number " + newCaseNumber + " already exists." + Environment.NewLine + "Please change one of the case number fields to create a unique case number."
            End If

            System.Windows.Forms.MessageBox.Show(caseExistsMsg, "Cannot Save Case Number Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Only a case passed in by reference is saved. The fields are copied one by one from the
        ' scratch copy, then the number is set and the case is saved.
        If _case IsNot Nothing Then
            oldUCN = _case.UniformCaseNumber

            _case.CourtTypeID = _tempCase.CourtTypeID
            _case.CountyBranchID = _tempCase.CountyBranchID
            _case.CaseTypeID = _tempCase.CaseTypeID
            _case.CaseOpenYear = _tempCase.CaseOpenYear
            _case.CaseSequenceNumber = _tempCase.CaseSequenceNumber
            _case.DefendantIdentifier = _tempCase.DefendantIdentifier
            ' Set after the fields, which build a numbered case's number as they change: the free text wins.
            _case.CaseNumber = newCaseNumber
            _case.Save()
            _case.StorageItems.ResetStorageItemDescriptions()
            ' This allows the user to change basically everything except ucn for existing cases
            ' CJIS says ucn should have never changed 
            If CourtGlobal.Globals.Settings.PreserveUCNOnCaseNumberEdit Then
                ' oldUCN was read before any field changed. Writing it back and saving a second
                ' time keeps the stored uniform case number as it was, whatever the first Save
                ' produced.
                _case.UniformCaseNumber = oldUCN
                _case.Save()
            End If
        ElseIf cbFreeTextCaseNumber.Checked Then
            ' A form built from IDs saves nothing. The caller reads TempCase afterwards, so the
            ' free text has to be placed on it here.
            _tempCase.CaseNumber = newCaseNumber
        End If
        ' Setting DialogResult closes a form shown with ShowDialog and passes OK back to the
        ' caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Validated runs after txtYear_Validating has already rewritten the text as a four-digit year,
    ''' so the value stored here is the normalised one.
    ''' </summary>
    Private Sub txtYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.Validated
        Dim iModified As Integer
        If Integer.TryParse(txtYear.Text, iModified) Then
            _tempCase.CaseOpenYear = CInt(txtYear.Text)
        End If
    End Sub

    ''' <summary>
    ''' The case is updated on every keystroke. Text that does not parse leaves the last valid
    ''' sequence number in place, and Validating later blanks that text.
    ''' </summary>
    Private Sub txtSequenceNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSequenceNumber.TextChanged
        Dim iModified As Integer
        If Integer.TryParse(txtSequenceNumber.Text, iModified) Then
            _tempCase.CaseSequenceNumber = CInt(txtSequenceNumber.Text)
        End If
    End Sub

    Private Sub cboBranchLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranchLocation.SelectedIndexChanged
        If _loading Then Return
        _tempCase.CountyBranchID = CInt(cboBranchLocation.SelectedValue)
    End Sub

    Private Sub cboCaseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCaseType.SelectedIndexChanged
        If _loading Then Return
        _tempCase.CaseTypeID = CInt(cboCaseType.SelectedValue)
    End Sub

    Private Sub cboCourtType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCourtType.SelectedIndexChanged
        If _loading Then Return
        ' The cast works both for the bound court-type list and for the single unbound item added
        ' during load.
        _tempCase.CourtTypeID = CType(cboCourtType.SelectedItem, cCourtType).CourtTypeID
        ' Changing court type resets the case type to the first one the new court type offers, or
        ' to 0 when it has none. This happens before the combo is rebound.
        If _tempCase.CourtType.CaseTypes.Count = 0 Then
            _tempCase.CaseTypeID = 0
        Else
            _tempCase.CaseTypeID = CType(_tempCase.CourtType.CaseTypes.Items(0), cCaseType).CaseTypeID
        End If
        ' _loading is raised only after this rebinding, so the case-type handler is not suppressed
        ' while the new list is bound and index 0 is selected.
        cboCaseType.DataSource = _tempCase.CourtType.CaseTypes
        cboCaseType.DisplayMember = CaseTypeDisplayMember
        cboCaseType.ValueMember = "CaseTypeID"
        cboCaseType.Enabled = (_tempCase.CourtType.CaseTypes.Count > 1)
        cboCaseType.Visible = True
        If cboCaseType.Items.Count = 0 Then
            cboCaseType.SelectedIndex = -1
        Else
            cboCaseType.SelectedIndex = 0
        End If
        Try
            _loading = True
            If _tempCase.CourtType.UseDefendantExtension Then
                If _tempCase.DefendantIdentifier.Length <= 1 Then
                    cboDefendantIdentifier.Text = _tempCase.DefendantIdentifier
                    cboDefendantIdentifier.SelectedValue = _tempCase.DefendantIdentifier
                Else
                    cboDefendantIdentifier.Text = _tempCase.DefendantIdentifier.Substring(0, 1)
                    cboDefendantIdentifier2.Text = _tempCase.DefendantIdentifier.Substring(1, 1)
                    cboDefendantIdentifier.SelectedValue = _tempCase.DefendantIdentifier
                    cboDefendantIdentifier2.SelectedValue = _tempCase.DefendantIdentifier
                End If

                ' The letters stay editable only for court types that allow codefendants.
                cboDefendantIdentifier.Enabled = _tempCase.CourtType.AllowCodefendants
                cboDefendantIdentifier2.Enabled = _tempCase.CourtType.AllowCodefendants
                _tempCase.DefendantIdentifier = _tempCase.DefendantIdentifier
            Else
                cboDefendantIdentifier.Enabled = False
                cboDefendantIdentifier2.Enabled = False
                ' Court types without a defendant extension clear the identifier, so it drops out
                ' of the built number.
                _tempCase.DefendantIdentifier = String.Empty
            End If
        Finally
            _loading = False
        End Try
    End Sub

    Private Sub cboDefendantIdentifier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDefendantIdentifier.SelectedIndexChanged, cboDefendantIdentifier2.SelectedIndexChanged
        If _loading Then Return
        ' Both boxes share this handler. The identifier is their concatenated text, trimmed, so a
        ' blank second box leaves a one-letter identifier.
        _tempCase.DefendantIdentifier = (cboDefendantIdentifier.Text & cboDefendantIdentifier2.Text).Trim
    End Sub


    Private Sub txtYear_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtYear.Validating
        Dim myNewYear As Integer
        Dim MyCurrentYear As Integer
        ' A result of 0 counts as invalid unless the text is exactly "00". Invalid text is blanked
        ' with a beep, but focus is not held, because Cancel is never set.
        MyCurrentYear = FENRIZALib.Conversion.CIntFromObj(txtYear.Text)
        If MyCurrentYear = 0 AndAlso txtYear.Text <> "00" Then
            txtYear.Text = ""
            Beep()
            Exit Sub
        End If
        myNewYear = MyCurrentYear
        ' Two-digit years are expanded by the current culture's calendar. For example, with a
        ' TwoDigitYearMax of 2049, "21" becomes 2021 and "50" becomes 1950.
        If MyCurrentYear < 100 Then
            myNewYear = CultureInfo.CurrentCulture.Calendar.ToFourDigitYear(MyCurrentYear)
        End If
        txtYear.Text = myNewYear.ToString
    End Sub

    Private Sub txtSequenceNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSequenceNumber.Validating
        Dim iModified As Integer
        If Not Integer.TryParse(txtSequenceNumber.Text, iModified) Then
            txtSequenceNumber.Text = ""
            Beep()
        End If
    End Sub

    Private Sub btnUnlockAllFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnlockAllFields.Click
        ' Unlocking needs the EditCaseNumberAllFields access right, and the form is left unchanged
        ' without it.
        If CourtGlobal.Rights.CanAccess("EditCaseNumberAllFields") = False Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to unlock all fields")
            Exit Sub
        End If
        _loading = True
        txtYear.Enabled = True
        txtSequenceNumber.Enabled = True

        ' The court-type list is sorted by name before it is filtered, so the rebound combo reads
        ' alphabetically. _loading is already set, so this rebinding does not change
        ' _tempCase.CourtTypeID.
        CourtGlobal.Globals.CourtTypes.Sort("CourtType")
        cboCourtType.DataSource = CourtTypeUserAccess(CourtGlobal.Globals.CourtTypes)
        cboCourtType.ValueMember = "CourtTypeID"
        cboCourtType.DisplayMember = "CourtType"
        cboCourtType.SelectedValue = _tempCase.CourtTypeID
        cboCourtType.Enabled = True

        cboCaseType.Enabled = True
        ' The free-text option becomes visible only after unlocking, and it starts unchecked.
        ToggleFreeTextCaseNumberVisibility(True)

        Try
            _loading = True
            If _tempCase.CourtType.UseDefendantExtension Then
                If _tempCase.DefendantIdentifier.Length <= 1 Then
                    cboDefendantIdentifier.Text = _tempCase.DefendantIdentifier
                    cboDefendantIdentifier.SelectedValue = _tempCase.DefendantIdentifier
                Else
                    cboDefendantIdentifier.Text = _tempCase.DefendantIdentifier.Substring(0, 1)
                    cboDefendantIdentifier2.Text = _tempCase.DefendantIdentifier.Substring(1, 1)
                    cboDefendantIdentifier.SelectedValue = _tempCase.DefendantIdentifier
                    cboDefendantIdentifier2.SelectedValue = _tempCase.DefendantIdentifier
                End If

                cboDefendantIdentifier.Enabled = _tempCase.CourtType.AllowCodefendants
                cboDefendantIdentifier2.Enabled = _tempCase.CourtType.AllowCodefendants
            Else
                cboDefendantIdentifier.Enabled = False
                cboDefendantIdentifier2.Enabled = False
                _tempCase.DefendantIdentifier = String.Empty
                cboDefendantIdentifier.SelectedValue = String.Empty
                cboDefendantIdentifier2.SelectedValue = String.Empty
            End If
        Finally
            _loading = False
        End Try

        ' After unlocking, branch selection depends only on UseBranch, without the
        ' more-than-one-branch condition used on load.
        cboBranchLocation.Enabled = _tempCase.CourtType.UseBranch
        _loading = False
    End Sub

    Private Sub _tempCase_CaseNumberChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tempCase.CaseNumberChanged
        ' Keeps the preview in step with every change the scratch case reports, both from field
        ' edits and from free text applied on OK.
        lblCaseNumber.Text = _tempCase.CaseNumber
    End Sub

    Private Sub chkShowCaseTypeDescription_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowCaseTypeDescription.CheckedChanged
        ' Ignore the change made in code by SetUseCaseTypeDescription, because only a user's click
        ' should save a preference.
        If _settingCheck = True Then Exit Sub
        Using prefCasetypeDescription As New cUserPreference(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            With prefCasetypeDescription
                ' Loads the user's existing preference row, if there is one, before the fields are
                ' overwritten, so Save writes to that user's row instead of always starting from a
                ' blank preference.
                .Load("SELECT * FROM tblUserPreference WITH(NOLOCK) WHERE UserID = " & CourtGlobal.CurrentUser.PartyID.ToString & " AND ElementName = 'ShowCaseTypeDescription' ")
                .UserID = CourtGlobal.CurrentUser.PartyID
                .ElementName = "ShowCaseTypeDescription"
                .ElementType = "String"
                If chkShowCaseTypeDescription.Checked = True Then
                    .ElementData = "CaseTypeDescription"
                Else
                    .ElementData = "CaseType"
                End If
                CaseTypeDisplayMember = .ElementData
                .Save()
            End With

            ' Re-runs load so the case-type combo is re-sorted and rebound with the new display
            ' member. This also resets the free-text option and the field locks to their load
            ' state.
            frmEditCaseNumber_Load(Me, EventArgs.Empty)

        End Using
    End Sub
    ''' <summary>
    ''' Both the display member and the sort key for case types. It is "CaseType" unless a saved
    ''' preference replaces it.
    ''' </summary>
    Private Property CaseTypeDisplayMember() As String
        Get
            Return _CaseTypeDisplayMember
        End Get
        Set(ByVal value As String)
            _CaseTypeDisplayMember = value
        End Set
    End Property
    Private _CaseTypeDisplayMember As String = "CaseType"
    Private Sub SetUseCaseTypeDescription()
        Try
            _settingCheck = True
            Dim bShowCaseTypeDescription As Boolean = False
            Using prefCasetypeDescription As New cUserPreference(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                prefCasetypeDescription.Load("SELECT * FROM tblUserPreference WITH(NOLOCK) WHERE UserID = " & CourtGlobal.CurrentUser.PartyID.ToString & " AND ElementName = 'ShowCaseTypeDescription' ")
                ' A positive ID means a saved row was found. Without one, the default display
                ' member and an unticked checkbox are kept. Any stored value other than
                ' "CaseTypeDescription" leaves the box unticked, but that value still becomes the
                ' display member.
                If prefCasetypeDescription.ID > 0 Then
                    bShowCaseTypeDescription = prefCasetypeDescription.ElementData = "CaseTypeDescription"
                    CaseTypeDisplayMember = prefCasetypeDescription.ElementData
                End If
            End Using
            chkShowCaseTypeDescription.Checked = bShowCaseTypeDescription
        Finally
            _settingCheck = False
        End Try
    End Sub
End Class
