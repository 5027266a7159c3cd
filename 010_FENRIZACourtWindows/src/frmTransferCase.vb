' Lets the user transfer an existing case to another court type, choosing the charges and dockets
' to carry over. The constructor fills the court-type combo and the charge and docket grids from
' the case. Picking a court type rebinds the judge, case-type and branch combos. Ticking grid rows
' or the select-all boxes keeps two ID lists of selected charges and dockets in step. The OK
' button checks that the case's party types fit the target, may ask for a manual case number, and
' then calls TransferCase on the original case; that case's progress events drive the progress bar
' and step icons, and afterwards the original case may be closed.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.CourtException
Imports FENRIZA.Court.Business.cGlobal
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion
Imports CourtGlobal = FENRIZA.Court.Business.cGlobal

Public Class frmTransferCase

    Private _courtType As cCourtType
    Private _judge As cPartyJudge
    ''' <summary>
    ''' Declared WithEvents so the PercentDoneNotification events raised by this case during
    ''' TransferCase reach _case_PercentDoneNotification.
    ''' </summary>
    Private WithEvents _case As cCase
    Private _newCase As cCase
    ''' <summary>
    ''' True while the constructor runs, so the two select-all handlers return at once instead of
    ''' touching half-built grids.
    ''' </summary>
    Private _loading As Boolean = False
    Private _loadingCourttypes As Boolean = False
    ''' <summary>
    ''' Filled only when the party-type mapping dialog is accepted; otherwise it stays Nothing and
    ''' is passed to TransferCase as is.
    ''' </summary>
    Private _CasePartyTypeMapping As SortedList(Of String, String) = Nothing
    ''' <summary>
    ''' Charge IDs come from each row's UserData (CaseChargeID). Docket IDs come from the bound
    ''' CaseDocketID column. Both lists are handed to TransferCase unchanged.
    ''' </summary>
    Private _selectedCharges As New List(Of Integer)
    Private _selectedDockets As New List(Of Integer)
    ''' <summary>
    ''' These two flags mirror whether the matching select-all box is currently ticked.
    ''' </summary>
    Private _allCharges As Boolean
    Private _allDockets As Boolean
    ''' <summary>
    ''' When False, unticking the select-all box leaves the rows alone. A row edit sets it False so
    ''' that unticking a single row does not clear every other row.
    ''' </summary>
    Private _unCheckAllDockets As Boolean = True
    Private _unCheckAllCharges As Boolean = True

    Public Sub New(ByVal pcCase As cCase)

        ' This call is required by the Windows Form Designer.
        _loading = True
        InitializeComponent()


        SetGridColors(fgCharges, "")
        SetGridColors(fgDockets, "")
        fgCharges.Enabled = True
        fgDockets.Enabled = True
        lblBranch.Visible = False
        cboBranch.Visible = False

        ' Add any initialization after the InitializeComponent() call.
        _case = pcCase

        Try
            ' Setting DataSource and SelectedIndex raises SelectedIndexChanged; the flag keeps
            ' that handler from acting before the user has picked anything.
            loadingCourttypes = True
            CourtGlobal.Globals.CourtTypes.Sort("CourtType")
            cboCourtType.ValueMember = "CourtTypeID"
            cboCourtType.DisplayMember = "ComboBoxDisplayMember"
            cboCourtType.DataSource = CourtGlobal.Globals.CourtTypes
            ' Starts with no court type chosen, so _courtType stays Nothing and btnOk_Click
            ' refuses to proceed until the user picks one.
            cboCourtType.SelectedIndex = -1
        Finally
            loadingCourttypes = False
        End Try

        ' Bound to the global list for now but kept hidden; cboCourtType_SelectedIndexChanged
        ' rebinds it and shows it only for court types that have case types.
        CourtGlobal.Globals.CaseTypes.Sort("LastLetter")
        cboCaseType.ValueMember = "CaseTypeID"
        cboCaseType.DisplayMember = "ComboBoxDisplayMember"
        cboCaseType.DataSource = CourtGlobal.Globals.CaseTypes

        cboCaseType.Visible = False


        cboJudge.DisplayMember = "DisplayName"
        cboJudge.ValueMember = "PartyID"
        cboJudge.Enabled = True

        LoadGrids()

        pb.Value = 0
        lvTransfer.BackColor = Color.White
        _loading = False

        ' Runs both handlers once now that _loading is False, so the Select column and the ID
        ' lists match each checkbox's initial state. An unticked box with the uncheck flag True
        ' clears every row.
        SelectAllChargesOrClear(Me, System.EventArgs.Empty)
        SelectAllDocketsOrClear(Me, System.EventArgs.Empty)

    End Sub

    Private Property loadingCourttypes() As Boolean
        Get
            Return _loadingCourttypes
        End Get
        Set(ByVal value As Boolean)
            _loadingCourttypes = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the case built by btnOk_Click, so it needs a finished transfer; _newCase is Nothing
    ''' before then or when TransferCase returned Nothing.
    ''' </summary>
    Public ReadOnly Property NewCaseID() As Integer
        Get
            Return _newCase.CaseID
        End Get
    End Property

    Private Sub frmTransferCase_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' The form owns _newCase and disposes it here. The original case is only released, since it
    ''' came from the caller.
    ''' </summary>
    Private Sub frmTransferCase_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _case = Nothing
        If _newCase IsNot Nothing Then
            _newCase.Dispose()
            _newCase = Nothing
        End If
    End Sub

#Region " COURT TYPES "
    Private Sub cboCourtType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCourtType.SelectedIndexChanged
        ' Skips the binding-time events raised while the constructor loads the court types.
        If Not loadingCourttypes Then
            _courtType = CType(cboCourtType.SelectedItem, cCourtType)
            Try
                If _courtType.Judges.Count > 0 Then
                    'added a select Judge type to the combo list.
                    Dim judgePartySelectText As New cPartyJudge(Nothing, Nothing)
                    judgePartySelectText.SuppressDirty = True
                    judgePartySelectText.PartyID = 0

                    Dim judgeNameSelect As New cPartyName(Nothing, Nothing)
                    judgeNameSelect.SuppressDirty = True
                    judgeNameSelect.LastOrBusinessName = "N/A"
                    judgeNameSelect.PartyNameID = 0
                    judgePartySelectText.PartyNames.Add(judgeNameSelect)

                    Dim judges As cPartyJudges = CourtGlobal.Globals.PartyJudges_Active

                    'incase next updates come along and allow a null court type in the one time case transfer, then we need to check to make sure things work out for judges and such
                    Try

                        If judges.Items(judgePartySelectText.ID).PartyID > 0 Then
                            judges.Insert(0, judgePartySelectText)
                        End If

                    Catch ex As Exception
                        LogMessage(ex.Message, ex, System.Diagnostics.TraceEventType.Error, False)
                    End Try

                    cboJudge.DataSource = judges
                    cboJudge.Enabled = True
                Else
                    'No judges are assigned to the courttype
                    cboJudge.Text = "NO JUDGES ASSIGNED"
                    cboJudge.Enabled = False
                End If
                ' When the court type has its own case types, the first one in sorted order is
                ' preselected. Otherwise the combo falls back to the global list with no selection
                ' and is hidden, so btnOk_Click sends a case type ID of 0.
                If _courtType.CaseTypes.Count > 0 Then
                    cboCaseType.ValueMember = "CaseTypeID"
                    cboCaseType.DisplayMember = "CaseType"
                    _courtType.CaseTypes.Sort("CaseType")
                    cboCaseType.DataSource = _courtType.CaseTypes
                    cboCaseType.SelectedIndex = 0
                    lblCaseType.Visible = True
                    cboCaseType.Visible = True
                Else
                    cboCaseType.ValueMember = "CaseTypeID"
                    cboCaseType.DisplayMember = "CaseType"
                    cboCaseType.DataSource = CourtGlobal.Globals.CaseTypes
                    cboCaseType.SelectedIndex = -1
                    lblCaseType.Visible = False
                    cboCaseType.Visible = False
                End If

                ' The branch combo is shown only for court types that use branches. Left
                ' unselected, its ID goes to TransferCase as 0.
                If _courtType.UseBranch Then
                    cboBranch.ValueMember = "CountyBranchID"
                    cboBranch.DisplayMember = "CountyBranchCode"
                    cboBranch.DataSource = CourtGlobal.Globals.CountyBranches
                    cboBranch.SelectedIndex = -1
                    lblBranch.Visible = True
                    cboBranch.Visible = True
                Else
                    lblBranch.Visible = False
                    cboBranch.Visible = False
                End If

            Catch ex As Exception
                cboJudge.Text = "NO JUDGES ASSIGNED"
                cboJudge.Enabled = False
            End Try


        End If

    End Sub

    Private Sub cboJudge_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboJudge.SelectedIndexChanged
        ' Holds whatever row is selected, which may be the N/A placeholder or Nothing; btnOk_Click
        ' reads it.
        _judge = CType(cboJudge.SelectedItem, cPartyJudge)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        _courtType = Nothing
        _judge = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim judgeID As Integer

        'validation for the ok button

        If _courtType Is Nothing Then
            MessageBox.Show("Please select a courttype.", "No CourtType Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Both buttons are disabled so the transfer cannot be started twice or cancelled mid-way.
        ' Each early exit below re-enables them.
        btnOk.Enabled = False
        btnCancel.Enabled = False

        ' The global auto-docketing flags are saved here. The Finally block restores them when the
        ' suppress box is ticked, including after the Exit Sub paths inside the Try.
        Dim adSetting As Boolean = Globals.AutoDocketing
        Dim enableADSetting As Boolean = Globals.EnableAutoDocketing
        Try
            Dim newCaseNumber As Integer
            Dim caseOpenYear As Integer
            If _case IsNot Nothing Then

                ' judgeID stays 0 when no judge is chosen or the PartyID is negative.
                If _judge IsNot Nothing AndAlso _judge.PartyID > -1 Then
                    judgeID = _judge.PartyID
                End If

                Dim newCaseTypeID As Integer = 0
                If cboCaseType.SelectedIndex >= 0 Then
                    newCaseTypeID = CInt(cboCaseType.SelectedValue)
                End If

                ' Returns False only when a mapping dialog was shown and cancelled; the user then
                ' stays on this form with the buttons enabled again.
                If Not CheckForCasePartyTypeMismatch(newCaseTypeID) Then
                    btnOk.Enabled = True
                    btnCancel.Enabled = True
                    Exit Sub
                End If

                Application.UseWaitCursor = True

                ' Auto-docketing is switched off globally only for the span of the transfer call;
                ' the Finally block puts the saved values back.
                If Me.SuppressAutoDocketsCheckBox.Checked Then
                    Globals.EnableAutoDocketing = False
                    Globals.AutoDocketing = False
                End If

                newCaseNumber = 0
                caseOpenYear = 0
                ' For court types that do not auto-assign numbers, the user supplies the sequence
                ' number and open year. The wait cursor is off while that dialog is up.
                If _courtType IsNot Nothing AndAlso Not _courtType.AutoAssignCaseNumber Then
                    Application.UseWaitCursor = False
                    Using frmEdit As New frmEditCaseNumber(_courtType.CourtTypeID, _case.CountyBranchID, _case.CaseOpenYear, _case.CaseTypeID, _case.CaseID)
                        ' Cancel aborts with the buttons re-enabled. Any other result leaves both
                        ' values at 0 and the transfer goes ahead.
                        Select Case frmEdit.ShowDialog()
                            Case System.Windows.Forms.DialogResult.OK
                                newCaseNumber = frmEdit.TempCase.CaseSequenceNumber
                                caseOpenYear = frmEdit.TempCase.CaseOpenYear
                            Case System.Windows.Forms.DialogResult.Cancel
                                btnOk.Enabled = True
                                btnCancel.Enabled = True
                                Exit Sub
                        End Select
                    End Using
                    Application.UseWaitCursor = True
                End If

                Dim newCountyBranchID = 0
                If cboBranch.SelectedIndex >= 0 Then
                    ' Only a selected branch is sent; otherwise 0 is passed.
                    newCountyBranchID = CIntFromObj(cboBranch.SelectedValue)
                End If

                ' Perform Transfer
                _newCase = _case.TransferCase(_courtType.CourtTypeID, judgeID, _selectedCharges, _selectedDockets, newCaseTypeID, Me.SuppressAutoDocketsCheckBox.Checked, newCaseNumber, CasePartyTypeMapping, newCountyBranchID, caseOpenYear)
            End If
            ' Prompt to close the case
            If _newCase Is Nothing Then
                ' TransferCase returning Nothing is reported as the case already being in the
                ' chosen court type, and the dialog result becomes Cancel.
                Application.UseWaitCursor = False
                CourtGlobal.DisplayCourtException("Case Transfer Error", "Case already belongs to this Court Type, cannot complete transfer.", MessageType.Error)
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Else

                Dim closeCaseMsg As String = String.Empty
                If _case.ActiveProcess Then
                    closeCaseMsg = "This case has an outstanding " & _case.ActiveProcessDescription & ". Are you sure you wish to close this case?"
                Else
                    closeCaseMsg = "Are you sure you wish to close this case?"
                End If

                ' The original case is offered for closing only if it is not already "CLOS" and
                ' the PromptCloseCaseOnTransfer setting is on.
                If _case.CaseStatus <> "CLOS" Then
                    If Globals.Settings.PromptCloseCaseOnTransfer Then
                        Dim dr As DialogResult = MessageBox.Show(closeCaseMsg, "Confirm Case Close (" & _case.CaseNumber & ")", MessageBoxButtons.YesNo)
                        If dr = System.Windows.Forms.DialogResult.Yes Then
                            ' Closing needs either a court type that allows undisposed charges or
                            ' every charge on the original case to be disposed; otherwise only the
                            ' error box is shown.
                            If (_case.CourtType IsNot Nothing AndAlso (_case.CourtType.AllowCloseCaseWithUndisposedCharges)) _
                                OrElse (_case.CaseCharges.AllChargesDisposed) Then
                                _case.CaseStatus = "CLOS"
                                _case.Save()
                            Else
                                'It is important to note at this point that the case cannot even BE closed unless "All" the charges have been 
                                'disposed. We do not allow case closure with undisposed charges. Therefore every charge either wasn't transferred 
                                'So have the undisposed charge on the "Original" case OR the charge was transferred but disposed on the new case.
                                'So when every charge is disposed, we need to see if every single charge on every subcase is disposed
                                'because Disposition is transient and not recorded on the "Original Case". This allows us to do a "Newline Case"
                                'which can have undisposed charges while the original case's transfered charges are disposed. So we are canceling
                                'the operation here. Cut off the head of the snake and don't wander back down that path.
                                MessageBox.Show("All charges must be disposed prior to closing a case.", "All Charges Not Disposed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        End If
                    End If
                End If
                ' OK is returned even if the user declined to close the original case, because the
                ' transfer itself succeeded.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            ' On an exception only Cancel is re-enabled and the DialogResult is left unset, but
            ' the form still closes after the Finally block.
            ShowError(ex, "")
            btnCancel.Enabled = True
        Finally
            Application.UseWaitCursor = False
            ' Restores only what was changed, since the globals were overwritten only when this
            ' box was ticked.
            If Me.SuppressAutoDocketsCheckBox.Checked Then
                Globals.EnableAutoDocketing = enableADSetting
                Globals.AutoDocketing = adSetting
            End If
        End Try

        ' Reached on every path that did not exit early, including after an exception.
        Me.Close()
    End Sub

    Private Property CasePartyTypeMapping() As SortedList(Of String, String)
        Get
            Return _CasePartyTypeMapping
        End Get
        Set(ByVal value As SortedList(Of String, String))
            _CasePartyTypeMapping = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True when every party type used on the case has a case-insensitive match in the
    ''' target's list, or when the user accepts the mapping dialog. Example: if the case uses
    ''' "Plaintiff" and "Witness" and the target offers "PLAINTIFF" and "Respondent", Plaintiff
    ''' matches, Witness stays blank, and the dialog opens. A Nothing case always passes.
    ''' </summary>
    Private Function CheckForCasePartyTypeMismatch(ByVal caseTypeID As Integer) As Boolean
        Dim passedCheck As Boolean = True

        If _case IsNot Nothing Then

            Dim currentCasePartyTypes As New SortedList(Of String, String)

            Dim cptList As List(Of cCasePartyType) = Nothing
            ' The current party types come from the case's own case type if it has any. Otherwise
            ' they come from the court type's generic entries, those with CaseTypeID 0.
            If _case.CaseTypeID > 0 AndAlso _case.CaseType.CasePartyTypes.Count > 0 Then
                cptList = _case.CaseType.CasePartyTypes.OrderBy(Function(x) x.CasePartyType).ToList
            Else
                cptList = _case.CourtType.CasePartyTypes.Where(Function(x) x.CaseTypeID = 0).OrderBy(Function(x) x.CasePartyType).ToList
            End If

            For Each itm As cCasePartyType In cptList
                ' Only types actually held by a party on the case become keys, each with an empty
                ' value meaning "not yet matched".
                If _case.CaseParties.FirstOrDefault(Function(x) x.CasePartyType = itm.CasePartyType) IsNot Nothing Then
                    currentCasePartyTypes.Add(itm.CasePartyType, "")
                End If
            Next

            ' This clears only the local copy made by ToList, so the source collections are
            ' untouched.
            cptList.Clear()

            ' The target list is the chosen case type's party types if it has any, else all of the
            ' new court type's party types. If neither applies, the cleared empty list remains and
            ' every current type counts as a mismatch.
            If caseTypeID > 0 AndAlso CourtGlobal.Globals.CaseTypes.Contains(caseTypeID) AndAlso CourtGlobal.Globals.CaseTypes.Item(caseTypeID).CasePartyTypes.Count > 0 Then
                cptList = CourtGlobal.Globals.CaseTypes.Item(caseTypeID).CasePartyTypes.ToList
            ElseIf _courtType IsNot Nothing Then
                cptList = _courtType.CasePartyTypes.ToList
            End If


            Dim existingPartyType As String = String.Empty
            Dim compPartyType As String = String.Empty

            ' Indexed access is used because assigning a value during a For Each over this
            ' SortedList would invalidate its enumerator.
            For i As Integer = 0 To currentCasePartyTypes.Keys.Count - 1
                Dim pt As KeyValuePair(Of String, String) = currentCasePartyTypes.ElementAt(i)
                existingPartyType = pt.Key
                For j As Integer = 0 To cptList.Count - 1
                    compPartyType = cptList.ElementAt(j).CasePartyType
                    If existingPartyType.Trim.ToLower = compPartyType.Trim.ToLower Then
                        ' Stores the target's own spelling, so matched entries carry the name the
                        ' new case uses.
                        currentCasePartyTypes(existingPartyType) = compPartyType
                        Exit For
                    End If
                Next
            Next

            Dim mismatch As Boolean = False
            For Each itm As String In currentCasePartyTypes.Keys
                If currentCasePartyTypes.Item(itm) = String.Empty Then
                    mismatch = True
                    Exit For
                End If
            Next

            If mismatch Then
                ' The dialog receives the partly filled map plus only the active target types; its
                ' Mapping result replaces CasePartyTypeMapping.
                Using frmMap As New frmMapCasePartyTypes(currentCasePartyTypes, cptList.Where(Function(x) x.Active).Select(Function(x) x.CasePartyType).ToList)
                    If frmMap.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        passedCheck = True
                        Me.CasePartyTypeMapping = frmMap.Mapping
                    Else
                        passedCheck = False
                    End If
                End Using
            End If

        End If

        Return passedCheck
    End Function

    ''' <summary>
    ''' Only "Case Transfer" events are handled. The bar takes its maximum and value directly from
    ''' the event.
    ''' </summary>
    Private Sub _case_PercentDoneNotification(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.PercentDoneNotificationEventArgs) Handles _case.PercentDoneNotification
        If e.Name = "Case Transfer" Then
            pb.Maximum = e.ProgressMax
            pb.Value = e.Progress

            ' The Tag is a step number. Step n gives item n-2 image 2 and item n-1 image 1; for
            ' example, Tag 3 sets item 1 to image 2 and item 2 to image 1. Step 1 only sets item
            ' 0, step 7 only finishes item 5, and step 8 changes nothing, so the list needs at
            ' least six items.
            Select Case CIntFromObj(e.Tag)
                Case 1
                    lvTransfer.Items.Item(0).ImageIndex = 1
                Case 2
                    lvTransfer.Items.Item(0).ImageIndex = 2
                    lvTransfer.Items.Item(1).ImageIndex = 1
                Case 3
                    lvTransfer.Items.Item(1).ImageIndex = 2
                    lvTransfer.Items.Item(2).ImageIndex = 1
                Case 4
                    lvTransfer.Items.Item(2).ImageIndex = 2
                    lvTransfer.Items.Item(3).ImageIndex = 1
                Case 5
                    lvTransfer.Items.Item(3).ImageIndex = 2
                    lvTransfer.Items.Item(4).ImageIndex = 1
                Case 6
                    lvTransfer.Items.Item(4).ImageIndex = 2
                    lvTransfer.Items.Item(5).ImageIndex = 1
                Case 7
                    lvTransfer.Items.Item(5).ImageIndex = 2
                Case 8
                    'Nothing to do here
            End Select

            ' Pumps pending window messages so the bar and icons repaint while the transfer is
            ' still running.
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

#End Region

#Region " GRID FXNS "

    Private Sub LoadGrids()
        'get charges for case
        'get dockets for case

        LoadCharges()
        LoadDockets()
    End Sub

    Private Sub LoadCharges()
        ' Keeps only the header row before adding one row per charge, so data rows start at index
        ' 1.
        fgCharges.Rows.Count = 1
        For i As Integer = 0 To _case.CaseCharges.Count - 1
            Dim charge As cCaseCharge = _case.CaseCharges.Items(i)
            With fgCharges.Rows.Add
                ' The charge ID is kept in UserData; SelectCharge and SelectAllChargesOrClear read
                ' it back from there.
                .UserData = charge.CaseChargeID
                .Item("ChargeSummary") = charge.SummaryTextWithCount
            End With
        Next
    End Sub

    Private Sub LoadDockets()
        fgDockets.Rows.Count = 1
        ' Dockets are bound newest first, with ties on date ordered by descending sequence number.
        fgDockets.DataSource = (From x In _case.CaseDockets Order By x.DocketDate Descending).ThenByDescending(Function(x) x.DocketSequenceNumber).ToList

    End Sub

    ''' <summary>
    ''' Adds or removes the edited row's charge ID, then re-derives the select-all box from the
    ''' rows.
    ''' </summary>
    Private Sub SelectCharge(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        Dim row As C1.Win.C1FlexGrid.Row = fgCharges.Rows(e.Row)

        If Convert.ToBoolean(row.Item("Select")) Then
            _selectedCharges.Add(Convert.ToInt32(row.UserData))
        Else
            _selectedCharges.Remove(Convert.ToInt32(row.UserData))
        End If

        ' Clearing _unCheckAllCharges before unticking the box makes SelectAllChargesOrClear leave
        ' the other rows ticked.
        If _allCharges Then
            _unCheckAllCharges = False
            _allCharges = False
            chkCharges.Checked = False
        Else
            chkCharges.Checked = False

        End If

        ' select all deselect all 
        Dim isChecked As Boolean = False
        ' The box ends up ticked only if every data row is ticked; with no data rows it stays
        ' unticked.
        For i As Integer = 1 To fgCharges.Rows.Count - 1
            row = fgCharges.Rows(i)
            If Convert.ToBoolean(row.Item("Select")) Then
                isChecked = True
            Else
                isChecked = False
                Exit For
            End If
        Next i
        ' Ticking the box here re-enters SelectAllChargesOrClear, which sets both flags True again
        ' and finds every ID already in the list.
        chkCharges.Checked = isChecked

    End Sub

    ''' <summary>
    ''' Same logic as SelectCharge, keyed by the bound CaseDocketID column instead of UserData.
    ''' </summary>
    Private Sub SelectDocket(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDockets.AfterEdit
        Dim row As C1.Win.C1FlexGrid.Row = fgDockets.Rows(e.Row)

        If Convert.ToBoolean(row.Item("Select")) Then
            _selectedDockets.Add(Convert.ToInt32(row.Item("CaseDocketID")))
        Else
            _selectedDockets.Remove(Convert.ToInt32(row.Item("CaseDocketID")))
        End If

        If _allDockets Then
            _unCheckAllDockets = False
            _allDockets = False
            chkDockets.Checked = False
        Else
            chkDockets.Checked = False
        End If

        ' select all deselect all 
        Dim isChecked As Boolean = False
        For i As Integer = 1 To fgDockets.Rows.Count - 1
            row = fgDockets.Rows(i)
            If Convert.ToBoolean(row.Item("Select")) Then
                isChecked = True
            Else
                isChecked = False
                Exit For
            End If
        Next i
        chkDockets.Checked = isChecked


    End Sub

    ''' <summary>
    ''' Ticking selects every row and adds each missing ID once. Unticking clears all rows only when
    ''' the box was unticked directly, not by a row edit.
    ''' </summary>
    Private Sub SelectAllChargesOrClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCharges.CheckedChanged
        If _loading Then Return

        If chkCharges.Checked Then
            _allCharges = True
            _unCheckAllCharges = True
        Else
            _allCharges = False
        End If

        If chkCharges.Checked Then
            For i As Integer = 1 To fgCharges.Rows.Count - 1
                Dim row As C1.Win.C1FlexGrid.Row = fgCharges.Rows(i)
                row.Item("Select") = True

                Dim chargeID As Integer = Convert.ToInt32(row.UserData)
                If Not _selectedCharges.Contains(chargeID) Then
                    _selectedCharges.Add(chargeID)
                End If
            Next
        Else
            If _unCheckAllCharges Then
                For i As Integer = 1 To fgCharges.Rows.Count - 1
                    Dim row As C1.Win.C1FlexGrid.Row = fgCharges.Rows(i)
                    row.Item("Select") = False
                    _selectedCharges.Remove(Convert.ToInt32(row.UserData))
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SelectAllChargesOrClear for the docket grid and _selectedDockets, reading IDs from
    ''' the CaseDocketID column.
    ''' </summary>
    Private Sub SelectAllDocketsOrClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDockets.CheckedChanged
        If _loading Then Return

        If chkDockets.Checked Then
            _allDockets = True
            _unCheckAllDockets = True
        Else
            _allDockets = False
        End If

        If chkDockets.Checked Then
            For i As Integer = 1 To fgDockets.Rows.Count - 1
                Dim row As C1.Win.C1FlexGrid.Row = fgDockets.Rows(i)
                row.Item("Select") = True

                Dim docketID As Integer = Convert.ToInt32(row.Item("CaseDocketID"))
                If Not _selectedDockets.Contains(docketID) Then
                    _selectedDockets.Add(docketID)
                End If
            Next
        Else
            If _unCheckAllDockets Then
                For i As Integer = 1 To fgDockets.Rows.Count - 1
                    Dim row As C1.Win.C1FlexGrid.Row = fgDockets.Rows(i)
                    row.Item("Select") = False
                    _selectedDockets.Remove(Convert.ToInt32(row.Item("CaseDocketID")))
                Next
            End If
        End If
    End Sub

#End Region

End Class
