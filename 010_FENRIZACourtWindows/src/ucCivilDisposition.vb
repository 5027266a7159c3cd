' A user control that edits a case's disposition code, disposition date and disposition judge, and
' saves the case right after each change. Assigning CaseObject rebuilds every control through
' SetupDisplay. When the case can have parties that need disposition, SetupDisplay also hosts a
' party disposition control and listens to its PartyChanged event. The _loading flag is raised
' while controls are filled in code, so the TextChanged and Validating handlers ignore those
' changes. Once all disposition fields are set on a case that has no close date or is reopened,
' the user is asked whether to close it.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucCivilDisposition
    Inherits FENRIZABaseSingleUC

#Region "Data Members"

    ''' <summary>
    ''' The case being edited. The handlers read it without checking for null, so a case has to be
    ''' assigned before the user edits anything.
    ''' </summary>
    Private _case As cCase
    ''' <summary>
    ''' Created on the first SetupDisplay that needs it and reused for every later case.
    ''' </summary>
    Private _partyDisposition As ucPartyDisposition = Nothing
    ''' <summary>
    ''' True while the code fills controls, so the change handlers return at once instead of saving
    ''' or prompting.
    ''' </summary>
    Private _loading As Boolean = False
    ''' <summary>
    ''' Set when the user agrees to close through AskToCloseCase. It is cleared only when a
    ''' different case instance is assigned, so reassigning the same instance keeps it.
    ''' </summary>
    Private _ClosedThisSession As Boolean = False
#End Region

#Region "Constructors"
    ''' <summary>
    ''' _loading stays raised around InitializeComponent, so designer-set values don't reach
    ''' handlers while no case exists.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        _loading = True
        InitializeComponent()
        _loading = False
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first, then assigns the case, which runs
    ''' SetupDisplay.
    ''' </summary>
    Public Sub New(ByVal pcCase As cCase)
        Call Me.New()
        Me.CaseObject = pcCase
    End Sub
#End Region

#Region "Public Properties"

    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            ' This is a reference comparison: assigning the same object again keeps the
            ' closed-this-session flag.
            If _case IsNot value Then
                _ClosedThisSession = False
            End If
            _case = value
            ' The display is always rebuilt, even when the same case is assigned again.
            SetupDisplay()
        End Set
    End Property

#End Region

#Region "Public Methods"

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Handles PartyChanged from the party control. The case group is enabled when the case type or
    ''' court type allows disposing the case before its parties, or when every party that can be
    ''' disposed is disposed.
    ''' </summary>
    Private Sub PartyChanged(ByVal party As cCaseParty, ByVal dispositionCode As String, ByVal dispositionDate As Date, ByVal dispositionJudgeID As Integer)
        grpCase.Enabled = (_case.CaseType IsNot Nothing AndAlso _case.CaseType.AllowDisposeCaseBeforeParties) OrElse
            (_case.CourtType IsNot Nothing AndAlso _case.CourtType.AllowDisposeCaseBeforeParties) OrElse _case.AllPartiesThatCanBeDisposedAreDisposed
        ' Closing is offered when every disposable party is disposed, the case isn't closed and it
        ' already has a disposition date. The close date comes from the party's disposition date
        ' passed in, not from the case.
        If _case.AllPartiesThatCanBeDisposedAreDisposed AndAlso _case.CaseStatus <> "CLOS" AndAlso _case.DispositionDate <> CDate(Nothing) Then
            'Close Case
            If MessageBox.Show("Do you wish to close this Case?", String.Format("Confirm Case Close ({0})", _case.CaseNumber), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Before closing, an unset disposition judge is filled from the case's own judge
                ' when it has one.
                If _case.DispositionJudgeID <= 0 AndAlso _
                   _case.JudgeID > 0 Then
                    _case.DispositionJudgeID = _case.JudgeID
                End If
                ' Only the date part of the party's disposition date is used, and the closed case
                ' is saved at once.
                _case.CloseCase(dispositionDate.Date)
                _case.Save()
            End If
        Else
            'Dispose Relationships?
            If party IsNot Nothing AndAlso party.CasePartyTypeClass IsNot Nothing AndAlso party.CasePartyTypeClass.DisposeRelatedParties AndAlso _
                party.CasePartyRelationshipsByCasePartyID.Count > 0 AndAlso _
                party.DispositionCode.Length > 0 AndAlso _
                party.DispositionDate <> CDate(Nothing) AndAlso _
                party.DispositionJudgeID > 0 AndAlso
                MessageBox.Show("Dispose Relationships?", "Dispose Relationships?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Reached only when the party's type class disposes related parties, the party has
                ' relationships, its own code, date and judge are all set, and the user agrees.
                For Each relationship As cCasePartyRelationship In party.CasePartyRelationshipsByCasePartyID
                    ' Only blank fields are filled. For example, a relationship that already has a
                    ' code but judge 0 keeps its code and gets only the judge.
                    If relationship.DispositionCode.Length = 0 Then
                        relationship.DispositionCode = dispositionCode
                    End If
                    If relationship.DispositionDate = Nothing Then
                        relationship.DispositionDate = dispositionDate.Date
                    End If
                    If relationship.DispositionJudgeID = 0 Then
                        relationship.DispositionJudgeID = dispositionJudgeID
                    End If
                    relationship.Save()
                Next
                ' Refreshes the party grid so the filled relationships show.
                _partyDisposition.UpdateGrid()

                ' Unlike the first branch, this check requires DispositionFieldsAreSet and does
                ' not fill the judge from the case.
                If _case.AllPartiesThatCanBeDisposedAreDisposed AndAlso _case.CaseStatus <> "CLOS" AndAlso _case.DispositionFieldsAreSet AndAlso
                    MessageBox.Show("Do you wish to close this Case?", "Confirm Case Close (" & _case.CaseNumber & ")", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    _case.CloseCase(dispositionDate.Date)
                    _case.Save()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills every control from _case under _loading, so none of the change handlers save while the
    ''' display is being built.
    ''' </summary>
    Private Sub SetupDisplay()
        _loading = True

        ' The party group and its hosted control appear only for cases that can have parties
        ' needing disposition.
        If _case.CanHavePartiesThatNeedToBeDisposed Then
            grpParties.Visible = True
            If _partyDisposition Is Nothing Then
                _partyDisposition = New ucPartyDisposition(_case)
                _partyDisposition.Dock = DockStyle.Fill
                AddHandler _partyDisposition.PartyChanged, AddressOf PartyChanged
                pnlParties.Controls.Add(_partyDisposition)
            Else
                ' The handler was attached when the control was created, so reusing it here adds
                ' no second subscription.
                _partyDisposition.CaseObject = _case
            End If
        Else
            grpParties.Visible = False
        End If

        Dim mPartyJudges As cPartyJudges = Globals.PartyJudges_Active
        Dim mPartyJudgeUnknown As New cParty(Database, Globals)

        lblDispositionInactive.Visible = False
        lblDispositionJudgeInactive.Visible = False
        cboJudges.Items.Clear()
        cboJudges.DisplayMember = "DisplayName"
        cboJudges.ValueMember = "PartyID"
        ' A judge with empty name parts is inserted at index 0 as the blank choice. The handlers
        ' treat index 0 or below as "no judge".
        Dim mPartyJudge As New cPartyJudge(DataLayer.DataBase, DataLayer.Globals)
        Dim mPartyName As New cPartyName(DataLayer.DataBase, DataLayer.Globals)
        mPartyName.LastOrBusinessName = String.Empty
        mPartyName.FirstName = String.Empty
        mPartyName.MiddleName = String.Empty
        mPartyName.SuffixName = String.Empty
        mPartyJudge.PartyNames.Add(mPartyName)

        ' The drop-down lists only active judges.
        For Each mParty As cPartyJudge In mPartyJudges
            cboJudges.Items.Add(mParty)
        Next

        cboJudges.Items.Insert(0, mPartyJudge)

        If Not _case Is Nothing AndAlso _case.DispositionJudgeID <> 0 Then
            ' The stored judge is looked up in the case's PartyJudges collection. If it can't be
            ' selected in the list, the index stays at 0 or below, and the label laid over the
            ' combo shows the judge's name or the unknown ID.
            Dim mPartyFound As cPartyJudge = _case.GlobalClass.PartyJudges.GetByID(_case.DispositionJudgeID)
            If mPartyFound IsNot Nothing Then
                cboJudges.SelectedItem = mPartyFound
            End If
            If cboJudges.SelectedIndex <= 0 Then
                If mPartyFound Is Nothing Then
                    lblDispositionJudgeInactive.Text = "Unknown JudgeID:  " & _case.DispositionJudgeID.ToString
                Else
                    lblDispositionJudgeInactive.Text = mPartyFound.DisplayName
                End If
                lblDispositionJudgeInactive.BringToFront()
                lblDispositionJudgeInactive.Visible = True
            End If
        Else
            cboJudges.Text = ""
        End If

        ' The lookup group name is CourtActionTaken followed by the court type code; for code
        ' "ABC" it is CourtActionTakenABC. A blank code or a missing group falls back to
        ' CourtActionTakenCivil.
        If Not _case Is Nothing AndAlso _case.CourtTypeCode.Trim.Length > 0 AndAlso Globals.Lookups.LookupGroupExists("CourtActionTaken" & _case.CourtTypeCode) Then
            cboDispositionCode.DataSource = Globals.Lookups.GetActiveCodeDescriptionTable("CourtActionTaken" & _case.CourtTypeCode)
        Else
            cboDispositionCode.DataSource = Globals.Lookups.GetActiveCodeDescriptionTable("CourtActionTakenCivil")
        End If

        cboDispositionCode.DisplayMember = "Description"
        cboDispositionCode.ValueMember = "Code"
        ' Clears any selection that binding the new data source made, before the case's own code
        ' is restored.
        cboDispositionCode.SelectedIndex = -1

        If Not _case Is Nothing AndAlso _case.DispositionCode.Trim <> "" Then
            Dim mLookupFound As cLookup = Nothing

            If Not _case Is Nothing AndAlso _case.CourtTypeCode.Trim.Length > 0 AndAlso Globals.Lookups.LookupGroupExists("CourtActionTaken" & _case.CourtTypeCode) Then
                mLookupFound = Globals.Lookups.GetByCodeLookupGroup(_case.DispositionCode, String.Format("CourtActionTaken{0}", _case.CourtTypeCode))
            Else
                mLookupFound = Globals.Lookups.GetByCodeLookupGroup(_case.DispositionCode, "CourtActionTakenCivil")
            End If

            If mLookupFound IsNot Nothing Then
                ' The code is selected by setting Text to its description. If that description
                ' isn't among the active entries, the index stays -1 and the overlay label shows
                ' the description or the unknown code.
                cboDispositionCode.Text = mLookupFound.Description
            End If
            If cboDispositionCode.SelectedIndex = -1 Then
                If mLookupFound Is Nothing Then
                    lblDispositionInactive.Text = "Unknown Disposition Code:  " & _case.DispositionCode
                Else
                    lblDispositionInactive.Text = mLookupFound.Description

                End If
                ' The label is kept 18 pixels narrower than the combo, and the Resize handler
                ' reapplies this.
                lblDispositionInactive.Width = cboDispositionCode.Width - 18
                lblDispositionInactive.BringToFront()
                lblDispositionInactive.Visible = True
            End If
        Else
            cboDispositionCode.Text = ""
        End If

        ' CDate(Nothing) is Date.MinValue, and the control uses it throughout to mean "no date".
        If Not _case Is Nothing AndAlso _case.DispositionDate <> CDate(Nothing) Then
            ptdDispositionDate.Value = _case.DispositionDate
        Else
            ptdDispositionDate.Value = CDate(Nothing)
        End If

        ' Uses the same enabling rule as PartyChanged, but also yields False when no case is
        ' assigned.
        grpCase.Enabled = _case IsNot Nothing AndAlso ((_case.CaseType IsNot Nothing AndAlso _case.CaseType.AllowDisposeCaseBeforeParties) OrElse
                       (_case.CourtType IsNot Nothing AndAlso _case.CourtType.AllowDisposeCaseBeforeParties) OrElse
                       _case.AllPartiesThatCanBeDisposedAreDisposed)

        _loading = False

    End Sub

#End Region

#Region "Events"
    ''' <summary>
    ''' Writes the picked date to the case and then takes one path. With no close date or a reopened
    ''' case and all fields set, it asks to close. If the case was closed this session, the close
    ''' date follows silently. If the case was closed earlier, it asks before moving the close date.
    ''' It saves in every path.
    ''' </summary>
    Private Sub ptdDispositionDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ptdDispositionDate.Validating
        If _loading Then Exit Sub
        _case.DispositionDate = ptdDispositionDate.Value

        If (_case.CaseCloseDate = CDate(Nothing) OrElse _case.CaseStatus = "REOP") AndAlso _case.DispositionFieldsAreSet Then
            'We have a disposition date, code, & judge.  Ask to close case.
            AskToCloseCase(_case.DispositionDate)
        ElseIf _ClosedThisSession Then
            _case.CaseCloseDate = _case.DispositionDate
        ElseIf Not _ClosedThisSession AndAlso
            _case.CaseStatus = "CLOS" AndAlso
            MessageBox.Show("Do you want to change the case close date to the disposition date?", "Change Case Close Date", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            _case.CaseCloseDate = _case.DispositionDate
        End If

        _case.Save()

    End Sub

    Private Sub ptdDispositionDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptdDispositionDate.ValueChanged

    End Sub

    ''' <summary>
    ''' Hides the overlay label when the list opens, so the user can see and pick from it.
    ''' </summary>
    Private Sub cboJudges_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJudges.DropDown
        If lblDispositionJudgeInactive.Visible = True Then
            lblDispositionJudgeInactive.SendToBack()
            lblDispositionJudgeInactive.Visible = False
        End If
    End Sub

    Private Sub cboJudges_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboJudges.TextChanged
        If _loading Then Exit Sub

        ' Index 0 is the blank entry and -1 means no match. Either clears the disposition judge
        ' and saves without offering to close.
        If cboJudges.SelectedIndex <= 0 Then
            _case.DispositionJudgeID = 0
            _case.Save()
            Exit Sub
        End If
        Dim judge As cPartyJudge = CType(cboJudges.SelectedItem, cPartyJudge)
        _case.DispositionJudgeID = judge.PartyID
        _case.Save()

        ' Closing is offered only when there is no close date yet or the status is REOP.
        If _case.CaseCloseDate = CDate(Nothing) OrElse _case.CaseStatus = "REOP" Then
            If _case.DispositionFieldsAreSet Then
                'We have a disposition date, code, & judge.  Ask to close case.
                AskToCloseCase(_case.DispositionDate)
                ' Saved again because AskToCloseCase may close the case without saving it.
                _case.Save()
            End If

        End If

    End Sub

    Private Sub cboDispositionCode_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDispositionCode.DropDown
        If lblDispositionInactive.Visible = True Then
            lblDispositionInactive.SendToBack()
            lblDispositionInactive.Visible = False
        End If
    End Sub
    
    Private Sub cboDispositionCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDispositionCode.TextChanged
        If _loading Then Exit Sub
        ' Clearing the code also clears the disposition date and judge. Setting the judge combo
        ' here isn't guarded by _loading, so its TextChanged handler can also run and save.
        If cboDispositionCode.Text = "" Then
            _case.DispositionCode = ""
            _case.DispositionDate = CDate(Nothing)
            _case.DispositionJudgeID = 0
            cboJudges.SelectedIndex = 0
            ptdDispositionDate.Value = CDate(Nothing)
            _case.Save()
            Exit Sub
        End If
        Dim mDataRowView As DataRowView = CType(cboDispositionCode.SelectedItem, DataRowView)
        _case.DispositionCode = StringFromObject(mDataRowView("code"))
        _case.Save()

        cboDispositionCode.SelectedValue = mDataRowView("Code")

        ' With no date picked, the database's current date and time becomes the disposition date.
        ' It is shown under _loading so the date picker doesn't write it back a second time.
        If ptdDispositionDate.Value = CDate(Nothing) Then
            'Force an update to the case...
            _case.DispositionDate = _case._DB.GetCurrentDateTime
            _case.Save()
            _loading = True
            ptdDispositionDate.Value = _case.DispositionDate
            _loading = False
        End If

        ' With no judge chosen, the case's own judge is used as the disposition judge, but only if
        ' PartyJudges finds it. The text is set under _loading so cboJudges_TextChanged doesn't
        ' save again.
        If cboJudges.SelectedIndex <= 0 AndAlso _case.JudgeID <> 0 Then
            Dim mPartyFound As cPartyJudge = _case.GlobalClass.PartyJudges.GetByID(_case.JudgeID)
            If mPartyFound IsNot Nothing Then
                _case.DispositionJudgeID = _case.JudgeID
                _case.Save()
                _loading = True
                cboJudges.Text = mPartyFound.DisplayName
                _loading = False
            End If
        End If

        If _case.CaseCloseDate = CDate(Nothing) OrElse _case.CaseStatus = "REOP" Then
            If _case.DispositionFieldsAreSet Then
                'We have a disposition date, code, & judge.  Ask to close case.
                AskToCloseCase(_case.DispositionDate)
                _case.Save()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Closes the case in memory only when the user answers Yes, and marks it as closed this
    ''' session. Each caller saves afterwards.
    ''' </summary>
    Private Sub AskToCloseCase(ByVal pDate As Date)
        If MessageBox.Show("Would you like to close this case?", "Close Option", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            _ClosedThisSession = True
            _case.CloseCase(pDate)
        End If


    End Sub

    ''' <summary>
    ''' Forwards to the party control. It does nothing when the case never needed one.
    ''' </summary>
    Private Sub cmdEditMultipleParties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditMultipleParties.Click
        If _partyDisposition IsNot Nothing Then
            _partyDisposition.EditMultipleParties()
        End If
    End Sub

    ''' <summary>
    ''' Keeps a visible overlay label 18 pixels narrower than the disposition combo as the control
    ''' resizes.
    ''' </summary>
    Private Sub ucCivilDisposition_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If lblDispositionInactive.Visible = True Then
            lblDispositionInactive.Width = cboDispositionCode.Width - 18
        End If
    End Sub
#End Region

End Class
