' Shows one bond in an embedded ucCaseBond editor, posts bonds that are ready to post, and
' supplies a default bond type and charge choices for new bonds. DisplayBond creates the editor on
' its first call with a bond, then reuses it. It wires the editor's events through AddHandlers and
' ClearHandlers and records the shown bond in CurrentCaseBond. PostAll checks every bond in
' CaseBonds for bond type configuration and readiness before posting anything, then takes one of
' two posting paths depending on whether _Case is set. Afterwards it repaints the status column of
' fgCaseBonds. The charge selectors only show their dialog when _Case is set, and return Nothing
' otherwise.
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business

Partial Public Class ucBondManagement
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC
#Region "Business Properties/Fields"
#End Region

#Region "Supporting Properties/fields"
#End Region

#Region "Methods"

    ''' <summary>
    ''' Rebuilds TemplateRelatedDataTable from the bond's BondNumberSiblings, keeping only siblings
    ''' on a different case than pcCaseBond. Example: siblings on cases 5, 5 and 9 with pcCaseBond
    ''' on case 5 give one row, for case 9. Returns False only when _Case or the bond is Nothing,
    ''' and the table is then left as it was. An exception is shown to the user, and the function
    ''' still returns True because the result is set before the Try.
    ''' </summary>
    Private Function FillTemplateRelatedDataTable(ByVal pcCaseBond As cCaseBond) As Boolean
        FillTemplateRelatedDataTable = True
        Try

            If Not _Case Is Nothing AndAlso Not pcCaseBond Is Nothing Then
                ' Cleared first so repeated calls don't pile up rows from a previously shown bond.
                TemplateRelatedDataTable.Clear()
                Dim RelatedRow As DataRow = Nothing
                For Each oCaseBond As cCaseBond In pcCaseBond.BondNumberSiblings
                    If oCaseBond.CaseID <> pcCaseBond.CaseID Then
                        RelatedRow = TemplateRelatedDataTable.NewRow

                        ' Each row holds the bond object itself as well as its ID.
                        RelatedRow.Item("CaseBond") = oCaseBond
                        RelatedRow.Item("CaseBondID") = oCaseBond.CaseBondID
                        TemplateRelatedDataTable.Rows.Add(RelatedRow)
                    End If
                Next
            Else
                FillTemplateRelatedDataTable = False
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Function

    ''' <summary>
    ''' Skipped when the editor is Nothing, disposed or disposing, so it can run during teardown
    ''' without touching a dead control.
    ''' </summary>
    Private Sub ClearHandlers()


        If Not _ucCaseBond Is Nothing AndAlso Not _ucCaseBond.IsDisposed AndAlso Not _ucCaseBond.Disposing Then
            RemoveHandler _ucCaseBond.PartyChosen, AddressOf HandlePartyChosen
            RemoveHandler _ucCaseBond.ChooseStatute, AddressOf ChooseStatuteForCurrentCaseBond
            RemoveHandler _ucCaseBond.DeleteMe, AddressOf DeleteCaseBond
            RemoveHandler _ucCaseBond.RemoveMe, AddressOf HandleUnassignBond
            ' Removes the handler from the charge the editor's bond holds at this moment, which is
            ' the charge AddHandlers subscribed to only if the bond has not been swapped since.
            If Not _ucCaseBond.CaseBond Is Nothing AndAlso Not _ucCaseBond.CaseBond.CaseCharge Is Nothing Then
                ' Handle the initial statute changing and change the bond's statute.
                RemoveHandler _ucCaseBond.CaseBond.CaseCharge.PropertyChanged, AddressOf HandleInitialStatuteChanged
            End If
        End If
    End Sub
    ''' <summary>
    ''' ClearHandlers runs first so each event ends up with one subscription even when this is
    ''' called again. In VB a second AddHandler would add a second delegate, and the handler would
    ''' then run twice. Needs _ucCaseBond and its CaseBond to be non-null; DisplayBond calls it
    ''' right after building the editor with a bond.
    ''' </summary>
    Private Sub AddHandlers()
        ClearHandlers()
        AddHandler _ucCaseBond.PartyChosen, AddressOf HandlePartyChosen
        AddHandler _ucCaseBond.ChooseStatute, AddressOf ChooseStatuteForCurrentCaseBond
        AddHandler _ucCaseBond.DeleteMe, AddressOf DeleteCaseBond
        AddHandler _ucCaseBond.RemoveMe, AddressOf HandleUnassignBond
        If Not _ucCaseBond.CaseBond.CaseCharge Is Nothing Then
            ' Handle the initial statute changing and change the bond's statute.
            AddHandler _ucCaseBond.CaseBond.CaseCharge.PropertyChanged, AddressOf HandleInitialStatuteChanged
        End If
    End Sub

    ''' <summary>
    ''' The editor control is created once, on the first call with a non-null bond, and later calls
    ''' swap its CaseBond. pbShowRelated reloads fgRelatedCaseBonds only when the shown bond
    ''' actually changes.
    ''' </summary>
    Private Sub DisplayBond(ByVal pcCasebond As cCaseBond, Optional ByVal pbShowRelated As Boolean = False)


        Try
            ' Set for the whole call and cleared in Finally, so it is false again even after an
            ' exception or an early Exit Try.
            mbDisplayingBond = True
            ' Paired with ResumeLayout in Finally so the panel lays out once after all changes.
            pnlCaseBonds.SuspendLayout()
            If _ucCaseBond Is Nothing AndAlso (Not pcCasebond Is Nothing) Then
                _ucCaseBond = New ucCaseBond(pcCasebond)
                _ucCaseBond.ReadOnly = Me.ReadOnly
                _ucCaseBond.ShowOptionMenu = False
                _ucCaseBond.Name = "ucCaseBond"
                _ucCaseBond.Dock = DockStyle.Fill
                AddHandlers()
                _ucCaseBond.ReadOnly = Me.ReadOnly

                _ucCaseBond.utmMain.Enabled = Not Me.ReadOnly

                pnlCaseBonds.Controls.Add(_ucCaseBond)

            End If

            Dim bHiddenBond As Boolean = False
            Dim oHiddenBond As cCaseBond = Nothing
            ' The right checked is the bond type code followed by "Bonds", e.g. code ABC needs
            ' ABCBonds. A bond the user may not access is displayed as Nothing, which hides the
            ' editor. It is restored afterwards so CurrentCaseBond still records it.
            If Not pcCasebond Is Nothing AndAlso
                Not pcCasebond.BondType Is Nothing AndAlso
                Not CourtGlobal.Rights.CanAccess($"{pcCasebond.BondType.BondTypeCode}Bonds") Then
                oHiddenBond = pcCasebond
                pcCasebond = Nothing
                bHiddenBond = True
            End If


            If (Not pcCasebond Is Nothing) Then
                ' Re-showing the current bond only refreshes the editor's controls. Exit Try goes
                ' straight to Finally, skipping the CurrentCaseBond assignment, which would not
                ' change anyway.
                If pcCasebond.Equals(CurrentCaseBond) Then
                    _ucCaseBond.SetPertinentControls()
                    _ucCaseBond.UpdateBondTypeID()

                    Exit Try
                End If

                ' Remove followed by Add leaves exactly one subscription on the charge even if
                ' this bond has been shown before.
                If pcCasebond.CaseChargeID > 0 AndAlso
                    Not pcCasebond.CaseCharge Is Nothing Then
                    ' Handle the initial statute changing and change the bond's statute.
                    RemoveHandler pcCasebond.CaseCharge.PropertyChanged, AddressOf HandleInitialStatuteChanged
                    AddHandler pcCasebond.CaseCharge.PropertyChanged, AddressOf HandleInitialStatuteChanged
                End If
                ' FirstLoad forces this block once. A freshly built editor already holds the same
                ' bond, so Equals alone would skip setting Mode and refreshing controls.
                If Not pcCasebond.Equals(_ucCaseBond.CaseBond) OrElse FirstLoad Then
                    FirstLoad = False
                    If pbShowRelated Then
                        LoadfgRelatedCaseBonds(pcCasebond, False)
                        ' Row -1 leaves the related grid with no selected row after it is
                        ' reloaded.
                        fgRelatedCaseBonds.Row = -1
                    End If

                    _ucCaseBond.CaseBond = pcCasebond
                    _ucCaseBond.Mode = _Mode
                    _ucCaseBond.SetPertinentControls()
                End If
                _ucCaseBond.Visible = True
            Else
                ' With no bond, or a hidden one, the editor is emptied and hidden, and the insurer
                ' code box is blanked explicitly. The related grid is then loaded with Nothing.
                If Not _ucCaseBond Is Nothing Then
                    _ucCaseBond.CaseBond = Nothing
                    _ucCaseBond.txtInsurerPartyCode.Text = String.Empty
                    _ucCaseBond.Visible = False
                End If
                LoadfgRelatedCaseBonds(pcCasebond, False)
                fgRelatedCaseBonds.Row = -1
            End If
            If bHiddenBond Then

                pcCasebond = oHiddenBond
                oHiddenBond = Nothing
            End If
            CurrentCaseBond = pcCasebond
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            ' Syncs the same-as-defendant box with the data. It is checked only when depositor and
            ' defendant both exist and share an ID. DoSameAsDefendantCheck is false only while
            ' Checked is assigned here.
            If Not _ucCaseBond Is Nothing AndAlso
                Not _ucCaseBond.CaseBond Is Nothing Then
                _ucCaseBond.DoSameAsDefendantCheck = False
                _ucCaseBond.SameAsDefendantCheckBox.Checked = Not _ucCaseBond.Depositor Is Nothing AndAlso
                Not _ucCaseBond.Defendant Is Nothing AndAlso
                    _ucCaseBond.Depositor.ID = _ucCaseBond.Defendant.ID
                _ucCaseBond.DoSameAsDefendantCheck = True
            End If
            pnlCaseBonds.Visible = True
            pnlCaseBonds.ResumeLayout()
            mbDisplayingBond = False
        End Try
    End Sub

    ''' <summary>
    ''' Processes all ready to post bonds
    ''' </summary>
    Private Sub PostAll()
        ' The two flags summarize statuses across all of CaseBonds, not just the current bond
        ' number. The post date starts at the database's current time.
        Try
            Dim bReadyToPostAll As Boolean = False
            Dim bNotReadyToPostAll As Boolean = False

            Dim dPostDate As DateTime = CourtGlobal.Database.GetCurrentDateTime
            Dim bGetDate As Boolean = False

            Dim oCaseBond As cCaseBond = Nothing
            Dim sInvalidConfiguration As New List(Of String)
            Dim sNoPostDocketCodeIDConfiguration As New List(Of String)
            For Each oCaseBond In CaseBonds
                If oCaseBond.CurrentBondStatus.EnumBondStatus = CourtGlobal.Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST").EnumBondStatus Then
                    bNotReadyToPostAll = True
                ElseIf oCaseBond.CurrentBondStatus.EnumBondStatus = CourtGlobal.Globals.BondStatuses.GetByBondStatus("READYTOPOST").EnumBondStatus Then
                    bReadyToPostAll = True
                End If
                ' Only ready bonds with the current BondNumber and surety behavior cause the date
                ' prompt. If their type defaults the post date to the issue date, the prompt
                ' starts at DateIssued, and the last such bond in the loop wins. The status test
                ' here uses Is against the global status object rather than EnumBondStatus.
                If oCaseBond.BondNumber = BondNumber AndAlso
                    oCaseBond.CurrentBondStatus Is CourtGlobal.Globals.BondStatuses.GetByBondStatus("READYTOPOST") AndAlso
                    oCaseBond.SuretyBondBehavior Then
                    bGetDate = True
                    If oCaseBond.BondType.DefaultPostDateToIssueDate Then
                        dPostDate = oCaseBond.DateIssued
                    End If
                End If
                ' Bond types with a PostDocketCodeID of zero or less go to sInvalidConfiguration.
                ' Types whose ID is missing from DocketCodes go to
                ' sNoPostDocketCodeIDConfiguration. Descriptions are added once each.
                If oCaseBond.BondTypeID > 0 AndAlso Not oCaseBond.BondType Is Nothing Then
                    If oCaseBond.BondType.PostDocketCodeID > 0 Then
                        If CourtGlobal.Globals.DocketCodes.Contains(oCaseBond.BondType.PostDocketCodeID) Then
                        Else
                            If Not sNoPostDocketCodeIDConfiguration.Contains(oCaseBond.BondType.Description) Then
                                sNoPostDocketCodeIDConfiguration.Add(oCaseBond.BondType.Description)
                            End If
                        End If
                    Else
                        If Not sInvalidConfiguration.Contains(oCaseBond.BondType.Description) Then
                            sInvalidConfiguration.Add(oCaseBond.BondType.Description)
                        End If
                    End If
                End If
            Next

            oCaseBond = Nothing
            ' Either list being non-empty stops posting before any bond is touched. The missing-ID
            ' list is reported first, so a user with both problems sees the second only on a later
            ' attempt.
            If sInvalidConfiguration.Count > 0 Then
                Dim sMsg As New StringBuilder
                sMsg.AppendLine($"The following bond type(s) does not have a postdocketcodeid")
                sMsg.AppendLine()
                ' Descriptions are joined on one line separated by spaces.
                sMsg.AppendLine(Join(sInvalidConfiguration.ToArray, " "))
                sMsg.AppendLine()
                sMsg.AppendLine("Please correct this before posting a bond of this type")

                MessageBox.Show(sMsg.ToString, "Invalid Configuration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Try
            End If
            If sNoPostDocketCodeIDConfiguration.Count > 0 Then
                Dim sMsg As New StringBuilder
                sMsg.AppendLine($"The following bond type(s) does have a postdocketcodeid but the corresponding docket code does not exist.")
                sMsg.AppendLine()
                sMsg.AppendLine(Join(sNoPostDocketCodeIDConfiguration.ToArray, " "))
                sMsg.AppendLine()
                sMsg.AppendLine("Please correct this before posting a bond of this type")

                MessageBox.Show(sMsg.ToString, "Invalid Configuration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Try
            End If

            ' Posting goes ahead if at least one bond is ready. When some are not ready, the user
            ' is told they will be skipped and posting continues.
            If bReadyToPostAll Then
                If bNotReadyToPostAll Then
                    MessageBox.Show("Bonds that are not ready to post will be skipped", "Cannot Post All Bonds", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No bonds are ready to post!", "No Work To Perform", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Try
            End If

            Me.Cursor = Cursors.WaitCursor
            ' When the CASH BOND DEPOSIT payment type exists, its ID is the default payment type
            ' for both paths. Otherwise lngPaymentTypeID stays 0.
            Dim oPT = CourtGlobal.Globals.PaymentTypes.GetByPaymentType("CASH BOND DEPOSIT")
            Dim lngPaymentTypeID As Integer = 0
            If Not oPT Is Nothing Then
                lngPaymentTypeID = oPT.PaymentTypeID
            End If

            ' Without a case, posts every ready bond whose BondNumber matches the current one.
            If _Case Is Nothing Then
                If bGetDate Then
                    ' Cancelling the date dialog ends PostAll before anything is posted.
                    Using oGetDate As New frmGetDate("Post", dPostDate)
                        If oGetDate.ShowDialog <> DialogResult.OK Then
                            Exit Try
                        End If
                        dPostDate = oGetDate.dtpDate.Value
                    End Using
                End If
                Dim paymentTypeID As Integer = 0
                For Each oCaseBond In CaseBonds
                    If oCaseBond.BondNumber = BondNumber AndAlso
                    oCaseBond.CurrentBondStatus Is CourtGlobal.Globals.BondStatuses.GetByBondStatus("READYTOPOST") Then

                        ' The bond type's own payment type is used only when no cash deposit type
                        ' was found.
                        If lngPaymentTypeID <= 0 Then
                            Dim paymentType = oCaseBond.BondType.PaymentType(oCaseBond)
                            If Not paymentType Is Nothing Then
                                paymentTypeID = paymentType.PaymentTypeID
                            End If
                        Else
                            paymentTypeID = lngPaymentTypeID
                        End If
                        oCaseBond.Post(CourtGlobal.Globals.PaymentTypes(paymentTypeID), dPostDate)
                        RemoveFromNewBonds(oCaseBond)
                        ' Reloaded after posting so it carries the saved state. The parent case's
                        ' CaseBonds then either gains the bond or, if it already holds that ID, is
                        ' notified through HandleItemAdded so its listeners see the posted bond.
                        oCaseBond.Load(oCaseBond.CaseBondID)
                        If Not oCaseBond.ParentCase Is Nothing Then
                            If Not oCaseBond.ParentCase.CaseBonds.Contains(oCaseBond.CaseBondID) Then
                                oCaseBond.ParentCase.CaseBonds.Add(oCaseBond)
                            Else
                                Dim oEventArgs As New FENRIZA.SharedRemoting.ItemAddedEventArgs(oCaseBond.ToBaseItem)
                                oCaseBond.ParentCase.CaseBonds.HandleItemAdded(Me, oEventArgs)
                            End If
                        End If
                    End If
                Next
                oCaseBond = Nothing

            Else
                If bGetDate Then
                    Using oGetDate As New frmGetDate("Post", dPostDate)
                        If oGetDate.ShowDialog <> DialogResult.OK Then
                            Exit Try
                        End If
                        dPostDate = oGetDate.dtpDate.Value
                    End Using
                End If
                oCaseBond = Nothing
                ' With no new bonds, every ready bond in _CaseBonds is posted through PostBond,
                ' which returns an error string. The first error is shown and stops the loop, so
                ' bonds before it stay posted and the rest stay unposted.
                If NewCaseBonds.Count = 0 Then
                    For Each oCaseBond In _CaseBonds
                        If oCaseBond.CurrentBondStatus.EnumBondStatus = CourtGlobal.Globals.BondStatuses.GetByBondStatus("READYTOPOST").EnumBondStatus Then
                            ' When the bond type supplies a payment type it overwrites
                            ' lngPaymentTypeID. Otherwise the value left from the cash deposit
                            ' lookup or an earlier bond is used.
                            If Not oCaseBond.BondType.PaymentType(oCaseBond) Is Nothing Then
                                lngPaymentTypeID = oCaseBond.BondType.PaymentType(oCaseBond).PaymentTypeID
                            End If
                            Dim oPay As cTransactionPayment
                            If lngPaymentTypeID > 0 Then
                                ' The payment object carries only the payment type ID into
                                ' PostBond, and it is disposed after each post on both the error
                                ' path and the success path.
                                oPay = New cTransactionPayment(Nothing, Nothing)
                                oPay.PaymentTypeID = lngPaymentTypeID
                            End If

                            Dim sPostErrors As String = oCaseBond.PostBond(dPostDate, True, CourtGlobal.Globals.Settings.PrintBondPostReceipt, oPay)
                            If sPostErrors.Length > 0 Then
                                If Not oPay Is Nothing Then oPay.Dispose()
                                MessageBox.Show(sPostErrors.ToString, "Unable To Post Bond", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Try
                            End If
                            If Not oPay Is Nothing Then
                                oPay.Dispose()
                                oPay = Nothing
                            End If
                            RemoveFromNewBonds(oCaseBond)

                            oCaseBond.Load(oCaseBond.CaseBondID)
                        End If
                    Next
                Else
                    Dim oCaseBondToBePosted As cCaseBond = Nothing
                    ' Walks backwards because matching entries are removed from NewCaseBonds
                    ' inside the loop, which keeps the indexes not yet visited valid. Each new
                    ' bond is swapped for the instance in CaseBonds with the same CaseBondID, so
                    ' the status check and Post act on that instance.
                    For x As Integer = NewCaseBonds.Count - 1 To 0 Step -1
                        oCaseBondToBePosted = NewCaseBonds(x)
                        For Each oExistingBond As cCaseBond In CaseBonds
                            If oExistingBond.CaseBondID = oCaseBondToBePosted.CaseBondID Then
                                oCaseBondToBePosted = oExistingBond
                                Exit For
                            End If
                        Next

                        If oCaseBondToBePosted.CurrentBondStatus.EnumBondStatus = CourtGlobal.Globals.BondStatuses.GetByBondStatus("READYTOPOST").EnumBondStatus Then
                            NewCaseBonds.Remove(oCaseBondToBePosted)
                            ' Posts with lngPaymentTypeID, which is the cash deposit type's ID or
                            ' 0.
                            oCaseBondToBePosted.Post(CourtGlobal.Globals.PaymentTypes(lngPaymentTypeID), dPostDate)
                            RemoveFromNewBonds(oCaseBondToBePosted)

                            oCaseBondToBePosted.Load(oCaseBondToBePosted.CaseBondID)
                            If Not oCaseBondToBePosted.ParentCase Is Nothing Then
                                If Not oCaseBondToBePosted.ParentCase.CaseBonds.Contains(oCaseBondToBePosted.CaseBondID) Then
                                    oCaseBondToBePosted.ParentCase.CaseBonds.Add(oCaseBondToBePosted)
                                Else
                                    Dim oEventArgs As New FENRIZA.SharedRemoting.ItemAddedEventArgs(oCaseBondToBePosted.ToBaseItem)
                                    oCaseBondToBePosted.ParentCase.CaseBonds.HandleItemAdded(Me, oEventArgs)
                                End If
                            End If
                        End If
                    Next
                    oCaseBondToBePosted = Nothing
                End If
                oCaseBond = Nothing
                ' Once no new bonds remain, the values remembered between entries (booking and
                ' bond number, issue date, flags, and last depositor, insurer and assigned-to) are
                ' reset.
                If NewCaseBonds.Count = 0 Then
                    NewCaseBonds.Clear()
                    _BookingNumber = String.Empty
                    _BondNumber = String.Empty

                    _DateIssued = Nothing
                    _NonCase = False
                    _Blanket = False
                    _LastDepositor = Nothing
                    _LastDepositorFields = Nothing
                    _LastInsurer = Nothing
                    _LastInsurerFields = Nothing
                    _LastAssignedTo = Nothing
                    _LastAssignedToFields = Nothing
                End If
            End If
            ' Invalidates only the BondStatus cell of each non-fixed row. Update then forces an
            ' immediate repaint, so the drawn statuses match the posted state.
            For Each oRow As Row In fgCaseBonds.Rows
                If oRow.Index >= fgCaseBonds.Rows.Fixed Then
                    fgCaseBonds.Invalidate(oRow.Index, FENRIZALib.Conversion.CIntFromObj(eColumn.BondStatus))
                End If
            Next
            fgCaseBonds.Update()
            ' A bond with CaseID -1 in the editor is reloaded by ID, then assigned to the editor
            ' again so its CaseBond setter runs with the reloaded data.
            If Not _ucCaseBond Is Nothing AndAlso
                   Not _ucCaseBond.CaseBond Is Nothing AndAlso
                   _ucCaseBond.CaseBond.CaseID = -1 Then
                _ucCaseBond.CaseBond.Load(_ucCaseBond.CaseBond.ID)
                _ucCaseBond.CaseBond = _ucCaseBond.CaseBond
            End If
            ' Reads the static non-public _propertyCache field of
            ' System.ComponentModel.ReflectTypeDescriptionProvider through reflection and clears
            ' it when it is a Hashtable. This discards cached property descriptors before
            ' FlushMemory runs.
            Dim internalStateProperty = GetType(System.ComponentModel.Component).Assembly.GetType("System.ComponentModel.ReflectTypeDescriptionProvider").GetField("_propertyCache", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
            If Not internalStateProperty Is Nothing Then
                If TypeOf internalStateProperty Is Hashtable Then
                    CType(internalStateProperty, Hashtable).Clear()
                End If
            End If


            internalStateProperty = Nothing

            CourtGlobal.FlushMemory()
        Catch ex As Exception
            ' Rethrown unchanged, so unlike DisplayBond, errors here reach the caller. Finally
            ' restores the cursor in every case.
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Starts from the case's default in-case bond type, or from the out-of-case default when _Case
    ''' is Nothing. If the user cannot add bonds of that type (the code followed by "Bonds"), it
    ''' takes the first type in BondTypes order the user can add. Returns 0, with a message, when
    ''' there is none.
    ''' </summary>
    Private Function GetDefaultBondTypeID() As Integer
        GetDefaultBondTypeID = 0

        If Not _Case Is Nothing Then
            Dim bt = CourtGlobal.Globals.BondTypes.DefaultInCaseBondType(_Case)
            If Not bt Is Nothing Then
                GetDefaultBondTypeID = bt.BondTypeID
            End If
        Else
            Dim bt = CourtGlobal.Globals.BondTypes.DefaultOutOfCaseBondType
            If Not bt Is Nothing Then
                GetDefaultBondTypeID = bt.BondTypeID
            End If
        End If
        If CourtGlobal.Database.CurrentUser.Rights.CanAdd($"{CourtGlobal.Globals.BondTypes(GetDefaultBondTypeID).BondTypeCode}Bonds") = False Then
            GetDefaultBondTypeID = 0
            'Try to find a BondTypeID that the user has rights to
            For Each oBT As cBondType In CourtGlobal.Globals.BondTypes
                If CourtGlobal.Database.CurrentUser.Rights.CanAdd($"{oBT.BondTypeCode}Bonds") Then
                    GetDefaultBondTypeID = oBT.BondTypeID
                    Exit For
                End If
            Next
            If GetDefaultBondTypeID = 0 Then
                MessageBox.Show($"You do not have permission to add any bond types.", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Function
#End Region

    ''' <summary>
    ''' Opens the charge search in single-selection mode, limited to the current case. Returns the
    ''' first selected charge, or Nothing on cancel, on an empty selection, or when _Case is
    ''' Nothing.
    ''' </summary>
    Private Function SelectChargeForBondInCase() As cCaseCharge
        SelectChargeForBondInCase = Nothing
        If Not _Case Is Nothing Then
            Using ofrm As New frmSearchCaseCharges(_Case)

                ofrm.SelectionMode = frmSearchCaseCharges.eSelectionMode.Single
                ofrm.AllowSearchCase = False
                If Not _Case Is Nothing Then
                    ofrm.CurrentCase = _Case
                End If

                If ofrm.ShowDialog = DialogResult.OK AndAlso
                        Not ofrm.SelectedCharges Is Nothing AndAlso
                        ofrm.SelectedCharges.Count > 0 Then
                    SelectChargeForBondInCase = ofrm.SelectedCharges(0)
                End If
            End Using
        End If
    End Function

    ''' <summary>
    ''' Same dialog, but SelectionMode is left at the form's own setting. The selected charges come
    ''' back through ToList, and the result is Nothing on cancel or an empty selection.
    ''' </summary>
    Private Function SelectChargesForBondInCase() As List(Of cCaseCharge)
        SelectChargesForBondInCase = Nothing
        If Not _Case Is Nothing Then
            Using ofrm As New frmSearchCaseCharges(_Case)

                ofrm.AllowSearchCase = False
                If Not _Case Is Nothing Then
                    ofrm.CurrentCase = _Case
                End If

                If ofrm.ShowDialog = DialogResult.OK AndAlso
                        Not ofrm.SelectedCharges Is Nothing AndAlso
                        ofrm.SelectedCharges.Count > 0 Then
                    SelectChargesForBondInCase = ofrm.SelectedCharges.ToList
                End If
            End Using
        End If
    End Function

End Class
