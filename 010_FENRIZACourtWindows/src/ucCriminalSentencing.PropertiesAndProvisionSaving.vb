' Shows and saves the sentencing details of one criminal case charge, or of one sentence under it,
' and is used through the ISentencing interface. Assigning CaseCharge or CaseChargeSentence stores
' the item, binds it through ClassObject, reloads the provision lists and, for a non-null item,
' fills the code drop-downs and charge-count list from its fields. Saving runs the other way: the
' three provision collections are copied into the item's numbered provision fields and its
' provision child collections, and then the item is saved. The _loading flag is raised while
' controls are filled from code, so it can be told apart from user edits.
Imports FENRIZA.Court
Imports FENRIZA.Lib
Imports FENRIZA.Controls
Imports FENRIZA.Court.Windows.Controls
Imports FENRIZA.Windows
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.BusinessData
Imports FENRIZALib.Conversion
Imports CourtGlobal.Globals

Partial Public Class ucCriminalSentencing
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ISentencing

    ''' <summary>
    ''' Working sets of sentence provisions; the keys are what get written into the numbered
    ''' provision fields on save, and the whole collection goes to the child provision list.
    ''' </summary>
    Private _provisions As New System.Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' Working set of special provisions; up to seven keys fit the numbered
    ''' SpecialSentenceProvision fields.
    ''' </summary>
    Private _specialProvisions As New System.Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' Working set of probation conditions; there are no numbered fields for these, so they are
    ''' saved only through the child collection.
    ''' </summary>
    Private _probationConditions As New System.Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' The item last given to CaseCharge or CaseChargeSentence, declared WithEvents so the class
    ''' can handle its events.
    ''' </summary>
    Private WithEvents _selectedBaseItem As FENRIZABaseClassItem = Nothing
    ''' <summary>
    ''' True while controls are being filled from code.
    ''' </summary>
    Private _loading As Boolean = False

    Public Property HideCourtCostAndFees() As Boolean Implements ISentencing.HideCourtCostAndFees
        Get
            ' The property is the inverse of the group box's visibility, so True hides the court
            ' cost and fines group.
            Return Not CourtCostFinesUltraGroupBox.Visible
        End Get
        Set(ByVal value As Boolean)
            CourtCostFinesUltraGroupBox.Visible = Not value
        End Set
    End Property


    Public ReadOnly Property SentencingFormat() As String Implements ISentencing.SentencingFormat
        Get
            ' Fixed format name for this control, reported through ISentencing.
            Return "Criminal"
        End Get
    End Property

    Public Overloads Overrides Property ClassObject() As SharedRemoting.FENRIZABaseClassItem
        Get
            Return (MyBase.ClassObject)
        End Get
        Set(ByVal value As SharedRemoting.FENRIZABaseClassItem)
            ' Binding and visibility setup run with _loading raised; it is lowered before
            ' LoadProvisions runs.
            _loading = True
            MyBase.ClassObject = (value)

            SetProbationDateVisibilityByFieldDefaults()

            _loading = False
            LoadProvisions()

            ' The suspension dates control is rebound only after the base class holds the new
            ' item.
            Me.DLSusepnsionDates.ReBindControls(_ClassObject)
        End Set
    End Property

    Public Property CaseChargeSentence() As cCaseChargeSentence Implements ISentencing.CaseChargeSentence
        Get
            ' Nothing when the bound item is a case charge rather than a sentence.
            Return TryCast(ClassObject, cCaseChargeSentence)
        End Get
        Set(ByVal value As cCaseChargeSentence)

            ' Stored before binding, so _selectedBaseItem already points at the new item while
            ' ClassObject is being set.
            _selectedBaseItem = value
            ClassObject = value
            ' Assigning Nothing still clears the binding, but the drop-downs and charge counts are
            ' left as they were.
            If value Is Nothing = False Then
                SetupDisplay()
            End If
        End Set
    End Property

    Public Property CaseCharge() As cCaseCharge Implements ISentencing.CaseCharge
        Get
            If TypeOf (ClassObject) Is cCaseCharge Then
                Return DirectCast(ClassObject, cCaseCharge)
            ElseIf TypeOf (ClassObject) Is cCaseChargeSentence AndAlso ClassObject.ParentCollection Is Nothing = False Then
                Return TryCast(ClassObject.ParentCollection.ParentItem, cCaseCharge)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As cCaseCharge)
            ' Same order as in CaseChargeSentence: store the item, bind it, then set up the
            ' display for a non-null item.
            _selectedBaseItem = value
            ClassObject = value
            If value Is Nothing = False Then
                SetupDisplay()
            End If
        End Set
    End Property

    Public Overrides Property Dock() As DockStyle Implements ISentencing.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal value As DockStyle)
            MyBase.Dock = value
        End Set
    End Property

    Public Overrides Property BackColor() As Color Implements ISentencing.BackColor
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As Color)
            MyBase.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Initialize a new instance of the Criminal Sentencing UC
    ''' </summary>
    ''' <param name="pcCaseCharge">The Case Charge to load the screen with</param>
    Public Sub New(ByRef pcCaseCharge As cCaseCharge)
        ' The base class is built from the charge's base item, cast back to cCaseCharge, so the
        ' later CaseCharge checks see a cCaseCharge.
        MyBase.New(CType(pcCaseCharge.ToBaseItem(), cCaseCharge))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Event wiring and drop-down setup happen only for a charge that sits in a parent charge
        ' collection.
        If CaseCharge Is Nothing = False AndAlso CaseCharge.ParentCaseCharges Is Nothing = False Then
            ' Adding or removing a charge on the same parent collection reloads the charge counts
            ' through LoadChargeCounts.
            AddHandler CaseCharge.ParentCaseCharges.ItemAdded, AddressOf LoadChargeCounts
            AddHandler CaseCharge.ParentCaseCharges.ItemRemoved, AddressOf LoadChargeCounts
            ' The drop-down data sources are set before the charge counts are refreshed.
            PopulateSentencingDropDowns()
            RefreshChargeCounts()

            ' A field default for ProbationStartDate on tblCaseCharge decides whether its label
            ' and date box show; with no default the designer visibility stays.
            Dim mFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationStartDate", "tblCaseCharge")
            If mFieldDefault Is Nothing = False Then
                lblProbationStartDate.Visible = mFieldDefault.FieldVisible
                Me.cdbProbationStartDate.Visible = mFieldDefault.FieldVisible
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the tblCaseCharge field defaults for both probation dates; a date with no default
    ''' keeps its current visibility.
    ''' </summary>
    Private Sub SetProbationDateVisibilityByFieldDefaults()
        Dim mFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationStartDate", "tblCaseCharge")
        If mFieldDefault Is Nothing = False Then
            lblProbationStartDate.Visible = mFieldDefault.FieldVisible
            Me.cdbProbationStartDate.Visible = mFieldDefault.FieldVisible
        End If
        mFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationEndDate", "tblCaseCharge")
        If mFieldDefault Is Nothing = False Then
            lblProbationEndDate.Visible = mFieldDefault.FieldVisible
            Me.cdbProbationEndDate.Visible = mFieldDefault.FieldVisible
        End If
    End Sub
    ''' <summary>
    ''' Read-only mode disables the three provision lists and their edit buttons, and no other
    ''' controls.
    ''' </summary>
    Public Sub SetReadOnlyForProvisions(ByVal isReadOnly As Boolean) Implements ISentencing.SetReadOnlyForProvisions
        Me.lstProvisions.Enabled = Not isReadOnly
        Me.lstSpecialProvisions.Enabled = Not isReadOnly
        Me.lstProbationConditions.Enabled = Not isReadOnly

        Me.btnProvisionsEdit.Enabled = Not isReadOnly
        Me.btnSpecialProvisionsEdit.Enabled = Not isReadOnly
        Me.btnProbationConditionsEdit.Enabled = Not isReadOnly
    End Sub

    ''' <summary>
    ''' Reloads the binding of the last focused control, or of the sentencing judge field if none
    ''' was recorded, and then reloads the provision lists.
    ''' </summary>
    Public Sub SentencingCleared(ByVal caseCharge As cCaseCharge) Implements ISentencing.SentencingCleared
        If Me._lastFocusedControl Is Nothing = False Then
            Me.FenrizaClassAssigner1.Reload(_lastFocusedControl)
            ' Cleared so the next call falls back to the judge field unless a control is recorded
            ' again.
            _lastFocusedControl = Nothing
        Else
            Me.FenrizaClassAssigner1.Reload(Me.pttSentencingJudgeID)
        End If

        LoadProvisions()
    End Sub

    ''' <summary>
    ''' Selects each sentencing code drop-down from the bound item's stored code; a code with no
    ''' match leaves that drop-down at index -1, with nothing selected.
    ''' </summary>
    Private Sub SetupDisplay(Optional ByVal fullSetup As Boolean = True)
        cboProbationCode.SelectedIndex = GetCodeDropdownIndex(cboProbationCode,
                                                              StringFromObject(ClassObject.FieldByName("ProbationLengthCode")))
        cboMaxConfinementCode.SelectedIndex = GetCodeDropdownIndex(cboMaxConfinementCode,
                                                                   StringFromObject(ClassObject.FieldByName("MaxConfinementCode")))
        cboMinConfinementCode.SelectedIndex = GetCodeDropdownIndex(cboMinConfinementCode,
                                                                   StringFromObject(ClassObject.FieldByName("MinConfinementCode")))
        cboCreditTimeServedCode.SelectedIndex = GetCodeDropdownIndex(cboCreditTimeServedCode,
                                                                     StringFromObject(ClassObject.FieldByName("CreditTimeServedCode")))
        cboLicenseRestrictedCode.SelectedIndex = GetCodeDropdownIndex(cboLicenseRestrictedCode,
                                                                      StringFromObject(ClassObject.FieldByName("LicenseRestrictedCode")))
        cboLicenseSuspendedCode.SelectedIndex = GetCodeDropdownIndex(cboLicenseSuspendedCode,
                                                                     StringFromObject(ClassObject.FieldByName("LicenseSuspendedCode")))

        ' Only the start date visibility is reapplied here;
        ' SetProbationDateVisibilityByFieldDefaults also covers the end date.
        Dim mFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationStartDate", "tblCaseCharge")
        If mFieldDefault Is Nothing = False Then
            lblProbationStartDate.Visible = mFieldDefault.FieldVisible
            Me.cdbProbationStartDate.Visible = mFieldDefault.FieldVisible
        End If

        ' A full setup also rebuilds the charge-count list and reloads the provisions.
        If fullSetup = True Then
            RefreshChargeCounts()
            LoadProvisions()
        End If
    End Sub

    ''' <summary>
    ''' Lists the other charge counts of the case after a blank first entry. For example, with four
    ''' charges on the case and this charge at count 2, the items are " ", 1, 3 and 4.
    ''' </summary>
    Private Sub RefreshChargeCounts()
        _loading = True
        If CaseCharge Is Nothing = False Then
            cboChargeCount.Items.Clear()
            cboChargeCount.Items.Add(" ")
            For X As Integer = 1 To CaseCharge.ParentCase.CaseCharges.Count Step 1
                If X <> CaseCharge.ChargeCount Then
                    cboChargeCount.Items.Add(X)
                End If
            Next
            ' A stored SentenceStatusChargeCount of zero or less shows as blank rather than as a
            ' count.
            If CIntFromObj(ClassObject.FieldByName("SentenceStatusChargeCount")) > 0 Then
                cboChargeCount.Text = StringFromObject(ClassObject.FieldByName("SentenceStatusChargeCount"))
            Else
                cboChargeCount.Text = ""
            End If
        End If
        _loading = False
    End Sub

    ''' <summary>
    ''' Returns the index of the first SentencingCodeItem whose Name or Value equals value, ignoring
    ''' case, or -1 when none does; every item must be a SentencingCodeItem or the cast throws.
    ''' </summary>
    Private Function GetCodeDropdownIndex(ByVal control As ComboBox, ByVal value As String) As Integer
        Dim mCode As SentencingCodeItem
        Dim mIndex As Integer

        For mIndex = 0 To control.Items.Count - 1 Step 1
            mCode = DirectCast(control.Items(mIndex), SentencingCodeItem)
            If mCode.Name.ToLower() = value.ToLower() OrElse mCode.Value.ToLower() = value.ToLower() Then
                Return mIndex
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Binds each code drop-down to its shared code list with _loading raised; GetCodeDropdownIndex
    ''' relies on these items being SentencingCodeItem.
    ''' </summary>
    Private Sub PopulateSentencingDropDowns()
        _loading = True
        cboProbationCode.DataSource = CourtGlobal.Globals.SentencingCodes.ProbationLengthCodes
        cboMaxConfinementCode.DataSource = CourtGlobal.Globals.SentencingCodes.ConfinementLengthCodesMax
        cboMinConfinementCode.DataSource = CourtGlobal.Globals.SentencingCodes.ConfinementLengthCodesMin
        cboCreditTimeServedCode.DataSource = CourtGlobal.Globals.SentencingCodes.CreditTimeServedCodes
        cboLicenseRestrictedCode.DataSource = CourtGlobal.Globals.SentencingCodes.DLRestrictionCodes
        cboLicenseSuspendedCode.DataSource = CourtGlobal.Globals.SentencingCodes.LicenseSuspendedCodes
        _loading = False
    End Sub

    ''' <summary>
    ''' Takes 0 for days, 1 for months and 2 for years; any other value leaves the field name blank
    ''' in the message.
    ''' </summary>
    Private Sub ShowTextOverflowErrorMsg(ByVal dayMonthYear As Short)
        Dim errorText As String = ""
        Select Case dayMonthYear
            Case 0
                errorText = "days"
            Case 1
                errorText = "months"
            Case 2
                errorText = "years"
        End Select

        'Display the error message
        Dim sb As New System.Text.StringBuilder
        sb.Append("The number you have entered for the " + errorText + " field is too large.  Please enter a value less than 32 characters.")

        System.Windows.Forms.MessageBox.Show(sb.ToString(), "Too Large of a Value", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand)
    End Sub

    ''' <summary>
    ''' Saves this control's provision collections into the given charge, which need not be the
    ''' bound one, and returns True; exceptions from the save are not caught here.
    ''' </summary>
    Public Function SaveCaseChargeProvisions(ByVal caseCharge As cCaseCharge) As Boolean Implements ISentencing.SaveCaseChargeProvisions
        SaveProvisions_CaseCharge(caseCharge)
        Return True
    End Function

    ''' <summary>
    ''' Picks the save path by the bound item's type; if the item is neither type, nothing is saved.
    ''' </summary>
    Private Sub SaveProvisions()
        If TypeOf ClassObject Is cCaseCharge Then
            SaveProvisions_CaseCharge()
        ElseIf TypeOf ClassObject Is cCaseChargeSentence Then
            SaveProvisions_CaseChargeSentence()
        End If
    End Sub

    ''' <summary>
    ''' With no charge passed in, the bound CaseCharge is used.
    ''' </summary>
    Private Sub SaveProvisions_CaseCharge(Optional ByVal inCaseCharge As cCaseCharge = Nothing)
        Dim mIndex As Integer

        If inCaseCharge Is Nothing Then
            inCaseCharge = Me.CaseCharge
        End If
        With inCaseCharge
            ' An empty SpecialSentenceProvision7 is given a placeholder with dirty tracking
            ' suppressed, so the String.Empty assignment below, made with tracking back on,
            ' changes the field from a non-empty value.
            If String.IsNullOrEmpty(.SpecialSentenceProvision7) = True Then
                .SuppressDirty = True
                .SpecialSentenceProvision7 = "hack"
                .SuppressDirty = False
            End If
            ' Every numbered field is cleared first, so a slot past the number of entries ends up
            ' empty rather than keeping an old value.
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

            ' Keys map in order to SentenceProvision1 to 5. With seven entries, indices 5 and 6
            ' match no case and set no field, but all seven still reach EditSentenceProvisions.
            For mIndex = 0 To _provisions.Count - 1
                Try
                    Select Case mIndex
                        Case 0
                            .SentenceProvision1 = _provisions.Keys(mIndex)
                        Case 1
                            .SentenceProvision2 = _provisions.Keys(mIndex)
                        Case 2
                            .SentenceProvision3 = _provisions.Keys(mIndex)
                        Case 3
                            .SentenceProvision4 = _provisions.Keys(mIndex)
                        Case 4
                            .SentenceProvision5 = _provisions.Keys(mIndex)
                    End Select
                Catch ex As Exception
                End Try
            Next
            ' The child list gets the whole collection, not only the five entries that fit the
            ' numbered fields.
            .CaseChargeSentenceProvisions.EditSentenceProvisions(_provisions)

            ' Keys map in order to SpecialSentenceProvision1 to 7; any entry past the seventh sets
            ' no field.
            For mIndex = 0 To _specialProvisions.Count - 1
                Try
                    Select Case mIndex
                        Case 0
                            .SpecialSentenceProvision1 = _specialProvisions.Keys(mIndex)
                        Case 1
                            .SpecialSentenceProvision2 = _specialProvisions.Keys(mIndex)
                        Case 2
                            .SpecialSentenceProvision3 = _specialProvisions.Keys(mIndex)
                        Case 3
                            .SpecialSentenceProvision4 = _specialProvisions.Keys(mIndex)
                        Case 4
                            .SpecialSentenceProvision5 = _specialProvisions.Keys(mIndex)
                        Case 5
                            .SpecialSentenceProvision6 = _specialProvisions.Keys(mIndex)
                        Case 6
                            .SpecialSentenceProvision7 = _specialProvisions.Keys(mIndex)
                    End Select
                Catch ex As Exception
                End Try
            Next
            .CaseChargeSpecialSentenceProvisions.EditSpecialSentenceProvisions(_specialProvisions)

            .CaseChargeProbationConditions.EditProbationConditions(_probationConditions)

            ' Saving comes after both the numbered fields and the child collections are updated.
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Same mapping as SaveProvisions_CaseCharge, written to the bound sentence and its own child
    ''' collections, without the placeholder step for SpecialSentenceProvision7.
    ''' </summary>
    Private Sub SaveProvisions_CaseChargeSentence()
        Dim mIndex As Integer

        With CaseChargeSentence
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

            ' With three entries, only SentenceProvision1 to 3 are set and SentenceProvision4 and
            ' 5 stay empty from the clearing above.
            For mIndex = 0 To _provisions.Count - 1
                Try
                    Select Case mIndex
                        Case 0
                            .SentenceProvision1 = _provisions.Keys(mIndex)
                        Case 1
                            .SentenceProvision2 = _provisions.Keys(mIndex)
                        Case 2
                            .SentenceProvision3 = _provisions.Keys(mIndex)
                        Case 3
                            .SentenceProvision4 = _provisions.Keys(mIndex)
                        Case 4
                            .SentenceProvision5 = _provisions.Keys(mIndex)
                    End Select
                Catch ex As Exception
                End Try
            Next
            .CaseChargeSentenceSentenceProvisions.EditSentenceProvisions(_provisions)

            For mIndex = 0 To _specialProvisions.Count - 1
                Try
                    Select Case mIndex
                        Case 0
                            .SpecialSentenceProvision1 = _specialProvisions.Keys(mIndex)
                        Case 1
                            .SpecialSentenceProvision2 = _specialProvisions.Keys(mIndex)
                        Case 2
                            .SpecialSentenceProvision3 = _specialProvisions.Keys(mIndex)
                        Case 3
                            .SpecialSentenceProvision4 = _specialProvisions.Keys(mIndex)
                        Case 4
                            .SpecialSentenceProvision5 = _specialProvisions.Keys(mIndex)
                        Case 5
                            .SpecialSentenceProvision6 = _specialProvisions.Keys(mIndex)
                        Case 6
                            .SpecialSentenceProvision7 = _specialProvisions.Keys(mIndex)
                    End Select
                Catch ex As Exception
                End Try
            Next
            .CaseChargeSentenceSpecialSentenceProvisions.EditSpecialSentenceProvisions(_specialProvisions)

            .CaseChargeSentenceProbationConditions.EditProbationConditions(_probationConditions)

            ' The sentence is saved only after its fields and child collections are updated.
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Picks the load path by the bound item's type; any other type, or Nothing, loads nothing.
    ''' </summary>
    Private Sub LoadProvisions()
        If TypeOf ClassObject Is cCaseCharge Then
            LoadProvisions_CaseCharge()
        ElseIf TypeOf ClassObject Is cCaseChargeSentence Then
            LoadProvisions_CaseChargeSentence()
        End If
    End Sub

End Class
