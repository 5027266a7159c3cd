' Shows a modal dialog that copies an existing case into a new case under a chosen court type, and
' lets the user pick which charges, dockets, parties, bonds and warrants go with it. The
' constructor binds the lookup combos and fills five grids from the source case. Row ticks and the
' header checkboxes keep five ID lists in step. Picking a court type reloads the judge, case type
' and branch choices. OK checks that the party types fit, may ask for a case number, then calls
' CopyCase while the source case's progress events drive the bar and the step list. The new case
' is exposed through NewCaseID and disposed with the form.
Imports FENRIZA.Court.Business

Public Class frmCopyCase
    ''' <summary>
    ''' Set only by the court type combo handler and cleared by Cancel; btnOk refuses to copy while
    ''' it is Nothing.
    ''' </summary>
    Private _courtType As cCourtType
    ''' <summary>
    ''' The chosen judge, which may be the "N/A" placeholder whose PartyID is 0; in that case no
    ''' judge is passed to the copy.
    ''' </summary>
    Private _judge As cPartyJudge
    ''' <summary>
    ''' The source case. It is declared WithEvents so that its PercentDoneNotification drives the
    ''' progress display while CopyCase runs.
    ''' </summary>
    Private WithEvents _case As cCase
    ''' <summary>
    ''' Holds the case returned by CopyCase. It stays Nothing unless the copy succeeds, and this
    ''' form owns it and disposes it.
    ''' </summary>
    Private _newCase As cCase
    ''' <summary>
    ''' While True, the five SelectAll handlers do nothing, so CheckedChanged events raised during
    ''' construction cannot touch the grids or the ID lists.
    ''' </summary>
    Private _loading As Boolean = False
#Region " Windows Controls "
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The order of steps matters: the grids must be filled before _loading is cleared, and the
    ''' SelectAll handlers must run after that so each grid matches its header checkbox.
    ''' </summary>
    Public Sub New(ByVal pcCase As cCase)
        MyBase.New()
        _loading = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Each grid is styled and enabled so the user can tick rows in its Select column.
        SetGridColors(fgCharges, "")
        SetGridColors(fgDockets, "")
        SetGridColors(fgParties, "")
        SetGridColors(fgBonds, "")
        SetGridColors(fgWarrants, "")
        fgCharges.Enabled = True
        fgDockets.Enabled = True
        fgParties.Enabled = True
        fgBonds.Enabled = True
        fgWarrants.Enabled = True
        ' Add any initialization after the InitializeComponent() call.
        lblBranch.Visible = False
        ' Branch controls stay hidden until a court type with UseBranch is chosen.
        cboBranch.Visible = False

        _case = pcCase
        Try
            ' Binding and resetting the combo raises SelectedIndexChanged; this flag makes that
            ' handler skip the events, so _courtType stays Nothing until the user picks a court
            ' type.
            loadingCourttypes = True
            Globals.CourtTypes.Sort("CourtType")
            cboCourtType.ValueMember = "CourtTypeID"
            cboCourtType.DisplayMember = "ComboBoxDisplayMember"
            cboCourtType.DataSource = Globals.CourtTypes
            ' Index -1 leaves no court type selected, which btnOk requires the user to fix before
            ' copying.
            cboCourtType.SelectedIndex = -1
        Finally
            loadingCourttypes = False
        End Try

        ' This global binding is a hidden placeholder; the court type handler later rebinds the
        ' combo to that court type's case types.
        Globals.CaseTypes.Sort("LastLetter")
        cboCaseType.ValueMember = "CaseTypeID"
        cboCaseType.DisplayMember = "ComboBoxDisplayMember"
        cboCaseType.DataSource = Globals.CaseTypes
        cboCaseType.Visible = False

        ' Only the display and value members are set here; the data source is bound once a court
        ' type with judges is chosen.
        cboJudge.DisplayMember = "DisplayName"
        cboJudge.ValueMember = "PartyID"
        cboJudge.Enabled = True

        LoadGrids()

        pb.Value = 0
        lvCopy.BackColor = Color.White

        _loading = False

        ' With _loading now False, each call applies the header checkbox's current state to its
        ' grid. An unticked header clears every row, because the _unCheckAll flags start True.
        Call SelectAllChargesOrClear(Me, EventArgs.Empty)
        Call SelectAllDocketsOrClear(Me, EventArgs.Empty)
        Call SelectAllPartiesOrClear(Me, EventArgs.Empty)
        Call SelectAllBondsOrClear(Me, EventArgs.Empty)
        Call SelectAllWarrantsOrClear(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "Form Load/Close"

    ''' <summary>
    ''' Read by cboCourtType_SelectedIndexChanged to ignore the events raised while the constructor
    ''' binds the combo.
    ''' </summary>
    Private Property loadingCourttypes As Boolean = False

    ''' <summary>
    ''' Only meaningful after the dialog returned OK, since _newCase is set only when CopyCase
    ''' returns a case.
    ''' </summary>
    Public ReadOnly Property NewCaseID() As Integer
        Get
            Return _newCase.CaseID
        End Get
    End Property

    ''' <summary>
    ''' Switches the application-wide wait cursor off once the dialog is on screen.
    ''' </summary>
    Private Sub frmCopyCase_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Only the case created here is disposed; the source case from the constructor is just
    ''' dereferenced, because it belongs to the caller.
    ''' </summary>
    Private Sub frmCopyCase_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        _case = Nothing
        If _newCase IsNot Nothing Then
            _newCase.Dispose()
            _newCase = Nothing
        End If
    End Sub
#End Region

#Region "Form Control Events"

    ''' <summary>
    ''' Rebuilds the judge, case type and branch choices for the newly picked court type. Any
    ''' exception, including a Nothing SelectedItem, ends up in the Catch, which disables the judge
    ''' combo.
    ''' </summary>
    Private Sub cboCourtType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboCourtType.SelectedIndexChanged
        If Not loadingCourttypes Then
            _courtType = CType(Me.cboCourtType.SelectedItem, cCourtType)

            Try
                ' When the court type has judges, the active judge list is bound with an "N/A"
                ' entry at the front so the user can choose no judge (PartyID 0).
                If _courtType.Judges.Count() > 0 Then
                    ' SuppressDirty keeps these in-memory placeholder objects from being marked as
                    ' changed.
                    Dim partyJudge As New cPartyJudge(Nothing, Nothing) With {.SuppressDirty = True,
                                                                              .PartyID = 0}
                    Dim partyName As New cPartyName(Nothing, Nothing) With {.SuppressDirty = True,
                                                                   .LastOrBusinessName = "N/A",
                                                                   .PartyNameID = 0}
                    partyJudge.PartyNames.Add(partyName)

                    Dim newJudges As cPartyJudges = Globals.PartyJudges_Active

                    Try
                        ' The placeholder is inserted only when this lookup finds an entry with a
                        ' positive PartyID. A failed lookup is logged without showing a message,
                        ' and the list is bound unchanged.
                        If newJudges.Items.Item(partyJudge.ID).PartyID > 0 Then
                            newJudges.Insert(0, partyJudge)
                        End If
                    Catch ex As Exception
                        LogMessage(ex.Message, ex, Diagnostics.TraceEventType.Error, False)
                    End Try

                    cboJudge.DataSource = newJudges
                    cboJudge.Enabled = True
                Else
                    ' With no judges there is nothing to bind, so the combo shows a fixed text and
                    ' _judge is cleared; the copy then gets judge ID 0.
                    _judge = Nothing
                    cboJudge.Text = "NO JUDGES ASSIGNED"
                    cboJudge.Enabled = False
                End If

                ' The court type's own case types are offered, and the first is preselected so
                ' btnOk gets a real caseTypeID.
                If _courtType.CaseTypes.Count() > 0 Then
                    Me.cboCaseType.ValueMember = "CaseTypeID"
                    Me.cboCaseType.DisplayMember = "CaseType"
                    _courtType.CaseTypes.Sort("CaseType")
                    Me.cboCaseType.DataSource = _courtType.CaseTypes
                    Me.cboCaseType.SelectedIndex = 0
                    lblCaseType.Visible = True
                    cboCaseType.Visible = True
                Else
                    ' Without court-specific case types, the combo is hidden and index -1 makes
                    ' btnOk pass caseTypeID 0.
                    Me.cboCaseType.ValueMember = "CaseTypeID"
                    Me.cboCaseType.DisplayMember = "CaseType"
                    Me.cboCaseType.DataSource = Globals.CaseTypes
                    Me.cboCaseType.SelectedIndex = -1
                    lblCaseType.Visible = False
                    cboCaseType.Visible = False
                End If

                If _courtType.UseBranch Then
                    Me.cboBranch.ValueMember = "CountyBranchID"
                    Me.cboBranch.DisplayMember = "CountyBranchCode"
                    Me.cboBranch.DataSource = Globals.CountyBranches
                    ' The branch starts unselected even when branches are in use, so
                    ' newCountyBranchID stays 0 unless the user picks one.
                    Me.cboBranch.SelectedIndex = -1
                    lblBranch.Visible = True
                    cboBranch.Visible = True
                Else
                    ' A branch left over from a previous court type is cleared so it is not
                    ' carried into the copy.
                    Me.cboBranch.SelectedIndex = -1
                    lblBranch.Visible = False
                    cboBranch.Visible = False
                End If

            Catch ex As Exception
                ' Reached on any failure above, after the judge, case type or branch setup may
                ' have been partly applied.
                cboJudge.Text = "NO JUDGES ASSIGNED"
                cboJudge.Enabled = False

            End Try
        End If
    End Sub

    ''' <summary>
    ''' SelectedItem can be the "N/A" placeholder; btnOk turns its PartyID of 0 into judge ID 0.
    ''' </summary>
    Private Sub cboJudge_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboJudge.SelectedIndexChanged
        _judge = CType(Me.cboJudge.SelectedItem, cPartyJudge)

    End Sub

    ''' <summary>
    ''' Clears the picks and closes with Cancel; no copy is attempted.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        _courtType = Nothing
        _judge = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the input, maps party types if needed, gets a case number when the court type does
    ''' not assign one, then runs CopyCase and sets DialogResult from its result. The form closes at
    ''' the end on every path that gets past the early Exit Subs.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Dim judgeID As Integer
        ' Without a court type there is nothing to copy into, so the dialog stays open.
        If _courtType Is Nothing Then
            MessageBox.Show("Please select a courttype.", "No CourtType Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' Both buttons are disabled to block a second click while the copy runs. Each early
            ' exit below turns them back on.
            btnOk.Enabled = False
            btnCancel.Enabled = False

            ' The global auto-docketing flags are saved before any change, so the Finally block
            ' can restore them.
            Dim oldAuto As Boolean = Globals.AutoDocketing
            Dim oldEnable As Boolean = Globals.EnableAutoDocketing

            Try
                If Not _case Is Nothing Then
                    If Not _judge Is Nothing Then
                        ' judgeID defaults to 0. A judge with PartyID -1 or lower is ignored,
                        ' while the placeholder's 0 is passed as is.
                        If _judge.PartyID > -1 Then
                            judgeID = _judge.PartyID
                        End If
                    End If

                    ' 0 means no case type; this happens when the case type combo is hidden at
                    ' index -1.
                    Dim caseTypeID As Integer = 0
                    If cboCaseType.SelectedIndex >= 0 Then
                        caseTypeID = CInt(Me.cboCaseType.SelectedValue)
                    End If

                    ' Returns False only when a party type mapping was needed and the user
                    ' cancelled the mapping dialog.
                    If Not CheckForCasePartyTypeMismatch(caseTypeID) Then
                        btnOk.Enabled = True
                        btnCancel.Enabled = True
                        Exit Sub
                    End If

                    System.Windows.Forms.Application.UseWaitCursor = True
                    ' Auto-docketing is switched off globally only for the length of this copy;
                    ' the Finally block puts it back.
                    If SuppressAutoDocketsCheckBox.Checked Then
                        Globals.EnableAutoDocketing = False
                        Globals.AutoDocketing = False
                    End If

                    Dim newCaseSeqNum As Integer = 0
                    Dim newCaseOpenYear As Integer = 0
                    ' Court types that do not assign case numbers automatically need the user to
                    ' enter one. The wait cursor is turned off around that dialog so it can be
                    ' used.
                    If (_courtType IsNot Nothing AndAlso Not _courtType.AutoAssignCaseNumber) Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        ' The dialog is seeded with the source case's branch, year, case type and
                        ' ID. Only its sequence number and open year are used from here on.
                        Using f As frmEditCaseNumber = New frmEditCaseNumber(_courtType.CourtTypeID, _case.CountyBranchID, _case.CaseOpenYear, _case.CaseTypeID, _case.CaseID)
                            Dim dr As DialogResult = f.ShowDialog()
                            ' A result other than OK or Cancel leaves both values at 0 and the
                            ' copy goes ahead.
                            If dr = System.Windows.Forms.DialogResult.OK Then
                                newCaseSeqNum = f.TempCase.CaseSequenceNumber
                                newCaseOpenYear = f.TempCase.CaseOpenYear
                            ElseIf dr = System.Windows.Forms.DialogResult.Cancel Then
                                btnOk.Enabled = True
                                btnCancel.Enabled = True
                                Exit Sub
                            End If
                        End Using
                        System.Windows.Forms.Application.UseWaitCursor = True
                    End If

                    ' 0 means no branch; this is the case when the branch combo is hidden or
                    ' unselected.
                    Dim newCountyBranchID As Integer = 0
                    If cboBranch.SelectedIndex >= 0 Then
                        newCountyBranchID = FENRIZALib.Conversion.CIntFromObj(cboBranch.SelectedValue)
                    End If

                    ' The five ID lists come from the grid selections. CasePartyTypeMapping is
                    ' Nothing unless the mapping dialog was accepted.
                    _newCase = _case.CopyCase(_courtType.CourtTypeID, judgeID, _selectedCharges, _selectedDockets, _selectedParties, _selectedBonds, _selectedWarrants, caseTypeID, SuppressAutoDocketsCheckBox.Checked, newCaseSeqNum, CasePartyTypeMapping, newCountyBranchID, newCaseOpenYear)

                End If

                ' A Nothing result is reported as the case already belonging to this court type.
                ' This also happens when _case is Nothing, because CopyCase is then never called.
                If (_newCase Is Nothing) Then
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Call DisplayCourtException("Case Copying Error", "Case already belongs to this Court Type, cannot complete copying.", Business.CourtException.MessageType.Warning)
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                End If
            Catch ex As Exception
                ShowError(ex, "")
                btnCancel.Enabled = True
            Finally
                ' Runs on success, failure and the early exits inside the Try, so the cursor and
                ' the global auto-docketing flags are always restored.
                System.Windows.Forms.Application.UseWaitCursor = False
                If SuppressAutoDocketsCheckBox.Checked Then
                    Globals.EnableAutoDocketing = oldEnable
                    Globals.AutoDocketing = oldAuto
                End If
            End Try
        End If
        Me.Close()
    End Sub

#End Region

#Region "Copy Progress Update"

    ''' <summary>
    ''' Maps each party type used by the source case to a party type of the target. It is passed to
    ''' CopyCase and is Nothing when no mapping was needed.
    ''' </summary>
    Private Property CasePartyTypeMapping As SortedList(Of String, String) = Nothing

    ''' <summary>
    ''' Decides whether the source case's party types exist in the target court or case type. It
    ''' shows the mapping dialog only when at least one used type has no match, and returns False
    ''' only if that dialog is cancelled.
    ''' </summary>
    Private Function CheckForCasePartyTypeMismatch(ByVal caseTypeID As Integer) As Boolean
        Dim result As Boolean = True
        If _case IsNot Nothing Then
            Dim caseMapping As New SortedList(Of String, String)
            Dim casePartyTypes As List(Of cCasePartyType) = Nothing
            ' Source types come from the case's own case type when it defines any; otherwise the
            ' court-level types not tied to a case type (CaseTypeID 0) are used.
            If _case.CaseTypeID > 0 AndAlso _case.CaseType.CasePartyTypes.Count() > 0 Then
                casePartyTypes = (From x In _case.CaseType.CasePartyTypes
                                  Order By x.CasePartyType).ToList
            Else
                casePartyTypes = (From x In _case.CourtType.CasePartyTypes
                                  Where x.CaseTypeID = 0
                                  Order By x.CasePartyType).ToList
            End If

            Dim casePartyType As cCasePartyType = Nothing
            ' Only types that some party on the source case actually has become keys, each
            ' starting with an empty value, which means unmatched.
            For i As Integer = 0 To casePartyTypes.Count - 1
                casePartyType = casePartyTypes.ElementAt(i)
                If (From cp In _case.CaseParties
                    Where cp.CasePartyType = casePartyType.CasePartyType).FirstOrDefault IsNot Nothing Then
                    caseMapping.Add(casePartyType.CasePartyType, "")
                End If
            Next
            casePartyTypes.Clear()

            ' Target types come from the chosen case type when it is known globally and defines
            ' some; otherwise the new court type's types are used. If neither applies, the cleared
            ' list is kept, so every key stays unmatched.
            If caseTypeID > 0 AndAlso Globals.CaseTypes.Contains(caseTypeID) AndAlso Globals.CaseTypes.Item(caseTypeID).CasePartyTypes.Count() > 0 Then
                casePartyTypes = Globals.CaseTypes.Item(caseTypeID).CasePartyTypes.ToList
            ElseIf _courtType IsNot Nothing Then
                casePartyTypes = _courtType.CasePartyTypes.ToList
            End If

            'quick preliminary check:
            'no need to show selection screen, allow immediately if the existing case party types are in the new case
            Dim mapKey As String = String.Empty
            Dim mapValue As String = String.Empty
            ' Example: source keys "Defendant" and "Plaintiff", target types "defendant " and
            ' "Victim". The trimmed, lower-case compare maps "Defendant" to "defendant ", keeping
            ' the target's spelling, while "Plaintiff" stays empty, so the dialog is shown.
            For i As Integer = 0 To caseMapping.Keys.Count - 1
                Dim map As KeyValuePair(Of String, String) = caseMapping.ElementAt(i)
                mapKey = map.Key
                For j As Integer = 0 To casePartyTypes.Count - 1
                    mapValue = casePartyTypes.ElementAt(j).CasePartyType
                    If mapKey.Trim.ToLower = mapValue.Trim.ToLower Then
                        caseMapping(mapKey) = mapValue
                        Exit For
                    End If
                Next
            Next


            ' One unmatched key is enough to require the mapping dialog.
            Dim needsMapping As Boolean = False
            'new courttype does not have the case party type, so the old courttype case party type remains in the copy
            For Each existingCasePartyType As String In caseMapping.Keys
                If caseMapping.Item(existingCasePartyType) = String.Empty Then
                    'if the not existing case party type is has no matching new case party type then mapping
                    needsMapping = True
                    Exit For
                End If
            Next

            ' The dialog offers only active target types, sorted by name. CasePartyTypeMapping is
            ' set only when the user accepts; when no mapping is needed it is left as Nothing.
            Me.CasePartyTypeMapping = Nothing
            If needsMapping Then
                Using frm As New frmMapCasePartyTypes(caseMapping, (From x In casePartyTypes
                                                                    Where x.Active
                                                                    Order By x.CasePartyType Select partyTypeName = x.CasePartyType).ToList)
                    ' On OK the dialog's Mapping replaces the partial caseMapping built here.
                    If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        result = True
                        Me.CasePartyTypeMapping = frm.Mapping
                    Else
                        result = False
                    End If
                End Using
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Handles progress reports from the source case, reacting only to those named "Copy Case".
    ''' </summary>
    Private Sub _case_PercentDoneNotification(ByVal sender As Object, ByVal e As SharedRemoting.PercentDoneNotificationEventArgs) Handles _case.PercentDoneNotification
        If e.Name = "Copy Case" Then
            pb.Maximum = e.ProgressMax
            pb.Value = e.Progress
            ' Tag is the step number. Step n marks list item n-1 as in progress (image 1) and item
            ' n-2 as done (image 2). For example, Tag 3 marks item 1 done and item 2 in progress.
            ' Step 7 only marks item 5 done, and step 8 changes nothing, so the list needs at
            ' least six items.
            Select Case FENRIZALib.Conversion.CIntFromObj(e.Tag)
                Case 1
                    lvCopy.Items(0).ImageIndex = 1
                Case 2
                    lvCopy.Items(0).ImageIndex = 2
                    lvCopy.Items(1).ImageIndex = 1
                Case 3
                    lvCopy.Items(1).ImageIndex = 2
                    lvCopy.Items(2).ImageIndex = 1
                Case 4
                    lvCopy.Items(2).ImageIndex = 2
                    lvCopy.Items(3).ImageIndex = 1
                Case 5
                    lvCopy.Items(3).ImageIndex = 2
                    lvCopy.Items(4).ImageIndex = 1
                Case 6
                    lvCopy.Items(4).ImageIndex = 2
                    lvCopy.Items(5).ImageIndex = 1
                Case 7
                    lvCopy.Items(5).ImageIndex = 2
                Case 8

            End Select
            ' Lets pending window messages run so the bar and the list redraw while the copy is
            ' still under way.
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

#End Region

#Region "Populate Grid"

    ''' <summary>
    ''' IDs of the ticked rows in each grid, passed to CopyCase. Charges use the row's UserData; the
    ''' other grids use the ID column of the bound object.
    ''' </summary>
    Dim _selectedCharges As New List(Of Integer),
    _selectedDockets As New List(Of Integer),
    _selectedParties As New List(Of Integer),
    _selectedBonds As New List(Of Integer),
    _selectedWarrants As New List(Of Integer)

    Private Sub LoadGrids()
        LoadCharges()
        LoadDockets()
        LoadParties()
        LoadBonds()
        LoadWarrants()

    End Sub

    ''' <summary>
    ''' Charges are added row by row, with the CaseChargeID kept in UserData, instead of being bound
    ''' like the other grids.
    ''' </summary>
    Private Sub LoadCharges()
        Dim rndx As Integer
        Dim charge As cCaseCharge
        ' Setting the count to 1 keeps only the header row, so reloading does not pile up rows.
        fgCharges.Rows.Count = 1
        For rndx = 0 To _case.CaseCharges.Count() - 1
            charge = _case.CaseCharges.Items(rndx)

            With fgCharges.Rows.Add()
                .UserData = charge.CaseChargeID
                .Item("ChargeSummary") = charge.SummaryTextWithCount
            End With
        Next

    End Sub

    Private Sub LoadDockets()
        fgDockets.Rows.Count = 1
        ' Newest dockets come first; a higher sequence number breaks ties on the same date.
        fgDockets.DataSource = (From x In _case.CaseDockets
                               Order By x.DocketDate Descending, x.DocketSequenceNumber Descending).ToList

    End Sub

    Private Sub LoadParties()
        fgParties.Rows.Count = 1

        ' Sorted by party type description and then display name, both descending.
        fgParties.DataSource = (From x In _case.CaseParties
                                   Order By x.CasePartyTypeDescription Descending, x.DisplayName Descending).ToList

    End Sub

    Private Sub LoadBonds()
        fgBonds.Rows.Count = 1
        fgBonds.DataSource = (From x In _case.CaseBonds
                               Order By x.BondNumber Descending, x.BondStatus Descending).ToList

    End Sub

    Private Sub LoadWarrants()

        fgWarrants.Rows.Count = 1

        ' The warrants grid shows the case's process actions, with the most recent issue date
        ' first.
        fgWarrants.DataSource = (From x In _case.CaseProcessActions
                                       Order By x.IssueDate Descending, x.ProcessActionReasonCode Descending).ToList

    End Sub
#End Region

#Region "Select Grid Item"

    ''' <summary>
    ''' Keeps _selectedCharges in step with a row's Select cell after an edit, then sets the header
    ''' checkbox to show whether every row is ticked.
    ''' </summary>
    Private Sub SelectCharge(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        Dim r As C1.Win.C1FlexGrid.Row = fgCharges.Rows(e.Row)
        If Convert.ToBoolean(r.Item("Select")) Then
            _selectedCharges.Add(Convert.ToInt32(r.UserData))
        Else
            _selectedCharges.Remove(Convert.ToInt32(r.UserData))
        End If

        ' Example: all three rows are ticked and so is the header. The user unticks row 2. Its ID
        ' is removed, and _unCheckAllCharges becomes False, so unticking the header here does not
        ' clear the other rows. The loop then stops at row 2 and the header stays unticked.
        If _allCharges Then
            _unCheckAllCharges = False
            _allCharges = False
            chkCharges.Checked = False
        Else
            chkCharges.Checked = False
        End If

        Dim check As Boolean = False
        ' The header box ends up ticked only if every data row is ticked, and with no data rows
        ' check stays False. Ticking it raises CheckedChanged, which marks every row and adds each
        ' row's ID not yet listed to _selectedCharges.
        For i As Integer = 1 To fgCharges.Rows.Count - 1
            r = fgCharges.Rows(i)
            If Convert.ToBoolean(r.Item("Select")) Then
                check = True
            Else
                check = False
                Exit For
            End If
        Next

        chkCharges.Checked = check
    End Sub

    ''' <summary>
    ''' Same as SelectCharge, keyed by the bound CaseDocketID column.
    ''' </summary>
    Private Sub SelectDocket(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDockets.AfterEdit
        Dim r As C1.Win.C1FlexGrid.Row = fgDockets.Rows(e.Row)
        If Convert.ToBoolean(r.Item("Select")) Then
            _selectedDockets.Add(Convert.ToInt32(r.Item("CaseDocketID")))
        Else
            _selectedDockets.Remove(Convert.ToInt32(r.Item("CaseDocketID")))
        End If

        ' Clearing _unCheckAllDockets first keeps the header untick below from clearing every
        ' other docket row.
        If _allDockets Then
            _unCheckAllDockets = False
            _allDockets = False
            chkDockets.Checked = False
        Else
            chkDockets.Checked = False
        End If

        Dim check As Boolean = False
        For i As Integer = 1 To fgDockets.Rows.Count - 1
            r = fgDockets.Rows(i)
            If Convert.ToBoolean(r.Item("Select")) Then
                check = True
            Else
                check = False
                Exit For
            End If
        Next
        ' Ticking the header here raises SelectAllDocketsOrClear, which marks every row and adds
        ' any missing IDs.
        chkDockets.Checked = check
    End Sub

    ''' <summary>
    ''' Same as SelectCharge, keyed by the bound CasePartyID column.
    ''' </summary>
    Private Sub SelectParty(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.AfterEdit
        Dim r As C1.Win.C1FlexGrid.Row = fgParties.Rows(e.Row)
        If Convert.ToBoolean(r.Item("Select")) Then
            _selectedParties.Add(Convert.ToInt32(r.Item("CasePartyID")))
        Else
            _selectedParties.Remove(Convert.ToInt32(r.Item("CasePartyID")))
        End If

        ' Clearing _unCheckAllParties first keeps the header untick below from wiping the other
        ' party rows.
        If _allParties Then
            _unCheckAllParties = False
            _allParties = False
            chkParties.Checked = False
        Else
            chkParties.Checked = False
        End If

        Dim check As Boolean = False
        For i As Integer = 1 To fgParties.Rows.Count - 1
            r = fgParties.Rows(i)
            If Convert.ToBoolean(r.Item("Select")) Then
                check = True
            Else
                check = False
                Exit For
            End If
        Next
        chkParties.Checked = check
    End Sub

    ''' <summary>
    ''' Same as SelectCharge, keyed by the bound CaseBondID column.
    ''' </summary>
    Private Sub SelectBond(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgBonds.AfterEdit
        Dim r As C1.Win.C1FlexGrid.Row = fgBonds.Rows(e.Row)
        If Convert.ToBoolean(r.Item("Select")) Then
            _selectedBonds.Add(Convert.ToInt32(r.Item("CaseBondID")))
        Else
            _selectedBonds.Remove(Convert.ToInt32(r.Item("CaseBondID")))
        End If

        ' Clearing _unCheckAllBonds first keeps the header untick below from wiping the other bond
        ' rows.
        If _allBonds Then
            _unCheckAllBonds = False
            _allBonds = False
            chkBonds.Checked = False
        Else
            chkBonds.Checked = False
        End If

        Dim check As Boolean = False
        For i As Integer = 1 To fgBonds.Rows.Count - 1
            r = fgBonds.Rows(i)
            If Convert.ToBoolean(r.Item("Select")) Then
                check = True
            Else
                check = False
                Exit For
            End If
        Next
        chkBonds.Checked = check
    End Sub

    ''' <summary>
    ''' Same as SelectCharge, keyed by the bound CaseProcessActionID column.
    ''' </summary>
    Private Sub SelectWarrant(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgWarrants.AfterEdit
        Dim r As C1.Win.C1FlexGrid.Row = fgWarrants.Rows(e.Row)
        If Convert.ToBoolean(r.Item("Select")) Then
            _selectedWarrants.Add(Convert.ToInt32(r.Item("CaseProcessActionID")))
        Else
            _selectedWarrants.Remove(Convert.ToInt32(r.Item("CaseProcessActionID")))
        End If

        ' Clearing _unCheckAllWarrants first keeps the header untick below from wiping the other
        ' warrant rows.
        If _allWarrants Then
            _unCheckAllWarrants = False
            _allWarrants = False
            chkWarrants.Checked = False
        Else
            chkWarrants.Checked = False
        End If

        Dim check As Boolean = False
        For i As Integer = 1 To fgWarrants.Rows.Count - 1
            r = fgWarrants.Rows(i)
            If Convert.ToBoolean(r.Item("Select")) Then
                check = True
            Else
                check = False
                Exit For
            End If
        Next
        chkWarrants.Checked = check
    End Sub

#End Region

#Region "Select All"

    ''' <summary>
    ''' _all* records that a header checkbox was ticked. _unCheckAll* decides whether unticking it
    ''' clears every row; a row edit sets it to False so that clearing the header leaves the other
    ''' rows alone.
    ''' </summary>
    Private _allCharges As Boolean,
    _allDockets As Boolean,
    _allParties As Boolean,
    _allBonds As Boolean,
    _allWarrants As Boolean,
    _unCheckAllDockets As Boolean = True,
    _unCheckAllCharges As Boolean = True,
    _unCheckAllParties As Boolean = True,
    _unCheckAllBonds As Boolean = True,
    _unCheckAllWarrants As Boolean = True

    ''' <summary>
    ''' Ticking the header marks every charge row and adds each missing ID, so there are no
    ''' duplicates. Unticking clears all rows only when _unCheckAllCharges is True.
    ''' </summary>
    Private Sub SelectAllChargesOrClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCharges.CheckedChanged
        Dim r As C1.Win.C1FlexGrid.Row
        If _loading = False Then
            If chkCharges.Checked Then
                _allCharges = True
                ' Ticking the header re-arms the clear-all behaviour for the next untick.
                _unCheckAllCharges = True
            Else
                _allCharges = False
            End If

            If chkCharges.Checked Then
                For i As Integer = 1 To fgCharges.Rows.Count - 1 ' Do Not include headings
                    r = fgCharges.Rows(i)
                    r.Item("Select") = True
                    If Not _selectedCharges.Contains(Convert.ToInt32(r.UserData)) Then _selectedCharges.Add(Convert.ToInt32(r.UserData))
                Next
            Else
                If _unCheckAllCharges Then
                    For i As Integer = 1 To fgCharges.Rows.Count - 1 ' Do Not include headings
                        r = fgCharges.Rows(i)
                        r.Item("Select") = False
                        _selectedCharges.Remove(Convert.ToInt32(r.UserData))
                    Next
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as SelectAllChargesOrClear, for dockets keyed by CaseDocketID.
    ''' </summary>
    Private Sub SelectAllDocketsOrClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDockets.CheckedChanged
        Dim r As C1.Win.C1FlexGrid.Row
        If _loading = False Then
            If chkDockets.Checked Then
                _allDockets = True
                _unCheckAllDockets = True
            Else
                _allDockets = False
            End If

            If chkDockets.Checked Then
                For i As Integer = 1 To fgDockets.Rows.Count - 1 ' Do Not include headings
                    r = fgDockets.Rows(i)
                    r.Item("Select") = True
                    If Not _selectedDockets.Contains(Convert.ToInt32(r.Item("CaseDocketID"))) Then _selectedDockets.Add(Convert.ToInt32(r.Item("CaseDocketID")))
                Next
            Else
                If _unCheckAllDockets Then
                    For i As Integer = 1 To fgDockets.Rows.Count - 1 ' Do Not include headings
                        r = fgDockets.Rows(i)
                        r.Item("Select") = False
                        _selectedDockets.Remove(Convert.ToInt32(r.Item("CaseDocketID")))
                    Next
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as SelectAllChargesOrClear, for parties keyed by CasePartyID.
    ''' </summary>
    Private Sub SelectAllPartiesOrClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkParties.CheckedChanged
        Dim r As C1.Win.C1FlexGrid.Row
        If _loading = False Then
            If chkParties.Checked Then
                _allParties = True
                _unCheckAllParties = True
            Else
                _allParties = False
            End If

            If chkParties.Checked Then
                For i As Integer = 1 To fgParties.Rows.Count - 1 ' Do Not include headings
                    r = fgParties.Rows(i)
                    r.Item("Select") = True
                    If Not _selectedParties.Contains(Convert.ToInt32(r.Item("CasePartyID"))) Then _selectedParties.Add(Convert.ToInt32(r.Item("CasePartyID")))
                Next
            Else
                If _unCheckAllParties Then
                    For i As Integer = 1 To fgParties.Rows.Count - 1 ' Do Not include headings
                        r = fgParties.Rows(i)
                        r.Item("Select") = False
                        _selectedParties.Remove(Convert.ToInt32(r.Item("CasePartyID")))
                    Next
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as SelectAllChargesOrClear, for bonds keyed by CaseBondID.
    ''' </summary>
    Private Sub SelectAllBondsOrClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBonds.CheckedChanged
        Dim r As C1.Win.C1FlexGrid.Row
        If _loading = False Then
            If chkBonds.Checked Then
                _allBonds = True
                _unCheckAllBonds = True
            Else
                _allBonds = False
            End If

            If chkBonds.Checked Then
                For i As Integer = 1 To fgBonds.Rows.Count - 1 ' Do Not include headings
                    r = fgBonds.Rows(i)
                    r.Item("Select") = True
                    If Not _selectedBonds.Contains(Convert.ToInt32(r.Item("CaseBondID"))) Then _selectedBonds.Add(Convert.ToInt32(r.Item("CaseBondID")))
                Next
            Else
                If _unCheckAllBonds Then
                    For i As Integer = 1 To fgBonds.Rows.Count - 1 ' Do Not include headings
                        r = fgBonds.Rows(i)
                        r.Item("Select") = False
                        _selectedBonds.Remove(Convert.ToInt32(r.Item("CaseBondID")))
                    Next

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rules as SelectAllChargesOrClear, for warrants keyed by CaseProcessActionID.
    ''' </summary>
    Private Sub SelectAllWarrantsOrClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWarrants.CheckedChanged
        Dim r As C1.Win.C1FlexGrid.Row
        If _loading = False Then
            If chkWarrants.Checked Then
                _allWarrants = True
                _unCheckAllWarrants = True
            Else
                _allWarrants = False
            End If

            If chkWarrants.Checked Then
                For i As Integer = 1 To fgWarrants.Rows.Count - 1 ' Do Not include headings
                    r = fgWarrants.Rows(i)
                    r.Item("Select") = True
                    If Not _selectedWarrants.Contains(Convert.ToInt32(r.Item("CaseProcessActionID"))) Then _selectedWarrants.Add(Convert.ToInt32(r.Item("CaseProcessActionID")))
                Next
            Else
                ' This flag is False after a single row was unticked, so the other ticked rows and
                ' their IDs are kept.
                If _unCheckAllWarrants Then
                    For i As Integer = 1 To fgWarrants.Rows.Count - 1 ' Do Not include headings
                        r = fgWarrants.Rows(i)
                        r.Item("Select") = False
                        _selectedWarrants.Remove(Convert.ToInt32(r.Item("CaseProcessActionID")))
                    Next
                End If

            End If
        End If
    End Sub

#End Region
End Class
