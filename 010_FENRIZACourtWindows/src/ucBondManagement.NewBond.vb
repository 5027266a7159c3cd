' Handles the bond-entry side of the bond management control: starting new bonds, posting them,
' choosing a charge, and switching toolbar buttons on and off for the selected bond. StartNewBond
' picks a bond type, then calls CreateNewBond once per charge, or once with no charge. Each new
' bond is registered in newBonds and in the control's bond list and gets amounts and parties
' filled in before the grid is reloaded. Fields such as _LastDepositor, _LastInsurer and
' _LastAssignedTo carry party choices from one new bond to the next. PostBond and ClearScreen
' reset those fields, and SetToolVisibility drives the button state from the current bond's status
' and the user's rights.
#Region " Imports "

Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo.DradaNo
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.MonthCalendar
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports System.Text
#End Region

Partial Public Class ucBondManagement
    Inherits FENRIZABaseCollectionUC

#Region " Addding Buttons "
    ''' <summary>
    ''' Posts the current bond: it checks the configuration, decides the post date, trims the
    ''' pending new-bond list, then hands the date to the case-bond editor and reloads the bond if
    ''' it has no case.
    ''' </summary>
    Private Sub PostBond()
        Dim dtPosted As Date = CourtGlobal.Database.GetCurrentDateTime
        ' A bond type whose PostDocketCodeID is positive must match a docket code in the global
        ' list; if it doesn't, posting stops here and nothing is changed.
        If _CurrentCaseBond IsNot Nothing AndAlso _CurrentCaseBond.BondType IsNot Nothing AndAlso CurrentCaseBond.BondType.PostDocketCodeID > 0 AndAlso CourtGlobal.Globals.DocketCodes.Where(Function(x) x.DocketCodeID = CurrentCaseBond.BondType.PostDocketCodeID).FirstOrDefault Is Nothing Then
            Dim sb As New StringBuilder
            sb.AppendLine("This bond type does have a postdocketcodeid but the corresponding docket code does not exist.")
            sb.AppendLine("Please correct this before posting a bond of this type")
            MessageBox.Show(sb.ToString, "Invalid Configuration", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Surety bonds whose type does not default the post date to the issue date ask the user
        ' for a date, with the server's current time as the default; cancelling that dialog aborts
        ' the post.
        If _CurrentCaseBond.SuretyBondBehavior AndAlso _CurrentCaseBond.BondType IsNot Nothing AndAlso Not _CurrentCaseBond.BondType.DefaultPostDateToIssueDate Then
            Using f As New frmGetDate("Post", dtPosted)
                If f.ShowDialog <> DialogResult.OK Then Exit Sub
                dtPosted = f.dtpDate.Value
            End Using
        ElseIf Not _CurrentCaseBond.BondType Is Nothing AndAlso _CurrentCaseBond.BondType.DefaultPostDateToIssueDate Then
            ' The issue date is taken from the editor's date box when that box exists, otherwise
            ' from the bond itself, so an unsaved edit in the box wins.
            dtPosted = If(_ucCaseBond Is Nothing OrElse _ucCaseBond.pdbDateIssued Is Nothing, CurrentCaseBond.DateIssued, _ucCaseBond.pdbDateIssued.Value)
        Else
            ' Reached when there is no bond type, or the bond is neither surety nor set to default
            ' to the issue date; Date.MinValue is passed on as the post date in that case.
            dtPosted = Date.MinValue
        End If

        If Not Me.CurrentCaseBond Is Nothing AndAlso _Mode = eMode.InCase Then
            ' When at most one pending new bond is left, this post finishes the batch, so every
            ' carried-over value is cleared and the next new bond starts blank.
            If NewCaseBonds.Count <= 1 Then
                _BookingNumber = String.Empty
                _BondNumber = String.Empty
                _DateIssued = Date.MinValue
                _NonCase = False
                _Blanket = False
                _LastDepositor = Nothing
                _LastDepositorFields = Nothing
                _LastInsurer = Nothing
                _LastInsurerFields = Nothing
                _LastAssignedTo = Nothing
                _LastAssignedToFields = Nothing
                NewCaseBonds.Clear()
            Else
                ' With several pending bonds, the posted one leaves the list and the first
                ' remaining bond takes over the NewBond flag, so the batch keeps one bond marked
                ' as new.
                If Me.CurrentCaseBond.NewBond Then
                    Me.NewCaseBonds.Remove(Me.CurrentCaseBond)
                    Me.NewCaseBonds(0).NewBond = True
                End If
            End If
        End If

        _ucCaseBond.PostBond(dtPosted)
        ' CaseID -1 is what CreateNewBond gives a bond made with no saved case; such a bond is
        ' reloaded by ID after posting so the editor shows the stored record.
        If _ucCaseBond.CaseBond.CaseID = -1 Then
            _ucCaseBond.CaseBond.Load(_ucCaseBond.CaseBond.ID)
            _ucCaseBond.CaseBond = _ucCaseBond.CaseBond
        End If
    End Sub

    ''' <summary>
    ''' Saves and clears the screen before searching, so the bond found replaces everything on
    ''' screen; the bond number is set before the bonds are retrieved in Search1 mode.
    ''' </summary>
    Private Sub ShowSearch()
        SaveAsNecessary()
        ClearScreen()
        Using f As New frmSearchBonds

            If f.ShowDialog = DialogResult.OK Then
                BondNumber = f.BondNumber
                Dim cb As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals)
                cb.Load(f.CaseBondID)
                CheckBonds1(cb)
                RetrieveCaseBonds(eSearchMode.Search1)
            End If
        End Using


    End Sub

    ''' <summary>
    ''' Lets the user relink the current bond to a charge, or to a statute when the bond's case is
    ''' not saved, then rechecks whether the bond is still unposted.
    ''' </summary>
    Private Sub ChangeCharge()
        If [ReadOnly] Then Exit Sub
        If CurrentCaseBond Is Nothing Then Exit Sub
        If Not CurrentCaseBond.ParentCase Is Nothing AndAlso CurrentCaseBond.ParentCase.CaseID > 0 Then
            Dim cc As cCaseCharges = CurrentCaseBond.ParentCase.CaseCharges
            ' Charges are listed in CaseChargeID order, and the dialog allows one pick only, so
            ' SelectedCharges(0) is the whole choice.
            Dim c As New List(Of cCaseCharge)(From b As cCaseCharge In cc Order By b.CaseChargeID)

            Using f As New frmSearchCaseCharges(c)
                f.SelectionMode = frmSearchCaseCharges.eSelectionMode.Single
                f.AllowSearchCase = False
                f.Text = "Please choose the charge to which this bond should be associated."
                ' Cancelling leaves the method before CheckForUnpostedStatus; choosing OK with no
                ' charge still runs that check.
                If f.ShowDialog <> DialogResult.OK Then Exit Sub
                If f.SelectedCharges.Count > 0 Then
                    CurrentCaseBond.CaseCharge = f.SelectedCharges(0)
                    ' A surety bond that is released but not forfeited has its release date moved
                    ' to the new charge's court decision date, so the two dates stay in step.
                    If Me.CurrentCaseBond.SuretyBondBehavior AndAlso CurrentCaseBond.ForfeitDate = Date.MinValue AndAlso Not CurrentCaseBond.ReleasedDate = Date.MinValue Then
                        CurrentCaseBond.ReleasedDate = CurrentCaseBond.CaseCharge.CourtDecisionDate
                    End If
                End If
            End Using
        Else
            ChooseStatuteForCurrentCaseBond()
        End If
        ' Runs after both the charge path and the statute path, so the bond's status reflects the
        ' new link.
        CurrentCaseBond.CheckForUnpostedStatus()
    End Sub
    ''' <summary>
    ''' Sets which toolbar buttons are shown for the current bond; errors are shown to the user
    ''' rather than passed to the caller.
    ''' </summary>
    Private Sub SetToolVisibility(ByVal pbondStatus As cBondStatus, Optional ByVal pCompareInteger As Integer = 0)
        Try
            Dim status As Integer = 0
            ' A nonzero pCompareInteger replaces the bond's status; with neither, status is 0,
            ' which leaves Split hidden unless Active or Partial equals 0.
            If pCompareInteger = 0 Then
                status = If(pbondStatus Is Nothing, 0, pbondStatus.EnumBondStatus)
            Else
                status = pCompareInteger
            End If

            btnStartNewBond.Visible = True

            ' With no case, Add needs a bond number already entered; inside a case, the current
            ' bond must have a status below Posted.
            btnAddBond.Visible = (_Case Is Nothing AndAlso BondNumber.Length > 0) OrElse (Not _Case Is Nothing AndAlso Not Me.CurrentCaseBond Is Nothing AndAlso Not Me.CurrentCaseBond.CurrentBondStatus Is Nothing AndAlso Me.CurrentCaseBond.CurrentBondStatus.EnumBondStatus < eBondStatus.Posted)
            btnEditCharge.Visible = Not Me.CurrentCaseBond Is Nothing AndAlso Not Me.CurrentCaseBond.BondType Is Nothing AndAlso Me.CurrentCaseBond.BondType.RequireChargeLink
            btnRemoveBond.Visible = Not _Case Is Nothing AndAlso _Case.CaseID > 0
            ' Scan and Search are set after this call, so for those two buttons the lines below
            ' decide over the rights check done here.
            SetBondActionToolVisibiltyPerCurrentBondTypeBondStatus()
            btnScan.Visible = _Case Is Nothing
            btnSearch.Visible = _Case Is Nothing
            btnSplitBond.Visible = status = eBondStatus.Active OrElse status = eBondStatus.Partial

            ' A bond with no type (BondTypeID 0) always gets Delete shown and enabled; other bonds
            ' keep whatever Delete state they already had.
            If Not Me.CurrentCaseBond Is Nothing AndAlso Me.CurrentCaseBond.BondTypeID = 0 Then
                btnDelete.Enabled = True
                btnDelete.Visible = True
            End If
            If Me.CurrentCaseBond Is Nothing Then
                Me.ToolStripSeparator2.Visible = False
                Me.ToolStripSeparator3.Visible = False
                Me.ToolStripSeparator4.Visible = False
            Else
                ' Below Posted only the first separator is shown; posted or later statuses show
                ' all three, and no current bond hides all three.
                If Not Me.CurrentCaseBond.CurrentBondStatus Is Nothing AndAlso Me.CurrentCaseBond.CurrentBondStatus.EnumBondStatus < eBondStatus.Posted Then
                    Me.ToolStripSeparator2.Visible = True
                    Me.ToolStripSeparator3.Visible = False
                    Me.ToolStripSeparator4.Visible = False
                Else
                    Me.ToolStripSeparator2.Visible = True
                    Me.ToolStripSeparator3.Visible = True
                    Me.ToolStripSeparator4.Visible = True
                End If
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Shows each bond-action button only when the current bond's type-and-status setup allows that
    ''' action or its undo, and hides any toolbar item the user has no right to for this bond type.
    ''' </summary>
    Private Sub SetBondActionToolVisibiltyPerCurrentBondTypeBondStatus()
        Dim bSetToInvisible As Boolean = False
        Dim sBondActionCode = String.Empty
        If Not CurrentCaseBond Is Nothing Then
            If Not Me.CurrentCaseBond.CurrentBondTypeBondStatus Is Nothing Then
                For Each testItem As ToolStripItem In utmMain.Items
                    ' The right's name is the bond type code followed by the item name without
                    ' "btn"; for type code "CASH" and item btnForfeit, the right checked is
                    ' "CASHForfeit".
                    If Not CourtGlobal.CurrentUser.Rights.CanAccess(String.Format("{0}{1}", Me.CurrentCaseBond.BondType.BondTypeCode, testItem.Name.Replace("btn", ""))) Then
                        '  Setting Cant Access, to Visible was causing issues with status changing when a user swaps profiles.
                        testItem.Visible = False
                        testItem.Enabled = False
                    ElseIf Not testItem.Tag Is Nothing AndAlso testItem.Tag.ToString.ToLower = "bondaction" Then
                        ' The item starts hidden, and any allowed action whose ID matches the
                        ' action coded by the item name shows it and relabels it with that
                        ' action's description.
                        testItem.Visible = False
                        sBondActionCode = testItem.Name.Replace("btn", "")
                        For Each at As cBondStatusBondAction In Me.CurrentCaseBond.CurrentBondTypeBondStatus.BondStatusBondActions
                            If at.AllowAction AndAlso Not CourtGlobal.Globals.BondActions.GetByBondAction(sBondActionCode) Is Nothing AndAlso at.BondActionID = CourtGlobal.Globals.BondActions.GetByBondAction(sBondActionCode).BondActionID Then
                                testItem.Visible = True
                                testItem.Enabled = True
                                testItem.Text = CourtGlobal.Globals.BondActions.GetByBondAction(sBondActionCode).BondActionDescription
                            End If

                            ' The same item can stand for an undo action; if both an action and an
                            ' undo match, the label comes from whichever matching entry is
                            ' processed last.
                            If at.AllowUndoAction AndAlso Not CourtGlobal.Globals.BondActions.GetByUndoBondAction(sBondActionCode) Is Nothing AndAlso at.BondActionID = CourtGlobal.Globals.BondActions.GetByUndoBondAction(sBondActionCode).BondActionID Then
                                testItem.Visible = True
                                testItem.Enabled = True
                                testItem.Text = CourtGlobal.Globals.BondActions.GetByUndoBondAction(sBondActionCode).UndoBondActionDescription
                            End If
                        Next
                    End If
                Next
                ' The add-options drop-down gets the same rules as the main toolbar, so
                ' bond-action items placed in either menu behave the same.
                For Each testItem As ToolStripItem In mnuAddOptions.DropDownItems
                    If Not CourtGlobal.CurrentUser.Rights.CanAccess(String.Format("{0}{1}", Me.CurrentCaseBond.BondType.BondTypeCode, testItem.Name.Replace("btn", ""))) Then
                        '  Setting Cant Access, to Visible was causing issues with status changing when a user swaps profiles.
                        testItem.Visible = False
                        testItem.Enabled = False
                    ElseIf Not testItem.Tag Is Nothing AndAlso testItem.Tag.ToString.ToLower = "bondaction" Then
                        testItem.Visible = False
                        sBondActionCode = testItem.Name.Replace("btn", "")
                        For Each at As cBondStatusBondAction In Me.CurrentCaseBond.CurrentBondTypeBondStatus.BondStatusBondActions
                            If at.AllowAction AndAlso Not CourtGlobal.Globals.BondActions.GetByBondAction(sBondActionCode) Is Nothing AndAlso at.BondActionID = CourtGlobal.Globals.BondActions.GetByBondAction(sBondActionCode).BondActionID Then
                                testItem.Visible = True
                                testItem.Enabled = True
                                testItem.Text = CourtGlobal.Globals.BondActions.GetByBondAction(sBondActionCode).BondActionDescription
                            End If

                            If at.AllowUndoAction AndAlso Not CourtGlobal.Globals.BondActions.GetByUndoBondAction(sBondActionCode) Is Nothing AndAlso at.BondActionID = CourtGlobal.Globals.BondActions.GetByUndoBondAction(sBondActionCode).BondActionID Then
                                testItem.Visible = True
                                testItem.Enabled = True
                                testItem.Text = CourtGlobal.Globals.BondActions.GetByUndoBondAction(sBondActionCode).UndoBondActionDescription
                            End If
                        Next
                    End If
                Next
            Else
                bSetToInvisible = True
            End If
        Else
            bSetToInvisible = True
        End If
        ' With no current bond, or no type-and-status setup for it, every bond-action item in both
        ' menus is hidden and disabled; items without the tag are left alone.
        If bSetToInvisible Then
            For Each testItem As ToolStripItem In utmMain.Items
                If Not testItem.Tag Is Nothing AndAlso testItem.Tag.ToString.ToLower = "bondaction" Then
                    testItem.Visible = False
                    testItem.Enabled = False
                End If
            Next
            For Each testItem As ToolStripItem In mnuAddOptions.DropDownItems
                If Not testItem.Tag Is Nothing AndAlso testItem.Tag.ToString.ToLower = "bondaction" Then
                    testItem.Visible = False
                    testItem.Enabled = False
                End If
            Next
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Detaches the selected bond from the case only after the user confirms and then passes the
    ''' override form for that bond.
    ''' </summary>
    Public Sub RemoveBond()
        If Me.CurrentCaseBond Is Nothing Then
            MessageBox.Show("Please select a bond", "Bond Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you wish to detach this bond from this case?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Using f As New frmOverride(CType(Me.CurrentCaseBond.ToBaseItem, FENRIZABaseClassItem), "Remove Case Bond From Case")
                If f.ShowDialog = DialogResult.OK Then _
                    HandleUnassignBond(Me, New CaseBondsDeletedEventArgs(CurrentCaseBond))
            End Using
        End If
    End Sub

#Region " Investigate LoadFG "
    ''' <summary>
    ''' Resets the control to an empty state: carry-over party fields, open cases, every bond, and
    ''' the case charges, then reloads the grid and shows no bond.
    ''' </summary>
    Public Sub ClearScreen()
        _BondNumber = ""

        _BookingNumber = ""
        _LastDepositor = Nothing
        _LastDepositorFields = Nothing

        ' Unlike the reset in PostBond, this also clears the remembered defendant.
        _LastDefendant = Nothing
        _LastDefendantFields = Nothing
        _LastInsurer = Nothing
        _LastInsurerFields = Nothing
        _LastAssignedTo = Nothing
        _LastAssignedToFields = Nothing

        CloseGlobalCases()

        ' Bonds are removed from the last index down, so removing one does not shift the items
        ' still to be visited.
        For i As Integer = CaseBonds.Count - 1 To 0 Step -1
            RemoveCaseBond(CaseBonds.Item(i))
        Next
        CaseCharges.Clear()
        LoadFG()
        If Not CurrentCaseBond Is Nothing Then CurrentCaseBond.CaseCharge = Nothing
        DisplayBond(Nothing, False)
    End Sub

    ''' <summary>
    ''' Builds one new bond of the given type, registers it, and fills its amount, booking number,
    ''' bond number, issue date and parties from the charge, bond type and case.
    ''' </summary>
    Private Function CreateNewBond(ByVal pCaseCharge As cCaseCharge, ByVal pBondTypeId As Integer) As cCaseBond
        Dim bond As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals)

        bond.CurrentBondStatus = CourtGlobal.Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST")
        ' HashCode and a fresh GUID in BondNumberHashCode are the keys AddToNewBonds files the
        ' bond under; the new GUID gives each bond its own group.
        bond.HashCode = bond.GetHashCode
        With bond
            bond.BondNumberHashCode = System.Guid.NewGuid.ToString()
            .NewBond = True
            .BondTypeID = pBondTypeId
            ' -1 marks a bond with no saved case; PostBond and the CaseID > 0 test below rely on
            ' this value.
            .CaseID = If(Not _Case Is Nothing AndAlso _Case.CaseID > 0, _Case.CaseID, -1)
        End With
        ' The bond is registered before the charge fields are set, so it is already in the pending
        ' list and the control's list when the amount is looked up.
        AddToNewBonds(bond)
        Me.AddCaseBond(bond)

        If Not pCaseCharge Is Nothing Then
            bond.CaseCharge = pCaseCharge
            bond.ParentCollection = pCaseCharge.ParentCase.CaseBonds
            'Get the booking charge associated with the casecharge
            Dim jbc As New cJailBookingCharge(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            Using jbc
                ' The bond amount is taken from the first source that has one: the jail booking
                ' charge for this case and charge, then the charge's set amount, then the
                ' statute's minimum. For example, with no booking charge, SetBondAmount 0 and a
                ' statute minimum of 500, the bond gets 500.
                If jbc.LoadProcedureWithParams("win_GetJailbookingChargeWithBondAmountByCaseIDAndCaseChargeID_2_5", New KeyValuePair(Of String, Object)("@CaseID", pCaseCharge.CaseID), New KeyValuePair(Of String, Object)("@CaseChargeID", pCaseCharge.CaseChargeID)) > 0 Then
                    bond.BondAmount = jbc.BondAmount
                ElseIf pCaseCharge.SetBondAmount > 0 Then
                    bond.BondAmount = pCaseCharge.SetBondAmount
                ElseIf pCaseCharge.StatuteID > 0 Then
                    Using s As New cStatute(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                        ' The statute is loaded only to test its minimum; the amount itself is
                        ' read from the global Statutes collection for the same ID.
                        If s.Load(pCaseCharge.StatuteID) > 0 Then
                            If s.MinBondAmount > 0 Then
                                bond.BondAmount = CourtGlobal.Globals.Statutes(pCaseCharge.StatuteID).MinBondAmount
                            End If
                        End If
                    End Using
                End If
            End Using
            ' A booking number already on the bond is kept; the charge's number only fills a blank
            ' one.
            If String.IsNullOrWhiteSpace(bond.BookingNumber) Then
                bond.BookingNumber = pCaseCharge.BookingNumber
            End If
        End If

        ' Bond types that have a sequence number configured get the literal number "PENDING"
        ' instead of a blank.
        If bond.BondTypeID > 0 AndAlso CourtGlobal.Globals.BondTypes.Contains(bond.BondTypeID) Then
            If CourtGlobal.Globals.BondTypes(bond.BondTypeID).SequenceNumberID > 0 Then bond.BondNumber = "PENDING"
        End If

        If Not bond.BondType Is Nothing AndAlso bond.BondType.DefaultIssueDate Then
            bond.DateIssued = CourtGlobal.Globals.Database.GetCurrentDateTime
        End If

        ' Party defaults and adding the bond to the case's bond collection happen only when the
        ' bond belongs to a saved case.
        If bond.CaseID > 0 Then
            PopulatePartyFields(bond, _Case)
            _Case.CaseBonds.Add(bond)
        End If

        Return bond
    End Function

    ''' <summary>
    ''' Uses the default bond type when there is one; otherwise it asks through the lookup form.
    ''' Cancelling, or a value that won't parse, gives 0.
    ''' </summary>
    Private Function GetBondTypeIdForNewBond() As Integer
        Dim bondTypeID As Integer = GetDefaultBondTypeID()
        If bondTypeID = 0 Then
            Using f As frmLookup = StaticInfo.delInitLookupForm("tblCaseBond", "BondTypeID")
                If f.ShowDialog() = DialogResult.OK Then
                    Integer.TryParse(Convert.ToString(f.SelectedValue), bondTypeID)
                End If
            End Using
        End If
        Return bondTypeID
    End Function

    ''' <summary>
    ''' Reloads the grid and selects a row. Index 0 means the last row, and an index out of range
    ''' leaves no row selected, because Row is set to -1 first.
    ''' </summary>
    Private Sub LoadFgCaseBondAndSetRow(ByVal rowIndex As Integer)
        LoadFG()
        If rowIndex = 0 Then
            rowIndex = fgCaseBonds.Rows.Count - 1
        End If
        fgCaseBonds.Row = -1
        If rowIndex >= 0 AndAlso rowIndex < fgCaseBonds.Rows.Count Then
            fgCaseBonds.Row = rowIndex
        End If
    End Sub

    ''' <summary>
    ''' Starts one or more new bonds. It saves pending work and resets the per-bond carry-over
    ''' fields, but keeps the remembered depositor, insurer and assigned-to so PopulatePartyFields
    ''' can reuse them.
    ''' </summary>
    Public Sub StartNewBond()
        Try
            SaveAsNecessary()
            If _Mode = eMode.BondEntry Then
                ClearScreen()
            End If
            _BookingNumber = String.Empty
            _BondNumber = String.Empty
            _DateIssued = Date.MinValue
            _NonCase = False
            _Blanket = False
            ' Computed before any bond is added, so with 2 existing bonds it asks for row 3 once
            ' the grid is reloaded.
            Dim nextRowIndex As Integer = CaseBonds.Count + 1

            Dim bondTypeID As Integer = GetBondTypeIdForNewBond()

            Dim bondTypeRequiresCharge As Boolean = False
            If bondTypeID > 0 Then
                bondTypeRequiresCharge = CourtGlobal.Globals.BondTypes(bondTypeID).RequireChargeLink
            End If

            Dim firstBond As cCaseBond = Nothing

            ' A charge-linked type inside a case creates one bond per chosen charge, and the first
            ' becomes current; without a case, a single bond with no charge is made.
            If bondTypeRequiresCharge AndAlso _Case IsNot Nothing Then
                Dim selectedCaseCharges As List(Of cCaseCharge) = SelectChargesForBondInCase()
                If selectedCaseCharges IsNot Nothing Then
                    For Each selectedCaseCharge As cCaseCharge In selectedCaseCharges
                        Dim newBond As cCaseBond = CreateNewBond(selectedCaseCharge, bondTypeID)
                        If firstBond Is Nothing Then
                            firstBond = newBond
                        End If
                    Next
                Else
                    ' When no charges are chosen, no bond is created and firstBond stays Nothing,
                    ' so the current bond is cleared below.
                    MessageBox.Show("This bond type requires a charge to be selected.", "Charge Not Selected")
                End If
            Else
                firstBond = CreateNewBond(Nothing, bondTypeID)
            End If

            LoadFgCaseBondAndSetRow(nextRowIndex)

            If _ucCaseBond IsNot Nothing AndAlso firstBond IsNot Nothing Then
                _ucCaseBond.pdbDateIssued.Value = firstBond.DateIssued
            End If
            If Not _ucCaseBond Is Nothing Then
                _ucCaseBond.txtBondNumber.Focus()
                _ucCaseBond.SameAsDefendantCheckBox.Checked = False
            End If
            Me.CurrentCaseBond = firstBond
        Catch ex As Exception
            ' Any failure is rethrown as an ApplicationException whose message starts "Could not
            ' start a new bond", with the original kept as the inner exception.
            Throw New ApplicationException("Could not start a new bond: " & ex.Message, ex)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Fills the bond's defendant, depositor, insurer and assigned-to from the case and the
    ''' remembered _Last* values. A remembered object is preferred over remembered field values.
    ''' </summary>
    Private Sub PopulatePartyFields(ByVal pbond As cCaseBond, ByVal pcase As cCase)
        With pbond
            ' The defendant is filled only for bond types that require a defendant party, using
            ' the case's first defendant when there is one.
            If Not pbond.BondType Is Nothing AndAlso pbond.BondType.RequireDefendantParty Then
                If pcase Is Nothing Then
                    .DefendantPartyID = 0
                ElseIf pcase.FirstDefendantID > 0 Then
                    .DefendantPartyID = pcase.FirstDefendant.Defendant.PartyID
                Else
                    .DefendantPartyID = 0
                End If

                If .DefendantPartyID > 0 Then
                    ' A known defendant with no current address only gets its address from the
                    ' remembered fields (flag False); with no defendant, the remembered fields are
                    ' imported with flag True.
                    If .Defendant.CurrentAddress Is Nothing AndAlso Not _LastDefendantFields Is Nothing Then
                        .ImportDefendantAddressInfo(_LastDefendantFields, False)
                    End If
                ElseIf Not _LastDefendant Is Nothing Then
                    .Defendant = _LastDefendant
                ElseIf Not _LastDefendantFields Is Nothing Then
                    .ImportDefendantAddressInfo(_LastDefendantFields, True)
                End If
            End If

            If Not _LastDepositor Is Nothing Then
                .Depositor = _LastDepositor
                If .Depositor.CurrentAddress Is Nothing AndAlso Not _LastDepositorFields Is Nothing Then
                    .ImportDepositorAddressInfo(_LastDepositorFields, False)
                End If
            ElseIf Not _LastDepositorFields Is Nothing Then
                .ImportDepositorAddressInfo(_LastDepositorFields, True)
            End If

            ' The insurer is set as an object when one is remembered, otherwise only its PartyID
            ' is copied from the remembered fields.
            If Not _LastInsurer Is Nothing Then
                .Insurer = _LastInsurer
            ElseIf Not _LastInsurerFields Is Nothing Then
                .InsurancePartyID = _LastInsurerFields.PartyID
            End If

            If Not _LastAssignedTo Is Nothing Then
                .AssignedTo = _LastAssignedTo
                If .AssignedTo.CurrentAddress Is Nothing AndAlso Not _LastAssignedToFields Is Nothing Then
                    .ImportAssignedToAddressInfo(_LastAssignedToFields, False)
                End If
            ElseIf Not _LastAssignedToFields Is Nothing Then
                .ImportAssignedToAddressInfo(_LastAssignedToFields, True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Files a new bond in newBonds under its BondNumberHashCode, then under its HashCode in a
    ''' sorted inner list; bonds not marked NewBond, blank keys and repeats are ignored.
    ''' </summary>
    Private Sub AddToNewBonds(ByVal pbond As cCaseBond)
        If Not pbond Is Nothing AndAlso pbond.NewBond AndAlso pbond.BondNumberHashCode.Trim.Length > 0 Then
            If Not newBonds.ContainsKey(pbond.BondNumberHashCode) Then
                newBonds.Add(pbond.BondNumberHashCode, New SortedList(Of Integer, cCaseBond))
            End If

            If Not newBonds(pbond.BondNumberHashCode).ContainsKey(pbond.HashCode) Then
                newBonds(pbond.BondNumberHashCode).Add(pbond.HashCode, pbond)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes only the bond's inner entry; the outer key stays in newBonds even when its inner
    ''' list ends up empty.
    ''' </summary>
    Private Sub RemoveFromNewBonds(ByVal pbond As cCaseBond)
        If Not pbond Is Nothing AndAlso pbond.BondNumberHashCode.Trim.Length > 0 AndAlso newBonds.ContainsKey(pbond.BondNumberHashCode) AndAlso newBonds(pbond.BondNumberHashCode).ContainsKey(pbond.HashCode) Then
            newBonds(pbond.BondNumberHashCode).Remove(pbond.HashCode)
        End If
    End Sub

End Class
