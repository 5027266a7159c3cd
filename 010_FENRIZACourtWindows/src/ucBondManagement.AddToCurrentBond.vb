' Creates new case bonds from the bond management control, scans images onto posted bonds, and
' fills the grid that lists the control's bonds. AddToCurrentBond first settles a bond type. It
' then builds one bond per chosen charge, one charge-less bond on a known case, or one bond on a
' placeholder case when no case exists. It fills each new bond from the last-entered parties and
' numbers or from the selected bond, then saves, raises CaseBondsAdded and rebuilds fgCaseBonds
' through LoadFG. PerformScan takes the docket of the first posted bond in CaseBonds and opens the
' image form on it. LoadFG stores each bond object in grid column 5 and leaves the cell text to
' RefreshRow, while Bugoff and IndexOutOfRange report whether the grid or a row index can be used.
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports System.Collections.Specialized
Imports FENRIZA.Court.Business
Imports CourtGlobal
Imports FENRIZA.DradaNo
Imports FENRIZA.DradaNo.StaticInfo

Partial Public Class ucBondManagement
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Adds one or more new bonds to the control's bond list and to the case (or cases) being
    ''' managed. The startNewBondNumberHash argument is read only on the no-case path, where True
    ''' forces a fresh GUID as BondNumberHashCode even when a bond is selected.
    ''' </summary>
    Private Sub AddToCurrentBond(Optional startNewBondNumberHash As Boolean = False)
        Try
            ' In case mode a selected bond is required; outside it, a missing selection only means
            ' there is nothing to inherit from.
            If _Mode = eMode.InCase AndAlso CurrentCaseBond Is Nothing Then
                MessageBox.Show("Please select a bond!", "No Bond Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' The bond type is resolved in order: the selected bond's type, then
            ' GetDefaultBondTypeID, then the user's pick in the lookup form. A value of 0 at any
            ' step means no type has been found yet.
            Dim intBondTypeID As Integer = 0

            If CurrentCaseBond IsNot Nothing Then
                intBondTypeID = CurrentCaseBond.BondTypeID
            End If

            If intBondTypeID = 0 Then
                intBondTypeID = GetDefaultBondTypeID()
            End If

            If intBondTypeID = 0 Then
                Using frm As frmLookup = delInitLookupForm("tblCaseBond", "BondTypeID")
                    If frm.ShowDialog() = DialogResult.OK Then
                        ' TryParse yields 0 when the selected value is empty or not numeric, and a
                        ' cancelled dialog also leaves 0, so either case ends the method at the
                        ' next check.
                        Integer.TryParse(Convert.ToString(frm.SelectedValue), intBondTypeID)
                    End If
                End Using
            End If

            If intBondTypeID = 0 Then
                Return
            End If

            Dim newArgs As CaseBondsAddedEventArgs = Nothing
            Dim oNewCaseBond As cCaseBond = Nothing
            ' Used as a flag: True when no _Case is set, so each selected charge supplies its own
            ' case through ParentCase.
            Dim lngSavedCaseID As Boolean = False
            Dim oCurrentCase As cCase = Nothing

            ' The outer condition guarantees that GlobalCases holds at least one entry whenever
            ' _Case is Nothing, which the GlobalCases(0) fallback below depends on.
            If GlobalCases.Count > 0 OrElse _Case IsNot Nothing Then
                'Determine if this Bond type requires we attach the Charge(s)
                Dim boolAttachCharges As Boolean = Globals.BondTypes.Item(intBondTypeID).RequireChargeLink

                'Now, if it requests the charge, check to see if the case court type contains charges!
                'If it doesn't, then set the bool to false!
                If boolAttachCharges Then
                    If Not _Case Is Nothing Then
                        ' A court type of Nothing keeps charge linking on; only a court type whose
                        ' presentation turns charges off disables it.
                        If _Case.CourtType IsNot Nothing AndAlso Not _Case.CourtType.CourtTypePresentation.Charges Then
                            boolAttachCharges = False
                        End If
                    End If
                End If

                If boolAttachCharges Then
                    Dim frm As frmSearchCaseCharges = Nothing

                    If _Case Is Nothing Then
                        lngSavedCaseID = True

                        ' Without a case the search form is built from CaseCharges, so the
                        ' selected charges may belong to different cases.
                        frm = New frmSearchCaseCharges(CaseCharges)
                    Else
                        frm = New frmSearchCaseCharges(_Case)
                    End If

                    ' The Finally below disposes the search form whether or not the user confirms
                    ' or an exception is thrown.
                    Try
                    'make sure the user doesnt change the current case we are managing bonds for.
                    frm.AllowSearchCase = False

                    If Not _Case Is Nothing Then
                        frm.CurrentCase = _Case
                    End If

                    If frm.ShowDialog() = DialogResult.OK Then
                        Dim j As Integer = 0
                        Dim obcjb As cJailBookingCharge = Nothing
                        Dim objSelected As cStatute = Nothing

                        Dim sBondNumberHashCode As String = If(CurrentCaseBond Is Nothing, Guid.NewGuid.ToString, CurrentCaseBond.BondNumberHashCode)
                        ' Each selected charge yields its own bond. An empty selection leaves
                        ' newArgs as Nothing, so nothing is saved, raised or reloaded at the end.
                        For Each oCaseCharge As cCaseCharge In frm.SelectedCharges
                            j += 1

                            If lngSavedCaseID Then
                                oCurrentCase = oCaseCharge.ParentCase
                            Else
                                oCurrentCase = _Case
                            End If

                            ' Saving runs one step behind: the previous charge's bond is saved
                            ' when the next one starts, and the last bond is saved at the common
                            ' exit after the loop.
                            If oNewCaseBond IsNot Nothing Then oNewCaseBond.Save()
                            oNewCaseBond = New cCaseBond(Database, Globals)

                            oNewCaseBond.CurrentBondStatus = Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST")
                            oNewCaseBond.HashCode = oNewCaseBond.GetHashCode
                            ' New bonds take the selected bond's BondNumberHashCode, or one fresh
                            ' GUID for all of them when no bond is selected.
                            oNewCaseBond.BondNumberHashCode = sBondNumberHashCode

                            oNewCaseBond.NewBond = True
                            AddToNewBonds(oNewCaseBond)

                            AddCaseBond(oNewCaseBond)

                            With oNewCaseBond
                                .CaseID = oCurrentCase.CaseID
                                .ParentCollection = oCurrentCase.CaseBonds

                                ' Only the first charge may contribute its own booking number. For
                                ' example, with charges A (booking "B1") and B, bond A gets "B1",
                                ' while bond B falls back to the control's BookingNumber or the
                                ' selected bond's booking number.
                                If j = 1 AndAlso oCaseCharge.BookingNumber.Trim.Length > 0 Then
                                    .BookingNumber = oCaseCharge.BookingNumber
                                ElseIf BookingNumber.Trim.Length > 0 Then
                                    .BookingNumber = BookingNumber
                                ElseIf CurrentCaseBond?.BookingNumber IsNot Nothing Then
                                    .BookingNumber = CurrentCaseBond.BookingNumber
                                End If

                                ' Bond types with a sequence number get the placeholder "PENDING"
                                ' instead of a typed-in or inherited bond number.
                                If Globals.BondTypes.Item(intBondTypeID).SequenceNumberID > 0 Then
                                    .BondNumber = "PENDING"
                                Else
                                    If BondNumber.Trim.Length > 0 Then
                                        .BondNumber = BondNumber
                                    ElseIf CurrentCaseBond?.BondNumber IsNot Nothing Then
                                        .BondNumber = CurrentCaseBond.BondNumber
                                    End If
                                End If

                                .DateIssued = DateIssued
                                .NonCase = _NonCase
                                .Blanket=_Blanket

                                .BondTypeID = intBondTypeID
                                .CaseCharge = oCaseCharge
                                .CurrentBondStatus = Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST")

                                obcjb = New cJailBookingCharge(Globals.Database, Globals)

                                Using obcjb
                                    ' The bond amount is taken in this order: the jail booking
                                    ' charge returned by the stored procedure for this case and
                                    ' charge, then the charge's SetBondAmount if it is positive,
                                    ' then the statute's MinBondAmount if it is positive. If none
                                    ' applies, BondAmount is not assigned here.
                                    If obcjb.LoadProcedureWithParams("win_GetJailbookingChargeWithBondAmountByCaseIDAndCaseChargeID_2_5", _
                                        New KeyValuePair(Of String, Object)("@CaseID", oCaseCharge.CaseID), _
                                        New KeyValuePair(Of String, Object)("@CaseChargeID", oCaseCharge.CaseChargeID)) > 0 Then

                                        .BondAmount = obcjb.BondAmount
                                    ElseIf oCaseCharge.SetBondAmount > 0 Then
                                        .BondAmount = oCaseCharge.SetBondAmount
                                    ElseIf oCaseCharge.StatuteID > 0 Then
                                        objSelected = New cStatute(Globals.Database, Globals)
                                        Using objSelected
                                            If objSelected.Load(oCaseCharge.StatuteID) > 0 Then
                                                If objSelected.MinBondAmount > 0 Then
                                                    .BondAmount = objSelected.MinBondAmount
                                                End If
                                            End If
                                        End Using
                                    End If
                                End Using

                                ' The defendant comes from the case's first defendant when one
                                ' exists; otherwise DefendantPartyID is 0 and the fallbacks below
                                ' decide.
                                If oCurrentCase.FirstDefendantID > 0 Then
                                    .DefendantPartyID = oCurrentCase.FirstDefendant.Party.PartyID
                                Else
                                    .DefendantPartyID = 0
                                End If

                                ' With a known defendant party, only a missing current address is
                                ' filled from the last-entered fields, called with False. Without
                                ' a party, the whole defendant comes from the last defendant
                                ' object, the last fields (called with True), or the selected
                                ' bond, in that order.
                                If .DefendantPartyID > 0 Then
                                    'Pop Previous Defendant's Information if chosen, below
                                    If (.Defendant.CurrentAddress Is Nothing) AndAlso _LastDefendantFields IsNot Nothing Then
                                        .ImportDefendantAddressInfo(_LastDefendantFields, False)
                                    End If
                                Else
                                    If _LastDefendant IsNot Nothing Then
                                        .Defendant = _LastDefendant
                                    ElseIf _LastDefendantFields IsNot Nothing Then
                                        .ImportDefendantAddressInfo(_LastDefendantFields, True)
                                    Else
                                        If CurrentCaseBond?.Defendant IsNot Nothing Then
                                            .Defendant = CurrentCaseBond.Defendant
                                        End If
                                    End If
                                End If

                                'Pop Previous Depositor's Information if chosen, below
                                If _LastDepositor IsNot Nothing Then
                                    .Depositor = _LastDepositor

                                    If .Depositor.CurrentAddress Is Nothing AndAlso _LastDepositorFields IsNot Nothing Then
                                        .ImportDepositorAddressInfo(_LastDepositorFields, False)
                                    End If
                                ElseIf _LastDepositorFields IsNot Nothing Then
                                    .ImportDepositorAddressInfo(_LastDepositorFields, True)
                                Else
                                    If CurrentCaseBond?.Depositor IsNot Nothing Then
                                        .Depositor = CurrentCaseBond.Depositor
                                    End If
                                End If

                                ' Insurer fields contribute only their PartyID; no address
                                ' information is imported for the insurer.
                                If _LastInsurer IsNot Nothing Then
                                    .Insurer = _LastInsurer
                                ElseIf _LastInsurerFields IsNot Nothing Then
                                    .InsurancePartyID = _LastInsurerFields.PartyID
                                Else
                                    If CurrentCaseBond?.Insurer IsNot Nothing Then
                                        .Insurer = CurrentCaseBond.Insurer
                                    End If
                                End If

                                'Pop Previous Assigned To's Information if chosen, below
                                If _LastAssignedTo IsNot Nothing Then
                                    .AssignedTo = _LastAssignedTo

                                    If .AssignedTo.CurrentAddress Is Nothing AndAlso _LastAssignedToFields IsNot Nothing Then
                                        .ImportAssignedToAddressInfo(_LastAssignedToFields, False)
                                    End If
                                ElseIf _LastAssignedToFields IsNot Nothing Then
                                    .ImportAssignedToAddressInfo(_LastAssignedToFields, True)
                                Else
                                    If CurrentCaseBond?.AssignedTo IsNot Nothing Then
                                        .AssignedTo = CurrentCaseBond.AssignedTo
                                    End If
                                End If
                            End With

                            ' The event arguments carry only the first bond created in this loop,
                            ' even when several charges were chosen.
                            If newArgs Is Nothing Then
                                newArgs = New CaseBondsAddedEventArgs(oNewCaseBond)
                            End If

                            ' The unposted-status check runs after every field is set, so it sees
                            ' the final bond type, amount and parties.
                            oNewCaseBond.CheckForUnpostedStatus()

                            ' AddCaseBond already ran before the fields were filled; this check
                            ' keeps the same bond from being listed twice.
                            If Not CaseBondsContains(oNewCaseBond) Then
                                AddCaseBond(oNewCaseBond)
                            End If
                        Next
                    End If

                    Finally
                    frm.Dispose()
                    End Try
                Else
                    ' Charge-less path for a known case: exactly one bond, with no charge, a
                    ' CaseChargeID of 0 and a BondAmount of 0.
                    oNewCaseBond = New cCaseBond(Database, Globals)

                    oNewCaseBond.CurrentBondStatus = Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST")
                    oNewCaseBond.HashCode = oNewCaseBond.GetHashCode
                    oNewCaseBond.BondNumberHashCode = If(CurrentCaseBond Is Nothing, Guid.NewGuid.ToString, CurrentCaseBond.BondNumberHashCode)

                    AddToNewBonds(oNewCaseBond)

                    With oNewCaseBond
                        ' NewBond is set here only when ExistsNewBond reports False, unlike the
                        ' other two paths, which always set it.
                        If Not ExistsNewBond() Then
                            .NewBond = True
                        End If

                        If BookingNumber.Trim.Length > 0 Then
                            .BookingNumber = BookingNumber
                        ElseIf CurrentCaseBond?.BookingNumber IsNot Nothing Then
                            .BookingNumber = CurrentCaseBond.BookingNumber
                        End If

                        If Globals.BondTypes.Item(intBondTypeID).SequenceNumberID > 0 Then
                            .BondNumber = "PENDING"
                        Else
                            If BondNumber.Trim.Length > 0 Then
                                .BondNumber = BondNumber
                            ElseIf CurrentCaseBond?.BondNumber IsNot Nothing Then
                                .BondNumber = CurrentCaseBond.BondNumber
                            End If
                        End If

                        .DateIssued = DateIssued
                        .NonCase = _NonCase
                        .Blanket=_Blanket

                        If Not _Case Is Nothing Then
                            oCurrentCase = _Case
                        Else
                            ' When _Case is Nothing the outer condition ensures GlobalCases is not
                            ' empty, so the first global case receives the bond.
                            oCurrentCase = GlobalCases(0)
                        End If

                        .ParentCollection = oCurrentCase.CaseBonds

                        .CaseID = oCurrentCase.CaseID
                        .BondTypeID = intBondTypeID
                        .CaseChargeID = 0

                        .CurrentBondStatus = Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST")

                        .BondAmount = 0.0

                        ' FirstDefendant is checked for Nothing as well as its ID before its Party
                        ' is read.
                        If oCurrentCase.FirstDefendantID > 0 AndAlso Not oCurrentCase.FirstDefendant Is Nothing Then
                            .DefendantPartyID = oCurrentCase.FirstDefendant.Party.PartyID
                        Else
                            .DefendantPartyID = 0
                        End If

                        If .DefendantPartyID > 0 Then
                            'Pop Previous Defendant's Information if chosen, below
                            If (.Defendant.CurrentAddress Is Nothing) AndAlso _LastDefendantFields IsNot Nothing Then
                                .ImportDefendantAddressInfo(_LastDefendantFields, False)
                            End If
                        Else
                            If _LastDefendant IsNot Nothing Then
                                .Defendant = _LastDefendant
                            ElseIf _LastDefendantFields IsNot Nothing Then
                                .ImportDefendantAddressInfo(_LastDefendantFields, True)
                            Else
                                If CurrentCaseBond?.Defendant IsNot Nothing Then
                                    .Defendant = CurrentCaseBond.Defendant
                                End If
                            End If
                        End If

                        'Pop Previous Depositor's Information if chosen, below
                        If _LastDepositor IsNot Nothing Then
                            .Depositor = _LastDepositor

                            If .Depositor.CurrentAddress Is Nothing AndAlso _LastDepositorFields IsNot Nothing Then
                                .ImportDepositorAddressInfo(_LastDepositorFields, False)
                            End If
                        ElseIf _LastDepositorFields IsNot Nothing Then
                            .ImportDepositorAddressInfo(_LastDepositorFields, True)
                        Else
                            If CurrentCaseBond?.Depositor IsNot Nothing Then
                                .Depositor = CurrentCaseBond.Depositor
                            End If
                        End If

                        'Assign the last insurer...
                        If _LastInsurer IsNot Nothing Then
                            .Insurer = _LastInsurer
                        ElseIf _LastInsurerFields IsNot Nothing Then
                            .InsurancePartyID = _LastInsurerFields.PartyID
                        Else
                            If CurrentCaseBond?.Insurer IsNot Nothing Then
                                .Insurer = CurrentCaseBond.Insurer
                            End If
                        End If

                        'Pop Previous Assigned To's Information if chosen, below
                        If _LastAssignedTo IsNot Nothing Then
                            .AssignedTo = _LastAssignedTo

                            If .AssignedTo.CurrentAddress Is Nothing AndAlso _LastAssignedToFields IsNot Nothing Then
                                .ImportAssignedToAddressInfo(_LastAssignedToFields, False)
                            End If
                        ElseIf _LastAssignedToFields IsNot Nothing Then
                            .ImportAssignedToAddressInfo(_LastAssignedToFields, True)
                        Else
                            If CurrentCaseBond?.AssignedTo IsNot Nothing Then
                                .AssignedTo = CurrentCaseBond.AssignedTo
                            End If
                        End If
                    End With

                    AddCaseBond(oNewCaseBond)
                    newArgs = New CaseBondsAddedEventArgs(oNewCaseBond)
                End If
            Else
                ' No-case path: the bond hangs on DummyCase with a CaseID of -1, so no case,
                ' charge or first defendant can supply values.
                oNewCaseBond = New cCaseBond(Globals.Database, Globals)
                oNewCaseBond.NewBond = True
                oNewCaseBond.HashCode = oNewCaseBond.GetHashCode

                With oNewCaseBond
                    ' A selected bond normally shares its BondNumberHashCode with the new bond.
                    ' With no selection, or with startNewBondNumberHash True, a new GUID starts a
                    ' separate group.
                    If Not startNewBondNumberHash Then
                        If CurrentCaseBond Is Nothing Then
                            .BondNumberHashCode = Guid.NewGuid.ToString
                        Else
                            .BondNumberHashCode = CurrentCaseBond.BondNumberHashCode
                        End If
                    Else
                        .BondNumberHashCode = Guid.NewGuid.ToString
                    End If

                    AddToNewBonds(oNewCaseBond)

                    .CurrentBondStatus = Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST")

                    If BookingNumber.Trim.Length > 0 Then
                        .BookingNumber = BookingNumber
                    ElseIf CurrentCaseBond IsNot Nothing AndAlso CurrentCaseBond.BookingNumber IsNot Nothing Then
                        .BookingNumber = CurrentCaseBond.BookingNumber
                    End If

                    If Globals.BondTypes.Item(intBondTypeID).SequenceNumberID > 0 Then
                        .BondNumber = "PENDING"
                    Else
                        If BondNumber.Trim.Length > 0 Then
                            .BondNumber = BondNumber
                        ElseIf CurrentCaseBond?.BondNumber IsNot Nothing Then
                            .BondNumber = CurrentCaseBond.BondNumber
                        End If
                    End If

                    .DateIssued = DateIssued
                    .NonCase = _NonCase
                    .Blanket=_Blanket

                    .CaseCharge = Nothing
                    .BondTypeID = intBondTypeID
                    .CurrentBondStatus = Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST")

                    .BondAmount = 0.0

                    .ParentCase = DummyCase
                    .CaseID = -1


                    ' With no case to supply a defendant party, the last defendant object is tried
                    ' first, and its missing address is filled from the last fields when they
                    ' exist.
                    If _LastDefendant IsNot Nothing Then
                        .Defendant = _LastDefendant

                        'Pop Previous Defendant's Information if chosen, below
                        If (.Defendant.CurrentAddress Is Nothing) AndAlso _LastDefendantFields IsNot Nothing Then
                            .ImportDefendantAddressInfo(_LastDefendantFields, False)
                        End If
                    ElseIf _LastDefendantFields IsNot Nothing Then
                        .ImportDefendantAddressInfo(_LastDefendantFields, True)
                    Else
                        If CurrentCaseBond?.Defendant IsNot Nothing Then
                            .Defendant = CurrentCaseBond.Defendant
                        End If
                    End If

                    'Pop Previous Depositor's Information if chosen, below
                    If _LastDepositor IsNot Nothing Then
                        .Depositor = _LastDepositor

                        If .Depositor.CurrentAddress Is Nothing AndAlso _LastDepositorFields IsNot Nothing Then
                            .ImportDepositorAddressInfo(_LastDepositorFields, False)
                        End If
                    ElseIf _LastDepositorFields IsNot Nothing Then
                        .ImportDepositorAddressInfo(_LastDepositorFields, True)
                    Else
                        If CurrentCaseBond?.Depositor IsNot Nothing Then
                            .Depositor = CurrentCaseBond.Depositor
                        End If
                    End If

                    If _LastInsurer IsNot Nothing Then
                        .Insurer = _LastInsurer
                    ElseIf _LastInsurerFields IsNot Nothing Then
                        .InsurancePartyID = _LastInsurerFields.PartyID
                    Else
                        If CurrentCaseBond?.Insurer IsNot Nothing Then
                            .Insurer = CurrentCaseBond.Insurer
                        End If
                    End If

                    'Pop Previous Assigned To's Information if chosen, below
                    If _LastAssignedTo IsNot Nothing Then
                        .AssignedTo = _LastAssignedTo

                        If .AssignedTo.CurrentAddress Is Nothing AndAlso _LastAssignedToFields IsNot Nothing Then
                            .ImportAssignedToAddressInfo(_LastAssignedToFields, False)
                        End If
                    ElseIf _LastAssignedToFields IsNot Nothing Then
                        .ImportAssignedToAddressInfo(_LastAssignedToFields, True)
                    Else
                        If CurrentCaseBond?.AssignedTo IsNot Nothing Then
                            .AssignedTo = CurrentCaseBond.AssignedTo
                        End If
                    End If

                    .CheckForUnpostedStatus()
                End With

                AddCaseBond(oNewCaseBond)
                newArgs = New CaseBondsAddedEventArgs(oNewCaseBond)
            End If

            ' All three paths meet here. Only the bond in oNewCaseBond is saved at this point,
            ' which on the charge path is the last one created, since earlier ones were saved
            ' inside the loop.
            If newArgs IsNot Nothing Then
                oNewCaseBond.Save()
                RaiseEvent CaseBondsAdded(Me, newArgs)

                LoadFG()
                ' After the rebuild the grid's last row is selected.
                fgCaseBonds.Row = fgCaseBonds.Rows.Count - 1
            End If
        Catch ex As Exception
            ' Any failure in the dialogs, lookups or saves is reported through ShowError; bonds
            ' already saved inside the charge loop stay saved.
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the image form against the docket of the first posted bond, after warning that
    ''' unposted bonds will not get the image. It does nothing when no bond is selected.
    ''' </summary>
    Public Sub PerformScan()
        Try
            If CurrentCaseBond Is Nothing Then
                Return
            End If

            Dim sb As New StringBuilder
            Dim docket As cCaseDocket = Nothing
            Dim hasAny As Boolean = False
            Dim proceed As Boolean = True

            For Each bond As cCaseBond In CaseBonds
                ' A bond counts as unposted when it has no PostDate and its status is not ISSUED.
                ' IsNot compares references, so this relies on GetByBondStatus returning the same
                ' status instance that CurrentBondStatus holds.
                If bond.PostDate = Date.MinValue AndAlso bond.CurrentBondStatus IsNot Globals.BondStatuses.GetByBondStatus("ISSUED") Then
                    ' The warning text is built only once, however many bonds are unposted; a
                    ' non-empty builder later means at least one unposted bond was seen.
                    If sb.Length = 0 Then
                        sb.Append("Bonds that are not posted will not receive this image." & vbLf)
                        sb.Append("Do you wish to continue with the scan?")
                    End If
                Else
                    ' A posted bond without a post docket has its PostDate set to Date.MinValue
                    ' and back again, so the PostDate setter runs with the same date before Save.
                    If bond.PostCaseDocket Is Nothing Then
                        Dim d As Date = bond.PostDate

                        bond.PostDate = Date.MinValue
                        bond.PostDate = d

                        bond.Save()
                    End If

                    ' Only the first posted bond in CaseBonds supplies the docket. For example,
                    ' with bonds A (unposted) and B (posted), the docket comes from B and the user
                    ' is asked whether to continue.
                    If Not hasAny Then
                        docket = bond.PostCaseDocket
                        hasAny = True
                    End If
                End If
            Next

            ' With no posted bond there is no docket to attach to, so the scan is refused
            ' outright.
            If Not hasAny Then
                sb = New StringBuilder
                sb.Append("None of the bonds are posted and cannot receive images.")

                MessageBox.Show(sb.ToString, "Cannot Scan", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Return
            ElseIf sb.Length > 0 Then
                If MessageBox.Show(sb.ToString, "Some Bonds Are Not Posted", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    proceed = False
                End If
            End If

            If proceed Then
                Dim lst As New ListDictionary

                ' The key joins the docket's table name and its ID with "|".
                lst.Add(docket.GetTableName & "|" & docket.CaseDocketID.ToString, docket)

                ' ScanDocket records the target docket while the image form is open.
                ScanDocket = docket

                Using frm As New frmImageControl(lst, ucImage.eActionMode.None, ucImage.eReplaceMode.None)
                    frm.btnSearch.Visible = False

                    ' Removing the handler before adding it keeps HandleImageScan subscribed once,
                    ' even if the same image control is reused.
                    RemoveHandler frm.ImageControl.LastImageOperation, AddressOf HandleImageScan
                    AddHandler frm.ImageControl.LastImageOperation, AddressOf HandleImageScan

                    frm.ShowDialog()
                End Using
            End If
        Catch ex As Exception
            ' The error message names the selected bond, which the early return guarantees is set.
            ShowError(New ApplicationException("Unable to scan for Bond " & CurrentCaseBond.ToString & ": " & ex.Message, ex), "")
        End Try
    End Sub

    ''' <summary>
    ''' Appends one grid row for the given bond, filling cells by column name. Before that, when a
    ''' case is set, it adds any of the case's bonds that are missing from the control's list.
    ''' </summary>
    Private Sub AddNewRowToFgCaseBonds(ByRef bond As cCaseBond)
        If _Case IsNot Nothing Then
            For Each cb As cCaseBond In GetCaseBonds()
                If Not CaseBondsContains(cb) Then
                    AddCaseBond(cb)
                End If
            Next
        End If

        Dim r As Row = fgCaseBonds.Rows.Add
        Dim strCaseNumber As String = String.Empty

        ' Both case branches read ParentCase.CaseNumber; only the second checks ParentCase for
        ' Nothing first, and "Not Assigned" is shown when there is no parent case.
        If bond.RelatedCaseBondID > 0 Then
            strCaseNumber = bond.ParentCase.CaseNumber
        ElseIf bond.ParentCase IsNot Nothing Then
            strCaseNumber = bond.ParentCase.CaseNumber
        Else
            strCaseNumber = "Not Assigned"
        End If

        r.Item("CaseNumber") = strCaseNumber

        ' The case-number variable is reused for the charge column. A charge with a current phase
        ' statute shows its summary text while its CaseChargeID is positive and "Charge has been
        ' deleted" otherwise; no charge shows "Not Assigned".
        If bond.CaseCharge IsNot Nothing AndAlso bond.CaseCharge.CurrentPhaseStatute IsNot Nothing Then
            If bond.CaseCharge.CaseChargeID > 0 Then
                strCaseNumber = bond.CaseCharge.SummaryTextWithCount
            Else
                strCaseNumber = "Charge has been deleted"
            End If
        Else
            strCaseNumber = "Not Assigned"
        End If

        r.Item("Charge") = strCaseNumber

        ' The "N" format gives group separators and the culture's default decimals, for example
        ' 1500 becomes "1,500.00" under an en-US culture.
        r.Item("BondAmount") = Format(bond.BondAmount, "N")
        r.Item("BondStatus") = bond.BondStatus
        r.Item("CaseBond") = bond

        r.Item("CaseBondID") = bond.CaseBondID
    End Sub

#Region "Fg Stuff"
    ''' <summary>
    ''' True when the grid is missing, disposed or being disposed; callers return early instead of
    ''' touching it.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return fgCaseBonds Is Nothing OrElse fgCaseBonds.IsDisposed OrElse fgCaseBonds.Disposing
    End Function

    ''' <summary>
    ''' Valid data rows lie from Rows.Fixed up to Rows.Count - 1. For example, with one fixed row
    ''' and four rows in all, only indexes 1 to 3 pass.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Bugoff() OrElse index < fgCaseBonds.Rows.Fixed OrElse index >= fgCaseBonds.Rows.Count
    End Function

    ''' <summary>
    ''' Clears the bond object held in column 5 of every row, fixed rows included, then cuts the
    ''' grid back to its fixed header rows.
    ''' </summary>
    Private Sub ClearFG()
        For Each row As Row In fgCaseBonds.Rows
            row.Item(5) = Nothing
        Next

        fgCaseBonds.Rows.Count = fgCaseBonds.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from CaseBonds, one row per bond in list order, with painting and layout
    ''' held off while rows are added.
    ''' </summary>
    Private Sub LoadFG()
        If Bugoff() Then
            Return
        End If

        Try
            If fgCaseBonds Is Nothing OrElse fgCaseBonds.IsDisposed OrElse fgCaseBonds.Disposing Then
                Return
            End If

            ' mbLoadingCaseBonds stays True for the whole rebuild and is cleared in Finally.
            mbLoadingCaseBonds = True

            FreezePainting(Me, True)

            SuspendLayout()

            fgCaseBonds.SuspendLayout()

            ClearFG()

            Dim r As Row = Nothing

            For Each bond As cCaseBond In CaseBonds
                r = fgCaseBonds.Rows.Add
                ' Only the bond object is stored in column 5; RefreshRow fills the row's other
                ' cells from it by index.
                r.Item(5) = bond

                RefreshRow(r.Index)
            Next

            fgCaseBonds.ResumeLayout()
            ResumeLayout()

            FreezePainting(Me, False)
        Catch ex As Exception
            ShowError(New ApplicationException("Could not Load/Bind Case Bonds Grid: " & ex.Message, ex), "")
        Finally
            ' The Finally repeats the unfreeze, flag reset and layout resume, so a failure partway
            ' through the load still leaves painting and layout restored.
            FreezePainting(Me, False)
            mbLoadingCaseBonds = False
            ResumeLayout()

            If fgCaseBonds IsNot Nothing Then
                fgCaseBonds.ResumeLayout()
            End If

            mbLoadingCaseBonds = False
        End Try
    End Sub

#End Region
End Class
