Imports FENRIZA.Shared
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Common
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
<System.ComponentModel.ToolboxItem(False)> _
Public Class ucJuvenileSentencing
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ISentencing

    Private WithEvents _selectedBaseItem As FENRIZABaseClassItem = Nothing
    Private _loading As Boolean = False
    Private _probationConditions As Specialized.NameValueCollection = New Specialized.NameValueCollection
    Private _provisions As Specialized.NameValueCollection = New Specialized.NameValueCollection
    Private _specialProvisions As Specialized.NameValueCollection = New Specialized.NameValueCollection
    Private _lastFocusedControl As Control = Nothing
    Private _DLSuspensionDatesHelper As DLSuspensionDatesHelper = Nothing

    Public Property HideCourtCostAndFees As Boolean Implements ISentencing.HideCourtCostAndFees
        Get
            Return Not CourtCostFinesUltraGroupBox.Visible
        End Get
        Set(ByVal value As Boolean)
            CourtCostFinesUltraGroupBox.Visible = Not value
        End Set
    End Property

    Public Property CaseCharge As FENRIZA.Court.Business.cCaseCharge Implements ISentencing.CaseCharge
        Get
            If TypeOf Me.ClassObject Is FENRIZA.Court.Business.cCaseCharge Then
                Return CType(Me.ClassObject, FENRIZA.Court.Business.cCaseCharge)
            ElseIf TypeOf Me.ClassObject Is FENRIZA.Court.Business.cCaseChargeSentence AndAlso Not Me.ClassObject.ParentCollection Is Nothing Then
                Return TryCast(Me.ClassObject.ParentCollection.ParentItem, FENRIZA.Court.Business.cCaseCharge)
            Else
                Return Nothing
            End If
        End Get
        Set(value As FENRIZA.Court.Business.cCaseCharge)
            Me._selectedBaseItem = value
            Me.ClassObject = value
            LoadProvisions()
        End Set
    End Property

    Public Property CaseChargeSentence As FENRIZA.Court.Business.cCaseChargeSentence Implements ISentencing.CaseChargeSentence
        Get
            Return TryCast(Me.ClassObject, FENRIZA.Court.Business.cCaseChargeSentence)
        End Get
        Set(value As FENRIZA.Court.Business.cCaseChargeSentence)
            Me._selectedBaseItem = value
            Me.ClassObject = value
            LoadProvisions()
        End Set
    End Property

    Public Overrides Property ClassObject() As FENRIZA.SharedRemoting.FENRIZABaseClassItem
        Get
            Return MyBase.ClassObject
        End Get
        Set(ByVal value As FENRIZA.SharedRemoting.FENRIZABaseClassItem)
            MyBase.ClassObject = value
            Me.SetProbationDateVisibilityByFieldDefaults()
            Me.DLSusepnsionDates.ReBindControls(Me._ClassObject)
        End Set
    End Property

    Public ReadOnly Property SentencingFormat As String Implements ISentencing.SentencingFormat
        Get
            Return "Juvenile"
        End Get
    End Property

#Region "Base Property Overrides"

    Public Overrides Property Dock() As System.Windows.Forms.DockStyle Implements ISentencing.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal value As System.Windows.Forms.DockStyle)
            MyBase.Dock = value
        End Set
    End Property
    Public Overrides Property BackColor() As System.Drawing.Color Implements ISentencing.BackColor
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            MyBase.BackColor = value
        End Set
    End Property

#End Region

    Public Sub New(ByRef pcCaseCharge As FENRIZA.Court.Business.cCaseCharge)

        MyBase.New(pcCaseCharge.ToBaseItem)

        Me.InitializeComponent()

        Me.PopulateSentencingDropDowns()
        Me.LoadProvisions()

        Dim pcFieldDefault As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationStartDate", "tblCaseCharge")
        If Not pcFieldDefault Is Nothing Then
            Me.lblProbationStartDate.Visible = pcFieldDefault.FieldVisible
            Me.cdbProbationStartDate.Visible = pcFieldDefault.FieldVisible
        End If
    End Sub

    Public Sub New(ByRef pcaseChargeSentence As cCaseChargeSentence)
        MyBase.New(pcaseChargeSentence)

        Me.InitializeComponent()

        Me.PopulateSentencingDropDowns()
        Me.LoadProvisions()

        Dim pcFieldDefault As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationStartDate", "tblCaseCharge")
        If Not pcFieldDefault Is Nothing Then
            Me.lblProbationStartDate.Visible = pcFieldDefault.FieldVisible
            Me.cdbProbationStartDate.Visible = pcFieldDefault.FieldVisible
        End If
    End Sub

    Private Sub SetProbationDateVisibilityByFieldDefaults()
        Dim pcFieldDefault As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationStartDate", "tblCaseCharge")
        If Not pcFieldDefault Is Nothing Then
            Me.lblProbationStartDate.Visible = pcFieldDefault.FieldVisible
            Me.cdbProbationStartDate.Visible = pcFieldDefault.FieldVisible
        End If

        pcFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationEndDate", "tblCaseCharge")
        If Not pcFieldDefault Is Nothing Then
            Me.lblProbationEndDate.Visible = pcFieldDefault.FieldVisible
            Me.cdbProbationEndDate.Visible = pcFieldDefault.FieldVisible
        End If

    End Sub

    Public Sub SetReadOnlyForProvisions(ByVal isReadOnly As Boolean) Implements ISentencing.SetReadOnlyForProvisions
        Me.lstProbationConditions.Enabled = Not isReadOnly
        Me.lstSpecialProvisions.Enabled = Not isReadOnly
        Me.btnSpecialProvisionsEdit.Enabled = Not isReadOnly
        Me.btnProbationConditionsEdit.Enabled = Not isReadOnly
    End Sub

    Public Sub SentencingCleared(ByVal caseCharge As FENRIZA.Court.Business.cCaseCharge) Implements ISentencing.SentencingCleared
        If Not _lastFocusedControl Is Nothing Then
            Me.FenrizaClassAssigner1.Reload(_lastFocusedControl)
            _lastFocusedControl = Nothing
        Else
            Me.FenrizaClassAssigner1.Reload(Me.pttSentencingJudgeID)
        End If

        Me.LoadProvisions()
    End Sub

    Private Sub PopulateSentencingDropDowns()
        _loading = True
        Me.cboCreditTimeServedCode.DataSource = CourtGlobal.Globals.SentencingCodes.CreditTimeServedCodes
        Me.cboMaxConfinementCode.DataSource = CourtGlobal.Globals.SentencingCodes.JuvenilleConfinementLengthCodes
        Me.cboProbationCode.DataSource = CourtGlobal.Globals.SentencingCodes.JuvenilleProbationLengthCodes
        Me.cboLicenseSuspendedCode.DataSource = CourtGlobal.Globals.SentencingCodes.JuvenilleDriversLicenseLengthCodes
        _loading = False
    End Sub

    Public Function SaveCaseChargeProvisions(ByVal caseCharge As FENRIZA.Court.Business.cCaseCharge) As Boolean Implements ISentencing.SaveCaseChargeProvisions
        Me.SaveProvisions(caseCharge)

        Return True
    End Function

    Private Sub SaveProvisions(Optional ByVal inCaseCharge As FENRIZA.Court.Business.cCaseCharge = Nothing)
        If TypeOf Me.ClassObject Is FENRIZA.Court.Business.cCaseCharge Then
            If inCaseCharge Is Nothing Then
                inCaseCharge = Me.CaseCharge
            End If
            With inCaseCharge
                'Terms - DO NOT EDIT THIS
                If String.IsNullOrEmpty(.SpecialSentenceProvision7) = True Then
                    ' HACK: don't remove
                    .SuppressDirty = True
                    .SpecialSentenceProvision7 = "hack"
                    .SuppressDirty = False
                End If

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
                                .SentenceProvision1 = _provisions.Keys.Item(i)
                            Case 1
                                .SentenceProvision2 = _provisions.Keys.Item(i)
                            Case 2
                                .SentenceProvision3 = _provisions.Keys.Item(i)
                            Case 3
                                .SentenceProvision4 = _provisions.Keys.Item(i)
                            Case 4
                                .SentenceProvision5 = _provisions.Keys.Item(i)
                        End Select
                    Catch ex As Exception

                    End Try
                Next

                .CaseChargeSentenceProvisions.EditSentenceProvisions(_provisions)

                For i As Integer = 0 To _specialProvisions.Count - 1
                    Try
                        Select Case i
                            Case 0
                                .SpecialSentenceProvision1 = _specialProvisions.Keys.Item(i)
                            Case 1
                                .SpecialSentenceProvision2 = _specialProvisions.Keys.Item(i)
                            Case 2
                                .SpecialSentenceProvision3 = _specialProvisions.Keys.Item(i)
                            Case 3
                                .SpecialSentenceProvision4 = _specialProvisions.Keys.Item(i)
                            Case 4
                                .SpecialSentenceProvision5 = _specialProvisions.Keys.Item(i)
                            Case 5
                                .SpecialSentenceProvision6 = _specialProvisions.Keys.Item(i)
                            Case 6
                                .SpecialSentenceProvision7 = _specialProvisions.Keys.Item(i)
                        End Select
                    Catch ex As Exception

                    End Try
                Next

                .CaseChargeSpecialSentenceProvisions.EditSpecialSentenceProvisions(_specialProvisions)
                .CaseChargeProbationConditions.EditProbationConditions(_probationConditions)

                .Save()
            End With
        ElseIf TypeOf Me.ClassObject Is FENRIZA.Court.Business.cCaseChargeSentence Then
            With Me.CaseChargeSentence
                'Terms
                .SpecialSentenceProvision1 = String.Empty
                .SpecialSentenceProvision2 = String.Empty
                .SpecialSentenceProvision3 = String.Empty
                .SpecialSentenceProvision4 = String.Empty
                .SpecialSentenceProvision5 = String.Empty
                .SpecialSentenceProvision6 = String.Empty
                .SpecialSentenceProvision7 = String.Empty

                For i As Integer = 0 To _specialProvisions.Count - 1
                    Try
                        Select Case i
                            Case 0
                                .SpecialSentenceProvision1 = _specialProvisions.Keys.Item(i)
                            Case 1
                                .SpecialSentenceProvision2 = _specialProvisions.Keys.Item(i)
                            Case 2
                                .SpecialSentenceProvision3 = _specialProvisions.Keys.Item(i)
                            Case 3
                                .SpecialSentenceProvision4 = _specialProvisions.Keys.Item(i)
                            Case 4
                                .SpecialSentenceProvision5 = _specialProvisions.Keys.Item(i)
                            Case 5
                                .SpecialSentenceProvision6 = _specialProvisions.Keys.Item(i)
                            Case 6
                                .SpecialSentenceProvision7 = _specialProvisions.Keys.Item(i)
                        End Select
                    Catch ex As Exception

                    End Try
                Next
                .CaseChargeSentenceSentenceProvisions.EditSentenceProvisions(_provisions)
                .CaseChargeSentenceSpecialSentenceProvisions.EditSpecialSentenceProvisions(_specialProvisions)
                .CaseChargeSentenceProbationConditions.EditProbationConditions(_probationConditions)

                .Save()
            End With
        End If
    End Sub

    Private Sub LoadProvisions()
        _probationConditions.Clear()
        _provisions.Clear()
        _specialProvisions.Clear()

        If Not Me.CaseCharge Is Nothing AndAlso Not Me._ClassObject Is Nothing Then
            Dim pccondition As String = "ProbationCondition"
            If CourtGlobal.Globals.Lookups.LookupGroupExists("ProbationCondition" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
                pccondition = "ProbationCondition" & Me.CaseCharge.ParentCase.CourtTypeCode
            End If
            Dim pcsentence As String = "SentenceProvision"
            If CourtGlobal.Globals.Lookups.LookupGroupExists("SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
                pcsentence = "SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
            End If
            Dim pcspecialsentence As String = "SpecialSentenceProvision"
            If CourtGlobal.Globals.Lookups.LookupGroupExists("SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
                pcspecialsentence = "SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
            End If

            If TypeOf Me.ClassObject Is FENRIZA.Court.Business.cCaseCharge Then
                With Me.CaseCharge
                    For Each condition As FENRIZA.Court.Business.cCaseChargeProbationCondition In .CaseChargeProbationConditions
                        _probationConditions.Add(condition.ProbationConditionCode, CourtGlobal.Globals.Lookups.GetDescriptionForCode(condition.ProbationConditionCode, pccondition))
                    Next

                    For Each sentence As FENRIZA.Court.Business.cCaseChargeSentenceProvision In Me.CaseCharge.CaseChargeSentenceProvisions
                        _provisions.Add(sentence.SentenceProvision, CourtGlobal.Globals.Lookups.GetDescriptionForCode(sentence.SentenceProvision, pcsentence))
                    Next

                    For Each specialsentence As FENRIZA.Court.Business.cCaseChargeSpecialSentenceProvision In Me.CaseCharge.CaseChargeSpecialSentenceProvisions
                        _specialProvisions.Add(specialsentence.SpecialSentenceProvision, CourtGlobal.Globals.Lookups.GetDescriptionForCode(specialsentence.SpecialSentenceProvision, pcspecialsentence))
                    Next
                End With
            ElseIf TypeOf Me.ClassObject Is FENRIZA.Court.Business.cCaseChargeSentence Then
                With Me.CaseChargeSentence
                    For Each condition As FENRIZA.Court.Business.cCaseChargeSentenceProbationCondition In .CaseChargeSentenceProbationConditions
                        _probationConditions.Add(condition.ProbationConditionCode, CourtGlobal.Globals.Lookups.GetDescriptionForCode(condition.ProbationConditionCode, pccondition))
                    Next

                    For Each sentence As FENRIZA.Court.Business.cCaseChargeSentenceSentenceProvision In .CaseChargeSentenceSentenceProvisions
                        _provisions.Add(sentence.SentenceProvision, CourtGlobal.Globals.Lookups.GetDescriptionForCode(sentence.SentenceProvision, pcsentence))
                    Next

                    For Each specialsentence As FENRIZA.Court.Business.cCaseChargeSentenceSpecialSentenceProvision In .CaseChargeSentenceSpecialSentenceProvisions
                        _specialProvisions.Add(specialsentence.SpecialSentenceProvision, CourtGlobal.Globals.Lookups.GetDescriptionForCode(specialsentence.SpecialSentenceProvision, pcspecialsentence))
                    Next
                End With
            End If

            Me.lstProbationConditions.Items.Clear()
            For Each key As String In _probationConditions.Keys
                Me.lstProbationConditions.Items.Add(_probationConditions.Get(key))
            Next
            Me.lstProbationConditions.Invalidate()
            Me.lstProbationConditions.Update()

            Me.lstProvisions.Items.Clear()
            For Each key As String In _provisions.Keys
                Me.lstProvisions.Items.Add(_provisions.Item(key))
            Next

            Me.lstSpecialProvisions.Items.Clear()
            For Each key As String In _specialProvisions.Keys
                Me.lstSpecialProvisions.Items.Add(_specialProvisions.Item(key))
            Next
            Me.lstSpecialProvisions.Invalidate()
            Me.lstSpecialProvisions.Update()
        End If
    End Sub

    Private Sub btnProbationConditionsEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProbationConditionsEdit.Click
        Me.lstProbationConditions.Focus()

        Dim s As String = "ProbationCondition"
        If Not Me.CaseCharge Is Nothing AndAlso Not Me.CaseCharge.ParentCase Is Nothing AndAlso CourtGlobal.Globals.Lookups.LookupGroupExists("Probationcondition" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
            s = s & Me.CaseCharge.ParentCase.CourtTypeCode
        End If

        Dim sl As New List(Of String)
        For Each key As String In _probationConditions.Keys
            sl.Add(key)
        Next

        Using frmp As New frmProvisions(s, 500, sl, False)
            frmp.Text = "Probation Conditions"
            If frmp.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                _probationConditions.Clear()

                For Each l As String In frmp.SelectedItems
                    _probationConditions.Add(l, CType(CourtGlobal.Globals.Lookups.GetByCode(l, s), FENRIZA.Court.Business.cBaseLookup).Description)
                Next
            End If
        End Using
        Me.SaveProvisions()
        Call LoadProvisions()
    End Sub

    Private Sub lstProvisions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProvisionsEdit.Click
        Me.lstProvisions.Focus()

        Dim sl As New List(Of String)
        For Each key As String In _provisions.Keys
            sl.Add(key)
        Next

        Dim s As String = "SentenceProvision"
        If CourtGlobal.Globals.Lookups.LookupGroupExists("SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
            s = "SentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
        End If

        Using frmp As New frmProvisions(s, 100, sl, False)
            frmp.Text = "Sentence Provisions"
            If frmp.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                _provisions.Clear()

                For Each l As String In frmp.SelectedItems
                    _provisions.Add(l, CType(CourtGlobal.Globals.Lookups.GetByCode(l, s), FENRIZA.Court.Business.cBaseLookup).Description)
                Next
            End If
        End Using
        Me.SaveProvisions()
        Call LoadProvisions()
    End Sub

    Private Sub cboLicenseSuspendedCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLicenseSuspendedCode.SelectedIndexChanged
        If Me._loading = False AndAlso Not Me._selectedBaseItem Is Nothing AndAlso Not Me.cboLicenseSuspendedCode.SelectedValue Is Nothing Then
            Me.ClassObject.FieldByName("LicenseSuspendedCode") = Me.cboLicenseSuspendedCode.SelectedValue.ToString
        End If
    End Sub

    Private Sub lstSpecialProvisions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpecialProvisionsEdit.Click
        Me.lstSpecialProvisions.Focus()

        Dim sl As New List(Of String)
        For Each key As String In _specialProvisions.Keys
            sl.Add(key)
        Next

        Dim s As String = "SpecialSentenceProvision"
        If CourtGlobal.Globals.Lookups.LookupGroupExists("SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode) Then
            s = "SpecialSentenceProvision" & Me.CaseCharge.ParentCase.CourtTypeCode
        End If

        Using frmp As New frmProvisions(s, 100, sl, False)
            frmp.Text = "Special Sentence Provisions"
            If frmp.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                _specialProvisions.Clear()

                For Each l As String In frmp.SelectedItems
                    _specialProvisions.Add(l, CType(CourtGlobal.Globals.Lookups.GetByCode(l, s), FENRIZA.Court.Business.cBaseLookup).Description)
                Next
            End If
        End Using
        Me.SaveProvisions()
        Call LoadProvisions()
    End Sub

    Private Sub FenrizaClassAssigner1_LookupRequestedBeforeForm(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.FENRIZAClassAssigner.LookupRequestedEventArgs) Handles FenrizaClassAssigner1.LookupRequestedBeforeForm
        If e.RequestedControl.Name = "pttSentencingJudgeID" Then
            e.ShowLookup = False
            Using frm As New frmSearchParty("", "JDG")
                frm.Text = "Select Sentencing Judge"
                frm.AllowPartyCodeSelection = False
                frm.PartyTypeCode = "JDG"
                frm.SearchOnShow = True
                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    Me.ClassObject.FieldByName("SentencingJudgeID") = frm.Party.PartyID
                End If
            End Using
        End If
    End Sub

    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
               Handles ptdSentenceImposedDate.Leave, ptdSentenceEffectiveDate.Leave
        If TypeOf sender Is Control Then
            Me._lastFocusedControl = CType(sender, Control)
        End If
    End Sub

    Private Sub ClassObject_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _ClassObject.PropertyChanged
        If Not _lastFocusedControl Is Nothing Then
            'the individual control values are bound in the standard TagField manner. We just need to rebind them in the code
            Me.FenrizaClassAssigner1.Reload(_lastFocusedControl)
            _lastFocusedControl = Nothing
        End If
    End Sub

    Private Sub picJail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picJail.Click, picProbation.Click
        Dim pc As Control = TryCast(sender, Control)
        If Not pc Is Nothing = True Then
            Dim sValue As String = FENRIZALib.Conversion.CStrFromObj(pc.Tag)
            Dim plStatusLookup As FENRIZA.Court.Business.cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(sValue, "SentenceStatusType")
            Using frm As New frmGeneric
                frm.Name = "frmSentenceStatus_JUV"
                frm.Size = New Size(550, 400)
                Dim pouSenteceStatusTrack As New ucSentenceStatus(Me.CaseCharge.CaseChargeSentenceStatuses, plStatusLookup)
                pouSenteceStatusTrack.ShowButtons = False
                frm.MainContainer.Controls.Add(pouSenteceStatusTrack)
                pouSenteceStatusTrack.Dock = DockStyle.Fill
                frm.btnCancel.Visible = False
                frm.Text = "SentenceStatus - " & plStatusLookup.Description
                frm.BackColor = System.Drawing.Color.AliceBlue
                'simulate OK being on a plusline
                frm.btnOK.Location = frm.btnCancel.Location

                frm.ShowDialog()
            End Using
        End If
    End Sub

#Region "public methods"
    ' This method will show or remove dl suspension dates group
    Public Sub ShowDLSuspensiondates(ByVal show As Boolean) Implements ISentencing.ShowDLSuspensiondates
        If show Then
            Me.DLSusepnsionDates.InsertControls(Me.GroupBoxLength, Me._ClassObject)
        Else
            Me.DLSusepnsionDates.RemoveControls(Me.GroupBoxLength)
        End If
    End Sub

    Public ReadOnly Property DLSusepnsionDates() As DLSuspensionDatesHelper
        Get
            If (_DLSuspensionDatesHelper Is Nothing) Then
                _DLSuspensionDatesHelper = New DLSuspensionDatesHelper()
            End If
            Return _DLSuspensionDatesHelper
        End Get
    End Property

#End Region

End Class
