' Fills the sentencing control's three list boxes (sentence provisions, special sentence
' provisions and probation conditions) from either the case charge or the case charge sentence,
' and lets the user edit each list in a picker dialog. Each list is held as a code-to-description
' collection. The edit handlers pass the current codes to the picker, replace the collection on
' OK, then call SaveProvisions and LoadProvisions to store and redisplay it. Lookup groups are
' chosen per court type, falling back to the base group name. Combo boxes and judgement term
' buttons write sentencing values straight into the bound class object, with combo edits ignored
' while _loading is set.
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.GalsaLix
Imports FENRIZA.DradaNo

''' <summary>
''' Display Case Charge Sentencing Information
''' </summary>
Partial Public Class ucCriminalSentencing
    Inherits FENRIZABaseSingleUC

#Region " Class Level Variables "

#End Region

#Region " Controls "
#End Region

#Region "Load Provision Listboxes"
    ''' <summary>
    ''' Rebuilds the three code/description collections from the case charge's own provision,
    ''' special provision and probation condition child collections, then repopulates the list boxes
    ''' from them. The collections are cleared first so that a repeated load does not add entries on
    ''' top of earlier ones.
    ''' </summary>
    Private Sub LoadProvisions_CaseCharge()
        'Clear the current values
        Me._provisions.Clear()
        Me._specialProvisions.Clear()
        Me._probationConditions.Clear()

        ' A court-type-specific lookup group is used when one exists, named as the base group with
        ' the parent case's court type code appended; otherwise the shared base group is used. The
        ' same fallback is applied to the other two groups below and in every edit handler.
        Dim probationConditionGroup As String = "ProbationCondition"
        If Globals.Lookups.LookupGroupExists("ProbationCondition" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
            probationConditionGroup = "ProbationCondition" & Me.CaseCharge.ParentCase.CourtTypeCode
        End If

        Dim sentenceProvisionGroup As String = "SentenceProvision"
        If Globals.Lookups.LookupGroupExists("SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
            sentenceProvisionGroup = "SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
        End If

        Dim specialSentenceProvisionGroup As String = "SpecialSentenceProvision"
        If Globals.Lookups.LookupGroupExists("SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
            specialSentenceProvisionGroup = "SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
        End If

        With Me.CaseCharge

            ' Each stored code becomes a key, and its display text is the description found in the
            ' group picked above.
            For Each item As cCaseChargeSentenceProvision In Me.CaseCharge.CaseChargeSentenceProvisions
                Me._provisions.Add(item.SentenceProvision, Globals.Lookups.GetDescriptionForCode(item.SentenceProvision, sentenceProvisionGroup))
            Next

            For Each item As cCaseChargeSpecialSentenceProvision In Me.CaseCharge.CaseChargeSpecialSentenceProvisions
                Me._specialProvisions.Add(item.SpecialSentenceProvision, Globals.Lookups.GetDescriptionForCode(item.SpecialSentenceProvision, specialSentenceProvisionGroup))
            Next

            For Each item As cCaseChargeProbationCondition In .CaseChargeProbationConditions
                Me._probationConditions.Add(item.ProbationConditionCode, Globals.Lookups.GetDescriptionForCode(item.ProbationConditionCode, probationConditionGroup))
            Next

        End With

        ' The list boxes show descriptions only, in the collections' key order; the codes stay in
        ' the collections, where the edit handlers read them back as the preselection.
        Me.lstProvisions.Items.Clear()
        For Each provisionCode As String In Me._provisions.Keys
            Me.lstProvisions.Items.Add(Me._provisions(provisionCode))
        Next
        Me.lstSpecialProvisions.Items.Clear()
        For Each provisionCode As String In Me._specialProvisions.Keys
            Me.lstSpecialProvisions.Items.Add(Me._specialProvisions(provisionCode))
        Next
        Me.lstProbationConditions.Items.Clear()
        For Each conditionCode As String In Me._probationConditions.Keys
            Me.lstProbationConditions.Items.Add(Me._probationConditions.Get(conditionCode))
        Next

    End Sub

    ''' <summary>
    ''' Same as LoadProvisions_CaseCharge but reads the three child collections of the case charge
    ''' sentence. Lookup group names are still taken from the case charge's parent case, so
    ''' CaseCharge must be set even when a sentence is shown.
    ''' </summary>
    Private Sub LoadProvisions_CaseChargeSentence()
        'Clear the current values
        Me._provisions.Clear()
        Me._specialProvisions.Clear()
        Me._probationConditions.Clear()

        Dim probationConditionGroup As String = "ProbationCondition"
        If Globals.Lookups.LookupGroupExists("ProbationCondition" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
            probationConditionGroup = "ProbationCondition" & Me.CaseCharge.ParentCase.CourtTypeCode
        End If

        Dim sentenceProvisionGroup As String = "SentenceProvision"
        If Globals.Lookups.LookupGroupExists("SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
            sentenceProvisionGroup = "SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
        End If

        Dim specialSentenceProvisionGroup As String = "SpecialSentenceProvision"
        If Globals.Lookups.LookupGroupExists("SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
            specialSentenceProvisionGroup = "SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
        End If

        With Me.CaseChargeSentence
            ' Get new sentence provisions from the sentence
            For Each provisionItem As cCaseChargeSentenceSentenceProvision In .CaseChargeSentenceSentenceProvisions
                Me._provisions.Add(provisionItem.SentenceProvision, Globals.Lookups.GetDescriptionForCode(provisionItem.SentenceProvision, sentenceProvisionGroup))
            Next

            For Each splProvisionItem As cCaseChargeSentenceSpecialSentenceProvision In .CaseChargeSentenceSpecialSentenceProvisions
                Me._specialProvisions.Add(splProvisionItem.SpecialSentenceProvision, Globals.Lookups.GetDescriptionForCode(splProvisionItem.SpecialSentenceProvision, specialSentenceProvisionGroup))
            Next

            For Each probationConditionItem As cCaseChargeSentenceProbationCondition In .CaseChargeSentenceProbationConditions
                Me._probationConditions.Add(probationConditionItem.ProbationConditionCode, Globals.Lookups.GetDescriptionForCode(probationConditionItem.ProbationConditionCode, probationConditionGroup))
            Next
        End With

        Me.lstProvisions.Items.Clear()
        For Each provisionCode As String In Me._provisions.Keys
            Me.lstProvisions.Items.Add(Me._provisions(provisionCode))
        Next

        Me.lstSpecialProvisions.Items.Clear()
        For Each provisionCode As String In Me._specialProvisions.Keys
            Me.lstSpecialProvisions.Items.Add(Me._specialProvisions(provisionCode))
        Next

        Me.lstProbationConditions.Items.Clear()
        For Each conditionCode As String In Me._probationConditions.Keys
            Me.lstProbationConditions.Items.Add(Me._probationConditions.Get(conditionCode))
        Next
    End Sub

    ''' <summary>
    ''' Lets the user pick probation conditions in frmProvisions, preselected with the codes
    ''' currently held; does nothing when the control is read-only. On OK the collection is replaced
    ''' wholesale by the picked codes; on cancel it stays as it was. Either way SaveProvisions and
    ''' LoadProvisions run afterwards, so the stored data and the list boxes are refreshed even when
    ''' nothing changed.
    ''' </summary>
    Private Sub btnProbationConditionsEdit_Click( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
                Handles btnProbationConditionsEdit.Click

        If Not Me.ReadOnly Then
            Me.lstProbationConditions.Focus()

            Dim selectedConditions As New List(Of String)()
            For Each conditionCode As String In Me._probationConditions.Keys
                selectedConditions.Add(conditionCode)
            Next

            ' Uses the same court-type fallback as the load methods, so descriptions here come
            ' from the same group as at load time.
            Dim conditionGroup As String = "ProbationCondition"
            If Globals.Lookups.LookupGroupExists("ProbationCondition" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
                conditionGroup = "ProbationCondition" & Me.CaseCharge.ParentCase.CourtTypeCode
            End If

            Using frm As New frmProvisions(conditionGroup, 500, selectedConditions, False)
                frm.Text = "Probation Conditions"

                If frm.ShowDialog = DialogResult.OK Then
                    'Put these selected items in a sentence provisions collection
                    Me._probationConditions.Clear()
                    For Each item As String In frm.SelectedItems
                        ' Each description is read from the lookup object for the picked code,
                        ' which GetByCode returns and which is cast to cBaseLookup to reach
                        ' Description.
                        Me._probationConditions.Add(item, CType(Globals.Lookups.GetByCode(item, conditionGroup), cBaseLookup).Description)
                    Next
                Else
                    'No change or action was aborted
                End If
            End Using

            SaveProvisions()
            Me.LoadProvisions()
        End If

    End Sub

    ''' <summary>
    ''' Runs on the provisions edit button, despite its name. It follows the same flow as the
    ''' probation condition editor, using the sentence provision group, 100 instead of 500 as the
    ''' second picker argument, and its own dialog title.
    ''' </summary>
    Private Sub lstProvisions_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
    Handles btnProvisionsEdit.Click

        If Not Me.ReadOnly Then
            Me.lstProvisions.Focus()

            Dim selectedProvisions As New List(Of String)()
            For Each provisionCode As String In Me._provisions.Keys
                selectedProvisions.Add(provisionCode)
            Next

            Dim provisionGroup As String = "SentenceProvision"
            If Globals.Lookups.LookupGroupExists("SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
                provisionGroup = "SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
            End If

            Using frm As New frmProvisions(provisionGroup, 100, selectedProvisions, False)
                frm.Text = "Sentence Provisions"

                If frm.ShowDialog = DialogResult.OK Then
                    'Put these selected items in a sentence provisions collection
                    Me._provisions.Clear()
                    For Each item As String In frm.SelectedItems
                        Me._provisions.Add(item, CType(Globals.Lookups.GetByCode(item, provisionGroup), cBaseLookup).Description)
                    Next
                Else
                    'No change or action was aborted
                End If
            End Using

            SaveProvisions()
            Me.LoadProvisions()
        End If

    End Sub

    ''' <summary>
    ''' Runs on the special provisions edit button and follows the same flow as the other two
    ''' editors. Here the picker is constructed with True as its last argument, where the other two
    ''' pass False.
    ''' </summary>
    Private Sub lstSpecialProvisions_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
    Handles btnSpecialProvisionsEdit.Click

        If Not Me.ReadOnly Then
            Me.lstSpecialProvisions.Focus()

            Dim selectedSpecialProvisions As New List(Of String)()
            For Each provisionCode As String In Me._specialProvisions.Keys
                selectedSpecialProvisions.Add(provisionCode)
            Next

            Dim provisionGroup As String = "SpecialSentenceProvision"
            If Globals.Lookups.LookupGroupExists("SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
                provisionGroup = "SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
            End If

            Using frm As New frmProvisions(provisionGroup, 100, selectedSpecialProvisions, True)
                frm.Text = "Special Sentence Provisions"

                If frm.ShowDialog = DialogResult.OK Then
                    'Put these selected items in a sentence provisions collection
                    Me._specialProvisions.Clear()
                    For Each item As String In frm.SelectedItems
                        Me._specialProvisions.Add(item, CType(Globals.Lookups.GetByCode(item, provisionGroup), cBaseLookup).Description)
                    Next
                Else
                    'No change or action was aborted
                End If
            End Using

            SaveProvisions()
            Me.LoadProvisions()
        End If

    End Sub
#End Region

#Region "Load Charge Counts and LookupControl"

    ''' <summary>
    ''' Both overloads serve as handlers for the parent charge collection's ItemRemoved and
    ''' ItemAdded events, so the charge count display is refreshed whenever a charge is removed from
    ''' or added to the case.
    ''' </summary>
    Private Sub LoadChargeCounts( _
            ByVal sender As Object, _
            ByVal e As ItemRemovedEventArgs)

        RefreshChargeCounts()
    End Sub

    Private Sub LoadChargeCounts( _
            ByVal sender As Object, _
            ByVal e As ItemAddedEventArgs)

        RefreshChargeCounts()
    End Sub

    ''' <summary>
    ''' Detaches the charge count handlers from the parent case's charge collection, so that
    ''' collection no longer calls into a disposed control. RemoveHandler resolves AddressOf
    ''' LoadChargeCounts to the overload whose signature matches each event. Skipped when no case
    ''' charge was set.
    ''' </summary>
    Private Sub ucCriminalSentencing_Disposed( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles Me.Disposed

        If Me.CaseCharge IsNot Nothing Then
            RemoveHandler Me.CaseCharge.ParentCaseCharges.ItemAdded, AddressOf LoadChargeCounts
            RemoveHandler Me.CaseCharge.ParentCaseCharges.ItemRemoved, AddressOf LoadChargeCounts
        End If

    End Sub

#End Region

#Region "Form Override methods"

    ''' <summary>
    ''' ptdSentenceEffectiveDate is cast to FENRIZADateBox to read its MaxDate, and DirectCast
    ''' throws if the control is of another type. The date limit is applied before the list boxes
    ''' are loaded.
    ''' </summary>
    Private Sub ucCriminalSentencing_Load( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) _
Handles MyBase.Load

        'Give the Sentence Imposed date control a maximum date restriction of the Effective Date.
        Me.ptdSentenceImposedDate.MaxDate = DirectCast(ptdSentenceEffectiveDate, FENRIZADateBox).MaxDate

        'Load the listboxes
        LoadProvisions()
    End Sub

    ''' <summary>
    ''' Rejects any text that does not parse as a Decimal, blank text included, by showing an error
    ''' and setting e.Cancel so focus stays in the box. The field label in the message is the
    ''' control name with its first three characters dropped, giving "CommunityServiceHours".
    ''' Parsing follows the current culture's number format. Unexpected exceptions are shown through
    ''' CourtGlobal.ShowError instead of propagating.
    ''' </summary>
    Private Sub txtCommunityServiceHours_Validating( _
    ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs) _
Handles txtCommunityServiceHours.Validating

        Try
            Dim hours As Decimal = 0D
            If Not Decimal.TryParse(txtCommunityServiceHours.Text, hours) Then
                Dim sb As New System.Text.StringBuilder()
                sb.Append("The value you have entered for " & txtCommunityServiceHours.Name.Substring(3) & " is not a money value." & ControlChars.Lf)
                sb.Append("Please correct this value." & ControlChars.Lf)

                MessageBox.Show(sb.ToString, "Incorrect Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen probation length code into the bound class object as a string. It is
    ''' skipped while _loading is set, when no base item is selected, or when the combo has no
    ''' selected value, so selection changes made during loading are not written back. Nothing is
    ''' saved here.
    ''' </summary>
    Private Sub cboProbationCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProbationCode.SelectedIndexChanged
        If Not _loading AndAlso Me._selectedBaseItem IsNot Nothing AndAlso Me.cboProbationCode.SelectedValue IsNot Nothing Then
            Me.ClassObject.FieldByName("ProbationLengthCode") = Me.cboProbationCode.SelectedValue.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and write-back as the probation code combo, for the maximum confinement code.
    ''' </summary>
    Private Sub cboMaxConfinementCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMaxConfinementCode.SelectedIndexChanged
        If Not _loading AndAlso Me._selectedBaseItem IsNot Nothing AndAlso Me.cboMaxConfinementCode.SelectedValue IsNot Nothing Then
            Me.ClassObject.FieldByName("MaxConfinementCode") = Me.cboMaxConfinementCode.SelectedValue.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and write-back, for the minimum confinement code.
    ''' </summary>
    Private Sub cboMinConfinementCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMinConfinementCode.SelectedIndexChanged
        If Not _loading AndAlso Me._selectedBaseItem IsNot Nothing AndAlso Me.cboMinConfinementCode.SelectedValue IsNot Nothing Then
            Me.ClassObject.FieldByName("MinConfinementCode") = Me.cboMinConfinementCode.SelectedValue.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and write-back, for the credit for time served code.
    ''' </summary>
    Private Sub cboCreditTimeServedCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCreditTimeServedCode.SelectedIndexChanged
        If Not _loading AndAlso Me._selectedBaseItem IsNot Nothing AndAlso Me.cboCreditTimeServedCode.SelectedValue IsNot Nothing Then
            Me.ClassObject.FieldByName("CreditTimeServedCode") = Me.cboCreditTimeServedCode.SelectedValue.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and write-back, for the license suspension code.
    ''' </summary>
    Private Sub cboLicenseSuspendedCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLicenseSuspendedCode.SelectedIndexChanged
        If Not _loading AndAlso Me._selectedBaseItem IsNot Nothing AndAlso Me.cboLicenseSuspendedCode.SelectedValue IsNot Nothing Then
            Me.ClassObject.FieldByName("LicenseSuspendedCode") = Me.cboLicenseSuspendedCode.SelectedValue.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and write-back, for the license restriction code.
    ''' </summary>
    Private Sub cboLicenseRestrictedCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLicenseRestrictedCode.SelectedIndexChanged
        If Not _loading AndAlso Me._selectedBaseItem IsNot Nothing AndAlso Me.cboLicenseRestrictedCode.SelectedValue IsNot Nothing Then
            Me.ClassObject.FieldByName("LicenseRestrictedCode") = Me.cboLicenseRestrictedCode.SelectedValue.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the standard lookup for the sentencing judge box with a party search limited to
    ''' party type "JDG" that runs its search as soon as it is shown. Setting e.ShowLookup to False
    ''' stops the assigner's own lookup form. Only an OK result writes the chosen party's ID to
    ''' SentencingJudgeID. Requests from other controls are left untouched and keep the normal
    ''' lookup.
    ''' </summary>
    Private Sub FenrizaClassAssigner1_LookupRequestedBeforeForm(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.FENRIZAClassAssigner.LookupRequestedEventArgs) Handles FenrizaClassAssigner1.LookupRequestedBeforeForm
        If e.RequestedControl.Name = "pttSentencingJudgeID" Then
            e.ShowLookup = False
            Using frm As frmSearchParty = New frmSearchParty("", "JDG")
                frm.Text = "Select Sentencing Judge"
                frm.AllowPartyCodeSelection = False
                frm.PartyTypeCode = "JDG"
                frm.SearchOnShow = True

                If frm.ShowDialog() = DialogResult.OK Then
                    Me.ClassObject.FieldByName("SentencingJudgeID") = frm.Party.PartyID
                End If
            End Using
        End If

    End Sub


#Region "Charge Count"
    ''' <summary>
    ''' Delete clears the charge count by selecting the first entry, and marking the key handled
    ''' keeps the combo from processing it further. The selection change then triggers the save
    ''' handler below.
    ''' </summary>
    Private Sub cboChargeCount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboChargeCount.KeyDown
        If e.KeyCode = Keys.Delete Then
            e.Handled = True
            Me.cboChargeCount.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Writes the charge count to SentenceStatusChargeCount and saves the class object at once,
    ''' unlike the code combos above, which only set fields. Blank text stores 0, and any other text
    ''' goes through CIntFromObj. Nothing is written while _loading is set.
    ''' </summary>
    Private Sub cboChargeCount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChargeCount.SelectedIndexChanged
        If Not _loading Then
            'Save the change to the SentenceStatusChargeCount field
            If cboChargeCount.Text.Trim.Length > 0 Then
                ClassObject.FieldByName("SentenceStatusChargeCount") = FENRIZALib.Conversion.CIntFromObj(cboChargeCount.Text)
            Else
                ClassObject.FieldByName("SentenceStatusChargeCount") = 0
            End If
            ClassObject.Save()
        End If
    End Sub
#End Region


#Region "Judgement Term Buttons"
    ''' <summary>
    ''' Shared by every judgement term button. Each button's Tag must hold an eTermType member name,
    ''' which Enum.Parse matches ignoring case: a Tag of "probationterm" gives ProbationTerm, and a
    ''' Tag that names no member makes Enum.Parse throw. The dialog starts with no existing term,
    ''' and only an OK result is applied.
    ''' </summary>
    Private Sub term_click(sender As Object, e As EventArgs) _
        Handles btnDLRestriction.Click, btnDLSuspension.Click, btnCommunityControl.Click, btnDrugTerm.Click, _
                btnCreditTimeServed.Click, btnSuspended.Click, btnConfinementMin.Click, btnConfinementMax.Click, _
                btnProbation.Click

        Dim typeName As String = DirectCast(sender, Button).Tag.ToString
        DirectCast(sender, Control).Focus()
        Dim termType As cInCourtJudgementTerm.eTermType = CType([Enum].Parse(GetType(cInCourtJudgementTerm.eTermType), typeName, True), cInCourtJudgementTerm.eTermType)

        Using frm As New frmJudgementTerm(termType, Nothing)
            If frm.ShowDialog = DialogResult.OK Then
                ParseJudgementTerm(frm.JudgementTerm)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The entered term is applied only when the bound object is a cCaseCharge, after which the
    ''' display is redrawn with SetupDisplay(False). For a cCaseChargeSentence or any other object,
    ''' the term is not applied.
    ''' </summary>
    Private Sub ParseJudgementTerm(j As cInCourtJudgementTerm)
        If TypeOf (Me.ClassObject) Is cCaseCharge Then
            ParseJudgementTerm_CaseCharge(j)
            SetupDisplay(False)
        ElseIf TypeOf (Me.ClassObject) Is cCaseChargeSentence Then
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Copies the term's parts onto the matching case charge fields, chosen by TermType, then saves
    ''' the charge. A term type with no matching Case leaves every field unchanged but still reaches
    ''' Save.
    ''' </summary>
    Private Sub ParseJudgementTerm_CaseCharge(j As cInCourtJudgementTerm)
        With Me.CaseCharge
            Select Case j.TermType
                Case FENRIZA.Court.Business.cInCourtJudgementTerm.eTermType.CommunityControl
                    .CommunityControlDays = j.Days
                    .CommunityControlMonths = j.Months
                    .CommunityControlYears = j.Years
                    .CommunityServiceHours = j.Hours
                    .CostOfSupervisionRate = j.Cost
                    ' The dialog supplies a county name, which is looked up in Globals.Counties by
                    ' CountyName; that county's OBTSCode is stored as an Int32.
                    .CountyOfSupervision = Convert.ToInt32(CType(Globals.Counties.GetItemByFieldValue("CountyName", j.County), cCounty).OBTSCode)

                ' ConfinementMax and ConfinementMin both write ConfinementTypeCode, so whichever
                ' of the two was entered last sets it.
                Case FENRIZA.Court.Business.cInCourtJudgementTerm.eTermType.ConfinementMax
                    .ConfinementTypeCode = j.TypeCode
                    .MaxConfinementCode = j.Code
                    .MaxConfinementDays = j.Days
                    .MaxConfinementMonths = j.Months
                    .MaxConfinementYears = j.Years

                Case FENRIZA.Court.Business.cInCourtJudgementTerm.eTermType.ConfinementMin
                    .ConfinementTypeCode = j.TypeCode
                    .MinConfinementCode = j.Code
                    .MinConfinementDays = j.Days
                    .MinConfinementMonths = j.Months
                    .MinConfinementYears = j.Years

                Case FENRIZA.Court.Business.cInCourtJudgementTerm.eTermType.CreditTimeServed
                    .CreditTimeServedCode = j.Code
                    .CreditTimeServedDays = j.Days
                    .CreditTimeServedMonths = j.Months
                    .CreditTimeServedYears = j.Years

                Case FENRIZA.Court.Business.cInCourtJudgementTerm.eTermType.DLRestriction
                    .LicenseRestrictedCode = j.Code
                    .LicenseRestrictedDays = j.Days
                    .LicenseRestrictedMonths = j.Months
                    .LicenseRestrictedYears = j.Years

                Case FENRIZA.Court.Business.cInCourtJudgementTerm.eTermType.DLSuspension
                    .LicenseSuspendedCode = j.Code
                    .LicenseSuspendedDays = j.Days
                    .LicenseSuspendedMonths = j.Months
                    .LicenseSuspendedYears = j.Years

                ' Drug trafficking and suspended terms copy only their day, month and year parts;
                ' the term's code and type code are not used for them.
                Case FENRIZA.Court.Business.cInCourtJudgementTerm.eTermType.DrugTermTrafficking
                    .DrugTraffickingTermDays = j.Days
                    .DrugTraffickingTermMonths = j.Months
                    .DrugTraffickingTermYears = j.Years

                Case FENRIZA.Court.Business.cInCourtJudgementTerm.eTermType.ProbationTerm
                    .ProbationLengthCode = j.Code
                    .ProbationTypeCode = j.TypeCode
                    .ProbationLengthDays = j.Days
                    .ProbationLengthMonths = j.Months
                    .ProbationLengthYears = j.Years

                Case FENRIZA.Court.Business.cInCourtJudgementTerm.eTermType.SuspendedTerm
                    .SuspendConfinementDays = j.Days
                    .SuspendConfinementMonths = j.Months
                    .SuspendConfinementYears = j.Years
            End Select
            .Save()
        End With
    End Sub
#End Region

#End Region

End Class
