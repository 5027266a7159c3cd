' Edits the judgement and sentencing details of one cCaseCharge: prosecutor and court status
' combos, sentencing-term buttons, and sentence provision lists. Setting CaseCharge runs
' LoadValues, which turns stored codes into lookup descriptions to select combo items, rebuilds
' the term-button tags and colors through CheckSentecingTerms, and reloads the provision lists.
' Combo handlers write the chosen code back to the charge and raise ValueChanged; the _loading
' flag stops that write-back while values are being set in code. Term buttons open
' frmJudgementTerm and the provisions button opens frmProvisions, and accepted results are copied
' into charge fields and saved with the charge's Save. MediumOrange marks a term or provision list
' that holds data, and ContrastBlue marks one that is empty.
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.Court.Business
Imports CourtConstants
Imports System.Collections.Specialized
Imports CourtGlobal
Imports CourtGlobal.Globals
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.GalsaLix
Imports FENRIZALib

''' <summary>
''' Judgement view for JudgementWizard
''' </summary>
''' <remarks></remarks>
Public Class ucInCourtJudgement

    ''' <summary>
    ''' Same object as ClassObject once CaseCharge is set; kept so the PropertyChanged handler can
    ''' be detached and attached on that reference.
    ''' </summary>
    Private _charge As cCaseCharge

    ''' <summary>
    ''' Event for value changed
    ''' </summary>
    ''' <param name="propertyName"></param>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Public Event ValueChanged(ByVal propertyName As String, ByVal value As Object)

    ''' <remarks>Flag to indicate if there is data in the control, initialization of the control or just control loading rather than user-initiated changes</remarks>
    Private _loading As Boolean
    ''' <remarks>Flag to indicate the control is being initialized</remarks>
    Private _init As Boolean

    ''' <summary>
    ''' Designer constructor, kept private so callers must pass a charge through the public
    ''' overload, which chains here to build the child controls first.
    ''' </summary>
    Private Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    '''  Constructor for ucInCourt
    ''' </summary>
    ''' <param name="charge">The charge with judgement information</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal charge As cCaseCharge)
        ' Chaining first creates pnlActions and the combos, which every later step touches.
        Me.New()

        ' Sets each Button in pnlActions to ContrastBlue before the charge's terms recolor them.
        ResetActions()

        ' Assigning through the property attaches the change handler and runs LoadValues at once;
        ' _init is still False here, so LoadValues leaves pnlActions enabled.
        Me.CaseCharge = charge

        ' Takes the shared prosecutor final action list and appends an entry with an empty
        ' Description and ProsecutorCode, which gives the combo a blank choice; choosing it later
        ' writes an empty code back to the charge.
        _prosecutorFinalActions = Globals.ProsecutorFinalActions
        Dim objBlankProsecutorFinalAction As New cProsecutorFinalAction(Nothing, Nothing)
        objBlankProsecutorFinalAction.Description = ""
        objBlankProsecutorFinalAction.ProsecutorCode = ""
        _prosecutorFinalActions.Add(objBlankProsecutorFinalAction)

        ' _init is True only while SetupDisplay binds the drop-downs.
        _init = True
        SetupDisplay()
        _init = False
    End Sub

    ''' <summary>
    ''' Returns the live control collection of pnlActions, so callers see the same term buttons that
    ''' CheckSentecingTerms tags and colors.
    ''' </summary>
    Public ReadOnly Property Terms As Control.ControlCollection
        Get
            Return Me.pnlActions.Controls
        End Get
    End Property

    ''' <summary>
    ''' Only Button controls are recolored and their Tag values are left as they are, unlike
    ''' CheckSentecingTerms, which clears them too.
    ''' </summary>
    Public Sub ResetActions()
        For Each ctrl As Control In Me.pnlActions.Controls
            If TypeOf ctrl Is Button Then
                ctrl.BackColor = Colors.ContrastBlue
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pushes the charge's stored values into the screen. Each code is turned into its lookup
    ''' description, and FindStringExact picks the item with exactly that text; when no item matches
    ''' it returns -1 and the combo shows no selection. _loading stays True throughout, so the
    ''' SelectedIndexChanged handlers don't write these selections back to the charge.
    ''' </summary>
    Private Sub LoadValues()
        _loading = True
        Dim description As String = String.Empty

        ' An empty code clears the selection instead of looking up a description.
        If CaseCharge.ProsecutorChargeStatus.Length > 0 Then
            description = Globals.Lookups.GetDescriptionForCode(CaseCharge.ProsecutorChargeStatus, "ProsecutorChargeStatus")
            Me.cboProsecutorStatus.SelectedIndex = Me.cboProsecutorStatus.FindStringExact(description)
        Else
            Me.cboProsecutorStatus.SelectedIndex = -1
        End If

        If CaseCharge.ProsecutorFinalAction.Length > 0 Then
            ' This description comes from the ProsecutorFinalActions collection, found by
            ' prosecutor code, rather than from Globals.Lookups.
            description = CType(CType(Globals.ProsecutorFinalActions, cBaseProsecutorFinalActions).GetByProsecutorCode(CaseCharge.ProsecutorFinalAction), cBaseProsecutorFinalAction).Description
            Me.cboProsecutorFinalAction.SelectedIndex = Me.cboProsecutorFinalAction.FindStringExact(description)
        Else
            Me.cboProsecutorFinalAction.SelectedIndex = -1
        End If

        If CaseCharge.CourtChargeStatus.Length > 0 Then
            description = Globals.Lookups.GetDescriptionForCode(CaseCharge.CourtChargeStatus, "CourtChargeStatus")
            Me.cboCourtStatus.SelectedIndex = Me.cboCourtStatus.FindStringExact(description)
        Else
            Me.cboCourtStatus.SelectedIndex = -1
        End If

        ' Trim makes a plea made only of spaces count as empty, so the combo is cleared.
        If Me.CaseCharge.CourtFinalPlea.Trim.Length > 0 Then
            description = Globals.Lookups.GetDescriptionForCode(Me.CaseCharge.CourtFinalPlea.ToString, "CourtFinalPlea")
            Me.cboCourtFinalPlea.SelectedIndex = Me.cboCourtFinalPlea.FindStringExact(description)
        Else
            Me.cboCourtFinalPlea.SelectedIndex = -1
        End If

        If CaseCharge.CourtActionTaken.Length > 0 Then
            description = Globals.Lookups.GetDescriptionForCode(CaseCharge.CourtActionTaken, "CourtActionTaken")
            Me.cboCourtAction.SelectedIndex = Me.cboCourtAction.FindStringExact(description)
        Else
            Me.cboCourtAction.SelectedIndex = -1
        End If

        ' SentenceStatus is numeric; at zero or below, the current selection is left untouched
        ' rather than reset to -1.
        If CaseCharge.SentenceStatus > 0 Then
            description = Globals.Lookups.GetDescriptionForCode(CaseCharge.SentenceStatus.ToString, "SentenceStatus")
            Me.cboSentenceStatus.SelectedIndex = Me.cboSentenceStatus.FindStringExact(description)
        End If

        ' Term tags and colors are rebuilt from the charge on each load, so they follow the charge
        ' just assigned.
        CheckSentecingTerms()
        ' The panel is disabled only when LoadValues runs while _init is True.
        Me.pnlActions.Enabled = Not _init

        LoadProvisions()

        _loading = False
    End Sub

    ''' <summary>
    ''' List of prosecutor final actions for the drop down
    ''' </summary>
    ''' <remarks></remarks>
    Dim _prosecutorFinalActions As cProsecutorFinalActions
    ''' <summary>
    ''' Setup display after data is loaded
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupDisplay()
        ' Setting a DataSource can change SelectedIndex and fire the combo handlers; _loading
        ' keeps them from writing to the charge during binding.
        _loading = True

        LoadDropDowns()

        _loading = False
    End Sub
    Private Sub LoadDropDowns()
        ' Lookup-backed combos get their lists by lookup type name, and the handlers later read
        ' SelectedValue as the code to store.
        Me.cboProsecutorStatus.DataSource = Globals.Lookups.GetComboList("ProsecutorChargeStatus")
        ' Bound to the list that includes the blank entry, so SelectedItem is a
        ' cProsecutorFinalAction whose ProsecutorCode gets written back.
        Me.cboProsecutorFinalAction.DataSource = _prosecutorFinalActions
        Me.cboCourtStatus.DataSource = Globals.Lookups.GetComboList("CourtChargeStatus")
        Me.cboCourtFinalPlea.DataSource = Globals.Lookups.GetComboList("CourtFinalPlea")
        Me.cboCourtAction.DataSource = Globals.Lookups.GetComboList("CourtActionTaken")
        Me.cboSentenceStatus.DataSource = Globals.Lookups.GetComboList("SentenceStatus")

        ' Parent charge counts are listed only for a charge with a nonzero CaseChargeID.
        If CaseCharge.CaseChargeID <> 0 Then
            CaseCharge.ParentCaseCharges.Sort("ChargeCount")
            Me.cboSentenceCharge.Items.Clear()
            For i = 0 To CaseCharge.ParentCaseCharges.Count - 1
                ' Inserting each count at index 0 reverses the sorted order: counts sorted as 1,
                ' 2, 3 end up listed as 3, 2, 1.
                Me.cboSentenceCharge.Items.Insert(0, CaseCharge.ParentCaseCharges.Items(i).ChargeCount)
            Next
        End If
    End Sub
    ''' <summary>
    ''' The charge is stored in the base class's ClassObject, and the getter casts it back to
    ''' cCaseCharge.
    ''' </summary>
    Public Property CaseCharge() As cCaseCharge
        Get
            Return CType(Me.ClassObject, cCaseCharge)
        End Get
        Set(ByVal value As cCaseCharge)
            ' Reassigning the same object returns at once, so LoadValues doesn't rerun and reset
            ' the screen.
            If value Is Me.ClassObject Then Exit Property
            Me.ClassObject = value
            _charge = value
            ' Removing before adding keeps the handler attached only once, even if this charge was
            ' subscribed before.
            RemoveHandler _charge.PropertyChanged, AddressOf Me.ChargeChanged
            AddHandler _charge.PropertyChanged, AddressOf Me.ChargeChanged
            LoadValues()
        End Set
    End Property

    ''' <summary>
    ''' Clears every term button's Tag and color, then builds a cInCourtJudgementTerm for each
    ''' sentencing section the charge has data for and stores it in that button's Tag. A button
    ''' whose Tag ends up set is shown MediumOrange and the rest ContrastBlue.
    ''' JudgementTermButton_Click reads the Tag to open the stored term for editing.
    ''' </summary>
    Private Sub CheckSentecingTerms()
        For Each ctrl As Control In Me.Terms
            ctrl.Tag = Nothing
            ctrl.BackColor = Colors.ContrastBlue
        Next

        Dim judgementTerm As cInCourtJudgementTerm = Nothing
        With CaseCharge
            ' Community control needs county, supervision rate and service hours all above zero;
            ' for example, 40 hours with a rate of 0 builds no term and the button stays blue,
            ' even if months are set.
            If .CountyOfSupervision > 0 AndAlso .CostOfSupervisionRate > 0 AndAlso .CommunityServiceHours > 0 Then
                judgementTerm = New cInCourtJudgementTerm(cInCourtJudgementTerm.eTermType.CommunityControl)
                judgementTerm.Days = .CommunityControlDays
                judgementTerm.Months = .CommunityControlMonths
                judgementTerm.Years = .CommunityControlYears
                judgementTerm.Hours = .CommunityServiceHours
                judgementTerm.Cost = .CostOfSupervisionRate
                ' The charge stores the county as an OBTS code, while the term carries the county
                ' name, which SaveSentencing maps back to the code.
                judgementTerm.County = CType(Globals.Counties.GetItemByFieldValue("OBTSCode", .CountyOfSupervision), cCounty).CountyName
                Me.CommunityControl.Tag = judgementTerm
            End If

            ' A confinement term needs a confinement type code and at least one of days, months or
            ' years above zero; a type code with all lengths at zero builds nothing.
            If .ConfinementTypeCode.Length > 0 AndAlso (.MaxConfinementDays > 0 Or .MaxConfinementMonths > 0 Or .MaxConfinementYears > 0) Then
                judgementTerm = New cInCourtJudgementTerm(cInCourtJudgementTerm.eTermType.MaxConfinement)
                judgementTerm.TypeCode = .ConfinementTypeCode
                judgementTerm.Code = .MaxConfinementCode
                judgementTerm.Days = .MaxConfinementDays
                judgementTerm.Months = .MaxConfinementMonths
                judgementTerm.Years = .MaxConfinementYears
                Me.ConfinementMax.Tag = judgementTerm
            End If

            If .ConfinementTypeCode.Length > 0 AndAlso (.MinConfinementDays > 0 Or .MinConfinementMonths > 0 Or .MinConfinementYears > 0) Then
                judgementTerm = New cInCourtJudgementTerm(cInCourtJudgementTerm.eTermType.MinConfinement)
                judgementTerm.TypeCode = .ConfinementTypeCode
                judgementTerm.Code = .MinConfinementCode
                judgementTerm.Days = .MinConfinementDays
                judgementTerm.Months = .MinConfinementMonths
                judgementTerm.Years = .MinConfinementYears
                Me.ConfinementMin.Tag = judgementTerm
            End If

            ' Credit time served and the two license sections below check their own code in the
            ' condition, but take the term's TypeCode from ConfinementTypeCode.
            If .CreditTimeServedCode.Length > 0 AndAlso (.CreditTimeServedDays > 0 Or .CreditTimeServedMonths > 0 Or _
                                                         .CreditTimeServedYears > 0) Then
                judgementTerm = New cInCourtJudgementTerm(cInCourtJudgementTerm.eTermType.CreditTimeServed)
                judgementTerm.TypeCode = .ConfinementTypeCode
                judgementTerm.Code = .CreditTimeServedCode
                judgementTerm.Days = .CreditTimeServedDays
                judgementTerm.Months = .CreditTimeServedMonths
                judgementTerm.Years = .CreditTimeServedYears
                Me.CreditTimeServed.Tag = judgementTerm
            End If

            If .LicenseRestrictedCode.Length > 0 AndAlso (.LicenseRestrictedDays > 0 Or .LicenseRestrictedMonths > 0 Or .LicenseRestrictedYears > 0) Then
                judgementTerm = New cInCourtJudgementTerm(cInCourtJudgementTerm.eTermType.LicenseRestricted)
                judgementTerm.TypeCode = .ConfinementTypeCode
                judgementTerm.Code = .LicenseRestrictedCode
                judgementTerm.Days = .LicenseRestrictedDays
                judgementTerm.Months = .LicenseRestrictedMonths
                judgementTerm.Years = .LicenseRestrictedYears
                Me.DLRestriction.Tag = judgementTerm
            End If

            If .LicenseSuspendedCode.Length > 0 AndAlso (.LicenseSuspendedDays > 0 Or .LicenseSuspendedMonths > 0 Or _
                                                         .LicenseSuspendedYears > 0) Then
                judgementTerm = New cInCourtJudgementTerm(cInCourtJudgementTerm.eTermType.LicenseSuspended)
                judgementTerm.TypeCode = .ConfinementTypeCode
                judgementTerm.Code = .LicenseSuspendedCode
                judgementTerm.Days = .LicenseSuspendedDays
                judgementTerm.Months = .LicenseSuspendedMonths
                judgementTerm.Years = .LicenseSuspendedYears
                Me.DLSuspension.Tag = judgementTerm
            End If

            ' Drug trafficking and suspended terms need only a nonzero length and carry no code.
            If .DrugTraffickingTermDays > 0 Or .DrugTraffickingTermMonths > 0 Or _
                .DrugTraffickingTermYears > 0 Then

                judgementTerm = New cInCourtJudgementTerm(cInCourtJudgementTerm.eTermType.DrugTrafficking)
                judgementTerm.Days = .DrugTraffickingTermDays
                judgementTerm.Months = .DrugTraffickingTermMonths
                judgementTerm.Years = .DrugTraffickingTermYears
                Me.DrugTerm.Tag = judgementTerm
            End If

            ' Probation uses its own type code both in the condition and on the term.
            If .ProbationTypeCode.Length > 0 AndAlso (.ProbationLengthDays > 0 Or .ProbationLengthMonths > 0 Or _
                                                       .ProbationLengthYears > 0) Then
                judgementTerm = New cInCourtJudgementTerm(cInCourtJudgementTerm.eTermType.Probation)
                judgementTerm.TypeCode = .ProbationTypeCode
                judgementTerm.Code = .ProbationLengthCode
                judgementTerm.Days = .ProbationLengthDays
                judgementTerm.Months = .ProbationLengthMonths
                judgementTerm.Years = .ProbationLengthYears
                Me.Probation.Tag = judgementTerm
            End If

            If .SuspendConfinementDays > 0 Or .SuspendConfinementMonths > 0 Or _
                .SuspendConfinementYears > 0 Then
                judgementTerm = New cInCourtJudgementTerm(cInCourtJudgementTerm.eTermType.Suspended)
                judgementTerm.Days = .SuspendConfinementDays
                judgementTerm.Months = .SuspendConfinementMonths
                judgementTerm.Years = .SuspendConfinementYears
                Me.Suspended.Tag = judgementTerm
            End If
        End With

        ' Colors follow the Tags just set, so a section with no qualifying data is shown blue.
        For Each ctrl As Control In Me.Terms
            If ctrl.Tag Is Nothing Then
                ctrl.BackColor = Colors.ContrastBlue
            Else
                ctrl.BackColor = Colors.MediumOrange
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens frmJudgementTerm for the clicked button: a new term when the Tag is empty, otherwise
    ''' the stored term. A new term's type comes from parsing the button's Name as an eTermType
    ''' member, ignoring case, so this depends on button names matching member names. On OK the term
    ''' is kept in the Tag, the button turns orange, and the charge is updated and saved; on cancel
    ''' the color shows whether a term was already stored.
    ''' </summary>
    Private Sub JudgementTermButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfinementMax.Click, ConfinementMin.Click, Suspended.Click, CreditTimeServed.Click, DLRestriction.Click, DLSuspension.Click, DrugTerm.Click, CommunityControl.Click, Probation.Click
        Dim btn As Button = CType(sender, Button)
        Dim judgmentTermForm As frmJudgementTerm = Nothing
        If btn.Tag Is Nothing Then
            judgmentTermForm = New frmJudgementTerm(CType([Enum].Parse(GetType(cInCourtJudgementTerm.eTermType), btn.Name, True), cInCourtJudgementTerm.eTermType), Nothing)
        Else
            judgmentTermForm = New frmJudgementTerm(CType(btn.Tag, cInCourtJudgementTerm))
        End If
        ' Using disposes the dialog after its result and term have been read.
        Using judgmentTermForm
            If judgmentTermForm.ShowDialog = DialogResult.OK Then
                btn.Tag = judgmentTermForm.JudgementTerm
                btn.BackColor = Colors.MediumOrange

                SaveSentencing(judgmentTermForm.JudgementTerm)
            ElseIf btn.Tag IsNot Nothing AndAlso TypeOf btn.Tag Is cInCourtJudgementTerm Then
                btn.BackColor = Colors.MediumOrange
            Else
                btn.BackColor = Colors.ContrastBlue
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Copies one term's values into the charge fields for its TermType, the reverse of the mapping
    ''' in CheckSentecingTerms, then saves the charge. Save runs for every term type, including OTC,
    ''' which writes no fields.
    ''' </summary>
    Private Sub SaveSentencing(ByVal j As cInCourtJudgementTerm)
        With CaseCharge
            Select Case j.TermType
                Case cInCourtJudgementTerm.eTermType.CommunityControl
                    .CommunityControlDays = j.Days
                    .CommunityControlMonths = j.Months
                    .CommunityControlYears = j.Years
                    .CommunityServiceHours = j.Hours
                    .CostOfSupervisionRate = j.Cost
                    ' The county name is looked up by CountyName and its OBTSCode converted to
                    ' Int32, undoing the code-to-name step in CheckSentecingTerms.
                    .CountyOfSupervision = Convert.ToInt32(CType(Globals.Counties.GetItemByFieldValue("CountyName", j.County), cCounty).OBTSCode)
                Case cInCourtJudgementTerm.eTermType.MaxConfinement
                    .ConfinementTypeCode = j.TypeCode
                    .MaxConfinementCode = j.Code
                    .MaxConfinementDays = j.Days
                    .MaxConfinementMonths = j.Months
                    .MaxConfinementYears = j.Years
                Case cInCourtJudgementTerm.eTermType.MinConfinement
                    .ConfinementTypeCode = j.TypeCode
                    .MinConfinementCode = j.Code
                    .MinConfinementDays = j.Days
                    .MinConfinementMonths = j.Months
                    .MinConfinementYears = j.Years
                ' For credit time served and the license sections, only the code and lengths are
                ' written; the term's TypeCode is not stored.
                Case cInCourtJudgementTerm.eTermType.CreditTimeServed
                    .CreditTimeServedCode = j.Code
                    .CreditTimeServedDays = j.Days
                    .CreditTimeServedMonths = j.Months
                    .CreditTimeServedYears = j.Years
                Case cInCourtJudgementTerm.eTermType.LicenseRestricted
                    .LicenseRestrictedCode = j.Code
                    .LicenseRestrictedDays = j.Days
                    .LicenseRestrictedMonths = j.Months
                    .LicenseRestrictedYears = j.Years
                Case cInCourtJudgementTerm.eTermType.LicenseSuspended
                    .LicenseSuspendedCode = j.Code
                    .LicenseSuspendedDays = j.Days
                    .LicenseSuspendedMonths = j.Months
                    .LicenseSuspendedYears = j.Years
                Case cInCourtJudgementTerm.eTermType.DrugTrafficking
                    .DrugTraffickingTermDays = j.Days
                    .DrugTraffickingTermMonths = j.Months
                    .DrugTraffickingTermYears = j.Years
                Case cInCourtJudgementTerm.eTermType.Probation
                    .ProbationLengthCode = j.Code
                    .ProbationTypeCode = j.TypeCode
                    .ProbationLengthDays = j.Days
                    .ProbationLengthMonths = j.Months
                    .ProbationLengthYears = j.Years
                Case cInCourtJudgementTerm.eTermType.Suspended
                    .SuspendConfinementDays = j.Days
                    .SuspendConfinementMonths = j.Months
                    .SuspendConfinementYears = j.Years
                Case cInCourtJudgementTerm.eTermType.OTC
            End Select
            .Save()
        End With
    End Sub

    Private Sub ucInCourt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _loading = True

        _loading = False
    End Sub

    ''' <summary>
    ''' Each combo handler follows the same pattern: it skips while _loading, copies the selected
    ''' code into the charge, then raises ValueChanged with _loading set, so a listener that changes
    ''' a selection doesn't start another write-back.
    ''' </summary>
    Private Sub cboCourtAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCourtAction.SelectedIndexChanged
        If _loading Then Exit Sub

        CaseCharge.CourtActionTaken = Me.cboCourtAction.SelectedValue.ToString
        _loading = True
        RaiseEvent ValueChanged("CourtActionTaken", CaseCharge.CourtActionTaken)
        _loading = False
    End Sub

    Private Sub cboCourtFinalPlea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCourtFinalPlea.SelectedIndexChanged
        If _loading Then Exit Sub

        Me.CaseCharge.CourtFinalPlea = FENRIZALib.Conversion.StringFromObject(Me.cboCourtFinalPlea.SelectedValue)
        _loading = True
        RaiseEvent ValueChanged("CourtFinalPlea", Me.CaseCharge.CourtFinalPlea)
        _loading = False
    End Sub

    Private Sub cboCourtStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCourtStatus.SelectedIndexChanged
        If _loading Then Exit Sub

        CaseCharge.CourtChargeStatus = Me.cboCourtStatus.SelectedValue.ToString
        _loading = True
        RaiseEvent ValueChanged("CourtChargeStatus", CaseCharge.CourtChargeStatus)
        _loading = False
    End Sub

    ''' <summary>
    ''' Reads SelectedItem instead of SelectedValue; choosing the blank entry stores an empty
    ''' ProsecutorFinalAction code.
    ''' </summary>
    Private Sub cboProsecutorFinalAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProsecutorFinalAction.SelectedIndexChanged
        If _loading Then Exit Sub

        Dim selprosFinalAction As cProsecutorFinalAction = CType(cboProsecutorFinalAction.SelectedItem, cProsecutorFinalAction)
        CaseCharge.ProsecutorFinalAction = selprosFinalAction.ProsecutorCode
        _loading = True
        RaiseEvent ValueChanged("ProsecutorFinalAction", CaseCharge.ProsecutorFinalAction)
        _loading = False
    End Sub

    Private Sub cboProsecutorStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProsecutorStatus.SelectedIndexChanged
        If _loading Then Exit Sub

        CaseCharge.ProsecutorChargeStatus = Me.cboProsecutorStatus.SelectedValue.ToString
        _loading = True
        RaiseEvent ValueChanged("ProsecutorChargeStatus", CaseCharge.ProsecutorChargeStatus)
        _loading = False
    End Sub

    Private Sub ChargeChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
    End Sub

    ''' <summary>
    ''' A non-numeric selected value is stored as 0, and a value of 3 is stored as 3. Unlike the
    ''' other combos, ValueChanged is raised here without setting _loading.
    ''' </summary>
    Private Sub cboSentenceStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSentenceStatus.SelectedIndexChanged
        If _loading Then Exit Sub
        CaseCharge.SentenceStatus = Convert.ToInt32(IIf(IsNumeric(cboSentenceStatus.SelectedValue), cboSentenceStatus.SelectedValue, 0))
        RaiseEvent ValueChanged("SentenceStatus", CaseCharge.SentenceStatus)
    End Sub

#Region "Case Charge Provisions"
    ''' <summary>
    ''' List of standard Court Provisions
    ''' </summary>
    ''' <remarks></remarks>
    Private _standardprovisionsList As New System.Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' List of Special Court Provisions
    ''' </summary>
    ''' <remarks></remarks>
    Private _specialProvisionsList As New System.Collections.Specialized.NameValueCollection

    ''' <summary>
    ''' Offers the current standard provisions to frmProvisions and, on OK, rebuilds the list from
    ''' the dialog's selected codes, keyed by each code's SentenceProvision description.
    ''' SaveProvisions and LoadProvisions run even when the dialog is cancelled, so the charge is
    ''' rewritten from the list and the list is reread from the charge.
    ''' </summary>
    Private Sub ShowProvisions(sender As Object, e As EventArgs) Handles Provisions.Click
        Dim availProvisions As New List(Of String)
        ' The collection's keys are descriptions, so the list passed on holds descriptions, not
        ' codes.
        For Each key As String In _standardprovisionsList.Keys
            availProvisions.Add(key)
        Next

        Using dlg As New frmProvisions("SentenceProvision", 5, availProvisions, False)
            dlg.Text = "Sentence Provisions"
            If dlg.ShowDialog() = DialogResult.OK Then
                Me._standardprovisionsList.Clear()
                For Each key As String In dlg.SelectedItems
                    ' NameValueCollection.Add with a key already present appends the value to that
                    ' key, so two codes sharing one description become a single entry whose value
                    ' is both codes joined by a comma.
                    Me._standardprovisionsList.Add(Globals.Lookups.GetDescriptionForCode(key, "SentenceProvision"), key)
                Next
            End If
        End Using
        SaveProvisions()
        LoadProvisions()
    End Sub
    ''' <summary>
    ''' Rebuilds both provision lists from the charge's five standard and seven special slots,
    ''' skipping empty slots. Each entry is keyed by the lookup description and holds the code as
    ''' its value. Each button turns MediumOrange when its list has at least one entry.
    ''' </summary>
    Private Sub LoadProvisions()
        _standardprovisionsList.Clear()
        _specialProvisionsList.Clear()
        With Me.CaseCharge
            If .SentenceProvision1.Length > 0 Then
                ' GetByCode's result is cast to cBaseLookup for its Description; the standard and
                ' special slots use different lookup types.
                _standardprovisionsList.Add(CType(Globals.Lookups.GetByCode(.SentenceProvision1, "SentenceProvision"), cBaseLookup).Description, .SentenceProvision1)
            End If
            If .SentenceProvision2.Length > 0 Then
                _standardprovisionsList.Add(CType(Globals.Lookups.GetByCode(.SentenceProvision2, "SentenceProvision"), cBaseLookup).Description, .SentenceProvision2)
            End If
            If .SentenceProvision3.Length > 0 Then
                _standardprovisionsList.Add(CType(Globals.Lookups.GetByCode(.SentenceProvision3, "SentenceProvision"), cBaseLookup).Description, .SentenceProvision3)
            End If
            If .SentenceProvision4.Length > 0 Then
                _standardprovisionsList.Add(CType(Globals.Lookups.GetByCode(.SentenceProvision4, "SentenceProvision"), cBaseLookup).Description, .SentenceProvision4)
            End If
            If .SentenceProvision5.Length > 0 Then
                _standardprovisionsList.Add(CType(Globals.Lookups.GetByCode(.SentenceProvision5, "SentenceProvision"), cBaseLookup).Description, .SentenceProvision5)
            End If
            If .SpecialSentenceProvision1.Length > 0 Then
                _specialProvisionsList.Add(CType(Globals.Lookups.GetByCode(.SpecialSentenceProvision1, "SpecialSentenceProvision"), cBaseLookup).Description, .SpecialSentenceProvision1)
            End If
            If .SpecialSentenceProvision2.Length > 0 Then
                _specialProvisionsList.Add(CType(Globals.Lookups.GetByCode(.SpecialSentenceProvision2, "SpecialSentenceProvision"), cBaseLookup).Description, .SpecialSentenceProvision2)
            End If
            If .SpecialSentenceProvision3.Length > 0 Then
                _specialProvisionsList.Add(CType(Globals.Lookups.GetByCode(.SpecialSentenceProvision3, "SpecialSentenceProvision"), cBaseLookup).Description, .SpecialSentenceProvision3)
            End If
            If .SpecialSentenceProvision4.Length > 0 Then
                _specialProvisionsList.Add(CType(Globals.Lookups.GetByCode(.SpecialSentenceProvision4, "SpecialSentenceProvision"), cBaseLookup).Description, .SpecialSentenceProvision4)
            End If
            If .SpecialSentenceProvision5.Length > 0 Then
                _specialProvisionsList.Add(CType(Globals.Lookups.GetByCode(.SpecialSentenceProvision5, "SpecialSentenceProvision"), cBaseLookup).Description, .SpecialSentenceProvision5)
            End If
            If .SpecialSentenceProvision6.Length > 0 Then
                _specialProvisionsList.Add(CType(Globals.Lookups.GetByCode(.SpecialSentenceProvision6, "SpecialSentenceProvision"), cBaseLookup).Description, .SpecialSentenceProvision6)
            End If
            If .SpecialSentenceProvision7.Length > 0 Then
                _specialProvisionsList.Add(CType(Globals.Lookups.GetByCode(.SpecialSentenceProvision7, "SpecialSentenceProvision"), cBaseLookup).Description, .SpecialSentenceProvision7)
            End If
        End With

        If _standardprovisionsList.Count > 0 Then
            Provisions.BackColor = Colors.MediumOrange
        Else
            Provisions.BackColor = Colors.ContrastBlue
        End If

        If _specialProvisionsList.Count > 0 Then
            SpecialProvisions.BackColor = Colors.MediumOrange
        Else
            SpecialProvisions.BackColor = Colors.ContrastBlue
        End If
    End Sub
    ''' <summary>
    ''' Writes the lists back into the charge by position, so entry 0 goes to slot 1, entry 1 to
    ''' slot 2, and so on. All twelve slots are cleared first so provisions dropped from a list
    ''' don't linger. Entries past the fifth standard or seventh special match no Case and are not
    ''' stored.
    ''' </summary>
    Private Sub SaveProvisions()

        With Me.CaseCharge
            .SentenceProvision1 = String.Empty
            .SentenceProvision2 = String.Empty
            .SentenceProvision3 = String.Empty
            .SentenceProvision4 = String.Empty
            .SentenceProvision5 = String.Empty
            .SpecialSentenceProvision1 = String.Empty
            .SpecialSentenceProvision2 = String.Empty
            .SpecialSentenceProvision3 = String.Empty
            .SpecialSentenceProvision4 = String.Empty
            .SpecialSentenceProvision5 = String.Empty
            .SpecialSentenceProvision6 = String.Empty
            .SpecialSentenceProvision7 = String.Empty

            'now loop the list of Provisions and add them back to the chargeProvision
            For i As Integer = 0 To _standardprovisionsList.Count - 1
                ' An exception while assigning a slot is caught and the loop moves to the next
                ' entry, leaving that slot empty.
                Try
                    Select Case i
                        Case 0
                            ' Item(i) returns the value at position i: the code, or codes joined
                            ' by commas when descriptions repeat.
                            .SentenceProvision1 = _standardprovisionsList.Item(i)
                        Case 1
                            .SentenceProvision2 = _standardprovisionsList.Item(i)
                        Case 2
                            .SentenceProvision3 = _standardprovisionsList.Item(i)
                        Case 3
                            .SentenceProvision4 = _standardprovisionsList.Item(i)
                        Case 4
                            .SentenceProvision5 = _standardprovisionsList.Item(i)
                    End Select
                Catch ex As Exception
                End Try
            Next

            For i As Integer = 0 To _specialProvisionsList.Count - 1
                Try
                    Select Case i
                        Case 0
                            .SpecialSentenceProvision1 = _specialProvisionsList.Item(i)
                        Case 1
                            .SpecialSentenceProvision2 = _specialProvisionsList.Item(i)
                        Case 2
                            .SpecialSentenceProvision3 = _specialProvisionsList.Item(i)
                        Case 3
                            .SpecialSentenceProvision4 = _specialProvisionsList.Item(i)
                        Case 4
                            .SpecialSentenceProvision5 = _specialProvisionsList.Item(i)
                        Case 5
                            .SpecialSentenceProvision6 = _specialProvisionsList.Item(i)
                        Case 6
                            .SpecialSentenceProvision7 = _specialProvisionsList.Item(i)
                    End Select
                Catch ex As Exception
                End Try
            Next
            ' The charge is saved once, after both lists are written.
            .Save()
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Parses the displayed charge count as Int32 and stores it as SentenceStatusChargeCount. There
    ''' is no _loading guard here, so this also runs for selection changes made in code.
    ''' </summary>
    Private Sub cboSentenceCharge_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSentenceCharge.SelectedIndexChanged
        CaseCharge.SentenceStatusChargeCount = Convert.ToInt32(cboSentenceCharge.Text)
        RaiseEvent ValueChanged("SentenceStatusChargeCount", CaseCharge.SentenceStatusChargeCount)
    End Sub
End Class
