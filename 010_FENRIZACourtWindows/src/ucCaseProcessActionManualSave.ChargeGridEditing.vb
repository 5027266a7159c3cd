' Manages the charge grid of a process-action editor, where each row is a case charge that can be
' tied to the process action and given a bond amount, release option and extradition radius.
' RefreshRow_MultiCase fills rows from the process action of each charge's own case, found by
' warrant number through RetrieveRelatedCaseProcessActionForCase. The AfterEdit handlers send
' edits back by adding or removing linked charge records and setting their values. In the
' multi-case handler, a charge from another case with no matching process action gets a clone of
' the current one, recorded in the clone lists. After each edit the total bond is recomputed,
' either from all related process actions or from the checked grid rows, and the bound bond text
' box is reloaded.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid

Imports FENRIZA.Core
Imports FENRIZA.Core.FENRIZAMath
Imports FENRIZA.Common.Interface
Imports FENRIZA.Common
Imports FENRIZA.Common.Classes
Imports FENRIZA.DradaNo
Imports FENRIZA.Reporting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Utility
Imports FENRIZALib.Conversion


Partial Public Class ucCaseProcessActionManualSave
    Inherits FENRIZABaseSingleUC
    Implements ICaseProcessAction

#Region "Fields"

#End Region
#Region "Windows Form Designer generated code"

#End Region

    ''' <summary>
    ''' Fills one charge row from the process action that holds the charge, using the current
    ''' process action when the charge's case has none with the same warrant number. The charge's
    ''' case is opened through the global case registry at the start and closed at the end, so any
    ''' new exit path must still reach the close call.
    ''' </summary>
    Private Sub RefreshRow_MultiCase(ByVal index As Integer, ByRef row As Row, ByVal caseCharge As cCaseCharge)
        Dim relatedCase As cCase = CourtGlobal.Globals.OpenGlobalCase(caseCharge.CaseID)
        Dim relatedCPA As cCaseProcessAction = RetrieveRelatedCaseProcessActionForCase(relatedCase.CaseID)
        If relatedCPA Is Nothing Then
            relatedCPA = Me.CaseProcessAction
        End If

        ' The related check box shows whether a linked charge record exists; when it does not, the
        ' value columns are reset so stale values from an earlier refresh don't remain.
        Dim blnHasCharge As Boolean = relatedCPA.CaseProcessActionCaseCharges.ContainsCaseCharge(caseCharge)
        row(eChargeCol.Related) = blnHasCharge

        If blnHasCharge Then
            row(eChargeCol.BondAmount) = relatedCPA.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).BondAmount
            ' A blank code shows as an empty cell, and a code with no lookup entry shows a message
            ' naming the code instead of failing, so the row still loads.
            If relatedCPA.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode.Trim() = String.Empty Then
                row(eChargeCol.ReleaseOptions) = String.Empty
            Else
                Dim lLookup As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(relatedCPA.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode, "ReleaseOptions")
                If lLookup IsNot Nothing Then
                    row(eChargeCol.ReleaseOptions) = lLookup.Description
                Else
                    row(eChargeCol.ReleaseOptions) = "missing lookup for ReleaseOptions code = " & relatedCPA.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode
                End If
            End If

            ' Same three-way handling as release options, against the ExtraditionRadius lookup
            ' group.
            If relatedCPA.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode.Trim() = String.Empty Then
                row(eChargeCol.ExtraditionRadius) = String.Empty
            Else
                Dim lLookup As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(relatedCPA.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode, "ExtraditionRadius")
                If lLookup IsNot Nothing Then
                    row(eChargeCol.ExtraditionRadius) = lLookup.Description
                Else
                    row(eChargeCol.ExtraditionRadius) = "missing lookup for ExtraditionRadius code = " & relatedCPA.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode
                End If
            End If
        Else
            row(eChargeCol.BondAmount) = 0
            row(eChargeCol.ReleaseOptions) = String.Empty
            row(eChargeCol.ExtraditionRadius) = String.Empty
        End If

        CourtGlobal.Globals.CloseGlobalCase(relatedCase, False)
        relatedCase = Nothing
    End Sub

    ''' <summary>
    ''' Acts only when the auto-judge setting is on and the bound object is a process action; it
    ''' then copies the owning case's judge into the judge box.
    ''' </summary>
    Private Sub EnforceSettings()
        If CourtGlobal.Settings.ActiveProcessDialogAutoJudge Then
            ' See if the user has selected to auto-set the Judge of the owning case
            If (_ClassObject Is Nothing) OrElse (TypeOf _ClassObject Is cCaseProcessAction = False) Then
                Exit Sub
            End If

            ttbPartyJudgeID.FENRIZADisplayMember = "DisplayName"
            Dim owningCase As cCase = CType(_ClassObject, cCaseProcessAction).ParentCase
            ' ParentCase may not be loaded, so the case is loaded by ID, but only for a positive
            ' ID; a process action with no case ID leaves the judge untouched.
            If owningCase Is Nothing AndAlso CType(_ClassObject, cCaseProcessAction).CaseID > 0 Then
                owningCase = New cCase(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                owningCase.Load(CType(_ClassObject, cCaseProcessAction).CaseID)
            End If

            If owningCase IsNot Nothing AndAlso owningCase.CaseID > 0 Then
                ttbPartyJudgeID.Value = owningCase.JudgeID
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the case from the currently selected row of the case grid and expects that row's
    ''' UserData to be a case.
    ''' </summary>
    Private Sub ShowErrorRemovingCaseMessage()
        Dim selRowIndex As Integer = fgCases.Row
        Dim selCase As cCase = TryCast(fgCases.Rows(selRowIndex).UserData, cCase)
        MessageBox.Show("Please delete the related active process within Case " & selCase.CaseNumber & " in order to remove it from the list.", _
                        "Unable to Remove Selected Case!", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Returns the first process action in the given case whose warrant number equals the current
    ''' process action's, or Nothing when none matches or the case can't be opened.
    ''' </summary>
    Public Function RetrieveRelatedCaseProcessActionForCase(ByVal caseID As Integer) As cCaseProcessAction
        Dim relatedCPA As cCaseProcessAction = Nothing
        Dim relatedCase As cCase = Nothing
        Dim closeCase As Boolean = False

        ' A case already held open in the global registry is used in place and left open; a case
        ' opened here is flagged so it is closed before returning, leaving the registry as it was
        ' found.
        If CourtGlobal.Globals.CaseIsReferenced(caseID) Then
            relatedCase = CType(CourtGlobal.Globals.OpenCases(caseID), cGlobal.OpenCaseInfo).CaseObject
        Else
            relatedCase = CourtGlobal.Globals.OpenGlobalCase(caseID)
            If relatedCase IsNot Nothing Then
                closeCase = True
            End If
        End If

        If (relatedCase IsNot Nothing) AndAlso (relatedCase.CaseProcessActions IsNot Nothing) Then
            ' FirstOrDefault gives Nothing when there is no match; if several share the warrant
            ' number, the first in collection order wins.
            relatedCPA = (From x In relatedCase.CaseProcessActions
                        Where x.WarrantNumber = CaseProcessAction.WarrantNumber).FirstOrDefault
        End If

        If closeCase Then
            CourtGlobal.Globals.CloseGlobalCase(caseID)
        End If

        Return relatedCPA
    End Function

    ''' <summary>
    ''' Sums only positive bond amounts on linked charge records; zero and negative amounts are
    ''' ignored. Example: records of 250, 0 and 100 give 350.
    ''' </summary>
    Private Function CalculateCPATotalBondAmount() As Decimal
        Dim totalBondAmount As Decimal = 0

        ' When the case grid is shown, every listed case adds the charges of its warrant-matched
        ' process action; otherwise only the current process action counts.
        If fgCases IsNot Nothing AndAlso fgCases.Visible Then
            For Each caseRow As Row In fgCases.Rows
                Dim currCase As cCase = TryCast(caseRow.UserData, cCase)
                If currCase Is Nothing Then
                    Continue For
                End If

                Dim relatedCPA As cCaseProcessAction = RetrieveRelatedCaseProcessActionForCase(currCase.CaseID)
                ' The warrant lookup may find nothing for the parent case, so the current process
                ' action is used there to keep its charges in the total.
                If relatedCPA Is Nothing AndAlso CaseProcessAction IsNot Nothing AndAlso ParentCase IsNot Nothing AndAlso ParentCase.CaseID = currCase.CaseID Then
                    relatedCPA = CaseProcessAction
                End If

                If relatedCPA IsNot Nothing Then
                    If relatedCPA.CaseProcessActionCaseCharges IsNot Nothing Then
                        For Each cpacc As cCaseProcessActionCaseCharge In relatedCPA.CaseProcessActionCaseCharges
                            If cpacc.BondAmount > 0 Then
                                totalBondAmount += cpacc.BondAmount
                            End If
                        Next
                    End If

                    relatedCPA = Nothing
                End If

                currCase = Nothing
            Next
        ElseIf CaseProcessAction IsNot Nothing Then
            If CaseProcessAction.CaseProcessActionCaseCharges IsNot Nothing Then
                For Each cpacc As cCaseProcessActionCaseCharge In CaseProcessAction.CaseProcessActionCaseCharges
                    If cpacc.BondAmount > 0 Then
                        totalBondAmount += cpacc.BondAmount
                    End If
                Next
            End If
        End If

        Return totalBondAmount
    End Function

    ''' <summary>
    ''' Writes the computed total into the process action and reloads the bound bond text box so the
    ''' screen shows the new value.
    ''' </summary>
    Private Sub UpdateCPATotalBondAmount()
        Dim totalBondAmount As Decimal = 0

        totalBondAmount = CalculateCPATotalBondAmount()
        CaseProcessAction.SetBondAmount = totalBondAmount
        FenrizaClassAssigner1.Reload(txtBondAmount)
    End Sub

    ''' <summary>
    ''' Fills only blank or unset fields of the current process action from the first court-type
    ''' configuration matching the parent case's court type and the process action type. Values
    ''' already entered are kept, and nothing changes when no configuration matches.
    ''' </summary>
    Private Sub PrepopulateDefaultFields()
        Dim CPA As cCaseProcessAction = Me.CaseProcessAction
        If CPA IsNot Nothing Then
            For Each courtTypeProcessActionType As cCourtTypeProcessActionType In CourtGlobal.Globals.CourtTypeProcessActionTypes
                ' Configurations with a court type ID of zero or less never match.
                If courtTypeProcessActionType.CourtTypeID > 0 AndAlso courtTypeProcessActionType.CourtTypeID = Me.CaseProcessAction.ParentCase.CourtTypeID AndAlso _
                    courtTypeProcessActionType.ProcessActionTypeID = Me.CaseProcessAction.ProcessActionTypeID Then
                    With CPA
                        Dim relatedCaseParty As cCaseParty = .ParentCase.CaseParties.GetByCasePartyType(courtTypeProcessActionType.IssueToPartyType)
                        ' The issued-to party is taken from the case party of the configured type
                        ' only when a type is configured, such a party exists and no party is set
                        ' yet. Its address is copied only if it has a positive ID.
                        If courtTypeProcessActionType.IssueToPartyType.Length > 0 AndAlso (relatedCaseParty IsNot Nothing) AndAlso .IssuedToPartyID <= 0 Then
                            .IssuedToPartyID = relatedCaseParty.PartyID
                            If relatedCaseParty.CasePartyAddress IsNot Nothing AndAlso relatedCaseParty.CasePartyAddress.PartyAddressID > 0 Then
                                .IssuedToPartyAddressID = relatedCaseParty.CasePartyAddress.PartyAddressID
                            End If
                        End If

                        If String.IsNullOrEmpty(.ProcessActionReasonCode) Then
                            .ProcessActionReasonCode = courtTypeProcessActionType.DefaultProcessActionReasonCode
                        End If

                        If String.IsNullOrEmpty(.ExecuteStatusCode) Then
                            .ExecuteStatusCode = courtTypeProcessActionType.InitialStatusCode
                            ' The status combo is set directly as well, so the screen matches the
                            ' object.
                            Me.luExecuteStatusCode.SelectedValue = courtTypeProcessActionType.InitialStatusCode
                        End If

                        ' The literal is midnight of the default Date, so an unset execute date
                        ' becomes the current time.
                        If .ExecuteDate = #12:00:00 AM# Then
                            .ExecuteDate = DateTime.Now
                        End If

                        If String.IsNullOrEmpty(.Method) Then
                            .Method = courtTypeProcessActionType.Method
                        End If

                        If .ExecuteAgencyPartyID <= 0 Then
                            .ExecuteAgencyPartyID = courtTypeProcessActionType.ExecutingAgencyPartyID
                        End If

                        If .ExecuteOfficerPartyID <= 0 Then
                            .ExecuteOfficerPartyID = courtTypeProcessActionType.ExecutingOfficerPartyID
                        End If

                        ' The configured bond fills a zero total first, and each defaulted charge
                        ' below adds its minimum on top. Example: configured 1000 and two unbonded
                        ' charges with statute minimum 200 give 200 on each charge and 1400 in
                        ' total.
                        If .SetBondAmount <= 0 Then
                            .SetBondAmount = courtTypeProcessActionType.BondAmount
                        End If

                        If String.IsNullOrEmpty(.ReleaseOptions) Then
                            .ReleaseOptions = courtTypeProcessActionType.ReleaseOptions
                        End If

                        If .CaseProcessActionCaseCharges IsNot Nothing Then
                            ' ToList gives a separate list, so the loop walks a snapshot while the
                            ' Set calls work on the live collection.
                            For Each CPACC As cCaseProcessActionCaseCharge In .CaseProcessActionCaseCharges.ToList()
                                If String.IsNullOrEmpty(CPACC.ReleaseOptionCode) Then
                                    .SetReleaseOptionOnCPACC(.ParentCase.CaseCharges.GetByCaseChargeID(CPACC.CaseChargeID), courtTypeProcessActionType.ChargeReleaseOptions)
                                End If

                                If String.IsNullOrEmpty(CPACC.ExtraditionRadiusCode) Then
                                    .SetExtraditionRadiusOnCPACC(.ParentCase.CaseCharges.GetByCaseChargeID(CPACC.CaseChargeID), courtTypeProcessActionType.ChargeExtraditionRadius)
                                End If

                                ' Only charges with no bond and a known initial statute are
                                ' defaulted, and each such record is saved at once rather than
                                ' with the rest of the form.
                                If CPACC.BondAmount <= 0 AndAlso CPACC.CaseCharge IsNot Nothing AndAlso CPACC.CaseCharge.InitialStatute IsNot Nothing Then
                                    CPACC.BondAmount = CPACC.CaseCharge.InitialStatute.MinBondAmount
                                    .SetBondAmount += CPACC.CaseCharge.InitialStatute.MinBondAmount
                                    DirectCast(CPACC, FENRIZA.SharedRemoting.FENRIZABaseClassItem).Save()
                                End If
                            Next
                        End If

                    End With

                    ' Only the first matching configuration is applied.
                    Exit For
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Cancels editing in every column except the four charge-value columns, which keeps the rest
    ''' of the grid read-only.
    ''' </summary>
    Private Sub fgCharges_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.BeforeEdit

        If fgCharges.IsDisposed OrElse fgCharges.Disposing Then Exit Sub

        Select Case e.Col
            Case eChargeCol.Related, eChargeCol.BondAmount, eChargeCol.ReleaseOptions, eChargeCol.ExtraditionRadius
            Case Else
                e.Cancel = True
        End Select

    End Sub

    ''' <summary>
    ''' Applies an edited charge cell to the process action of the charge's own case, then
    ''' recomputes the total bond. Edits are ignored while the grid is loading, so filling cells
    ''' does not trigger adds or saves.
    ''' </summary>
    Private Sub fgCharges_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        If fgCharges.IsDisposed OrElse fgCharges.Disposing Then Exit Sub
        If _loadingChargeGrid Then Exit Sub

        Dim selRow As Row = fgCharges.Rows(e.Row)
        Dim selCharge As cCaseCharge = TryCast(selRow.UserData, cCaseCharge)

        ' Both clone lists are created together and grow together, so each cloned case ID sits at
        ' the same position as its clone.
        If CaseProcessAction.CloneCaseIDsList Is Nothing Then
            CaseProcessAction.CloneCaseIDsList = New List(Of Integer)
            CaseProcessAction.CloneCPAsList = New List(Of cCaseProcessAction)
        End If

        If selCharge IsNot Nothing Then
            Dim relatedCase As cCase = selCharge.ParentCase
            Dim relatedCPA As cCaseProcessAction = Nothing

            ' Charges from the current process action's own case use it directly; charges from
            ' other cases use the process action with the same warrant number.
            If relatedCase.CaseID <> CaseProcessAction.CaseID Then
                relatedCPA = RetrieveRelatedCaseProcessActionForCase(relatedCase.CaseID)
            Else
                relatedCPA = Me.CaseProcessAction
            End If

            ' A charge from a case other than the parent, with no matching process action, gets a
            ' clone of the current one for that case. For the parent case the current process
            ' action is used.
            If relatedCPA Is Nothing And relatedCase.CaseID <> ParentCase.CaseID Then
                relatedCPA = CaseProcessAction.CloneCaseProcessAction(Me.CaseProcessAction, relatedCase.CaseID)
                CaseProcessAction.CloneCaseIDsList.Add(relatedCase.CaseID)
                CaseProcessAction.CloneCPAsList.Add(relatedCPA)
            ElseIf relatedCPA Is Nothing Then
                relatedCPA = Me.CaseProcessAction
            End If

            ' Charge records are added or changed only when the target process action has a
            ' positive ID; otherwise only the grid cells change.
            Select Case e.Col
                Case eChargeCol.BondAmount
                    If relatedCPA.CaseProcessActionID > 0 Then
                        relatedCPA.AddCPACaseCharge(selCharge)
                        relatedCPA.SetBondAmountOnCPACC(selCharge, CDecFromObj(selRow(5)))
                    End If
                    ' Giving a charge a bond also checks its column 1 box and repaints that cell,
                    ' since a value implies the charge is included.
                    selRow(1) = True
                    fgCharges.Invalidate(e.Row, 1)
                Case eChargeCol.Related
                    Dim CPAIsChanged As Boolean = False
                    If CBoolFromObj(selRow(1)) Then
                        ' Add this charge to the CPA
                        If relatedCPA.CaseProcessActionID > 0 Then
                            ' Records added in this session are collected in UnsavedCPACCs, and
                            ' unchecking removes the record from that list too, so the list holds
                            ' only records still linked.
                            Dim cpacc As cCaseProcessActionCaseCharge = relatedCPA.AddCPACaseCharge(selCharge)
                            CPAIsChanged = True
                            ' Get a list of all the related CPACCs created in this session (unsaved)
                            If UnsavedCPACCs Is Nothing Then
                                UnsavedCPACCs = New List(Of cCaseProcessActionCaseCharge)
                            End If

                            If UnsavedCPACCs IsNot Nothing AndAlso cpacc IsNot Nothing Then
                                UnsavedCPACCs.Add(cpacc)
                            End If
                        End If
                    Else
                        If relatedCPA.CaseProcessActionID > 0 Then
                            ' Remove this charge from the CPA
                            Dim cpacc As cCaseProcessActionCaseCharge = relatedCPA.CaseProcessActionCaseCharges.GetByCaseChargeID(selCharge.CaseChargeID)
                            relatedCPA.RemoveCPACaseCharge(selCharge)
                            CPAIsChanged = True

                            If UnsavedCPACCs IsNot Nothing AndAlso cpacc IsNot Nothing AndAlso UnsavedCPACCs.Contains(cpacc) Then
                                UnsavedCPACCs.Remove(cpacc)
                            End If
                        End If

                        ' setting bond amount to zero because no charge is selected and no need to save value
                        selRow(5) = 0

                        fgCharges.Invalidate(e.Row, 5) ' Bond Amount
                    End If

                    ' The default bond is the larger of the statute minimum and the charge's set
                    ' bond. Example: minimum 150 and set 400 give 400, while no statute and a set
                    ' bond of 0 skip this block. It runs for both checking and unchecking, then
                    ' saves the charge records and refreshes the row.
                    If ((selCharge.InitialStatute IsNot Nothing) AndAlso (selCharge.InitialStatute.MinBondAmount > 0)) OrElse _
                        selCharge.SetBondAmount > 0 Then

                        Dim chargeBondAmount As Decimal = Math.Max(If(selCharge.InitialStatute IsNot Nothing, _
                                                                      selCharge.InitialStatute.MinBondAmount, _
                                                                      0D), _
                                                                selCharge.SetBondAmount)
                        relatedCPA.SetBondAmountOnCPACC(selCharge, chargeBondAmount)
                        relatedCPA.CaseProcessActionCaseCharges.Save()
                        RefreshRow(e.Row)
                        fgCharges.Refresh()
                    End If

                    ' The process action's own total is recomputed only when a charge record was
                    ' actually added or removed.
                    If CPAIsChanged Then
                        relatedCPA.ComputeSetBondAmount()
                        FenrizaClassAssigner1.Reload(txtBondAmount)
                    End If

                Case eChargeCol.ReleaseOptions
                    If relatedCPA.CaseProcessActionID > 0 Then
                        relatedCPA.AddCPACaseCharge(selCharge)
                        ' The grid holds the description, which is turned back into a code through
                        ' the ReleaseOptions lookup group.
                        relatedCPA.SetReleaseOptionOnCPACC(selCharge, CourtGlobal.Globals.Lookups.GetByDescription(StringFromObject(selRow(6)).Trim(), "ReleaseOptions").Code)
                    End If
                    selRow(1) = True
                    fgCharges.Invalidate(e.Row, 1)
                Case eChargeCol.ExtraditionRadius
                    If relatedCPA.CaseProcessActionID > 0 Then
                        relatedCPA.AddCPACaseCharge(selCharge)
                        ' Same description-to-code step as release options, using column 7 and the
                        ' ExtraditionRadius group.
                        relatedCPA.SetExtraditionRadiusOnCPACC(selCharge, CourtGlobal.Globals.Lookups.GetByDescription(StringFromObject(selRow(7)).Trim(), "ExtraditionRadius").Code)
                    End If
                    selRow(1) = True
                    fgCharges.Invalidate(e.Row, 1)
            End Select

            fgCharges.Update()
        End If

        selCharge = Nothing
        selRow = Nothing

        ' Runs after every edit, including rows with no charge, so the bond box follows the total
        ' across all related cases.
        UpdateCPATotalBondAmount()
    End Sub

    ''' <summary>
    ''' Single-case form of the edit handler: only the current process action is changed, with no
    ''' cloning and no tracking of unsaved records. It has no Handles clause.
    ''' </summary>
    Private Sub fgCharges_AfterEdit_SingleCase(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)
        If fgCharges.IsDisposed OrElse fgCharges.Disposing Then Exit Sub
        If _loadingChargeGrid Then Exit Sub

        Dim selRow As Row = fgCharges.Rows(e.Row)
        Dim selCharge As cCaseCharge = TryCast(selRow.UserData, cCaseCharge)

        If selCharge IsNot Nothing Then
            Select Case e.Col
                Case eChargeCol.BondAmount
                    If CaseProcessAction.CaseProcessActionID > 0 Then
                        CaseProcessAction.AddCPACaseCharge(selCharge)
                        CaseProcessAction.SetBondAmountOnCPACC(selCharge, CDecFromObj(selRow(5)))
                    End If
                    selRow(1) = True
                    fgCharges.Invalidate(e.Row, 1)
                Case eChargeCol.Related
                    Dim blnIsCPAChanged As Boolean = False
                    If CBoolFromObj(selRow(1)) Then
                        ' Add this charge to the CPA
                        If CaseProcessAction.CaseProcessActionID > 0 Then
                            CaseProcessAction.AddCPACaseCharge(selCharge)
                            blnIsCPAChanged = True
                        End If

                    Else
                        If CaseProcessAction.CaseProcessActionID > 0 Then
                            ' Remove this charge from the CPA
                            CaseProcessAction.RemoveCPACaseCharge(selCharge)
                            blnIsCPAChanged = True
                        End If

                        ' setting bond amount to zero because no charge is selected and no need to save value
                        selRow(5) = 0

                        fgCharges.Invalidate(e.Row, 5) ' Bond Amount
                    End If

                    ' Unlike the multi-case handler, only the statute minimum is used as the
                    ' default bond.
                    If (selCharge.InitialStatute IsNot Nothing) AndAlso (selCharge.InitialStatute.MinBondAmount > 0) Then
                        CaseProcessAction.SetBondAmountOnCPACC(selCharge, selCharge.InitialStatute.MinBondAmount)
                        CaseProcessAction.CaseProcessActionCaseCharges.Save()
                        RefreshRow(e.Row)
                        fgCharges.Refresh()
                    End If

                    If blnIsCPAChanged Then
                        CaseProcessAction.ComputeSetBondAmount()
                        FenrizaClassAssigner1.Reload(txtBondAmount)
                    End If

                Case eChargeCol.ReleaseOptions
                    If CaseProcessAction.CaseProcessActionID > 0 Then
                        CaseProcessAction.AddCPACaseCharge(selCharge)
                        CaseProcessAction.SetReleaseOptionOnCPACC(selCharge, CourtGlobal.Globals.Lookups.GetByDescription(StringFromObject(selRow(6)).Trim(), "ReleaseOptions").Code)
                    End If
                    selRow(1) = True
                    fgCharges.Invalidate(e.Row, 1)
                Case eChargeCol.ExtraditionRadius
                    If CaseProcessAction.CaseProcessActionID > 0 Then
                        CaseProcessAction.AddCPACaseCharge(selCharge)
                        CaseProcessAction.SetExtraditionRadiusOnCPACC(selCharge, CourtGlobal.Globals.Lookups.GetByDescription(StringFromObject(selRow(7)).Trim(), "ExtraditionRadius").Code)
                    End If
                    selRow(1) = True
                    fgCharges.Invalidate(e.Row, 1)
            End Select

            fgCharges.Update()
        End If

        selCharge = Nothing
        selRow = Nothing

        Dim totalBondAmount As Decimal = 0
        ' The total comes from the grid itself: column 5 of every row whose column 1 is checked.
        ' Example: checked rows of 100 and 250 and an unchecked row of 75 give 350.
        For Each selRow In fgCharges.Rows
            If CBoolFromObj(selRow(1)) Then
                totalBondAmount += Convert.ToDecimal(selRow(5))
            End If
        Next

        ' A zero total is not written, so unchecking every charge leaves the earlier bond amount
        ' on the process action.
        If totalBondAmount > 0 Then
            CaseProcessAction.SetBondAmount = totalBondAmount
            FenrizaClassAssigner1.Reload(txtBondAmount)
        End If
    End Sub

End Class
