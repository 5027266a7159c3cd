' Fills defaults into a court process action and handles its charge grid and party combos.
' PrepopulateDefaultFields copies values from the first court-type configuration that matches the
' action's court type and process action type, but only into fields that are still empty. Grid
' edits check and uncheck charges, store per-charge bond, release option and extradition radius on
' the action's case-charge links, and roll the bond total back up to the action and txtBondAmount.
' When multi-case processing is enabled, edits go to a per-case action, cloned on demand. The
' party combos list the parent case's parties behind a blank entry.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Partial Public Class ucCaseProcessAction
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC


#Region " Public defaults function "

    ''' <summary>
    ''' Values the user or an earlier load already set are kept. A field counts as empty when it is
    ''' a null or empty string, a non-positive ID or amount, or Date.MinValue.
    ''' </summary>
    Private Sub PrepopulateDefaultFields()

        If Not CaseProcessAction Is Nothing Then
            For Each oCourtTypeProcessActionType As cCourtTypeProcessActionType In CourtGlobal.Globals.CourtTypeProcessActionTypes
                ' A configuration with CourtTypeID of zero or less never matches, even if the
                ' case's court type is also zero.
                If oCourtTypeProcessActionType.CourtTypeID > 0 AndAlso oCourtTypeProcessActionType.CourtTypeID = CaseProcessAction.ParentCase.CourtTypeID Then
                    If oCourtTypeProcessActionType.ProcessActionTypeID = CaseProcessAction.ProcessActionTypeID Then
                        With CaseProcessAction

                            'set issued to party here
                            Dim oCaseParty As cCaseParty = .ParentCase.CaseParties.GetByCasePartyType(oCourtTypeProcessActionType.IssueToPartyType)
                            ' The party is only defaulted when the configuration names a party
                            ' type, the case has a party of that type, and no party is assigned
                            ' yet. The address is copied only when the party has a saved address
                            ' with an ID above zero.
                            If oCourtTypeProcessActionType.IssueToPartyType.Length > 0 AndAlso oCaseParty IsNot Nothing AndAlso .IssuedToPartyID <= 0 Then
                                .IssuedToPartyID = oCaseParty.PartyID
                                If Not oCaseParty.CasePartyAddress Is Nothing AndAlso oCaseParty.CasePartyAddress.PartyAddressID > 0 Then
                                    .IssuedToPartyAddressID = oCaseParty.CasePartyAddress.PartyAddressID
                                End If
                            End If

                            If String.IsNullOrEmpty(.ProcessActionReasonCode) Then .ProcessActionReasonCode = oCourtTypeProcessActionType.DefaultProcessActionReasonCode
                            If String.IsNullOrEmpty(.ExecuteStatusCode) Then .ExecuteStatusCode = oCourtTypeProcessActionType.InitialStatusCode
                            ' An unset execute date becomes the current local date and time, not
                            ' midnight.
                            If .ExecuteDate = Date.MinValue Then .ExecuteDate = Date.Now
                            If String.IsNullOrEmpty(.Method) Then .Method = oCourtTypeProcessActionType.Method
                            If .ExecuteAgencyPartyID <= 0 Then .ExecuteAgencyPartyID = oCourtTypeProcessActionType.ExecutingAgencyPartyID
                            If .ExecuteOfficerPartyID <= 0 Then .ExecuteOfficerPartyID = oCourtTypeProcessActionType.ExecutingOfficerPartyID
                            If .SetBondAmount <= 0 Then .SetBondAmount = oCourtTypeProcessActionType.BondAmount

                            If String.IsNullOrEmpty(.ReleaseOptions) Then
                                .ReleaseOptions = oCourtTypeProcessActionType.ReleaseOptions
                            End If
                            If Not .CaseProcessActionCaseCharges Is Nothing Then
                                ' ToList iterates over a snapshot, so the Set*OnCPACC calls inside
                                ' the loop cannot change the sequence being enumerated.
                                For Each oCPACC As cCaseProcessActionCaseCharge In CType(.CaseProcessActionCaseCharges, cCaseProcessActionCaseCharges).ToList
                                    If String.IsNullOrEmpty(oCPACC.ReleaseOptionCode) Then
                                        ' Release option and extradition radius are filled per
                                        ' charge only where that charge has none, using the
                                        ' configuration's charge-level values.
                                        .SetReleaseOptionOnCPACC(.ParentCase.CaseCharges.GetByCaseChargeID(oCPACC.CaseChargeID), oCourtTypeProcessActionType.ChargeReleaseOptions)
                                    End If
                                    If String.IsNullOrEmpty(oCPACC.ExtraditionRadiusCode) Then
                                        .SetExtraditionRadiusOnCPACC(.ParentCase.CaseCharges.GetByCaseChargeID(oCPACC.CaseChargeID), oCourtTypeProcessActionType.ChargeExtraditionRadius)
                                    End If
                                    ' Each charge's bond is overwritten with its statute minimum
                                    ' and also added to the action's SetBondAmount. For example, a
                                    ' default of 500 and two charges with minimums of 100 and 200
                                    ' give 800. Each link is saved right away.
                                    If Not oCPACC.CaseCharge Is Nothing AndAlso Not oCPACC.CaseCharge.InitialStatute Is Nothing Then
                                        oCPACC.BondAmount = oCPACC.CaseCharge.InitialStatute.MinBondAmount
                                        .SetBondAmount = .SetBondAmount + oCPACC.CaseCharge.InitialStatute.MinBondAmount
                                        oCPACC.Save()
                                    End If
                                Next
                            End If
                        End With
                        ' Only the first matching configuration is applied; later matches in
                        ' CourtTypeProcessActionTypes are ignored.
                        Exit For
                    End If
                End If
            Next
        End If

    End Sub

#End Region

    Private Sub fgCharges_BeforeEdit(ByVal sender As Object, _
                                   ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
                                   Handles fgCharges.BeforeEdit
        ' Edit events can fire while the control is being torn down, so nothing is done once the
        ' grid is disposing.
        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing Then
            Select Case e.Col
                ' Only the checkbox, bond, release option and extradition radius columns can be
                ' edited. Every other column is read-only because its edit is cancelled.
                Case eChargeCol.Related, eChargeCol.BondAmount, eChargeCol.ReleaseOptions, eChargeCol.ExtraditionRadius 'Select, Bond, Release, Ext
                    ' Allowed 
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub fgCharges_AfterEdit(ByVal sender As Object, _
                                    ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
                                    Handles fgCharges.AfterEdit
        ' Multi-case handling needs both the global setting and the action type's EnableMultiCase
        ' flag. Otherwise, and whenever the action has no ProcessActionType, edits apply only to
        ' the current action.
        If CourtGlobal.Globals.Settings.AllowMultiCaseActiveProcesses AndAlso (CaseProcessAction.ProcessActionType IsNot Nothing AndAlso CaseProcessAction.ProcessActionType.EnableMultiCase) Then
            fgCharges_AfterEdit_MultiCase(sender, e)
        Else
            fgCharges_AfterEdit_SingleCase(sender, e)
        End If
    End Sub

    Private Sub fgCharges_AfterEdit_SingleCase(ByVal sender As Object, _
                                    ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)
        ' _loadingChargeGrid suppresses this handler while the grid is filled in code, so
        ' populating cells does not create or change case-charge links.
        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing AndAlso Not _loadingChargeGrid Then

            Dim oRow As C1.Win.C1FlexGrid.Row = fgCharges.Rows(e.Row)
            ' Each row carries its cCaseCharge in UserData. Rows without one skip the column logic
            ' but still take part in the total below.
            Dim oCaseCharge As cCaseCharge = TryCast(oRow.UserData, cCaseCharge)

            If Not oCaseCharge Is Nothing Then

                'if different column updated than bond amount or select then change select column = true
                Dim blnAddChargeFromCPACC As Boolean
                Select Case e.Col
                    Case eChargeCol.BondAmount 'Bond Amount
                        ' Links are only written for an action that is already saved (ID above
                        ' zero). For an unsaved action only the grid cells change.
                        If CaseProcessAction.CaseProcessActionID > 0 Then
                            CaseProcessAction.AddCPACaseCharge(oCaseCharge)
                            CaseProcessAction.SetBondAmountOnCPACC(oCaseCharge, CDecFromObj(oRow(5)))
                        End If
                        'Auto check that checkbox column when any value is entered in the row
                        oRow(1) = True
                        fgCharges.Invalidate(e.Row, 1)
                    Case eChargeCol.Related 'Checkbox column
                        blnAddChargeFromCPACC = False
                        If CBoolFromObj(oRow(1)) Then
                            If CaseProcessAction.CaseProcessActionID > 0 Then
                                CaseProcessAction.AddCPACaseCharge(oCaseCharge)
                                blnAddChargeFromCPACC = True
                            End If
                        Else
                            If CaseProcessAction.CaseProcessActionID > 0 Then
                                CaseProcessAction.RemoveCPACaseCharge(oCaseCharge)
                                blnAddChargeFromCPACC = True
                            End If
                            'unchecking removes bond amount
                            oRow(5) = 0
                            fgCharges.Invalidate(e.Row, 5)
                        End If
                        ' AndAlso binds tighter than OrElse, so this is true when the statute
                        ' minimum is positive or the charge's own SetBondAmount is positive. It
                        ' runs on both check and uncheck.
                        If Not oCaseCharge.InitialStatute Is Nothing AndAlso oCaseCharge.InitialStatute.MinBondAmount > 0 OrElse _
                           oCaseCharge.SetBondAmount > 0 Then
                            'populate the charges min bond in CPACC if statute min bond amount is available AND 
                            'Set Bond amount > 0
                            Dim decSetBondAmount As Decimal = Math.Max(CDec(If(Not oCaseCharge.InitialStatute Is Nothing, _
                                                                            oCaseCharge.InitialStatute.MinBondAmount, 0)), _
                                                                            oCaseCharge.SetBondAmount)
                            CaseProcessAction.SetBondAmountOnCPACC(oCaseCharge, decSetBondAmount)
                            CaseProcessAction.CaseProcessActionCaseCharges.Save()
                            ' RefreshRow redraws the row from the updated link, so the bond cell
                            ' shows the value just stored.
                            RefreshRow(e.Row)
                            fgCharges.Refresh()
                        End If
                        ' The action's total is recomputed from its links only after a link was
                        ' added or removed, which only happens for a saved action.
                        If blnAddChargeFromCPACC Then
                            CaseProcessAction.ComputeSetBondAmount()
                            FenrizaClassAssigner1.Reload(txtBondAmount)
                        End If
                    Case eChargeCol.ReleaseOptions 'Text valued columns
                        If CaseProcessAction.CaseProcessActionID > 0 Then
                            CaseProcessAction.AddCPACaseCharge(oCaseCharge)
                            ' The combo shows descriptions, so the trimmed cell text is mapped
                            ' back to its lookup code in the ReleaseOptions group before it is
                            ' stored.
                            CaseProcessAction.SetReleaseOptionOnCPACC(oCaseCharge, CourtGlobal.Globals.Lookups.GetByDescription((StringFromObject(oRow(6))).Trim, "ReleaseOptions").Code)
                        End If
                        'Auto check that checkbox column when any value is entered in the row
                        oRow(1) = True
                        fgCharges.Invalidate(e.Row, 1)
                    Case eChargeCol.ExtraditionRadius 'Text valued columns
                        If CaseProcessAction.CaseProcessActionID > 0 Then
                            CaseProcessAction.AddCPACaseCharge(oCaseCharge)
                            ' Same description-to-code mapping as above, using the
                            ' ExtraditionRadius lookup group and column 7.
                            CaseProcessAction.SetExtraditionRadiusOnCPACC(oCaseCharge, ( _
                             CourtGlobal.Globals.Lookups.GetByDescription((StringFromObject(oRow(7))).Trim, "ExtraditionRadius")).Code)
                        End If
                        'Auto check that checkbox column when any value is entered in the row
                        oRow(1) = True
                        fgCharges.Invalidate(e.Row, 1)
                End Select
                fgCharges.Update()
            End If

            oCaseCharge = Nothing
            oRow = Nothing

            ' The grid total sums column 5 of every checked row. For example, checked rows of 300
            ' and 200 give 500. The total is written only when it is positive, so unchecking every
            ' charge leaves the previous SetBondAmount in place.
            Dim decNewAmount As Decimal = 0
            'recalculate the case process type bond amount whenever there is a bond amount change
            For Each oRow1 As C1.Win.C1FlexGrid.Row In fgCharges.Rows
                If CBoolFromObj(oRow1(1)) Then
                    decNewAmount += Convert.ToDecimal(oRow1(5))
                End If
            Next

            If decNewAmount > 0 Then
                CaseProcessAction.SetBondAmount = decNewAmount
                FenrizaClassAssigner1.Reload(txtBondAmount)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each edited charge is routed to the action for that charge's own case. Charges of the parent
    ''' case use the action being edited, and charges of other cases use a clone that is created
    ''' once and then reused.
    ''' </summary>
    Private Sub fgCharges_AfterEdit_MultiCase(ByVal sender As Object, _
                                                    ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)
        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing AndAlso Not _loadingChargeGrid Then

            Dim oRow As C1.Win.C1FlexGrid.Row = fgCharges.Rows(e.Row)
            Dim oCaseCharge As cCaseCharge = TryCast(oRow.UserData, cCaseCharge)

            ' Both clone lists are created together, the first time a multi-case edit happens, so
            ' the action's later multi-case handling can find every case that got a cloned action.
            If CaseProcessAction.CloneCaseIDsList Is Nothing Then
                CaseProcessAction.CloneCaseIDsList = New List(Of Integer)
                CaseProcessAction.CloneCPAsList = New List(Of cCaseProcessAction)
            End If
            If Not oCaseCharge Is Nothing Then
                'if different column updated than bond amount or select then change select column = true
                Dim oCase As cCase = oCaseCharge.ParentCase
                ' An action already recorded for this case is reused, so editing several charges
                ' of one case does not create more than one clone.
                Dim oCPA As cCaseProcessAction = RetrieveRelatedCaseProcessActionForCase(oCase.CaseID)
                ' A clone is made only for a case other than the control's parent case. Its case
                ' ID and the clone are appended at the same position, keeping the two lists in
                ' step.
                If oCPA Is Nothing And oCase.CaseID <> ParentCase.CaseID Then
                    oCPA = CaseProcessAction.CloneCaseProcessAction(CaseProcessAction, oCase.CaseID)
                    CaseProcessAction.CloneCaseIDsList.Add(oCase.CaseID)
                    CaseProcessAction.CloneCPAsList.Add(oCPA)
                ElseIf oCPA Is Nothing Then
                    oCPA = CaseProcessAction
                End If
                Select Case e.Col
                    Case eChargeCol.BondAmount 'Bond Amount
                        ' As in the single-case path, links are written only when the target
                        ' action has an ID above zero. A fresh clone may not have one yet.
                        If oCPA.CaseProcessActionID > 0 Then
                            oCPA.AddCPACaseCharge(oCaseCharge)
                            oCPA.SetBondAmountOnCPACC(oCaseCharge, CDecFromObj(oRow(5)))
                        End If
                        'Auto check that checkbox column when any value is entered in the row
                        oRow(1) = True
                        fgCharges.Invalidate(e.Row, 1)
                    Case eChargeCol.Related 'Checkbox column
                        Dim blnAddChargeFromCPACC As Boolean = False
                        If CBoolFromObj(oRow(1)) Then
                            If oCPA.CaseProcessActionID > 0 Then
                                oCPA.AddCPACaseCharge(oCaseCharge)
                                blnAddChargeFromCPACC = True
                            End If
                        Else
                            If oCPA.CaseProcessActionID > 0 Then
                                oCPA.RemoveCPACaseCharge(oCaseCharge)
                                blnAddChargeFromCPACC = True
                            End If
                            'unchecking removes bond amount
                            oRow(5) = 0
                            fgCharges.Invalidate(e.Row, 5)
                        End If
                        ' Same precedence as in the single-case path: true when the statute
                        ' minimum or the charge's set bond is positive.
                        If Not oCaseCharge.InitialStatute Is Nothing AndAlso oCaseCharge.InitialStatute.MinBondAmount > 0 OrElse _
                           oCaseCharge.SetBondAmount > 0 Then
                            'populate the charges min bond in CPACC if statute min bond amount is available AND 
                            'Set Bond amount > 0
                            Dim decSetBondAmount As Decimal = Math.Max(CDec(If(Not oCaseCharge.InitialStatute Is Nothing, _
                                                                            oCaseCharge.InitialStatute.MinBondAmount, 0)), _
                                                                            oCaseCharge.SetBondAmount)
                            oCPA.SetBondAmountOnCPACC(oCaseCharge, decSetBondAmount)

                            ' The links of the action that owns this charge are saved, which may
                            ' be a clone rather than the action being edited.
                            oCPA.CaseProcessActionCaseCharges.Save()
                            RefreshRow(e.Row)
                            fgCharges.Refresh()
                        End If

                        If blnAddChargeFromCPACC Then
                            ' Only the target action's bond is recomputed here. The figure shown
                            ' in txtBondAmount is then refreshed.
                            oCPA.ComputeSetBondAmount()
                            FenrizaClassAssigner1.Reload(txtBondAmount)
                        End If
                    Case eChargeCol.ReleaseOptions 'Text valued columns
                        If oCPA.CaseProcessActionID > 0 Then
                            oCPA.AddCPACaseCharge(oCaseCharge)
                            oCPA.SetReleaseOptionOnCPACC(oCaseCharge, CourtGlobal.Globals.Lookups.GetByDescription((StringFromObject(oRow(6))).Trim, "ReleaseOptions").Code)
                        End If
                        'Auto check that checkbox column when any value is entered in the row
                        oRow(1) = True
                        fgCharges.Invalidate(e.Row, 1)
                    Case eChargeCol.ExtraditionRadius 'Text valued columns
                        If oCPA.CaseProcessActionID > 0 Then
                            oCPA.AddCPACaseCharge(oCaseCharge)
                            oCPA.SetExtraditionRadiusOnCPACC(oCaseCharge, ( _
                             CourtGlobal.Globals.Lookups.GetByDescription((StringFromObject(oRow(7))).Trim, "ExtraditionRadius")).Code)
                        End If
                        'Auto check that checkbox column when any value is entered in the row
                        oRow(1) = True
                        fgCharges.Invalidate(e.Row, 1)
                End Select
                fgCharges.Update()
            End If

            oCaseCharge = Nothing
            oRow = Nothing

            ' Instead of summing grid rows, the total is delegated to UpdateCPATotalBondAmount,
            ' which can account for bonds spread over several case actions.
            UpdateCPATotalBondAmount()
        End If

    End Sub

    Private Sub ucCaseProcessAction_Disposed(ByVal sender As Object,
                                             ByVal e As System.EventArgs) _
                                             Handles Me.Disposed
        ' The bond object is disposed only when no parent collection holds it. A bond that belongs
        ' to a collection is just dereferenced and left to its owner.
        If mcCaseBond IsNot Nothing Then
            If mcCaseBond.ParentCollection Is Nothing Then
                mcCaseBond.Dispose()
            End If
        End If
        mcCaseBond = Nothing
        mcAutoDocketCaseDocket = Nothing
    End Sub

    ''' <summary>
    ''' Builds the pipe-separated ComboList strings that turn the release option and extradition
    ''' radius columns into drop-downs, in lookup DisplayOrder.
    ''' </summary>
    Private Sub PopulatefgChargesComboLists()
        Dim oLookups As cLookups = New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
        oLookups.LoadByLookupGroup("ReleaseOptions")
        oLookups.Sort("DisplayOrder ASC")
        Dim sList As New Text.StringBuilder
        For Each oLookup As cLookup In oLookups
            ' The separator is added before every item except the first. An empty description
            ' becomes a single space, so that entry is not lost from the list. Lookups "A", "" and
            ' "B" give "A| |B".
            sList.AppendFormat("{0}{1}", IIf(sList.Length = 0, "", "|"), IIf(oLookup.Description.Length = 0, " ", oLookup.Description))
        Next
        ' Descriptions, not codes, are shown in the cell, which is why AfterEdit maps the text
        ' back through GetByDescription.
        fgCharges.Cols(eChargeCol.ReleaseOptions).ComboList = sList.ToString
        oLookups.Dispose()

        oLookups = New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
        oLookups.LoadByLookupGroup("ExtraditionRadius")
        oLookups.Sort("DisplayOrder ASC")
        ' The same builder is emptied and reused for the second lookup group.
        sList.Length = 0
        For Each oLookup As cLookup In oLookups
            sList.AppendFormat("{0}{1}", IIf(sList.Length = 0, "", "|"), IIf(oLookup.Description.Length = 0, " ", oLookup.Description))
        Next
        fgCharges.Cols(eChargeCol.ExtraditionRadius).ComboList = sList.ToString
        oLookups.Dispose()
        sList.Length = 0

    End Sub

#Region " Populate the parties that are connected with this case event "

    ''' <summary>
    ''' A positive selection is stored on the action. The address combo is then filled for the
    ''' action's stored party when it has one. When the blank entry is chosen, the stored party is
    ''' kept and its addresses are still shown.
    ''' </summary>
    Private Sub cboIssuedToParty_SelectedIndexChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                                Handles cboIssuedToParty.SelectedIndexChanged
        Dim party_id As Integer = CIntFromObj(cboIssuedToParty.SelectedValue)
        If party_id > 0 Then
            CaseProcessAction.IssuedToPartyID = party_id
        End If
        If CaseProcessAction.IssuedToPartyID > 0 Then
            party_id = CaseProcessAction.IssuedToPartyID
        End If

        PopulatecboPartyAddressID(party_id)

    End Sub

    ''' <summary>
    ''' Rebinding DataSource and SelectedValue can raise SelectedIndexChanged, which updates the
    ''' action's party and the address list.
    ''' </summary>
    Private Sub PopulateCboIssuedToPartyID()
        Dim cmbItems As List(Of cComboItem) = Nothing
        Dim cmbItem As cComboItem = Nothing
        Try
            cmbItems = New List(Of cComboItem)
            cmbItem = Nothing
            ' The blank first item has value 0, so it is selected when the action has no party.
            cmbItems.Add(New cComboItem("", 0))
            If Not CaseProcessAction.ParentCase Is Nothing AndAlso Not CaseProcessAction.ParentCase.CaseParties Is Nothing Then
                For Each oCaseParty As cCaseParty In CaseProcessAction.ParentCase.CaseParties
                    cmbItem = Nothing
                    Dim lgPartyID As Integer = oCaseParty.PartyID
                    ' Confidential, expunged or sealed parties are listed by display name but
                    ' carry their OriginalPartyID as the value.
                    If oCaseParty.IsConfidential OrElse oCaseParty.IsExpunged OrElse oCaseParty.IsSealed Then
                        lgPartyID = oCaseParty.OriginalPartyID
                    End If
                    cmbItem = New cComboItem(oCaseParty.DisplayName, lgPartyID)
                    cmbItems.Add(cmbItem)
                Next
            End If
            With cboIssuedToParty
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = cmbItems
                ' Selecting a stored ID that is not in the list is not handled here; only the
                ' 0-or-positive split is decided.
                If CaseProcessAction.IssuedToPartyID > 0 Then
                    .SelectedValue = CaseProcessAction.IssuedToPartyID
                Else
                    .SelectedValue = 0
                End If
            End With
        Catch ex As Exception
            ' Any error while building or binding the list is reported through ShowError and not
            ' rethrown, so the form stays open with a possibly partial combo.
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Same construction as the issued-to combo, bound to cboRequestedByParty and preselecting
    ''' RequestedByPartyID.
    ''' </summary>
    Private Sub PopulateCboRequestedByPartyID()
        Dim cmbItems As List(Of cComboItem) = Nothing
        Dim cmbItem As cComboItem = Nothing
        Try
            cmbItems = New List(Of cComboItem)
            cmbItem = Nothing
            cmbItems.Add(New cComboItem("", 0))
            If Not CaseProcessAction.ParentCase Is Nothing AndAlso Not CaseProcessAction.ParentCase.CaseParties Is Nothing Then
                For Each oCaseParty As cCaseParty In CaseProcessAction.ParentCase.CaseParties
                    cmbItem = Nothing
                    Dim lgPartyID As Integer = oCaseParty.PartyID
                    ' The same original-ID rule for confidential, expunged or sealed parties
                    ' applies here.
                    If oCaseParty.IsConfidential OrElse oCaseParty.IsExpunged OrElse oCaseParty.IsSealed Then
                        lgPartyID = oCaseParty.OriginalPartyID
                    End If
                    cmbItem = New cComboItem(oCaseParty.DisplayName, lgPartyID)
                    cmbItems.Add(cmbItem)
                Next
            End If
            With cboRequestedByParty
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = cmbItems
                ' A requested-by ID of zero or less selects the blank entry with value 0.
                If CaseProcessAction.RequestedByPartyID > 0 Then
                    .SelectedValue = CaseProcessAction.RequestedByPartyID
                Else
                    .SelectedValue = 0
                End If
            End With
        Catch ex As Exception
            ' Errors are shown and swallowed, as in the issued-to combo.
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

#End Region

End Class
