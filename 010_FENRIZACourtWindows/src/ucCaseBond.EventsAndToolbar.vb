' Wires the case bond control to its bound bond object, its buttons, its toolbar and its
' transaction grid. HandlePropertyChanged is the hub: it reacts to property names raised by the
' bond by toggling party buttons and labels, re-raising PartyChosen with a full party snapshot,
' refreshing dates and checks, and setting toolbar categories or bond-number placeholders. Button
' and menu handlers open search, override and assignment dialogs and write the results back onto
' CaseBond, while the toolbar handler saves before printing. AddControlHandlers and
' RemoveControlHandlers are meant to be called as a pair, because each call to AddHandler attaches
' one more copy of a handler.
Imports Infragistics.Win
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports CourtDataLayer
Imports CourtConstants
Imports System.ComponentModel
Imports FENRIZA.DradaNo
Imports Infragistics.Win.UltraWinGrid
Imports CitationScanTransmitterInternal

Partial Public Class ucCaseBond
    Inherits FENRIZABaseSingleUC

#Region "Add/RemoveControlEventHandlers"
    ''' <summary>
    ''' Attaches the read-only notifications and the button clicks; RemoveControlHandlers mirrors
    ''' this list, so a handler added here must also be removed there or a later re-add would fire
    ''' it twice.
    ''' </summary>
    Private Sub AddControlHandlers()

        AddHandler ReadOnlyChanged, AddressOf ucCaseBond_ReadOnlyChanged
        AddHandler ReadOnlyBeingSet, AddressOf HandleReadOnlyBeingSetBySingleUC
        AddButtonEventHandlers()
    End Sub
    Private Sub RemoveControlHandlers()

        RemoveHandler ReadOnlyChanged, AddressOf ucCaseBond_ReadOnlyChanged
        RemoveHandler ReadOnlyBeingSet, AddressOf HandleReadOnlyBeingSetBySingleUC
        RemoveButtonEventHandlers()
    End Sub
#End Region

#Region "Sending events"

    ''' <summary>
    ''' Builds a cPartyFields snapshot from the bond's flat Depositor* properties and raises
    ''' PartyChosen with it; nothing is raised when no bond is bound.
    ''' </summary>
    Private Sub SendDepositorChosenEvent()
        If CaseBond IsNot Nothing Then
            With CaseBond
                Dim loPartyFields As New cPartyFields(.DepositorName, .DepositorAddress1, .DepositorAddress2, _
                                                                       .DepositorCity, .DepositorState, .DepositorZip, _
                                                                       .DepositorCountry, .DepositorPartyID)

                RaiseEvent PartyChosen(Me, New Windows.PartyChosenEventArgs(ePartyType.Depositor, Me.CaseBond.Depositor, loPartyFields))
            End With
        End If
    End Sub
    ''' <summary>
    ''' Same as the depositor event but reads the Defendant* properties and tags the event as
    ''' Defendant.
    ''' </summary>
    Private Sub SendDefendantChosenEvent()
        If CaseBond IsNot Nothing Then
            With CaseBond
                Dim loPartyFields As New cPartyFields(.DefendantName, .DefendantAddress1, .DefendantAddress2, _
                                                  .DefendantCity, .DefendantState, .DefendantZip, _
                                                  .DefendantCountry, .DefendantPartyID)
                RaiseEvent PartyChosen(Me, New Windows.PartyChosenEventArgs(ePartyType.Defendant, Me.CaseBond.Defendant, loPartyFields))
            End With
        End If
    End Sub

    ''' <summary>
    ''' The insurer only carries a display name and party ID, so all six address slots are passed as
    ''' empty strings.
    ''' </summary>
    Private Sub SendInsurerChosenEvent()
        If CaseBond IsNot Nothing Then
            With CaseBond.Insurer
                Dim partyFields As New cPartyFields(.DisplayName, [String].Empty, [String].Empty, [String].Empty, [String].Empty, [String].Empty, [String].Empty, .PartyID)
                RaiseEvent PartyChosen(Me, New Windows.PartyChosenEventArgs(ePartyType.Insurer, Me.CaseBond.Insurer, partyFields))
            End With
        End If
    End Sub

    ''' <summary>
    ''' Unlike depositor and defendant, the assigned-to address comes from the party's
    ''' CurrentAddress instead of flat fields on the bond.
    ''' </summary>
    Private Sub SendAssignedToChosenEvent()
        If CaseBond IsNot Nothing Then
            With CaseBond.AssignedToParty
                Dim partyFields As New cPartyFields(.DisplayName, .CurrentAddress.Address1, .CurrentAddress.Address2, .CurrentAddress.City, _
                                                    .CurrentAddress.State, .CurrentAddress.Zip, .CurrentAddress.Country, .PartyID)

                RaiseEvent PartyChosen(Me, New Windows.PartyChosenEventArgs(ePartyType.AssignedTo, Me.CaseBond.AssignedToParty, partyFields))
            End With
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Dispatches on the exact property-name string raised by the bond; names not listed here are
    ''' ignored. Any exception is shown through ShowError, so it does not travel back into the code
    ''' that changed the property.
    ''' </summary>
    Private Sub HandlePropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles _ClassObject.PropertyChanged
        Try
            Select Case e.PropertyName
                Case "DepositorPartyID"
                    ' A positive ID means the depositor is a linked party record, so edit and
                    ' clear are offered; zero or below hides both.
                    If (CaseBond.DepositorPartyID > 0) Then
                        Me.btnEditDepositor.Visible = True
                        Me.btnClearDepositor.Visible = True
                    Else
                        Me.btnEditDepositor.Visible = False
                        Me.btnClearDepositor.Visible = False
                        Me.lblDepPartyID.Text = "PartyID: 0"
                    End If
                    ' Runs on both branches, so the label always shows the current value, for
                    ' example "PartyID: 0" after a clear.
                    Me.lblDepPartyID.Text = "PartyID: " + CaseBond.DepositorPartyID.ToString
                Case "DefendantPartyID"
                    If CaseBond.DefendantPartyID > 0 Then
                        Me.btnEditDefendant.Visible = True
                        Me.btnClearDefendant.Visible = True
                    Else
                        Me.btnEditDefendant.Visible = False
                        Me.btnClearDefendant.Visible = False
                    End If
                    Me.lblDefPartyID.Text = "PartyID: " + CaseBond.DefendantPartyID.ToString
                Case "BookingNumber"
                    ' A new booking number triggers a fresh import of defendant and depositor
                    ' data.
                    ImportDefendantAndDepositor()
                ' A change to any single address field re-raises the whole depositor snapshot, so
                ' listeners always receive the full address rather than one field.
                Case "DepositorName", "DepositorAddress1", "DepositorAddress2", "DepositorCity", _
                                      "DepositorState", "DepositorZip", "DepositorCountry"
                    SendDepositorChosenEvent()

                Case "DefendantName", "DefendantAddress1", "DefendantAddress2", "DefendantCity", _
                                      "DefendantState", "DefendantZip", "DefendantCountry"
                    SendDefendantChosenEvent()

                Case "CaseChargeID"
                    SetPertinentControls()
                Case "BondStatus"
                    ' Toolbar tools whose category equals the new status name are shown (see
                    ' SetCategoryVisibility).
                    If CaseBond IsNot Nothing AndAlso CaseBond.CurrentBondStatus IsNot Nothing Then
                        SetCategoryVisibility(CaseBond.BondStatus, True)

                        ' Relies on the ordering of E_BondStatus: PostBond and every later value
                        ' lock the amount, and later changes must go through the toolbar.
                        If CaseBond.CurrentBondStatus.EnumBondStatus >= E_BondStatus.PostBond Then
                            ' Don't allow changing the allowance amount if the bond is already posted or later.  Use Adjust on the Toolbar.
                            Me.txtBondAmount.ReadOnly = True
                        End If
                    End If

                    SetPertinentControls()
                Case "CheckNumber"
                    If (CaseBond IsNot Nothing) Then
                        ' Reloads the checks first; if they are now all paid, the status is moved
                        ' to the RELEASED entry from the global status list.
                        LoadChecks(True)

                        If (CaseBond.ChecksArePaid()) Then
                            CaseBond.CurrentBondStatus = Globals.BondStatuses.GetByBondStatus("RELEASED")
                        End If
                    End If

                Case "ForfeitDate", "ReleasedDate", _
                     "PostDate", "RevokeDate", "SurrenderDate", "JudgmentDate"
                    ' Any of the six status dates changing re-runs SetDates.
                    SetDates()
                Case "InsurancePartyID"
                    ' UpdateInsurer runs before the event, and the event then reads
                    ' CaseBond.Insurer.
                    UpdateInsurer()
                    SendInsurerChosenEvent()

                Case "NonCase"
                    CaseBond.CheckForUnpostedStatus()

                Case "BondTypeID"
                    If (CaseBond.BondType IsNot Nothing) Then

                        InitializecboReceiptNumber()

                        ' Only unsaved bonds (ID not positive) get a number here.
                        ' Sequence-numbered types get the "PENDING" placeholder, while manual
                        ' types keep any number already typed and only turn Nothing into an empty
                        ' string.
                        If Not CaseBond.CaseBondID > 0 Then
                            If CaseBond.BondType.SequenceNumberID > 0 Then
                                ' Don't set the bond number here
                                ' If it's a sequence number type let the toolbar Save pull the number from the database
                                CaseBond.BondNumber = "PENDING"
                            Else
                                ' If it's a manual number allow that
                                If CaseBond.BondNumber Is Nothing OrElse String.IsNullOrEmpty(CaseBond.BondNumber) Then
                                    CaseBond.BondNumber = String.Empty
                                End If
                            End If

                        End If

                        SetPertinentControls()

                        'Check Non Case Property Status
                        CaseBond.CheckForUnpostedStatus()

                        ' A bond type that does not require a charge link drops any charge already
                        ' linked.
                        If Not CaseBond.BondType.RequireChargeLink Then
                            CaseBond.CaseCharge = Nothing
                        End If
                    End If

                    ' Runs for every BondTypeID change, even when BondType is Nothing.
                    InitializeOriginalCaseControls()
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Offers the attach-image menu only on a right-click over a row whose DisburseType is "Check"
    ''' in any case, with a non-empty Reference and a positive DisburseAmount, and only when the
    ''' bond has a Check. For example, a row with "CHECK", "1042" and 25.00 shows the menu, but the
    ''' same row with 0.00 shows nothing.
    ''' </summary>
    Private Sub fgTransactions_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgTransactions.MouseClick
        Dim toolStripItem As ToolStripMenuItem = Nothing

        If System.Windows.Forms.MouseButtons.Right = e.Button Then

            If fgTransactions.Row >= 0 Then
                Dim row = fgTransactions.Rows(fgTransactions.Row)
                If row IsNot Nothing Then
                    Dim loReference As String = Nothing
                    Dim loDisburseType As String = Nothing
                    Dim loDisburseAmount As Decimal

                    loReference = TryCast(row("Reference"), String)
                    loDisburseType = TryCast(row("DisburseType"), String)
                    loDisburseAmount = CDec(row("DisburseAmount"))

                    If Not String.IsNullOrEmpty(loDisburseType) _
                      AndAlso String.Compare(loDisburseType, "Check", True) = 0 _
                      AndAlso Not String.IsNullOrEmpty(loReference) _
                      AndAlso loDisburseAmount > 0 Then

                        If CaseBond IsNot Nothing AndAlso CaseBond.Check IsNot Nothing Then

                            'Create new MenuStrip
                            If Me._cmsBondCheck IsNot Nothing Then Me._cmsBondCheck.Dispose()
                            ' The previous strip is disposed first so repeated right-clicks don't
                            ' pile up menus. Passing components adds the new strip to the
                            ' control's container.
                            Dim loTempMenuStrip As New ContextMenuStrip(components)
                            ' Assigning to the WithEvents field is what connects the strip to
                            ' _cmsBondCheck_Click.
                            Me._cmsBondCheck = loTempMenuStrip

                            'Add an item to MenuStrip.
                            toolStripItem = New ToolStripMenuItem("Attach Image to Bond Check", Nothing, Nothing, "tsiImageSelect")
                            toolStripItem.DisplayStyle = ToolStripItemDisplayStyle.Text
                            loTempMenuStrip.Items.Add(toolStripItem)
                            loTempMenuStrip.Show(DirectCast(Me.fgTransactions, Control), e.Location)

                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A click on the strip is handed to the parent bond management, which shows the bond check
    ''' dockets.
    ''' </summary>
    Private Sub _cmsBondCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmsBondCheck.Click
        ParentBondManagement.ShowBondCheckDockets(Me, System.EventArgs.Empty)
    End Sub

#Region "button clicks"
    ''' <summary>
    ''' Wired with AddHandler rather than Handles so RemoveButtonEventHandlers can detach them. Both
    ''' clear buttons share btnClear_Click, which tells them apart by control name.
    ''' </summary>
    Private Overloads Sub AddButtonEventHandlers()
        AddHandler btnSetAssignedTo.Click, AddressOf btnSetAssignedTo_Click
        AddHandler btnSearchDefendantParty.Click, AddressOf btnSearchDefendantParty_Click
        AddHandler btnClearDefendant.Click, AddressOf btnClear_Click
        AddHandler btnClearDepositor.Click, AddressOf btnClear_Click
        AddHandler btnSearchInsurer.Click, AddressOf btnSearchInsurer_Click
        AddHandler btnSearchDepositorParty.Click, AddressOf btnSearchDepositorParty_Click
        AddHandler SearchCaseButton.Click, AddressOf SearchCaseButton_Click
    End Sub

    Private Overloads Sub RemoveButtonEventHandlers()
        RemoveHandler btnSetAssignedTo.Click, AddressOf btnSetAssignedTo_Click
        RemoveHandler btnSearchDefendantParty.Click, AddressOf btnSearchDefendantParty_Click
        RemoveHandler btnClearDefendant.Click, AddressOf btnClear_Click
        RemoveHandler btnClearDepositor.Click, AddressOf btnClear_Click
        RemoveHandler btnSearchInsurer.Click, AddressOf btnSearchInsurer_Click
        RemoveHandler btnSearchDepositorParty.Click, AddressOf btnSearchDepositorParty_Click
        RemoveHandler SearchCaseButton.Click, AddressOf SearchCaseButton_Click
    End Sub

    Private Sub btnSetAssignedTo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The dialog receives the bond and is preset to the current assigned party. On OK, the
        ' name box, the event and the check list are refreshed only if the bond now has an
        ' AssignedTo party.
        Using dlg As New frmSetAssignedTo(CaseBond)
            dlg.PartyID = CaseBond.AssignedToPartyID
            If (dlg.ShowDialog() = DialogResult.OK) Then
                If (Me.CaseBond.AssignedTo IsNot Nothing) Then
                    Me.txtAssignedToName.Text = Me.CaseBond.AssignedTo.DisplayName
                    SendAssignedToChosenEvent()
                    ' Checks are reloaded after the assignee changes, with False rather than the
                    ' True used after a check-number change.
                    LoadChecks(False)
                End If
            End If

        End Using
    End Sub

    Private Sub btnSearchDefendantParty_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            SearchParty(ePartyType.Defendant)
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Branches on the sender's Name, so renaming either clear button silently stops it working.
    ''' Once the status is PostBond or later, an override dialog must return OK, otherwise the clear
    ''' is abandoned with nothing changed.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If CaseBond Is Nothing Then Exit Sub
            With CaseBond
                Select Case (TryCast(sender, Button)).Name
                    Case "btnClearDepositor"
                        If (.CurrentBondStatus.EnumBondStatus >= E_BondStatus.PostBond) Then
                            Using loOverrideDialog As New frmOverride(CaseBond.ToBaseItem, "Clear depositor after post.")
                                If loOverrideDialog.ShowDialog <> DialogResult.OK Then Exit Sub
                            End Using
                        End If

                        ' Drops the depositor, blanks the party code box and refreshes the
                        ' depositor fields before returning focus to the name box for re-entry.
                        .Depositor = Nothing
                        Me.txtPartyCode.Text = String.Empty
                        UpdateDepositor()
                        Me.txtDepName.Focus()
                    Case "btnClearDefendant"
                        If (.CurrentBondStatus.EnumBondStatus >= E_BondStatus.PostBond) Then
                            Using loOverrideDialog As New frmOverride(CaseBond.ToBaseItem, "Clear defendant after post.")
                                If loOverrideDialog.ShowDialog <> DialogResult.OK Then Exit Sub
                            End Using
                        End If

                        ' Same as the depositor clear, but there is no party code box to blank.
                        .Defendant = Nothing
                        UpdateDefendant()
                        Me.txtDefName.Focus()
                End Select
            End With
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    Private Sub btnSearchInsurer_Click(ByVal sender As Object, ByVal e As EventArgs)
        SearchParty(ePartyType.Insurer)
    End Sub
    Private Sub btnSearchDepositorParty_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            SearchParty(ePartyType.Depositor)
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
#End Region

#Region "OriginalCase"

    ''' <summary>
    ''' Lets the user pick one case as the bond's original case. The loaded case's number is copied,
    ''' and its charge is chosen through a second dialog only when there are several. With exactly
    ''' one charge it is taken directly, and with none OriginalCharge is left as it was.
    ''' </summary>
    Private Sub SearchCaseButton_Click(sender As System.Object, e As System.EventArgs)

        Using loSearchCaseForm As New Windows.frmSearchCase(Nothing)
            loSearchCaseForm.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Single
            If loSearchCaseForm.ShowDialog() = DialogResult.OK Then

                ' The single-select setting is backed by this explicit count check before
                ' SelectedCases(0) is read.
                If (loSearchCaseForm.SelectedCases.Count > 1) Then
                    MessageBox.Show("Please only select a single case.", "Original Case Search", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    ' The case object is disposed in the Finally below whether loading and saving
                    ' succeed or fail.
                    Dim loCase As New cCase(DataLayer.DataBase, DataLayer.Globals)
                    Try
                    loCase.Load(loSearchCaseForm.SelectedCases(0))

                    If loCase.CaseID > 0 Then
                        CaseBond.OriginalCaseNumber = loCase.CaseNumber

                        If (loCase.CaseCharges.Count() > 1) Then
                            Using loFrm As New frmSearchCaseCharges(loCase)
                                loFrm.SelectionMode = frmSearchCaseCharges.eSelectionMode.Single
                                If loFrm.ShowDialog() = DialogResult.OK Then
                                    ' Check to make sure only one charge has been chosen.
                                    If (loFrm.SelectedCharges.Count > 1) Then
                                        MessageBox.Show("Please only select a single case charge.", "Original Case Charge Search", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Else
                                        CaseBond.OriginalCharge = loFrm.SelectedCharges(0).CurrentPhaseStatute.StatuteShortDescription
                                    End If
                                End If
                            End Using
                        ElseIf (loCase.CaseCharges.Count() > 0) Then
                            CaseBond.OriginalCharge = loCase.CaseCharges.ElementAt(0).CurrentPhaseStatute.StatuteShortDescription
                        End If

                        ' The bond is saved only when the loaded case has a positive ID.
                        CaseBond.Save()
                    End If

                    Finally
                    loCase.Dispose()
                    End Try
                End If
            End If
        End Using

        ' Both original-case boxes are reloaded after the dialog closes, whether or not anything
        ' changed, so they show the bond's current values.
        FenrizaClassAssigner1.Reload(OrgCaseNumTextBox)
        FenrizaClassAssigner1.Reload(OrgCaseChargeTextBox)

    End Sub

#End Region

#Region "BondPosting"

#Region "Toolbar"

    ''' <summary>
    ''' Report tools are recognized by the category "report" in any case. Their key is split on
    ''' underscores and the third token is the report number, so a key like "rpt_bond_12" prints
    ''' report 12.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Try
            Select Case e.Tool.SharedProps.Category.ToLower
                Case "report"
                    ' Focus moves off the current editor and the bond is saved before the report
                    ' is printed.
                    txtBookingNumber.Focus()
                    CaseBond.Save()
                    Dim lsTokens As String() = e.Tool.Key.Split(New Char() {"_"c})
                    Printing.ClearPrintVariables()
                    Globals.PreserveUserEnteredValues = True
                    Try
                        ' PreserveUserEnteredValues is true only for the print and is reset in
                        ' Finally, even when printing throws.
                        PrintReport(CInt(lsTokens(2)))
                    Finally
                        Globals.PreserveUserEnteredValues = False
                    End Try
                    Exit Sub
            End Select

            Select Case e.Tool.Key
                Case "ViewHistory"
                    ' Shows the history modally for the bound bond.
                    ShowBondHistory()
            End Select

            If Me.ReadOnly Then Exit Sub
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub ShowBondHistory()

        Using frm As New frmBondHistory(Me.CaseBond)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then only raises RemoveMe with the bond; the actual removal is
    ''' left to whoever handles the event.
    ''' </summary>
    Public Sub RemoveBond()
        Dim sb As New System.Text.StringBuilder
        sb.Append("Removing this bond will also remove the associated charge." & vbCrLf)
        sb.Append("Do you wish to continue?")

        If MessageBox.Show(sb.ToString, "Continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RaiseEvent RemoveMe(Me, New CaseBondsDeletedEventArgs(CaseBond))
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless _ShowOptionMenu is set. Tools whose category matches psCategory, "ALL"
    ''' or "report" (any case) get pbVisible, and every other tool is hidden. For example, "POSTED"
    ''' shows the POSTED, ALL and report tools.
    ''' </summary>
    Private Sub SetCategoryVisibility(ByVal psCategory As String, ByVal pbVisible As Boolean)
        If Me._ShowOptionMenu Then

            Dim oEnumerator As Infragistics.Win.UltraWinToolbars.ToolEnumerator = Me.utmMain.Tools.GetEnumerator()
            Dim otool As Infragistics.Win.UltraWinToolbars.ToolBase = Nothing
            While oEnumerator.MoveNext()
                otool = oEnumerator.Current
                If String.Compare(otool.SharedProps.Category, psCategory, True) = 0 _
                  OrElse String.Compare(otool.SharedProps.Category, "ALL", True) = 0 _
                    OrElse String.Compare(otool.SharedProps.Category, "report", True) = 0 Then
                    otool.SharedProps.Visible = pbVisible
                Else
                    otool.SharedProps.Visible = False
                End If
            End While


            ' Always hide Void and Remove tools
            If String.Compare(psCategory, "VOID", True) = 0 Then
                ' For the VOID category, the delete and remove tools are hidden afterwards, even
                ' when their category matched above.
                Me.utmMain.Toolbars(0).Tools("btnDeleteBond").SharedProps.Visible = False
                Me.utmMain.Toolbars(0).Tools("btnRemoveBond").SharedProps.Visible = False
            End If

        End If

    End Sub

#End Region

    Private Sub txtDepName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDepName.Leave
        ' Typing "Copy" in any case as the depositor name and leaving the box copies the defendant
        ' into the depositor; this is skipped while mbLoading is set.
        If Not mbLoading AndAlso Me.txtDepName.Text.Length = 4 AndAlso String.Compare(Me.txtDepName.Text, "Copy", True) = 0 Then
            Me.CopyDefendantDataToDepositor()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' A linked defendant (positive party ID) makes the depositor point at the same party.
    ''' Otherwise the depositor ID is zeroed and each typed defendant field is copied. If the bond
    ''' raises PropertyChanged for these fields, each assignment re-sends the depositor event
    ''' through HandlePropertyChanged.
    ''' </summary>
    Private Sub CopyDefendantDataToDepositor()
        With Me.CaseBond
            If (.DefendantPartyID > 0) Then
                Me.CaseBond.DepositorPartyID = .DefendantPartyID
                Me.UpdateDepositor()
            Else
                Me.CaseBond.DepositorPartyID = 0
                .DepositorAddress1 = .DefendantAddress1
                .DepositorAddress2 = .DefendantAddress2
                .DepositorCity = .DefendantCity
                .DepositorState = .DefendantState
                .DepositorCountry = .DefendantCountry
                .DepositorName = .DefendantName
                .DepositorZip = .DefendantZip

                UpdateDepositor()

            End If
        End With
    End Sub
End Class
