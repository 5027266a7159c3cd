' Shows and edits the sentencing details of the current charge on a touch user control.
' CreateBindings links the control's text boxes, labels, check boxes and date converters to
' properties of CurrentCharge. It first removes old bindings with ClearBindings, and when no
' charge is loaded it blanks the display through ClearValues instead. Code buttons and bond check
' boxes are filled from the shared CourtGlobals code lists and task types. When the user changes
' the provision or special-provision selection, the chosen codes are written to every charge in
' Charges, both into numbered fields and into sequenced child records, and each charge is then
' saved.
Imports FENRIZA.Controls
Imports FENRIZA.Justice.BusinessLogic
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.BusinessLogic
Imports FENRIZA.Core
Imports FENRIZA.Utilities
Imports FENRIZA.Data
Imports FENRIZA.Court.CourtControls

Partial Public Class ucMuniSentencingDetail_Touch
    Inherits System.Windows.Forms.UserControl

#Region " Control Methods "

    ''' <summary>
    ''' Puts the name of the charge's license-suspension code on its button. Matching against
    ''' LicenseSuspendedCodes uses exact string equality, and the first match wins. The button reads
    ''' "Not Set" when there is no charge, when the code is blank or whitespace, or when no list
    ''' entry has that code.
    ''' </summary>
    Private Sub Populate_btnDLSuspensionCode()
        Dim restrictionCodeText As String = "Not Set"
        If CurrentCharge IsNot Nothing Then
            If Not String.IsNullOrWhiteSpace(CurrentCharge.LicenseSuspendedCode) Then
                Dim code As SentencingCodeItem = CourtGlobals.Globals.SentencingCodes.LicenseSuspendedCodes.
                        FirstOrDefault(Function(x) x.Code = CurrentCharge.LicenseSuspendedCode)
                If code IsNot Nothing Then
                    restrictionCodeText = code.Name
                End If
            End If
        End If
        btnDLSuspensionCode.Text = restrictionCodeText
    End Sub

    ''' <summary>
    ''' Works the same way as Populate_btnDLSuspensionCode, but reads LicenseRestrictedCode and
    ''' searches DLRestrictionCodes. For example, a code with no entry in that list leaves the
    ''' button reading "Not Set".
    ''' </summary>
    Private Sub Populate_btnDLRestrictionCode()
        Dim restrictionCodeText As String = "Not Set"
        If CurrentCharge IsNot Nothing Then
            If Not String.IsNullOrWhiteSpace(CurrentCharge.LicenseRestrictedCode) Then
                Dim code As SentencingCodeItem = CourtGlobals.Globals.SentencingCodes.DLRestrictionCodes.
                    FirstOrDefault(Function(x) x.Code = CurrentCharge.LicenseRestrictedCode)
                If code IsNot Nothing Then
                    restrictionCodeText = code.Name
                End If
            End If
        End If
        btnDLRestrictionCode.Text = restrictionCodeText
    End Sub

    ''' <summary>
    ''' The button shows the court statute's short description only when the court statute ID
    ''' differs from the initial statute ID. For example, initial ID 10 and court ID 12 show the
    ''' court description, while equal IDs or no charge leave the button empty.
    ''' </summary>
    Private Sub Populate_ModifiedOffenseButton()
        If CurrentCharge IsNot Nothing Then
            If Not CurrentCharge.CourtStatuteID = CurrentCharge.InitialStatuteID Then
                btnModifiedOffense.Text = CurrentCharge.CourtStatuteShortDescription
            Else
                btnModifiedOffense.Text = String.Empty
            End If
        Else
            btnModifiedOffense.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Set up the pay bonds checkbox if a Pay Bonds task is available
    ''' </summary>
    Private Sub Setup_ChkApplyBond()
        ' The check box is shown only when a task type with code "ICP_APPLYBOND" exists; the first
        ' such task type is used for the case-task match below.
        Dim applyBondTask = CourtGlobals.Globals.TaskTypes.Where(Function(x) x.TaskTypeCode = "ICP_APPLYBOND").FirstOrDefault
        chkApplyBond.Visible = Not applyBondTask Is Nothing
        ' Editing also needs a loaded charge whose existing-bonds text does not begin with "NONE".
        ' AndAlso short-circuits, so CurrentCharge is not read when the task type is missing.
        chkApplyBond.Enabled = Not applyBondTask Is Nothing AndAlso
                               Not CurrentCharge Is Nothing AndAlso
                               Not CurrentCharge.ExistingBondsText.StartsWith("NONE")
        ' When the task type, the charge or its parent case is missing, Checked keeps whatever
        ' value it already had rather than being reset.
        If Not applyBondTask Is Nothing AndAlso
           Not CurrentCharge Is Nothing AndAlso
           Not CurrentCharge.ParentCase Is Nothing Then
            ' Checked is true when the parent case already holds any task of the apply-bond type,
            ' so a task created earlier shows as ticked when the charge is shown again.
            chkApplyBond.Checked = CurrentCharge.ParentCase.CaseTasks.
                                    Where(Function(x) x.TaskTypeID = applyBondTask.TaskTypeID).
                                    FirstOrDefault IsNot Nothing
        End If
    End Sub

    ''' <summary>
    ''' Set up the forfeit bonds checkbox if a Forfeit Bonds task is available
    ''' </summary>
    Private Sub Setup_ChkForfeitBond()
        ' Follows the same rules as Setup_ChkApplyBond, but keyed on the "ICP_FORFEITBOND" task
        ' type and the forfeit check box.
        Dim forfeitBondTask = CourtGlobals.Globals.TaskTypes.Where(Function(x) x.TaskTypeCode = "ICP_FORFEITBOND").FirstOrDefault
        chkForfeitBond.Visible = Not forfeitBondTask Is Nothing
        chkForfeitBond.Enabled = Not forfeitBondTask Is Nothing AndAlso
                               Not CurrentCharge Is Nothing AndAlso
                               Not CurrentCharge.ExistingBondsText.StartsWith("NONE")
        If Not forfeitBondTask Is Nothing AndAlso
           Not CurrentCharge Is Nothing AndAlso
           Not CurrentCharge.ParentCase Is Nothing Then
            chkForfeitBond.Checked = CurrentCharge.ParentCase.CaseTasks.
                                    Where(Function(x) x.TaskTypeID = forfeitBondTask.TaskTypeID).
                                    FirstOrDefault IsNot Nothing
        End If
    End Sub


#End Region

#Region " Binding "

    ''' <summary>
    ''' Creates each date converter only once, tied to its text box with the MM/dd/yyyy pattern.
    ''' Later calls reuse the same instances, so their DataBindings collections persist and must be
    ''' emptied by ClearBindings before rebinding.
    ''' </summary>
    Private Sub InitializeBindingConverters()
        If ProbationStartDateConverter Is Nothing Then
            ProbationStartDateConverter = New FENRIZA_Date_String_Converter(txtProbationStartDate, "MM/dd/yyyy")
        End If
        If ProbationEndDateConverter Is Nothing Then
            ProbationEndDateConverter = New FENRIZA_Date_String_Converter(txtProbationEndDate, "MM/dd/yyyy")
        End If
        If RequiredByConverter Is Nothing Then
            RequiredByConverter = New FENRIZA_Date_String_Converter(txtRequiredBy, "MM/dd/yyyy")
        End If
    End Sub

    Private Sub CreateBindings()
        ' The converters must exist before ClearBindings and the date bindings further down touch
        ' them.
        InitializeBindingConverters()

        ' Old bindings are removed first. This detaches the controls from the previous charge and
        ' avoids adding a second binding to the same control property, which WinForms rejects.
        ClearBindings()

        ' With no charge there is nothing to bind, so the display is blanked.
        ' SetLookupGroupsForProvisions is skipped because it reads CurrentCharge.ParentCase.
        If CurrentCharge Is Nothing Then
            ClearValues()
            Exit Sub
        End If

        SetLookupGroupsForProvisions()

        Dim SentBind As Binding = Nothing

        ' Formatting is enabled on each binding. The sixth argument is the text shown when the
        ' property is null (here "None" for a missing citation), and the seventh is the format
        ' string. ReadValue pushes the current property value into the control right away.
        SentBind = New Binding("Text", CurrentCharge, "CitationNumber", True, DataSourceUpdateMode.OnPropertyChanged, "None", "")
        lblCitationNumber.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "InitialStatuteCode", True, DataSourceUpdateMode.OnPropertyChanged, "None", "")
        lblOriginalOffenseCode.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "InitialStatuteShortDescription", True, DataSourceUpdateMode.OnPropertyChanged, "None", "")
        lblOriginalOffenseDescription.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        ' Text boxes use OnValidation, so an edit reaches the charge only when the control
        ' validates. Labels and date converters use OnPropertyChanged instead.
        SentBind = New Binding("Text", CurrentCharge, "CourtStatuteModifiedReason", True, DataSourceUpdateMode.OnValidation, "", "")
        txtCourtStatuteModifiedReason.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        ' The "N" format shows a number with group separators and the culture's default decimals;
        ' for example, 1250 shows as 1,250.00 under en-US. A null fine shows as 0.
        SentBind = New Binding("Text", CurrentCharge, "FineAmount", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtFineAmount.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        ' No format string is given here, so the raw value is shown. A null year count shows an
        ' empty box, while null months and days show 0.
        SentBind = New Binding("Text", CurrentCharge, "MaxConfinementYears", True, DataSourceUpdateMode.OnValidation, "")
        txtMaxConfinementYears.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "MaxConfinementMonths", True, DataSourceUpdateMode.OnValidation, "0")
        txtMaxConfinementMonths.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "MaxConfinementDays", True, DataSourceUpdateMode.OnValidation, "0")
        txtMaxConfinementDays.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        ' With "N", whole-number lengths also show decimals; for example, 2 years appears as 2.00
        ' under en-US.
        SentBind = New Binding("Text", CurrentCharge, "ProbationLengthYears", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtProbationLengthYears.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "ProbationLengthMonths", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtProbationLengthMonths.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "ProbationLengthDays", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtProbationLengthDays.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "CreditTimeServedYears", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtCreditTimeServedYears.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "CreditTimeServedMonths", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtCreditTimeServedMonths.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "CreditTimeServedDays", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtCreditTimeServedDays.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "CommunityServiceHours", True, DataSourceUpdateMode.OnValidation, "")
        txtCommunityServiceHours.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        ' Null notes display as a single space rather than an empty box.
        SentBind = New Binding("Text", CurrentCharge, "SentenceNotes", True, DataSourceUpdateMode.OnValidation, " ", "")
        txtSentenceNotes.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "TotalFeeAmount", True, DataSourceUpdateMode.OnPropertyChanged, "0", "N")
        lblTotalFeeAmount.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        ' This is the same ExistingBondsText that the bond check boxes test for a "NONE" prefix.
        SentBind = New Binding("Text", CurrentCharge, "ExistingBondsText", True, DataSourceUpdateMode.OnPropertyChanged, "")
        lblExistingBonds.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        ' The provision lookups take the whole charge as their base item rather than a property
        ' binding.
        Me.lkpProvisions.BaseItem = CurrentCharge
        Me.lkpSpecialProvisions.BaseItem = CurrentCharge

        ' Dates bind to each converter's DateValue rather than to the text box. The converter
        ' fills its own text box using MM/dd/yyyy, and a null date shows as empty.
        SentBind = New Binding("DateValue", CurrentCharge, "ProbationStartDate", True, DataSourceUpdateMode.OnPropertyChanged, "", "MM/dd/yyyy")
        ProbationStartDateConverter.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("DateValue", CurrentCharge, "ProbationEndDate", True, DataSourceUpdateMode.OnPropertyChanged, "", "MM/dd/yyyy")
        ProbationEndDateConverter.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        'Confinement suspension
        SentBind = New Binding("Text", CurrentCharge, "SuspendConfinementYears", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtSuspendConfinementYears.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "SuspendConfinementMonths", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtSuspendConfinementMonths.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "SuspendConfinementDays", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtSuspendConfinementDays.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        'DL suspension
        SentBind = New Binding("Text", CurrentCharge, "LicenseSuspendedYears", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtLicenseSuspendedYears.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "LicenseSuspendedMonths", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtLicenseSuspendedMonths.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "LicenseSuspendedDays", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtLicenseSuspendedDays.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        'DL restriction
        SentBind = New Binding("Text", CurrentCharge, "LicenseRestrictedYears", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtLicenseRestrictedYears.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "LicenseRestrictedMonths", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtLicenseRestrictedMonths.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        SentBind = New Binding("Text", CurrentCharge, "LicenseRestrictedDays", True, DataSourceUpdateMode.OnValidation, "0", "N")
        txtLicenseRestrictedDays.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        'Required by date
        SentBind = New Binding("DateValue", CurrentCharge, "RequiredBy", True, DataSourceUpdateMode.OnPropertyChanged, "", "MM/dd/yyyy")
        RequiredByConverter.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        'School hours
        SentBind = New Binding("Text", CurrentCharge, "SentencingSchoolHours", True, DataSourceUpdateMode.OnValidation, "")
        txtSentencingSchoolHours.DataBindings.Add(SentBind)
        SentBind.ReadValue()

        ' checkboxes
        SentBind = New Binding("Checked", CurrentCharge, "ADISchoolSelected", True, DataSourceUpdateMode.OnPropertyChanged, False)
        ' Check boxes bind Checked with False as the null value. Unlike the fields above, no
        ' ReadValue call follows them.
        chkADISchool.DataBindings.Add(SentBind)

        SentBind = New Binding("Checked", CurrentCharge, "BDISchoolSelected", True, DataSourceUpdateMode.OnPropertyChanged, False)
        chkBDISchool.DataBindings.Add(SentBind)

        SentBind = New Binding("Checked", CurrentCharge, "DLReExam", True, DataSourceUpdateMode.OnPropertyChanged, False)
        chkDLReExam.DataBindings.Add(SentBind)

        SentBind = New Binding("Checked", CurrentCharge, "IDISchool", True, DataSourceUpdateMode.OnPropertyChanged, False)
        chkIDISchool.DataBindings.Add(SentBind)

        SentBind = New Binding("Checked", CurrentCharge, "ChildRestraintSchool", True, DataSourceUpdateMode.OnPropertyChanged, False)
        chkChildRestraintSchool.DataBindings.Add(SentBind)

        SentBind = New Binding("Checked", CurrentCharge, "VictimImpactPanelSelected", True, DataSourceUpdateMode.OnPropertyChanged, False)
        chkVictimImpactPanel.DataBindings.Add(SentBind)

        ' Drops only the local reference; every binding stays in its control's DataBindings
        ' collection until ClearBindings runs.
        SentBind = Nothing

    End Sub

    ''' <summary>
    ''' Blanks every field and unchecks every box when no charge is bound. It runs after
    ''' ClearBindings, so none of these assignments are written back to a charge.
    ''' </summary>
    Private Sub ClearValues()

        ' Returns without touching anything once the child controls have been disposed.
        If txtBondAmount.IsDisposed Then Exit Sub
        txtBondAmount.Text = ""
        txtCommunityServiceHours.Text = ""
        txtCourtStatuteModifiedReason.Text = ""
        txtCreditTimeServedDays.Text = ""
        txtCreditTimeServedMonths.Text = ""
        txtCreditTimeServedYears.Text = ""
        txtProbationLengthDays.Text = ""
        txtProbationLengthMonths.Text = ""
        txtProbationLengthYears.Text = ""
        txtMaxConfinementDays.Text = ""
        txtMaxConfinementMonths.Text = ""
        txtMaxConfinementYears.Text = ""
        txtFineAmount.Text = ""
        lblTotalFeeAmount.Text = ""
        lblExistingBonds.Text = ""
        lblCitationNumber.Text = ""
        lblOriginalOffenseCode.Text = ""
        lblOriginalOffenseDescription.Text = ""
        txtSentenceNotes.Text = ""
        btnModifiedOffense.Text = String.Empty
        txtLicenseSuspendedYears.Text = String.Empty
        txtLicenseSuspendedMonths.Text = String.Empty
        txtLicenseSuspendedDays.Text = String.Empty
        txtLicenseRestrictedYears.Text = String.Empty
        txtLicenseRestrictedMonths.Text = String.Empty
        txtLicenseRestrictedDays.Text = String.Empty
        txtSentencingSchoolHours.Text = String.Empty
        ' The date text boxes are set directly, because their converters hold no bindings at this
        ' point.
        txtProbationStartDate.Text = String.Empty
        txtProbationEndDate.Text = String.Empty
        txtSuspendConfinementYears.Text = String.Empty
        txtSuspendConfinementMonths.Text = String.Empty
        txtSuspendConfinementDays.Text = String.Empty
        chkADISchool.Checked = False
        chkBDISchool.Checked = False
        chkDLReExam.Checked = False
        chkIDISchool.Checked = False
        chkChildRestraintSchool.Checked = False
        chkVictimImpactPanel.Checked = False

        txtRequiredBy.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Removes every binding that CreateBindings adds. A newly bound control needs a matching Clear
    ''' here, or the next CreateBindings call fails when it adds a second binding to the same
    ''' property.
    ''' </summary>
    Private Sub ClearBindings()

        ' The converters may not have been created yet, so each one is checked first.
        If ProbationStartDateConverter IsNot Nothing Then
            ProbationStartDateConverter.DataBindings.Clear()
        End If
        If ProbationEndDateConverter IsNot Nothing Then
            ProbationEndDateConverter.DataBindings.Clear()
        End If
        If RequiredByConverter IsNot Nothing Then
            RequiredByConverter.DataBindings.Clear()
        End If

        ' Stops when the child controls have not been created; the converter checks above have
        ' already run by then.
        If Me.lblCitationNumber Is Nothing Then Exit Sub

        lblCitationNumber.DataBindings.Clear()
        lblOriginalOffenseCode.DataBindings.Clear()
        lblOriginalOffenseDescription.DataBindings.Clear()
        txtCourtStatuteModifiedReason.DataBindings.Clear()
        txtMaxConfinementYears.DataBindings.Clear()
        txtMaxConfinementMonths.DataBindings.Clear()
        txtMaxConfinementDays.DataBindings.Clear()
        txtProbationLengthYears.DataBindings.Clear()
        txtProbationLengthMonths.DataBindings.Clear()
        txtProbationLengthDays.DataBindings.Clear()
        txtCreditTimeServedYears.DataBindings.Clear()
        txtCreditTimeServedMonths.DataBindings.Clear()
        txtCreditTimeServedDays.DataBindings.Clear()
        txtFineAmount.DataBindings.Clear()
        txtSentenceNotes.DataBindings.Clear()
        lblTotalFeeAmount.DataBindings.Clear()
        lblExistingBonds.DataBindings.Clear()
        txtCommunityServiceHours.DataBindings.Clear()
        txtSuspendConfinementYears.DataBindings.Clear()
        txtSuspendConfinementMonths.DataBindings.Clear()
        txtSuspendConfinementDays.DataBindings.Clear()
        txtLicenseSuspendedYears.DataBindings.Clear()
        txtLicenseSuspendedMonths.DataBindings.Clear()
        txtLicenseSuspendedDays.DataBindings.Clear()
        txtLicenseRestrictedYears.DataBindings.Clear()
        txtLicenseRestrictedMonths.DataBindings.Clear()
        txtLicenseRestrictedDays.DataBindings.Clear()
        txtSentencingSchoolHours.DataBindings.Clear()
        chkADISchool.DataBindings.Clear()
        chkBDISchool.DataBindings.Clear()
        chkDLReExam.DataBindings.Clear()
        chkIDISchool.DataBindings.Clear()
        chkChildRestraintSchool.DataBindings.Clear()
        chkVictimImpactPanel.DataBindings.Clear()

    End Sub
#End Region

#Region " Provisions and Special Provisions "

    ''' <summary>
    ''' Chooses a lookup group for each list. It uses the court-type group ("SentenceProvision" plus
    ''' the case's CourtTypeCode) when that group exists, and the generic group otherwise. For
    ''' example, court type "M" with an existing "SentenceProvisionM" group selects that group.
    ''' CurrentCharge and its ParentCase must not be Nothing.
    ''' </summary>
    Private Sub SetLookupGroupsForProvisions()
        Dim lookupGroup = "SentenceProvision"
        If CourtGlobals.Globals.Lookups.LookupGroupExists("SentenceProvision" & CurrentCharge.ParentCase.CourtTypeCode) Then
            lookupGroup = "SentenceProvision" & CurrentCharge.ParentCase.CourtTypeCode
        End If
        ' The group is assigned only when it changes, so rebinding a charge of the same court type
        ' leaves the lookup as it is.
        If lkpProvisions.LookupGroup <> lookupGroup Then
            lkpProvisions.LookupGroup = lookupGroup
        End If

        ' The same choice is made for special provisions, using the "SpecialSentenceProvision"
        ' prefix.
        lookupGroup = "SpecialSentenceProvision"
        If CourtGlobals.Globals.Lookups.LookupGroupExists("SpecialSentenceProvision" & CurrentCharge.ParentCase.CourtTypeCode) Then
            lookupGroup = "SpecialSentenceProvision" & CurrentCharge.ParentCase.CourtTypeCode
        End If
        If lkpSpecialProvisions.LookupGroup <> lookupGroup Then
            lkpSpecialProvisions.LookupGroup = lookupGroup
        End If
    End Sub

    ''' <summary>
    ''' Applies the selected provisions to every charge in Charges, not just CurrentCharge. It
    ''' blanks SentenceProvision1 to SentenceProvision5, refills them in selection order, rebuilds
    ''' each charge's sentence-provision records and saves the charge.
    ''' </summary>
    Private Sub lkpProvisions_SelectedItemsChanged(sender As Object, e As System.EventArgs) Handles lkpProvisions.SelectedItemsChanged
        ' Does nothing while _loading is set, so selection changes made in that state do not
        ' rewrite or save charges.
        If _loading Then Exit Sub

        Dim charges As IEnumerable(Of cCaseCharge) = Me.Charges
        Dim i As Integer

        'first clear out the provisions
        For Each Charge As cCaseCharge In charges
            ' Clearing first stops a deselected provision from lingering in a higher-numbered
            ' field; for example, going from three selections to one empties fields 2 and 3.
            With Charge
                For i = 1 To 5
                    .ToBaseItem.FieldByName("SentenceProvision" & i.ToString) = ""
                Next
            End With
        Next

        i = 0
        ' Only the first five selections fit the numbered fields, and later ones are skipped. For
        ' example, with seven selected, fields 1 to 5 hold the first five codes.
        For Each lkpi As cLookup In lkpProvisions.SelectedItems
            i += 1
            If i > 5 Then
                Continue For
            End If
            For Each Charge As cCaseCharge In charges
                With Charge
                    .ToBaseItem.FieldByName("SentenceProvision" & i.ToString) = lkpi.Code
                End With
            Next

        Next

        ' The child records have no five-item limit. Every selected code becomes a record numbered
        ' from 1 in selection order, so seven selections give Sequence 1 through 7.
        Dim CCCSP As cCaseChargeSentenceProvision = Nothing
        Dim j As Integer = 0
        For Each Charge As cCaseCharge In charges
            j = 0
            ' Existing records are deleted first, so the collection matches the current selection
            ' exactly, with no duplicates.
            Charge.CaseChargeSentenceProvisions.DeleteAllItemsInCollection(True)
            For Each lkpi As cLookup In lkpProvisions.SelectedItems
                CCCSP = Charge.CaseChargeSentenceProvisions.CreateNew
                CCCSP.SentenceProvision = lkpi.Code
                j += 1
                CCCSP.Sequence = j
            Next
            ' Each charge is saved inside the loop, so every selection change causes one save per
            ' charge.
            Charge.Save()
        Next

    End Sub

    ''' <summary>
    ''' Follows the same steps as the provisions handler, but for special provisions, which have
    ''' seven numbered fields, SpecialSentenceProvision1 to SpecialSentenceProvision7.
    ''' </summary>
    Private Sub lkpSpecialProvisions_SelectedItemsChanged(sender As Object, e As System.EventArgs) Handles lkpSpecialProvisions.SelectedItemsChanged
        If _loading Then Exit Sub

        Dim charges As IEnumerable(Of cCaseCharge) = Me.Charges
        Dim i As Integer

        'first clear out the provisions
        For Each Charge As cCaseCharge In charges
            With Charge
                For i = 1 To 7
                    .ToBaseItem.FieldByName("SpecialSentenceProvision" & i.ToString) = ""
                Next
            End With
        Next

        i = 0
        For Each lkpi As cLookup In lkpSpecialProvisions.SelectedItems
            i += 1
            ' For example, nine selections fill fields 1 to 7, while all nine still become child
            ' records below.
            If i > 7 Then
                Continue For
            End If
            For Each Charge As cCaseCharge In charges
                With Charge
                    .ToBaseItem.FieldByName("SpecialSentenceProvision" & i.ToString) = lkpi.Code
                End With
            Next
        Next

        Dim CCCSSP As cCaseChargeSpecialSentenceProvision = Nothing
        Dim j As Integer = 0
        For Each Charge As cCaseCharge In charges
            j = 0
            Charge.CaseChargeSpecialSentenceProvisions.DeleteAllItemsInCollection(True)
            For Each lkpi As cLookup In lkpSpecialProvisions.SelectedItems
                CCCSSP = Charge.CaseChargeSpecialSentenceProvisions.CreateNew
                CCCSSP.SpecialSentenceProvision = lkpi.Code
                j += 1
                CCCSSP.Sequence = j
            Next
            Charge.Save()
        Next

    End Sub


#End Region

#Region " Lookups "

#Region " Lookup Population Methods "

#Region " PopLookups "

    ''' <summary>
    ''' Shows frmPopLookups as a modal dialog over the given lookups, with the selected items
    ''' preselected. It returns the dialog's selection on OK and the original selected list on any
    ''' other result, so callers can assign the result without checking.
    ''' </summary>
    Private Function PopLookups(ByVal title As String,
                                    ByVal lookups As cLookups,
                                    ByVal selected As List(Of cLookup),
                                    ByVal multi As Boolean, Optional ByVal doublewidthbuttons As Boolean = False) As List(Of cLookup)
        Dim selecteditems As List(Of cLookup) = Nothing
        ' Using disposes the form once the selection has been read.
        Using lp As frmPopLookups = New frmPopLookups(title, lookups, multi, doublewidthbuttons)
            lp.SelectLookupsSilent(selected)
            If lp.ShowDialog() = Windows.Forms.DialogResult.OK Then
                selecteditems = lp.SelectedItems
            Else
                ' On cancel the caller gets back the same list instance it passed in.
                selecteditems = selected
            End If
        End Using
        Return selecteditems
    End Function

#End Region

#End Region

#End Region

End Class
