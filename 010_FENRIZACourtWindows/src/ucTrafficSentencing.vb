' Hosts the traffic sentencing editor for either a case charge or one of its charge sentences,
' whichever is bound as the class object. Setup links a compliance record to the charge, fills the
' license code drop-downs, defaults the school hours and reads the "Traffic" sentencing
' presentation to learn which lookup groups drive the provisions panels. Provisions are held in
' two ordered code-to-description collections. They are filled from the bound object, edited
' through a picker dialog, written back into numbered fields and child collections, then reloaded.
' Check box handlers push school and victim impact choices straight into the bound object, and the
' DL suspension helper is rebound whenever the class object changes.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports CourtGlobal

<System.ComponentModel.ToolboxItem(False)>
Partial Public Class ucTrafficSentencing
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ISentencing

    Private WithEvents _selectedBaseItem As FENRIZABaseClassItem

    ''' <summary>
    ''' Ordered code-to-description pairs for the selected provisions. Position matters: save writes
    ''' the first five keys into SentenceProvision1 to SentenceProvision5. Adding an existing key
    ''' appends its description to the same entry rather than making a second entry.
    ''' </summary>
    Private _provisions As New System.Collections.Specialized.NameValueCollection()
    ''' <summary>
    ''' Same shape as _provisions for special provisions, whose first seven keys map onto
    ''' SpecialSentenceProvision1 to SpecialSentenceProvision7.
    ''' </summary>
    Private _specialProvisions As New System.Collections.Specialized.NameValueCollection()

    Public Property CaseCharge As cCaseCharge Implements ISentencing.CaseCharge
        Get
            ' When the bound object is a charge sentence, the charge is found as the parent item
            ' of the collection that holds it. A sentence with no parent collection yields
            ' Nothing.
            If TypeOf Me.ClassObject Is cCaseCharge Then
                Return CType(Me.ClassObject, cCaseCharge)
            ElseIf TypeOf Me.ClassObject Is cCaseChargeSentence AndAlso Me.ClassObject.ParentCollection IsNot Nothing Then
                Return TryCast(Me.ClassObject.ParentCollection.ParentItem, cCaseCharge)
            Else
                Return Nothing
            End If
        End Get
        Set(value As cCaseCharge)
            _selectedBaseItem = value
            Me.ClassObject = value
            ' SetupDisplay runs only for a non-null charge because it reads fields from the class
            ' object.
            If value IsNot Nothing Then SetupDisplay()
        End Set
    End Property

    Public Property CaseChargeSentence As cCaseChargeSentence Implements ISentencing.CaseChargeSentence
        Get
            Return TryCast(Me.ClassObject, cCaseChargeSentence)
        End Get
        Set(value As cCaseChargeSentence)
            _selectedBaseItem = value
            Me.ClassObject = value
            ' Only the provisions are reloaded here. The lookup groups that enable them stay as
            ' the last SetupDisplay left them, so a sentence shows no provisions until a setup
            ' with an enabled presentation has run.
            LoadProvisions()
        End Set
    End Property

    Public Overrides Property ClassObject As SharedRemoting.FENRIZABaseClassItem
        Get
            Return MyBase.ClassObject
        End Get
        Set(value As SharedRemoting.FENRIZABaseClassItem)
            MyBase.ClassObject = value
            ' Keeps the DL suspension date controls bound to the new object. The helper property
            ' creates itself on first use, so this is safe before it is shown.
            DLSusepnsionDates.ReBindControls(_ClassObject)
        End Set
    End Property

#Region "PROPERTIES"
    Public Property HideCourtCostAndFees As Boolean Implements ISentencing.HideCourtCostAndFees
        Get
            ' WinForms reports Visible as False whenever any parent is hidden, so this can read
            ' True while the whole control is simply not on screen.
            Return Not Me.CourtCostFinesUltraGroupBox.Visible
        End Get
        Set(value As Boolean)
            Me.CourtCostFinesUltraGroupBox.Visible = Not value
        End Set
    End Property


    Private _compliance As cCaseCompliance
    Public Property CaseCompliance As cCaseCompliance
        Get
            Return _compliance
        End Get
        Set(value As cCaseCompliance)
            _compliance = value
            If _compliance IsNot Nothing Then
                ' Changing the compliance record also moves the date picker, which is how
                ' SetCompliance refreshes the display.
                ptgdbComplianceDate.Value = _compliance.RequiredBy
            Else
                ptgdbComplianceDate.Value = Nothing
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Used as the presentation code in SetupDisplay to pick the provisions lookup groups for this
    ''' control.
    ''' </summary>
    Public ReadOnly Property SentencingFormat As String Implements ISentencing.SentencingFormat
        Get
            Return "Traffic"
        End Get
    End Property

    ''' <summary>
    ''' Re-declared only so the base Dock and BackColor members satisfy ISentencing.
    ''' </summary>
    Public Overrides Property Dock() As System.Windows.Forms.DockStyle Implements ISentencing.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(value As DockStyle)
            MyBase.Dock = value
        End Set
    End Property

    Public Overrides Property BackColor() As Color Implements ISentencing.BackColor
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            MyBase.BackColor = value
        End Set
    End Property

#Region "PROVISIONS/SPECIAL PROVISIONS"
    ''' <summary>
    ''' An empty group means the matching panel is hidden and load and save skip that feature.
    ''' SetupDisplay fills it from the sentencing presentation.
    ''' </summary>
    Private _provisionsLookupGroup As String = String.Empty
    Private _specialProvisionsLookupGroup As String = String.Empty

    Public ReadOnly Property ProvisionsEnabled As Boolean
        Get
            Return _provisionsLookupGroup.Length > 0
        End Get
    End Property

    Public ReadOnly Property SpecialProvisionsEnabled As Boolean
        Get
            Return _specialProvisionsLookupGroup.Length > 0
        End Get
    End Property
#End Region

    Public Sub New(ByRef pcCaseCharge As cCaseCharge)
        ' The base class receives the charge's base item, cast back to cCaseCharge. SetupDisplay
        ' must come after InitializeComponent because it sets combo boxes and group boxes.
        MyBase.New(CType(pcCaseCharge.ToBaseItem(), cCaseCharge))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Only the provision lists and their edit buttons are affected. The school check boxes and
    ''' dates keep their own enabled state.
    ''' </summary>
    Public Sub SetReadOnlyForProvisions(ByVal isReadOnly As Boolean) Implements ISentencing.SetReadOnlyForProvisions
        lstProvisions.Enabled = Not isReadOnly
        lstSpecialProvisions.Enabled = Not isReadOnly
        btnProvisionsEdit.Enabled = Not isReadOnly
        btnSpecialProvisionsEdit.Enabled = Not isReadOnly
    End Sub

    Private Sub SetupDisplay()
        SetCompliance()
        PopulateSentencingDropDowns()
        ' A stored code not found in the combo's items gives index -1, which leaves the combo with
        ' no selection. This has to follow PopulateSentencingDropDowns, since it searches the
        ' newly bound items.
        cboLicenseRestrictedCode.SelectedIndex = GetCodeDropdownIndex(cboLicenseRestrictedCode, FENRIZALib.Conversion.StringFromObject(ClassObject.FieldByName("LicenseRestrictedCode")))
        cboLicenseSuspendedCode.SelectedIndex = GetCodeDropdownIndex(cboLicenseSuspendedCode, FENRIZALib.Conversion.StringFromObject(ClassObject.FieldByName("LicenseSuspendedCode")))
        ' School hours are defaulted only while none are recorded. BDI is applied before ADI, so
        ' if both flags are set the ADI hours win. For example, with BDI selected and
        ' BDISchoolHours 6, SentencingSchoolHours becomes 6. The charge is saved even when neither
        ' school is selected.
        If CaseCharge IsNot Nothing AndAlso CaseCharge.SentencingSchoolHours <= 0 Then
            If CaseCharge.BDISchoolSelected Then
                Dim schoolHours As Integer = Me.CaseCharge.BDISchoolHours
                CaseCharge.SentencingSchoolHours = schoolHours
            End If
            If CaseCharge.ADISchoolSelected Then
                Dim schoolHours As Integer = Me.CaseCharge.ADISchoolHours
                CaseCharge.SentencingSchoolHours = schoolHours
            End If
            CaseCharge.Save()
        End If

        'load sentencing presentation
        Dim provisionsPresentation As cSentencingPresentation = Globals.SentencingPresentations.GetByCode(Me.SentencingFormat)
        ' With no presentation for "Traffic" the lookup groups keep their earlier values, which
        ' start empty, and both provision panels stay hidden.
        If provisionsPresentation IsNot Nothing Then
            _provisionsLookupGroup = provisionsPresentation.Provisions
            _specialProvisionsLookupGroup = provisionsPresentation.SpecialProvisions
        End If
        Me.ProvisionsUltraGroupBox.Visible = ProvisionsEnabled
        Me.SpecialProvisionsUltraGroupBox.Visible = SpecialProvisionsEnabled
        ' Must follow the lookup group assignment, because LoadProvisions does nothing while both
        ' groups are empty.
        LoadProvisions()
    End Sub

    Private Sub SetCompliance()
        If CaseCharge IsNot Nothing Then
            ' The compliance record is reset first so the date picker clears when neither
            ' provision field is filled. If both are filled, the "fineschool" record replaces the
            ' "judgeorderedschool" one.
            CaseCompliance = Nothing
            If Not String.IsNullOrWhiteSpace(CaseCharge.SentenceProvision1) Then
                SetCompliance("judgeorderedschool", Nothing)
            End If
            If Not String.IsNullOrWhiteSpace(CaseCharge.SentenceProvision2) Then
                CaseCompliance = Nothing
                SetCompliance("fineschool", "FS")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds or creates the compliance record of the given type for this charge. A lookup in the
    ''' ComplianceType group overrides lookupcode. With no lookup and a Nothing code, as for
    ''' "judgeorderedschool", nothing is done.
    ''' </summary>
    Private Sub SetCompliance(ByVal lookupkey As String, ByVal lookupcode As String)
        Dim ctCode As String = lookupcode
        If Globals.Lookups.GetByLookupGroupLookupKey("ComplianceType", lookupkey) IsNot Nothing Then
            ctCode = Globals.Lookups.GetByLookupGroupLookupKey("ComplianceType", lookupkey).Code
        End If
        If Not String.IsNullOrWhiteSpace(ctCode) Then
            ' Scans the parent case's compliances for the first one that matches both this
            ' charge's ID and the type code. It relies on the caller having set CaseCompliance to
            ' Nothing, or an older record would stop a new one from being created.
            For i As Integer = 0 To CaseCharge.ParentCase.CaseCompliances.Count - 1
                If CaseCharge.ParentCase.CaseCompliances.Items(i).CaseChargeID = CaseCharge.CaseChargeID AndAlso
                   CaseCharge.ParentCase.CaseCompliances.Items(i).ComplianceType = ctCode Then
                    CaseCompliance = CaseCharge.ParentCase.CaseCompliances.Items(i)
                    Exit For
                End If
            Next
            If CaseCompliance Is Nothing Then
                ' No match means a new compliance is added to the case and saved at once, tied to
                ' this charge and type.
                CaseCompliance = CaseCharge.ParentCase.CaseCompliances.CreateNew
                With CaseCompliance
                    .ComplianceType = ctCode
                    .CaseChargeID = CaseCharge.CaseChargeID
                    .Save()
                End With
            End If
        End If
    End Sub

    Private _loading As Boolean
    Private Sub PopulateSentencingDropDowns()
        ' The flag is raised while the data sources are rebound, so value-change handlers that
        ' check _loading can ignore the events this raises.
        _loading = True
        cboLicenseRestrictedCode.DataSource = Globals.SentencingCodes.DLRestrictionCodes
        cboLicenseSuspendedCode.DataSource = Globals.SentencingCodes.LicenseSuspendedCodes
        _loading = False
    End Sub

    Private Function GetCodeDropdownIndex(control As ComboBox, value As String) As Integer
        For i As Integer = 0 To control.Items.Count - 1
            ' Each item is expected to be a SentencingCodeItem. The first item whose Value equals
            ' the stored code wins.
            If (DirectCast(control.Items(i), SentencingCodeItem)).Value = value Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Writes the control's current provision selections into the given charge, which may differ
    ''' from the bound object. It returns False without writing when neither provisions feature is
    ''' enabled.
    ''' </summary>
    Public Function SaveCaseChargeProvisions(ByVal caseCharge As cCaseCharge) As Boolean Implements ISentencing.SaveCaseChargeProvisions
        If SpecialProvisionsEnabled OrElse ProvisionsEnabled Then
            SaveProvisions_CaseCharge(caseCharge)
            Return True
        End If
        Return False
    End Function

    Private Sub SaveProvisions_CaseCharge(Optional ByVal inCaseCharge As cCaseCharge = Nothing)
        If inCaseCharge Is Nothing Then
            inCaseCharge = Me.CaseCharge
        End If

        With inCaseCharge
            ' An empty field is first given a placeholder value with dirty tracking suppressed.
            ' The clearing below then always changes it from non-empty to empty.
            If String.IsNullOrEmpty(.SpecialSentenceProvision7) Then
                .SuppressDirty = True
                .SpecialSentenceProvision7 = "hack"
                .SuppressDirty = False
            End If

            ' Every numbered field is blanked first so that fewer selections than before leave no
            ' stale codes behind.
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

            ' Only positions 0 to 4 have a numbered field. A sixth or later provision is kept only
            ' through the collection edit that follows.
            For i As Integer = 0 To _provisions.Count - 1
                Try
                    Select Case i
                        Case 0
                            .SentenceProvision1 = _provisions.Keys(i)
                        Case 1
                            .SentenceProvision2 = _provisions.Keys(i)
                        Case 2
                            .SentenceProvision3 = _provisions.Keys(i)
                        Case 3
                            .SentenceProvision4 = _provisions.Keys(i)
                        Case 4
                            .SentenceProvision5 = _provisions.Keys(i)
                    End Select
                Catch ex As Exception
                    'Don't skip special provisions 6 and 7
                End Try
            Next
            ' The whole collection, including entries past the fifth, is passed to the charge's
            ' child provision list.
            .CaseChargeSentenceProvisions.EditSentenceProvisions(_provisions)
            For i As Integer = 0 To _specialProvisions.Count - 1
                Try
                    Select Case i
                        Case 0
                            .SpecialSentenceProvision1 = _specialProvisions.Keys(i)
                        Case 1
                            .SpecialSentenceProvision2 = _specialProvisions.Keys(i)
                        Case 2
                            .SpecialSentenceProvision3 = _specialProvisions.Keys(i)
                        Case 3
                            .SpecialSentenceProvision4 = _specialProvisions.Keys(i)
                        Case 4
                            .SpecialSentenceProvision5 = _specialProvisions.Keys(i)
                        Case 5
                            .SpecialSentenceProvision6 = _specialProvisions.Keys(i)
                        Case 6
                            .SpecialSentenceProvision7 = _specialProvisions.Keys(i)
                    End Select
                Catch ex As Exception
                End Try
            Next
            .CaseChargeSpecialSentenceProvisions.EditSpecialSentenceProvisions(_specialProvisions)
            ' One save persists both the numbered fields and the child collection edits.
            .Save()
        End With
    End Sub

    Private Sub lstProvisions_Click(sender As Object, e As EventArgs) Handles btnProvisionsEdit.Click
        lstProvisions.Focus()

        Dim cProvisions As New List(Of String)
        ' The current keys are passed in so the picker opens with the existing selections.
        For Each key As String In _provisions.Keys
            cProvisions.Add(key)
        Next

        Using frmProv As New frmProvisions(_provisionsLookupGroup, 100, cProvisions, False)
            frmProv.Text = "Sentence Provisions"
            If frmProv.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Only an OK result replaces the selection. The list is rebuilt in the order the
                ' dialog returns, which decides the numbered field each code lands in on save.
                _provisions.Clear()
                For Each item As String In frmProv.SelectedItems
                    _provisions.Add(item, Globals.Lookups.GetByCode(item, _provisionsLookupGroup).Description)
                Next
            End If
        End Using
        ' Runs even when the dialog is cancelled. The reload then re-reads the bound object, so
        ' the list shows what was actually stored.
        SaveProvisions()
        LoadProvisions()
    End Sub

    Private Sub lstSpecialProvisions_Click(sender As Object, e As EventArgs) Handles btnSpecialProvisionsEdit.Click
        lstSpecialProvisions.Focus()

        Dim cProvisions As New List(Of String)
        For Each key As String In _specialProvisions.Keys
            cProvisions.Add(key)
        Next

        Using frmProv As New frmProvisions(_specialProvisionsLookupGroup, 100, cProvisions, False)
            frmProv.Text = "Special Sentence Provisions"
            If frmProv.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                _specialProvisions.Clear()
                For Each item As String In frmProv.SelectedItems
                    ' Descriptions come from the special provisions lookup group. On reload they
                    ' are fetched again from the fixed "SpecialSentenceProvision" group.
                    _specialProvisions.Add(item, Globals.Lookups.GetByCode(item, _specialProvisionsLookupGroup).Description)
                Next
            End If
        End Using
        SaveProvisions()
        LoadProvisions()
    End Sub

    Private Sub SaveProvisions()
        ' Dispatches on the bound object's type. Any other type, or both features disabled, writes
        ' nothing.
        If SpecialProvisionsEnabled OrElse ProvisionsEnabled Then
            If TypeOf Me.ClassObject Is cCaseCharge Then
                SaveProvisions_CaseCharge()
            ElseIf TypeOf Me.ClassObject Is cCaseChargeSentence Then
                SaveProvisions_CaseChargeSentence()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SaveProvisions_CaseCharge for a charge sentence, but uses the sentence's own child
    ''' collections and has no placeholder step.
    ''' </summary>
    Private Sub SaveProvisions_CaseChargeSentence()
        With Me.CaseChargeSentence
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
            For i As Integer = 0 To _provisions.Count - 1
                Try
                    Select Case i
                        Case 0
                            .SentenceProvision1 = _provisions.Keys(i)
                        Case 1
                            .SentenceProvision2 = _provisions.Keys(i)
                        Case 2
                            .SentenceProvision3 = _provisions.Keys(i)
                        Case 3
                            .SentenceProvision4 = _provisions.Keys(i)
                        Case 4
                            .SentenceProvision5 = _provisions.Keys(i)
                    End Select
                Catch ex As Exception
                    'Don't skip special provisions 6 And 7
                End Try
            Next
            .CaseChargeSentenceSentenceProvisions.EditSentenceProvisions(_provisions)
            For i As Integer = 0 To _specialProvisions.Count - 1
                Try
                    Select Case i
                        Case 0
                            .SpecialSentenceProvision1 = _specialProvisions.Keys(i)
                        Case 1
                            .SpecialSentenceProvision2 = _specialProvisions.Keys(i)
                        Case 2
                            .SpecialSentenceProvision3 = _specialProvisions.Keys(i)
                        Case 3
                            .SpecialSentenceProvision4 = _specialProvisions.Keys(i)
                        Case 4
                            .SpecialSentenceProvision5 = _specialProvisions.Keys(i)
                        Case 5
                            .SpecialSentenceProvision6 = _specialProvisions.Keys(i)
                        Case 6
                            .SpecialSentenceProvision7 = _specialProvisions.Keys(i)
                    End Select
                Catch ex As Exception
                End Try
            Next
            .CaseChargeSentenceSpecialSentenceProvisions.EditSpecialSentenceProvisions(_specialProvisions)
            .Save()
        End With
    End Sub

    Private Sub LoadProvisions()
        ' Like SaveProvisions, this does nothing while both lookup groups are empty or the bound
        ' object is of another type.
        If SpecialProvisionsEnabled OrElse ProvisionsEnabled Then
            If TypeOf Me.ClassObject Is cCaseCharge Then
                LoadProvisions_CaseCharge()
            ElseIf TypeOf Me.ClassObject Is cCaseChargeSentence Then
                LoadProvisions_CaseChargeSentence()
            End If
        End If
    End Sub

    Private Sub LoadProvisions_CaseCharge()
        ' Both collections are rebuilt from the charge's stored provisions, and the list boxes are
        ' then refilled from them in the same order.
        _provisions.Clear()
        _specialProvisions.Clear()

        For Each prov As cCaseChargeSentenceProvision In Me.CaseCharge.CaseChargeSentenceProvisions
            ' Descriptions here always come from the "SentenceProvision" group, not from
            ' _provisionsLookupGroup.
            _provisions.Add(prov.SentenceProvision, Globals.Lookups.GetDescriptionForCode(prov.SentenceProvision, "SentenceProvision"))
        Next

        For Each specprov As cCaseChargeSpecialSentenceProvision In Me.CaseCharge.CaseChargeSpecialSentenceProvisions
            _specialProvisions.Add(specprov.SpecialSentenceProvision, Globals.Lookups.GetDescriptionForCode(specprov.SpecialSentenceProvision, "SpecialSentenceProvision"))
        Next

        Me.lstProvisions.Items.Clear()
        For Each key As String In _provisions.Keys
            ' The list shows descriptions only. The codes stay in _provisions, and item positions
            ' match its key order.
            Me.lstProvisions.Items.Add(_provisions.Item(key))
        Next

        Me.lstSpecialProvisions.Items.Clear()
        For Each key As String In _specialProvisions.Keys
            Me.lstSpecialProvisions.Items.Add(_specialProvisions.Item(key))
        Next

    End Sub

    ''' <summary>
    ''' Same as LoadProvisions_CaseCharge, but reads the charge sentence's own provision
    ''' collections.
    ''' </summary>
    Private Sub LoadProvisions_CaseChargeSentence()
        _provisions.Clear()
        _specialProvisions.Clear()
        With Me.CaseChargeSentence
            For Each prov As cCaseChargeSentenceSentenceProvision In .CaseChargeSentenceSentenceProvisions
                _provisions.Add(prov.SentenceProvision, Globals.Lookups.GetDescriptionForCode(prov.SentenceProvision, "SentenceProvision"))
            Next
            For Each specprov As cCaseChargeSentenceSpecialSentenceProvision In .CaseChargeSentenceSpecialSentenceProvisions
                _specialProvisions.Add(specprov.SpecialSentenceProvision, Globals.Lookups.GetDescriptionForCode(specprov.SpecialSentenceProvision, "SpecialSentenceProvision"))
            Next
        End With

        Me.lstProvisions.Items.Clear()
        For Each key As String In _provisions.Keys
            Me.lstProvisions.Items.Add(_provisions.Item(key))
        Next

        Me.lstSpecialProvisions.Items.Clear()
        For Each key As String In _specialProvisions.Keys
            Me.lstSpecialProvisions.Items.Add(_specialProvisions.Item(key))
        Next

    End Sub

    Private Sub chkADISchool_CheckedChanged(sender As Object, e As EventArgs) Handles chkADISchool.CheckedChanged
        ' Skipped while the base control is loading, so binding values does not write back into
        ' the object.
        If MyBase.IsLoading Then Exit Sub

        If chkADISchool.Checked Then
            ' ADI and BDI exclude each other. Unchecking BDI fires its own handler, which clears
            ' the BDI flag on the bound object.
            chkBDISchool.Checked = False
            If TypeOf (Me.ClassObject) Is cCaseCharge Then
                CaseCharge.ADISchoolSelected = True
            ElseIf TypeOf (Me.ClassObject) Is cCaseChargeSentence Then
                CaseChargeSentence.ADISchoolSelected = True
            End If
        Else
            If TypeOf (Me.ClassObject) Is cCaseCharge Then
                CaseCharge.ADISchoolSelected = False
            ElseIf TypeOf (Me.ClassObject) Is cCaseChargeSentence Then
                CaseChargeSentence.ADISchoolSelected = False
            End If
        End If
        If TypeOf (Me.ClassObject) Is cCaseCharge Then
            ' The compliance date can only be edited while either school is selected.
            Me.ptgdbComplianceDate.Enabled = CaseCharge.ADISchoolSelected OrElse CaseCharge.BDISchoolSelected
        ElseIf TypeOf (Me.ClassObject) Is cCaseChargeSentence Then
            Me.ptgdbComplianceDate.Enabled = CaseChargeSentence.ADISchoolSelected OrElse CaseChargeSentence.BDISchoolSelected
        End If
    End Sub

    Private Sub chkBDISchool_CheckedChanged(sender As Object, e As EventArgs) Handles chkBDISchool.CheckedChanged
        If MyBase.IsLoading Then Exit Sub

        If chkBDISchool.Checked Then
            ' Mirror of the ADI handler. Checking BDI clears ADI through the ADI handler.
            chkADISchool.Checked = False
            If TypeOf (Me.ClassObject) Is cCaseCharge Then
                CaseCharge.BDISchoolSelected = True
            ElseIf TypeOf (Me.ClassObject) Is cCaseChargeSentence Then
                CaseChargeSentence.BDISchoolSelected = True
            End If
        Else
            If TypeOf (Me.ClassObject) Is cCaseCharge Then
                CaseCharge.BDISchoolSelected = False
            ElseIf TypeOf (Me.ClassObject) Is cCaseChargeSentence Then
                CaseChargeSentence.BDISchoolSelected = False
            End If
        End If
        If TypeOf (Me.ClassObject) Is cCaseCharge Then
            Me.ptgdbComplianceDate.Enabled = CaseCharge.ADISchoolSelected OrElse CaseCharge.BDISchoolSelected
        ElseIf TypeOf (Me.ClassObject) Is cCaseChargeSentence Then
            Me.ptgdbComplianceDate.Enabled = CaseChargeSentence.ADISchoolSelected OrElse CaseChargeSentence.BDISchoolSelected
        End If
    End Sub

    Private Sub chkVictimImpactPanel_CheckChanged(sender As Object, e As EventArgs) Handles chkVictimImpactPanel.CheckedChanged
        If MyBase.IsLoading Then Exit Sub

        If Me.chkVictimImpactPanel.Checked Then
            ' Only a bound charge is updated. Provisions are reloaded afterwards to pick up any
            ' change the flag makes to the charge's stored provisions.
            If TypeOf (Me.ClassObject) Is cCaseCharge Then
                CaseCharge.VictimImpactPanelSelected = True
                LoadProvisions()
            End If
        Else
            If TypeOf (Me.ClassObject) Is cCaseCharge Then
                CaseCharge.VictimImpactPanelSelected = False
                LoadProvisions()
            End If
        End If
    End Sub

    Private Sub ptgdbComplianceDate_ValueChanged(sender As Object, e As EventArgs) Handles ptgdbComplianceDate.ValueChanged
        If Me._loading Then Return
    End Sub

#Region "DRADANO"
    ''' <summary>
    ''' Set when one of the two sentence date pickers loses focus, and cleared after the next
    ''' property change of the class object.
    ''' </summary>
    Dim _lastFocusedControl As Control 'This keeps track of the focus so Class_ValueChangedByThisControl only fires once.
    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ptdSentenceImposedDate.Leave, ptdSentenceEffectiveDate.Leave
        If TypeOf (sender) Is Control Then
            _lastFocusedControl = CType(sender, Control)
        End If
    End Sub

    ''' <summary>
    ''' The first property change after a date picker is left reloads that one control from the
    ''' object, so any value the object adjusted is shown. Clearing the field stops later changes
    ''' from reloading it again.
    ''' </summary>
    Private Sub ClassObject_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _ClassObject.PropertyChanged
        If _lastFocusedControl Is Nothing Then Exit Sub
        Me.FenrizaClassAssigner1.Reload(_lastFocusedControl)
        _lastFocusedControl = Nothing
    End Sub
#End Region

    Public Sub SentencingCleared(caseCharge As cCaseCharge) Implements ISentencing.SentencingCleared

    End Sub

    Private Sub ucTrafficSentencing_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Loads again when the control is first shown, so the lists reflect the bound object at
        ' that moment.
        LoadProvisions()
    End Sub

    Public Sub ShowDLSuspensiondates(ByVal show As Boolean) Implements ISentencing.ShowDLSuspensiondates
        If (show) Then
            ' The suspension date controls are added to the length group box and bound to the
            ' current class object. Passing False removes them again.
            DLSusepnsionDates.InsertControls(Me.GroupBoxLength, _ClassObject)
        Else
            DLSusepnsionDates.RemoveControls(Me.GroupBoxLength)
        End If
    End Sub

    Dim _DLSuspensionDatesHelper As DLSuspensionDatesHelper = Nothing
    Public ReadOnly Property DLSusepnsionDates As DLSuspensionDatesHelper
        Get
            ' Created on first access, so callers such as the ClassObject setter never see
            ' Nothing.
            If Me._DLSuspensionDatesHelper Is Nothing Then
                Me._DLSuspensionDatesHelper = New DLSuspensionDatesHelper
            End If

            Return Me._DLSuspensionDatesHelper
        End Get
    End Property
End Class
