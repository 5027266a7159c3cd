' Fills a touch-screen bond editor from the current CaseBond and carries out bond-type and
' bond-action choices made through lookup pickers. SetPertinentControls is the entry point: it
' copies payment type, bond type, charge and dates into the controls, then calls UpdateDefendant
' and UpdateDepositor. Each of those loads the party, fills blank address boxes from the party's
' stored address, and calls SetPartyControls to decide which fields can be edited.
' EditCaseBondStatus gates an action on permissions, may save the bond, then hands it to a handler
' such as DeleteBond or raises an event. State is shared through CaseBond, Globals, mbLoading and
' the control's ReadOnly flag.
Imports System.Collections.ObjectModel

Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting

Partial Public Class ucCaseBond
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    ''' <summary>
    ''' After an action runs, EditCaseBondStatus copies CaseBond.BondStatus into this button's text.
    ''' </summary>
    Private WithEvents lkbBondStatus As FENRIZA.Court.CourtControls.Touch.LookupButton

#Region "Events"
#End Region

#Region "Properties"

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' mbLoading stays True for the whole refresh and is reset in Finally even if a step throws, so
    ''' any code that reads it can tell that these control changes are programmatic.
    ''' </summary>
    Public Sub SetPertinentControls()
        Try
            mbLoading = True
            If CaseBond IsNot Nothing Then
                ' The bond type's payment type is only a first guess here; once a bond type
                ' exists, it is overwritten below by CaseBond.PaymentTypeID.
                If Not CaseBond.BondType Is Nothing AndAlso Not CaseBond.BondType.PaymentType(CaseBond) Is Nothing Then
                    ThisPaymentType.PaymentTypeID = CaseBond.BondType.PaymentType(CaseBond).PaymentTypeID
                End If

                SetReadOnlyAndUnEnabledControls()

                ' Labels, dates and both party panels refresh only when the bond has a type; with
                ' no type, the defendant and depositor boxes keep whatever they showed before.
                If CaseBond.BondType IsNot Nothing Then
                    lblBondInfo.Text = $"{CaseBond.BondType.Description}"
                    lkbBondType.Text = CaseBond.BondType.Description

                    If CaseBond.CaseCharge IsNot Nothing Then
                        lblCharge.Text = CaseBond.CaseCharge.SummaryTextWithCount
                        lblCharge.Refresh()
                    Else
                        lblCharge.Text = "Charge Not Assigned"
                        lblCharge.Refresh()
                    End If

                    ThisPaymentType.PaymentTypeID = CaseBond.PaymentTypeID
                    lblPaymentType.Visible = False
                    ' If the payment type does not resolve, the null-conditional leaves the button
                    ' text as Nothing instead of throwing.
                    lkbPaymentType.Text = ThisPaymentType.PaymentType?.PaymentTypeDescription

                    SetDates()

                    UpdateDefendant()

                    UpdateDepositor()
                End If
            End If

            ' The non-case checkbox is hidden on every call, even when CaseBond is Nothing.
            chkNonCase.Visible = False

        Finally
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows the attached depositor when the bond has no type, or has a type that requires a
    ''' depositor party. Otherwise it resets the ID label and party code and hides the edit button.
    ''' </summary>
    Private Sub UpdateDepositor()
        Dim lpParty As cParty

        If CaseBond Is Nothing Then
            Return
        End If

        If CaseBond.Depositor IsNot Nothing AndAlso (CaseBond.BondType Is Nothing OrElse CaseBond.BondType.RequireDepositorParty) Then
            lblDepositorPartyID.Text = $"PartyID: {CaseBond.Depositor.PartyID.ToString()}"

            ' The boxes are filled from a freshly loaded cParty read by DepositorPartyID, not from
            ' the already attached Depositor object.
            lpParty = New cParty(Globals.Database, Globals)
            lpParty.Load(CaseBond.DepositorPartyID)
            If CaseBond.Depositor Is Nothing Then
                CaseBond.Depositor = lpParty
            End If
            txtDepositorName.Text = lpParty.DisplayName
            txtPartyCode.Text = lpParty.PartyCode

            ' The party's stored address fills the boxes only when the bond's own depositor
            ' address is blank. An ID of 0 or less leaves the boxes untouched, and Using disposes
            ' the address once it has been copied.
            If CaseBond.DepositorAddress1.Trim().Length = 0 Then
                Dim lnPartyAddressID As Integer = CaseBond.PartyAddressIDForDEP_DEF(lpParty.PartyID)
                If lnPartyAddressID > 0 Then
                    Using loAddress As New cPartyAddress(Globals.Database, Globals)
                        loAddress.Load(lnPartyAddressID)
                        With loAddress
                            txtDepositorAddress1.Text = .Address1
                            txtDepositorAddress2.Text = .Address2
                            txtDepositorCity.Text = .City
                            txtDepositorState.Text = .State
                            txtDepositorZip.Text = .Zip
                            txtDepositorCountry.Text = .Country
                        End With
                    End Using
                End If

            End If

            btnDepositorEditParty.Visible = True
            ' Passing True locks the name and address fields because they mirror a saved party;
            ' SetPartyControls can still change this.
            SetPartyControls(ePartyType.Depositor, True)


        Else
            ' With no depositor shown, the fields are passed as editable, subject to the status,
            ' ReadOnly and bond-type rules in SetPartyControls.
            SetPartyControls(ePartyType.Depositor, False)

            lblDepositorPartyID.Text = "PartyID: 0"
            txtPartyCode.Text = ""
            btnDepositorEditParty.Visible = False
        End If
        lblDepositorPartyID.Refresh()

    End Sub

    ''' <summary>
    ''' Follows the same pattern as UpdateDepositor, but it is keyed on RequireDefendantInfoToPost,
    ''' has no party code, and leaves the Clear button visible in both branches.
    ''' </summary>
    Private Sub UpdateDefendant()
        Dim lpParty As cParty

        Try
            If CaseBond Is Nothing Then
                Return
            End If

            If CaseBond.Defendant IsNot Nothing AndAlso (CaseBond.BondType Is Nothing OrElse CaseBond.BondType.RequireDefendantInfoToPost) Then
                lblDefendantPartyID.Text = $"PartyID: {CaseBond.Defendant.PartyID.ToString()}"

                lpParty = New cParty(Globals.Database, Globals)
                lpParty.Load(CaseBond.DefendantPartyID)
                If CaseBond.Defendant Is Nothing Then
                    CaseBond.Defendant = lpParty
                End If
                txtDefendantName.Text = lpParty.DisplayName

                ' The defendant's stored address is used only when the bond's own defendant
                ' address is blank and PartyAddressIDForDEP_DEF returns a positive ID.
                If CaseBond.DefendantAddress1.Trim().Length = 0 Then
                    Dim lnPartyAddressID As Integer = CaseBond.PartyAddressIDForDEP_DEF(lpParty.PartyID)
                    If lnPartyAddressID > 0 Then
                        Using loAddress As New cPartyAddress(Globals.Database, Globals)
                            loAddress.Load(lnPartyAddressID)
                            With loAddress
                                txtDefendantAddress1.Text = .Address1
                                txtDefendantAddress2.Text = .Address2
                                txtDefendantCity.Text = .City
                                txtDefendantState.Text = .State
                                txtDefendantZip.Text = .Zip
                                txtDefendantCountry.Text = .Country
                            End With
                        End Using
                    End If
                End If

                btnDefendantClearParty.Visible = True
                btnDefendantEditParty.Visible = True
                SetPartyControls(ePartyType.Defendant, True)

            Else
                SetPartyControls(ePartyType.Defendant, False)

                lblDefendantPartyID.Text = "PartyID: 0"
                btnDefendantEditParty.Visible = False
                btnDefendantClearParty.Visible = True
            End If
            lblDefendantPartyID.Refresh()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Works out the final read-only flag in a fixed order. It starts from the caller's value, is
    ''' forced True once the bond is Issued or later, and is then OR'd with the control's ReadOnly.
    ''' A NonCase bond drops all of that back to ReadOnly alone. Finally, a bond type that requires
    ''' this party forces True. Example: caller False, status Issued, control editable, NonCase
    ''' True, no type requirement gives False, so the fields become editable.
    ''' </summary>
    Private Sub SetPartyControls(ByVal pePartyType As ePartyType,
                                 ByVal pbReadOnly As Boolean)
        Dim lbRequireParty As Boolean

        If Not CaseBond Is Nothing AndAlso
           Not CaseBond.CurrentBondStatus Is Nothing Then
            If CaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.Issued Then
                pbReadOnly = True
            End If
        End If
        ' Is it readonly
        pbReadOnly = pbReadOnly OrElse [ReadOnly]

        If CaseBond IsNot Nothing AndAlso CaseBond.NonCase Then
            pbReadOnly = [ReadOnly]
        End If

        ' This flag only means a bond type is present; the actual requirement is checked per party
        ' in each Case below.
        lbRequireParty = Not CaseBond Is Nothing AndAlso Not CaseBond.BondType Is Nothing

        ' Set Controls
        Select Case pePartyType
            Case ePartyType.Defendant
                pbReadOnly = If(lbRequireParty AndAlso CaseBond.BondType.RequireDefendantParty, True, pbReadOnly)

                txtDefendantName.ReadOnly = pbReadOnly
                txtDefendantAddress1.ReadOnly = pbReadOnly
                txtDefendantAddress2.ReadOnly = pbReadOnly
                txtDefendantCity.ReadOnly = pbReadOnly
                txtDefendantState.ReadOnly = pbReadOnly
                txtDefendantZip.ReadOnly = pbReadOnly
                txtDefendantCountry.ReadOnly = pbReadOnly

                ' The Clear and Search buttons follow only the control's ReadOnly, not the
                ' computed flag, so they stay enabled on issued bonds.
                btnDefendantClearParty.Enabled = Not [ReadOnly]
                btnDefendantSearch.Enabled = Not [ReadOnly]

            Case ePartyType.Depositor
                pbReadOnly = If(lbRequireParty AndAlso CaseBond.BondType.RequireDepositorParty, True, pbReadOnly)
                ' The party code's lock depends only on status and the control's ReadOnly; it
                ' ignores NonCase and the bond type's depositor requirement.
                If Not CaseBond Is Nothing AndAlso
                    Not CaseBond.CurrentBondStatus Is Nothing AndAlso
                    CaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.Issued Then

                    txtPartyCode.ReadOnly = True
                Else
                    txtPartyCode.ReadOnly = [ReadOnly]
                End If
                txtDepositorName.ReadOnly = pbReadOnly
                txtDepositorAddress1.ReadOnly = pbReadOnly
                txtDepositorAddress2.ReadOnly = pbReadOnly
                txtDepositorCity.ReadOnly = pbReadOnly
                txtDepositorState.ReadOnly = pbReadOnly
                txtDepositorZip.ReadOnly = pbReadOnly
                txtDepositorCountry.ReadOnly = pbReadOnly

                btnDepositorEditParty.Enabled = Not [ReadOnly]
                btnDepositorSearch.Enabled = Not [ReadOnly]

        End Select
    End Sub

    ''' <summary>
    ''' Works on cBond when one is passed and on CaseBond otherwise. It offers every entry in
    ''' Globals.BondTypes, coded by BondTypeCode and described by Description, with the current type
    ''' preselected. Exactly one selection assigns the matching type; any other count clears
    ''' BondType and the button text.
    ''' </summary>
    Private Sub EditCaseBondType(Optional ByVal cBond As cCaseBond = Nothing)
        Dim lcCaseBond = If(cBond, CaseBond)

        If lcCaseBond Is Nothing Then
            Return
        End If

        Dim loLookups As cLookups = Nothing
        Dim loCurrentLookups As List(Of cLookup)
        Dim loItem As cLookup

        loLookups = ucProcessAction_Touch.CreateLookups(
                (From x In Globals.BondTypes
                 Select x.ToBaseItem()).ToList(),
                "BondTypeCode", "Description")

        loItem = Nothing
        loCurrentLookups = New List(Of cLookup)

        ' Set the current default first
        If lcCaseBond.BondType IsNot Nothing Then
            ' The current type's presence is tested by PrimaryId against BondTypeCode, but the
            ' preselected item is then found by SecondaryId against the type's description.
            If loLookups.FirstOrDefault(
                Function(x As cLookup)
                    Return x.PrimaryId = lcCaseBond.BondTypeCode
                End Function) IsNot Nothing Then
                loCurrentLookups.Add(loLookups.
                    FirstOrDefault(Function(x As cLookup)
                                       Return x.SecondaryId = lcCaseBond.BondType.Description
                                   End Function))
            End If
        End If

        loCurrentLookups = ucProcessAction_Touch.PopLookups("Bond Types", loLookups, loCurrentLookups, False, False)
        If loCurrentLookups.Count = 1 Then
            ' Find it by description
            lcCaseBond.BondType = Globals.BondTypes.FirstOrDefault(Function(y) y.Description = loCurrentLookups(0).StringKey)

            lkbBondType.Text = lcCaseBond.BondType.Description
        Else
            lcCaseBond.BondType = Nothing
            lkbBondType.Text = Nothing
        End If

        ' Disposes the lookups and empties the result list once the choice has been applied.
        loLookups.Dispose()
        loCurrentLookups.Clear()

    End Sub

    ''' <summary>
    ''' Builds two lookup groups from the BondStatusBondActions rows for the bond's current
    ''' type-status: actions with AllowAction and actions with AllowUndoAction, each mapped to
    ''' BondActions by ID. Only the first selected action is used. The method returns early if
    ''' CaseBond is Nothing, the parent case is read-only, rights are missing, or an undo override
    ''' declines.
    ''' </summary>
    Private Sub EditCaseBondStatus(Optional ByVal cBond As cCaseBond = Nothing)

        If CaseBond Is Nothing Then
            Return
        End If

        ' Build the lookups
        Dim loActionIDs = (From x In Globals.BondStatusBondActions.Where(Function(x) x.BondTypeBondStatusID = CaseBond.CurrentBondTypeBondStatus.ID AndAlso
                                                                                     x.AllowAction = True)
                           Select x.BondActionID).ToList()
        Dim loBondActions As cBondActions = Globals.BondActions.GetByIDList(loActionIDs)
        Dim loActionItems = (From x In loBondActions
                             Select x.ToBaseItem).ToList()

        Dim loUndoActionIDs = (From x In Globals.BondStatusBondActions.Where(Function(x) x.BondTypeBondStatusID = CaseBond.CurrentBondTypeBondStatus.ID AndAlso
                                                                                         x.AllowUndoAction)
                               Select x.BondActionID).ToList()
        Dim loUndoBondActions As cBondActions = Globals.BondActions.GetByIDList(loUndoActionIDs)
        Dim loUndoActionItems = (From x In loUndoBondActions
                                 Select x.ToBaseItem).ToList()

        Dim loList As New List(Of List(Of FENRIZABaseClassItem))({loActionItems, loUndoActionItems})
        Dim loLabels As New List(Of String)({"BondAction", "UndoBondAction"})
        Dim loDescriptions As New List(Of String)({"BondActionDescription", "UndoBondActionDescription"})
        Using loLookups = ucProcessAction_Touch.CreateLookups(loList, loLabels, loDescriptions)

        Dim loCurrentBondActions = ucProcessAction_Touch.PopLookups("Bond Actions", loLookups, New List(Of cLookup), False, False)

        If loCurrentBondActions.Count > 0 Then
            Try

                If CaseBond.ParentCase.IsReadOnly() Then
                    MessageBox.Show("You do not have permission to perform that operation", "Insufficient Permissions",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Return
                End If

                Dim lsAction = loCurrentBondActions.ElementAt(0).Code.ToLower()

                If Not HasRightsTo(lsAction) Then
                    ' The message names "delete" only for a delete action; any other denied
                    ' action, e.g. "post", is reported as "update".
                    Dim lsPermission = IIf(lsAction = "delete", lsAction, "update").ToString()
                    Dim lsCaseBondType = CaseBond.BondType?.BondTypeCode

                    MessageBox.Show($"You do not have permission to {lsPermission} {lsCaseBondType} bonds.",
                                    "InsufficientPermissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                If CaseBond.BondType IsNot Nothing Then
                    Select Case lsAction
                        ' These undo actions go ahead only if lbYes is still False after Override
                        ' has been raised with the bond and a caption such as "UNDOPOST For Bond#
                        ' 123".
                        Case "undopost", "undopayestreature", "undorelease", "undoreleasesamountpaid", "undoforfeit"
                            Dim lbYes As Boolean = False
                            RaiseEvent Override(lbYes, CaseBond.ToBaseItem,
                                                $"{lsAction.ToUpper()} For Bond# {CaseBond.BondNumber}")
                            If lbYes Then
                                Return
                            End If
                    End Select
                End If

                ' Saves a new bond that is already Issued or later (CaseBondID 0 or less), or an
                ' existing bond with unsaved changes. Example: ID 0 at Issued is saved, ID 12
                ' unchanged is not saved, ID 12 dirty is saved, and ID 0 below Issued is not
                ' saved.
                If Not (CaseBond.CurrentBondStatus Is Nothing OrElse
                    CaseBond.CurrentBondStatus.EnumBondStatus < eBondStatus.Issued OrElse
                    CaseBond.CaseBondID > 0) OrElse
                    (CaseBond.IsDirty AndAlso
                    CaseBond.CaseBondID > 0) Then
                    ' Save it here so that everything 
                    ' is committed when we move back
                    CaseBond.Save()
                End If

                ' Issuing or posting a bond whose type requires a court event, when none is linked
                ' yet, first raises ShowAddCaseEvent before the action itself runs.
                If (lsAction = "issue" OrElse
                    lsAction = "post") AndAlso
                    CaseBond.BondType IsNot Nothing AndAlso
                    CaseBond.BondType.RequireCourtEvent AndAlso
                    CaseBond.CaseEventID = 0 Then
                    RaiseEvent ShowAddCaseEvent(CaseBond.ParentCase, CaseBond)
                End If

                ' Codes not named here, including the undo codes listed above, fall to Case Else.
                ' Any code containing "undo" is looked up as an undo action; every other code is
                ' looked up as a normal action.
                Select Case lsAction
                    Case "delete"
                        DeleteBond()

                    Case "post"
                        PostBond()

                    Case "forfeit", "estreat"
                        ForfeitBond()

                    Case "payestreature"
                        RaiseEvent PayEstreature(CaseBond)

                    Case "release"
                        RaiseEvent ReleaseBond(CaseBond, Globals.BondActions.GetByBondAction("Release"))

                    Case "motion"
                        MotionBond()

                    Case "releasepaidamount"
                        ReleasePaidAmount()

                    Case Else
                        If lsAction.Contains("undo") Then
                            PerformUndoAction(Globals.BondActions.GetByUndoBondAction(lsAction))
                        Else
                            PerformAction(Globals.BondActions.GetByBondAction(lsAction))
                        End If

                End Select


                lkbBondStatus.Text = CaseBond.BondStatus
            Catch ex As Exception
                Throw
            End Try
        End If
        End Using

    End Sub


    ''' <summary>
    ''' Deletion happens only after an explicit Yes, and No is the default button. A bond whose
    ''' first post payment is in a closeout is refused with the reconciled date. Otherwise, the post
    ''' transaction is deleted, the bond is unlinked from its case and siblings, its related bonds
    ''' are deleted, and the bond itself is saved, deleted and disposed.
    ''' </summary>
    Private Sub DeleteBond()
        Dim loCase As cCase
        Dim dr As DialogResult

        dr = MessageBox.Show("Are you sure you wish to delete this Bond?",
             "Delete Bond Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If dr = Windows.Forms.DialogResult.No Then
            Return
        End If

        Try
            If CaseBond.PostTransactionID > 0 Then
                ' Only the first payment of the post transaction is checked for a closeout ID.
                Dim liCloseOutID As Integer = CaseBond.PostTransaction.TransactionPayments(0).CloseoutID
                If liCloseOutID > 0 Then
                    Dim loCloseout As New cCloseout(Nothing, Nothing)
                    loCloseout.Load(liCloseOutID)

                    Dim lsb As New System.Text.StringBuilder()
                    lsb.Append("This bond has been included in the closeout on " & loCloseout.CashierReconciledDate.ToShortDateString() & "." & vbLf)
                    lsb.Append("This bond cannot be deleted.")
                    MessageBox.Show(lsb.ToString(), "Cannot delete bond", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loCloseout.Dispose()

                    Return
                End If

                ' Delete the post transaction
                CaseBond.PostTransaction.Delete(False)
            End If

            ' remove from collection
            loCase = CaseBond.ParentCase
            If loCase IsNot Nothing AndAlso
                loCase.CaseBonds.Contains(CaseBond) Then
                loCase.CaseBonds.Remove(CaseBond)

            End If

            ' Remove all relates
            If CaseBond.BondNumberSiblings.Contains(CaseBond) Then
                CaseBond.BondNumberSiblings.Remove(CaseBond)
            End If


            ' Related bonds go first, then the charge link is set to -1 and saved before
            ' Delete(True) runs on the bond itself.
            CaseBond.RelatedCaseBonds.DeleteAllItemsInCollection(True)
            CaseBond.CaseChargeID = -1
            CaseBond.Save()
            CaseBond.Delete(True)
            CaseBond.Dispose()
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

End Class
