' Handles the bond management control's toolbar, add-options drop-down and menu strip clicks, and
' the bond-splitting prompt. A menu-strip click only forwards to its toolbar button through
' PerformClick, so every command passes the same handler. That handler first checks the read-only
' flag and per-bond-type rights. It then asks for an override or a rights check, saves the current
' bond where needed, and for issue or post may ask for a court event. After that it dispatches
' either to a bond action, mostly carried out by the embedded case-bond control, or to a
' list-level command. Afterwards it refreshes tool visibility from the current bond's status.
Imports FENRIZA.Court.Business
Imports System.Text
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion

Partial Public Class ucBondManagement
    Inherits DradaNo.FENRIZABaseCollectionUC

    Private Sub utmMain_ToolClick(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, mnuAddOptions.DropDownItemClicked
        Try
            ' A read-only control blocks every command here, including search, scan and other
            ' commands that do not change a bond.
            If Me.ReadOnly Then
                MessageBox.Show("You do not have permission to perform that operation", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Despite its name, this flag becomes True only when a bond-type update or delete
            ' right is missing, and True stops the click below.
            Dim blnHasPermission As Boolean = False
            Dim strAction As String = String.Empty
            Dim strBondType As String = String.Empty


            ' The fallback check runs only when the button-level right is missing. The item's
            ' AccessibleName marks it as an update ("U") or delete ("D") kind. Items with any
            ' other AccessibleName, or clicks with no current bond or bond type, leave the flag
            ' False.
            If Not Me.HasRightsTo(e.ClickedItem.Name.ToLower) Then
                Select Case CStrFromObj(e.ClickedItem.AccessibleName)
                    Case "U"
                        strAction = "update"
                        If Me.CurrentCaseBond IsNot Nothing Then
                            If Me.CurrentCaseBond.BondType IsNot Nothing Then
                                strBondType = Me.CurrentCaseBond.BondType.BondTypeCode
                                ' The right name is the bond type code plus "Bonds", e.g. a code
                                ' "ABC" is checked as "ABCBonds".
                                blnHasPermission = Not CourtGlobal.Rights.CanUpdate(String.Format("{0}Bonds", strBondType))
                            End If
                        End If
                    Case "D"
                        strAction = "delete"
                        If Me.CurrentCaseBond IsNot Nothing Then
                            If Me.CurrentCaseBond.BondType IsNot Nothing Then
                                strBondType = Me.CurrentCaseBond.BondType.BondTypeCode
                                blnHasPermission = Not CourtGlobal.Rights.CanDelete(String.Format("{0}Bonds", strBondType))
                            End If
                        End If
                End Select
            End If

            If blnHasPermission Then
                MessageBox.Show(String.Format("You do not have permission to {0} {1} bonds.", strAction, strBondType), "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            'if we have rights then if this is posted, released, forfeitd, estreatedd, see if we can 
            If Me.CurrentCaseBond IsNot Nothing AndAlso Me.CurrentCaseBond.BondType IsNot Nothing Then
                ' Undo buttons require an override dialog instead of the usual rights check. Every
                ' other button goes through CourtGlobal.CheckRights.
                Select Case e.ClickedItem.Name.ToLower
                    Case "btnundopost", "btnundopayestreature", "btnundorelease", "btnundoreleasepaidamount", "btnundoforfeit"
                        ' The dialog title drops the first three characters of the upper-cased
                        ' name, e.g. "btnUndoPost" with bond number 123 gives "UNDOPOST For Bond#
                        ' 123".
                        Using oOverride As New frmOverride(Me.CurrentCaseBond.ToBaseItem, String.Format("{0} For Bond# {1}", e.ClickedItem.Name.ToUpper.Substring(3), Me.CurrentCaseBond.BondNumber))
                            ' Any result other than OK, including closing the dialog, abandons the
                            ' command.
                            If oOverride.ShowDialog <> DialogResult.OK Then
                                Exit Sub
                            End If
                        End Using
                    Case Else
                        'Normal text when requiring access
                        Dim action As String = String.Empty
                        ' The item name keeps its case here, so a bond type "ABC" with button
                        ' "btnForfeit" gives "ABC_Forfeit".
                        action = String.Format("{0}_{1}", Me.CurrentCaseBond.BondType.BondTypeCode, e.ClickedItem.Name.Replace("btn", ""))

                        'override is not considered a rights action or an overriddable action
                        If Not CourtGlobal.CheckRights(Me.CurrentCaseBond, e.ClickedItem.Name.Replace("btn", ""), action) Then
                            Exit Sub
                        End If
                End Select
            End If

            If Not Me.CurrentCaseBond Is Nothing Then
                If Not Me.CurrentCaseBond.CurrentBondStatus Is Nothing Then
                    ' A bond whose status is issued or later but which has no stored ID (zero or
                    ' negative) is saved before the action runs.
                    If Me.CurrentCaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.eIssued AndAlso Me.CurrentCaseBond.CaseBondID <= 0 Then
                        Me.CurrentCaseBond.Save()
                    End If
                End If
            End If

            ' An already-stored bond with pending edits is saved first, so the action starts from
            ' persisted data.
            If Not Me.CurrentCaseBond Is Nothing AndAlso Me.CurrentCaseBond.IsDirty AndAlso Me.CurrentCaseBond.CaseBondID > 0 Then Me.CurrentCaseBond.Save()

            ' Items tagged "bondaction" act on the current bond. Untagged items fall to the
            ' list-level commands in the Else branch.
            If e.ClickedItem.Tag IsNot Nothing AndAlso e.ClickedItem.Tag.ToString.ToLower = "bondaction" Then
                If blnHasPermission = False AndAlso Not Me.CurrentCaseBond Is Nothing Then
                    If e.ClickedItem.Name.ToLower = "btnissue" OrElse e.ClickedItem.Name.ToLower = "btnpost" Then
                        ' Issue and post need a linked court event when the bond type requires one
                        ' and CaseEventID is still 0.
                        If Me.CurrentCaseBond.BondType.RequireCourtEvent AndAlso Me.CurrentCaseBond.CaseEventID = 0 Then
                            ' A new event starts at the database's current time, not the
                            ' workstation clock.
                            Dim oEvent As New FENRIZA.Court.Business.cEvent(CourtGlobal.Database, CourtGlobal.Globals)

                            oEvent.StartDateTime = CourtGlobal.Database.GetCurrentDateTime
                            Using frmNextEvent As New frmNextEvent2(oEvent)
                            frmNextEvent.DisplayMode = frmNextEvent2.eDisplayMode.SelectSingleEvent
                            frmNextEvent.CaseToScheduleEventFor = Me._Case
                            If frmNextEvent.ShowDialog = DialogResult.OK Then
                                If frmNextEvent.SelectedEvents.Count > 0 Then
                                    Dim oCaseEvent As FENRIZA.Court.Business.cCaseEvent = Nothing
                                    ' The selection loop reuses oEvent as its variable, replacing
                                    ' the seeded event.
                                    For Each oEvent In frmNextEvent.SelectedEvents
                                        ' Selections without an EventID above zero are skipped and
                                        ' leave the bond's CaseEventID unchanged.
                                        If oEvent.EventID > 0 Then
                                            ' A bond on a stored case schedules the event through
                                            ' its parent case. Otherwise a standalone case event
                                            ' is created with CaseID -1 and saved on its own.
                                            If Me.CurrentCaseBond.CaseID > 0 Then
                                                oCaseEvent = Me.CurrentCaseBond.ParentCase.ScheduleCaseEvent(oEvent)
                                            Else
                                                oCaseEvent = New Business.cCaseEvent(CourtGlobal.Globals.Database, CourtGlobal.Globals)

                                                oCaseEvent.CaseID = -1
                                                oCaseEvent.EventID = oEvent.EventID
                                                oCaseEvent.Save()

                                            End If
                                            ' The parent case's event collection is saved so the
                                            ' scheduled event has an ID before the bond is linked
                                            ' to it.
                                            If Me.CurrentCaseBond.CaseID > 0 Then Me.CurrentCaseBond.ParentCase.CaseEvents.Save()
                                            ' Each qualifying selection overwrites the link, so
                                            ' the last one processed is the one kept.
                                            Me.CurrentCaseBond.CaseEventID = oCaseEvent.CaseEventID
                                        End If
                                    Next
                                End If
                            End If
                            End Using
                        End If
                    End If
                End If
                Select Case e.ClickedItem.Name.ToLower
                    Case "btndelete"
                        Me.DeleteBond(True)
                    Case "btnpost"
                        Me.PostBond()
                    Case "btnforfeit"
                        ' Forfeit and estreat both run the same ForfeitBond call.
                        Me._ucCaseBond.ForfeitBond()
                    Case "btnestreat"
                        Me._ucCaseBond.ForfeitBond()
                    Case "btnpayestreature"
                        Me._ucCaseBond.PayEstreature()
                        With Me.fgCaseBonds
                            ' Setting Row to -1 and then back makes the grid's row-selection
                            ' handling run again for the same bond after the payment.
                            Dim row As Integer = .Row
                            .Row = -1 'deselects
                            .Row = row 'reselects
                        End With
                    Case "btnrelease"
                        ' The lookup key is the item name minus "btn" in its original case, e.g.
                        ' "btnRelease" becomes "Release".
                        Me._ucCaseBond.ReleaseBond(CourtGlobal.Globals.BondActions.GetByBondAction(e.ClickedItem.Name.Replace("btn", "")))
                    Case "btnmotion"
                        Me._ucCaseBond.MotionBond()
                    Case "btnreleasepaidamount"
                        Me._ucCaseBond.ReleasePaidAmount(CourtGlobal.Globals.BondActions.GetByBondAction(e.ClickedItem.Name.Replace("btn", "")))
                    Case Else
                        ' Any other bond action is routed by whether its lowercased name contains
                        ' "undo", and the lowercased name is passed on.
                        If e.ClickedItem.Name.ToLower.Contains("undo") Then
                            PerformUndoAction(e.ClickedItem.Name.ToLower)
                        Else
                            PerformAction(e.ClickedItem.Name.ToLower)
                        End If
                End Select
            Else
                Select Case e.ClickedItem.Name.ToLower
                    Case "btnaddbond"
                        Me.AddToCurrentBond(False)
                    Case "btnaddexistingbond"
                        ShowUnassignedBonds()
                    Case "btnremovebond"
                        RemoveBond()
                    Case "btnstartnewbond"
                        StartNewBond()
                    Case "btneditcharge"
                        ChangeCharge()
                    Case "btnsearch"
                        ShowSearch()
                    Case "btnscan"
                        PerformScan()
                    Case "btnpostall"
                        PostAll()
                    Case "btnsplitbond"
                        SplitBond()
                End Select
            End If
            If Me.CurrentCaseBond IsNot Nothing Then
                ' Tool visibility is recomputed from the bond's status after every command,
                ' because the action may have changed that status.
                SetToolVisibility(Me.CurrentCaseBond.CurrentBondStatus, 0)
            End If
        Catch ex As Exception
            ' Ampersands are stripped from the item text (e.g. "&Post" becomes "Post") so the
            ' error shows the caption without its mnemonic marker.
            CourtGlobal.ShowError(New ApplicationException(String.Format("Error on Bond Management Control selecting tool item ""{0}"" ({1}): {2}", e.ClickedItem.Name, e.ClickedItem.Text.Replace("&", ""), ex.Message), ex), "")
        End Try
    End Sub

    ''' <summary>
    ''' Each menu entry triggers its toolbar button only while that button is enabled. PerformClick
    ''' sends it through utmMain_ToolClick with all the same checks. Menu entries not listed here do
    ''' nothing.
    ''' </summary>
    Private Sub MenuStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case Me.msAddBond.Name
                If Me.btnAddBond.Enabled Then
                    Me.btnAddBond.PerformClick()
                End If
            Case Me.msAddExistingBond.Name
                If Me.btnAddExistingBond.Enabled Then
                    Me.btnAddExistingBond.PerformClick()
                End If
            Case Me.msAddOptions.Name
                If Me.mnuAddOptions.Enabled Then
                    Me.mnuAddOptions.PerformClick()
                End If
            Case Me.msDelete.Name
                If Me.btnDelete.Enabled Then
                    Me.btnDelete.PerformClick()
                End If
            Case Me.msForfeit.Name
                If Me.btnForfeit.Enabled Then
                    Me.btnForfeit.PerformClick()
                End If
            Case Me.msMotion.Name
                If Me.btnMotion.Enabled Then
                    Me.btnMotion.PerformClick()
                End If
            Case Me.msPayEstreature.Name
                If Me.btnPayEstreature.Enabled Then
                    Me.btnPayEstreature.PerformClick()
                End If
            Case Me.msPost.Name
                If Me.btnPost.Enabled Then
                    Me.btnPost.PerformClick()
                End If
            Case Me.msRelease.Name
                If Me.btnRelease.Enabled Then
                    Me.btnRelease.PerformClick()
                End If
            Case Me.msReleasePaidAmount.Name
                If Me.btnReleasePaidAmount.Enabled Then
                    Me.btnReleasePaidAmount.PerformClick()
                End If
            Case Me.msRemoveBond.Name
                If Me.btnRemoveBond.Enabled Then
                    Me.btnRemoveBond.PerformClick()
                End If
            Case Me.msUndoMotion.Name
                If Me.btnUndoMotion.Enabled Then
                    Me.btnUndoMotion.PerformClick()
                End If
            Case Me.msUndoPayEstreature.Name
                If Me.btnUndoPayEstreature.Enabled Then
                    Me.btnUndoPayEstreature.PerformClick()
                End If
            Case Me.msUndoPost.Name
                If Me.btnUndoPost.Enabled Then
                    Me.btnUndoPost.PerformClick()
                End If
            Case Me.msUndoReleasePaidAmount.Name
                If Me.btnUndoReleasePaidAmount.Enabled Then
                    Me.btnUndoReleasePaidAmount.PerformClick()
                End If
        End Select
    End Sub
    Private Sub PerformUndoAction(ByVal pbuttonKey As String)
        ' The lowercased key loses its "btn" prefix and is looked up by undo action name, e.g.
        ' "btnundomotion" becomes "undomotion".
        Dim oAction As cBondAction = CourtGlobal.Globals.BondActions.GetByUndoBondAction(pbuttonKey.Replace("btn", ""))
        Me._ucCaseBond.PerformUndoAction(oAction)
    End Sub
    Private Sub PerformAction(ByVal pbuttonKey As String)

        ' Same lookup as the undo case but by the plain action name, e.g. "btnsplit" becomes
        ' "split".
        Dim oAction As cBondAction = CourtGlobal.Globals.BondActions.GetByBondAction(pbuttonKey.Replace("btn", ""))
        Me._ucCaseBond.PerformAction(oAction)

    End Sub

    ''' <summary>
    ''' Builds a right name from the current bond's type code plus a suffix for the button and asks
    ''' the current user's rights whether it can be accessed. With no current bond or bond type it
    ''' reaches the end without a Return and yields False. For example, "btnpost" with code "ABC"
    ''' checks "ABCPost". Unlisted names append the name minus "btn", e.g. "btnsplitbond" checks
    ''' "ABCsplitbond".
    ''' </summary>
    Public Function HasRightsTo(ByVal pButtonName As String) As Boolean
        If Me._CurrentCaseBond IsNot Nothing Then
            Dim oBT As cBaseBondType = Me._CurrentCaseBond.BondType
            If oBT IsNot Nothing Then
                Dim strBondRight As String = oBT.BondTypeCode
                Select Case pButtonName
                    Case "btnaddbond", "btnstartnewbond"
                        strBondRight = String.Concat(strBondRight, "AddCreate")
                    Case "btndeletebond"
                        strBondRight = String.Concat(strBondRight, "Delete")
                    Case "btnaddexistingbond"
                        strBondRight = String.Concat(strBondRight, "Assign")
                    Case "btnremovebond"
                        strBondRight = String.Concat(strBondRight, "UnAssign")
                    Case "btnpost", "btnundopost", "btnpostall"
                        strBondRight = String.Concat(strBondRight, "Post")
                    Case "btnforfeitbond", "btnundoforfeit"
                        strBondRight = String.Concat(strBondRight, "Forfeit")
                    Case "btnpayestreature", "btnundopayestreature"
                        strBondRight = String.Concat(strBondRight, "PayEstreated")
                    Case "btnreleasebond", "btnundorelease"
                        strBondRight = String.Concat(strBondRight, "Release")
                    Case "btnmotion", "btnundomotion"
                        strBondRight = String.Concat(strBondRight, "Motion")
                    Case "btnreleasepaidamount", "btnundoreleasepaidamount"
                        strBondRight = String.Concat(strBondRight, "ReleasePaidAmount")
                    Case "editcharge"
                        strBondRight = String.Concat(strBondRight, "EditCharge")
                    Case "btnscan"
                        strBondRight = String.Concat(strBondRight, "Scan")
                    Case Else
                        strBondRight = String.Concat(strBondRight, pButtonName.Replace("btn", ""))
                End Select
                Return CourtGlobal.Database.CurrentUser.Rights.CanAccess(strBondRight)
            End If
        End If
    End Function
    Private Sub SplitBond()
        ' blnContinue keeps the prompt loop running, and blnProceed records whether a valid split
        ' amount was accepted.
        Dim blnContinue As Boolean = True
        Dim blnProceed As Boolean = False
        Dim sbInputText As New StringBuilder
        sbInputText.AppendLine("Please input the amount for the split bond.")
        ' Assigning Nothing to a Decimal gives 0.
        Dim decSplitAmount As Decimal = Nothing
        Dim amt As String

        While blnContinue
            amt = InputBox(sbInputText.ToString, "Split Bond Amount", "0")
            ' A parsed amount must lie strictly between zero and the bond amount. For a 1,000.00
            ' bond, 250 is accepted, while 1000 or the default "0" shows the range message.
            If Decimal.TryParse(amt, decSplitAmount) Then
                If decSplitAmount > 0 AndAlso decSplitAmount < Me.CurrentCaseBond.BondAmount Then
                    blnContinue = False
                    ' Inside the range test the amount is already above zero, so this branch
                    ' always sets blnProceed to True.
                    If decSplitAmount <= 0 Then
                        blnProceed = False
                    Else
                        blnProceed = True
                    End If
                Else
                    ' OK on the range message re-prompts, while Cancel leaves the loop without
                    ' splitting.
                    If MessageBox.Show(String.Format("Please enter an amount greater than $0.00 and less than {0}.", Me.CurrentCaseBond.BondAmount.ToString("$#,##0.00")), "Invalid Amount", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel Then
                        blnContinue = False
                    End If
                End If
            ElseIf amt = "0" OrElse amt.Trim.Length = 0 Then
                blnContinue = False
            Else
                If MessageBox.Show("Please enter a valid dollar amount", "Invalid Amount", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel Then
                    blnContinue = False
                End If
            End If
        End While

        If blnProceed Then
            ' The current bond produces the split-off bond. Every bond in the list is saved
            ' afterwards, not just the two involved.
            Dim oNewBond As cCaseBond = Me.CurrentCaseBond.SplitBond(decSplitAmount)
            If oNewBond IsNot Nothing Then Me.AddCaseBond(oNewBond)
            For Each oCaseBond In Me.CaseBonds
                oCaseBond.Save()
            Next
            ' In bond-entry mode the bonds are checked and re-retrieved. Otherwise the grid is
            ' reloaded and the last data row selected, e.g. with 1 fixed row and 4 rows in all,
            ' Row becomes 3.
            If Me._Mode = eMode.BondEntry Then
                CheckBonds1(Me.CurrentCaseBond)
                Me.RetrieveCaseBonds(eSearchMode.Search1)
            Else
                Me.LoadFG()
                If Me.fgCaseBonds.Rows.Count > Me.fgCaseBonds.Rows.Fixed Then Me.fgCaseBonds.Row = Me.fgCaseBonds.Rows.Count - 1

            End If

        End If

    End Sub
End Class
