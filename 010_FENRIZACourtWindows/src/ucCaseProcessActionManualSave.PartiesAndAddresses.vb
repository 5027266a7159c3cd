' Backs a manual-save case process action control by handling charge-grid edits, filling the party
' and address combo boxes, releasing working collections when the control is disposed, and showing
' a report. A grid edit is applied to the process action that belongs to the edited charge's own
' case. When that case is not the starting case and has no action yet, one is cloned from the
' source action, and the clone is recorded on the source action's CloneCaseIDsList and
' CloneCPAsList. Choosing a party reloads that party's addresses, and the shared _loadingissueaddr
' flag stops the address change handlers from writing IDs back while a list is being rebuilt. Load
' fills the grid lookups and party combos before the warrant number check and EnforceSettings run.
Imports FENRIZA.Core
Imports FENRIZA.Document
Imports FENRIZA.Utilities
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Text
Imports FENRIZA.SharedRemoting
Imports FENRIZA.FENRIZALib
Imports FENRIZA.Core.eLookupLoadOption
Partial Public Class ucCaseProcessActionManualSave
	Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region "ICaseProcessAction implementation"


#Region "Properties"

#End Region

#Region "Charge Grid"

    ''' <summary>
    ''' Applies one charge-grid cell edit to the process action of the edited charge's case, then
    ''' refreshes the total bond. Only the ReleaseOptions, ExtraditionRadius, Related and BondAmount
    ''' columns do any work; edits to other columns just update the grid and the total.
    ''' </summary>
    Private Sub fgCharges_AfterEdit_MultiCase(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)
        ' Cell writes made while the grid is being loaded or torn down must not reach a process
        ' action, so they exit here.
        If fgCharges.IsDisposed OrElse fgCharges.Disposing OrElse _loadingChargeGrid Then Exit Sub

        Dim row As Row = fgCharges.Rows(e.Row)

        ' TryCast gives Nothing when UserData is not a cCaseCharge, so such rows skip the charge
        ' logic but still reach UpdateCPATotalBondAmount at the end.
        Dim CurrentCaseCharge As cCaseCharge = TryCast(row.UserData, cCaseCharge)
        Dim rowCpa As cCaseProcessAction

        ' Only the ID list is tested, but both lists are created together and always appended
        ' together, so index i of CloneCaseIDsList names the case of CloneCPAsList(i).
        If CaseProcessAction.CloneCaseIDsList Is Nothing Then
            CaseProcessAction.CloneCaseIDsList = New List(Of Integer)
            CaseProcessAction.CloneCPAsList = New List(Of cCaseProcessAction)
        End If

        If Not CurrentCaseCharge Is Nothing Then
            Dim rowParentCase As cCase = CurrentCaseCharge.ParentCase

            ' Ends in one of three outcomes: an action already linked to the charge's case, a new
            ' clone for a different case, or the source action itself for the starting case.
            rowCpa = RetrieveRelatedCaseProcessActionForCase(rowParentCase.CaseID)

            If rowCpa Is Nothing And Not rowParentCase.CaseID = ParentCase.CaseID Then ' this is inefficient but it will have to be how it is done
                ' if the cpa is required and it is NOT the case the command was started with, then clone it from the source cpa so it exists to put charges onto
                rowCpa = CaseProcessAction.CloneCaseProcessAction(CaseProcessAction, rowParentCase.CaseID)
                ' add it to the list
                CaseProcessAction.CloneCaseIDsList.Add(rowParentCase.CaseID)
                CaseProcessAction.CloneCPAsList.Add(rowCpa)
            ElseIf rowCpa Is Nothing Then
                ' if its the case the command was started with then use the actual source cpa...
                rowCpa = CaseProcessAction
            End If


            ' In every branch the action is written only when its ID is positive, so for unsaved
            ' or cloned actions the edited value lives only in the grid. The one exception is the
            ' statute minimum bond in the Related branch.
            Select Case e.Col
                Case eChargeCol.ReleaseOptions
                    'If clone cpa then cpa id is < 0  only need to set value if > 0 for existing cpa
                    If rowCpa.CaseProcessActionID > 0 Then
                        rowCpa.AddCPACaseCharge(CurrentCaseCharge)
                        ' The combo shows lookup descriptions, so the trimmed cell text is looked
                        ' up in the ReleaseOptions group to get the Code that is stored on the
                        ' charge.
                        rowCpa.SetReleaseOptionOnCPACC(CurrentCaseCharge, CourtGlobal.Globals.Lookups.GetByDescription(StringFromObject(row.Item(eChargeCol.ReleaseOptions)).Trim, "ReleaseOptions").Code)
                    End If
                    ' Setting a release option also selects the charge. Column 1 is then repainted
                    ' so the checkbox reflects the change.
                    row.Item(eChargeCol.Related) = True
                    fgCharges.Invalidate(e.Row, 1)

                Case eChargeCol.ExtraditionRadius
                    If rowCpa.CaseProcessActionID > 0 Then
                        rowCpa.AddCPACaseCharge(CurrentCaseCharge)
                        ' Works the same way as the release option branch, with its lookup taken
                        ' from the ExtraditionRadius group.
                        rowCpa.SetExtraditionRadiusOnCPACC(CurrentCaseCharge, CourtGlobal.Globals.Lookups.GetByDescription(StringFromObject(row.Item(eChargeCol.ExtraditionRadius)).Trim, "ExtraditionRadius").Code)
                    End If


                    row.Item(eChargeCol.Related) = True
                    fgCharges.Invalidate(e.Row, 1)

                Case eChargeCol.Related ' Selected checkbox
                    ' do not use this to change the value of the checkbox as the checkbox, even though a system checkbox is being selected or deselected by the user
                    Dim bCpaChanged As Boolean = False

                    ' Reads the checkbox value after the edit, so True means the user has just
                    ' selected the charge.
                    If CBoolFromObj(row.Item(eChargeCol.Related)) Then 'it is now true, add the charge to the cpa
                        If rowCpa.CaseProcessActionID > 0 Then
                            rowCpa.AddCPACaseCharge(CurrentCaseCharge)
                            bCpaChanged = True
                        End If

                    Else 'remove the charge from the CPA (This just marks it as deleted until you save the CPA
                        If rowCpa.CaseProcessActionID > 0 Then
                            rowCpa.RemoveCPACaseCharge(CurrentCaseCharge)
                            bCpaChanged = True
                        End If

                        ' Deselecting always clears the grid's bond cell and repaints column 5,
                        ' even when the action itself is left unchanged.
                        row.Item(eChargeCol.BondAmount) = 0
                        fgCharges.Invalidate(e.Row, 5)

                    End If

                    ' This runs only when the box was checked, so the statute minimum bond is set
                    ' for a selected charge. It also runs for clone CPAs. Like the other edits, it
                    ' waits for the CPA save.
                    If CBoolFromObj(row.Item(eChargeCol.Related)) AndAlso Not CurrentCaseCharge.InitialStatute Is Nothing Then
                        ' Only a positive statute minimum is written. A charge with no
                        ' InitialStatute, or a minimum of zero, keeps whatever bond it already
                        ' has.
                        If CurrentCaseCharge.InitialStatute.MinBondAmount > 0 Then
                            rowCpa.SetBondAmountOnCPACC(CurrentCaseCharge, CurrentCaseCharge.InitialStatute.MinBondAmount)
                            Me.RefreshRow(e.Row)
                            fgCharges.Refresh()

                        End If

                    End If
                    ' The action's set bond is recomputed only when a charge was really added or
                    ' removed, which happens only for actions with a positive ID. The bond text
                    ' box is then reloaded to show the new value.
                    If bCpaChanged Then
                        rowCpa.ComputeSetBondAmount()
                        FenrizaClassAssigner1.Reload(txtBondAmount)
                    End If

                Case eChargeCol.BondAmount
                    If rowCpa.CaseProcessActionID > 0 Then
                        rowCpa.AddCPACaseCharge(CurrentCaseCharge)
                        ' CDecFromObj converts the edited cell to a Decimal. Entering a bond also
                        ' selects the charge, just as the other value columns do.
                        rowCpa.SetBondAmountOnCPACC(CurrentCaseCharge, CDecFromObj(row.Item(eChargeCol.BondAmount)))
                    End If
                    row.Item(eChargeCol.Related) = True
                    fgCharges.Invalidate(e.Row, 1)
            End Select
            fgCharges.Update()

        End If

        CurrentCaseCharge = Nothing

        row = Nothing
        ' Runs after every edit, including edits to rows that have no charge, so the displayed
        ' total is always recalculated.
        UpdateCPATotalBondAmount()
    End Sub

#End Region

    ''' <summary>
    ''' Releases the control's working objects. A bond that still belongs to a parent collection is
    ''' left for that collection to dispose; only an unparented bond is disposed here.
    ''' </summary>
    Private Sub ucCaseProcessAction_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed

        'dispose the bond if it is unparented
        If Not Me.mcCaseBond Is Nothing Then
            If Me.mcCaseBond.ParentCollection Is Nothing Then
                Me.mcCaseBond.Dispose()
            End If
        End If
        Me.mcCaseBond = Nothing
        Me.mcAutoDocketCaseDocket = Nothing


        ' The two ID lists hold no disposable items, so they are only cleared. The lists of charge
        ' links and actions below dispose each item before clearing.
        If _unchangedCpaCaseChargeIds IsNot Nothing Then
            _unchangedCpaCaseChargeIds.Clear()
            _unchangedCpaCaseChargeIds = Nothing
        End If

        If _unchangedCpaIds IsNot Nothing Then
            _unchangedCpaIds.Clear()
            _unchangedCpaIds = Nothing
        End If

        If _unchangedCpaCaseCharges IsNot Nothing AndAlso _unchangedCpaCaseCharges.Count > 0 Then
            For Each _cpacc As cCaseProcessActionCaseCharge In _unchangedCpaCaseCharges
                _cpacc.Dispose()
            Next
            _unchangedCpaCaseCharges.Clear()
            _unchangedCpaCaseCharges = Nothing
        End If

        If _unchangedCPAs IsNot Nothing AndAlso _unchangedCPAs.Count > 0 Then
            For Each _cpa As cCaseProcessAction In _unchangedCPAs
                _cpa.Dispose()
            Next
            _unchangedCPAs.Clear()
            _unchangedCPAs = Nothing
        End If

        If Not _unsavedCPACCs Is Nothing AndAlso _unsavedCPACCs.Count > 0 Then
            For Each cpacc As cCaseProcessActionCaseCharge In _unsavedCPACCs
                cpacc.Dispose()
            Next
            _unsavedCPACCs.Clear()
            _unsavedCPACCs = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Builds pipe-separated ComboList strings for the release option and extradition radius
    ''' columns, each from its lookup group sorted by DisplayOrder. An empty description becomes a
    ''' single space so it stays a selectable entry; for example, descriptions "A", "" and "B" give
    ''' "A| |B".
    ''' </summary>
    Private Sub PopulatefgChargesComboLists()
        Dim mcLookups As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
        mcLookups.LoadByLookupGroup("ReleaseOptions")
        mcLookups.Sort("DisplayOrder ASC")
        Dim sbReleaseOptions As New StringBuilder
        For Each lookup As cLookup In mcLookups
            sbReleaseOptions.AppendFormat("{0}{1}", IIf(sbReleaseOptions.Length = 0, "", "|"), IIf(lookup.Description.Length = 0, " ", lookup.Description))
        Next

        fgCharges.Cols(eChargeCol.ReleaseOptions).ComboList = sbReleaseOptions.ToString
        mcLookups.Dispose()

        mcLookups = New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
        mcLookups.LoadByLookupGroup("ExtraditionRadius")
        mcLookups.Sort("DisplayOrder ASC")
        ' The same StringBuilder is reused, so its Length is reset before the second list is
        ' built.
        sbReleaseOptions.Length = 0
        For Each radius As cLookup In mcLookups
            sbReleaseOptions.AppendFormat("{0}{1}", IIf(sbReleaseOptions.Length = 0, "", "|"), IIf(radius.Description.Length = 0, " ", radius.Description))
        Next

        fgCharges.Cols(eChargeCol.ExtraditionRadius).ComboList = sbReleaseOptions.ToString
        mcLookups.Dispose()

        sbReleaseOptions.Length = 0
    End Sub

    ''' <summary>
    ''' Only a positive selection is stored. Picking the blank entry (value 0) keeps the stored
    ''' party. For example, with 12 stored and blank chosen, id starts at 0, is not stored, becomes
    ''' 12, and party 12's addresses are loaded.
    ''' </summary>
    Private Sub cboIssuedToParty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles cboIssuedToParty.SelectedIndexChanged

        Dim id As Integer = CIntFromObj(Me.cboIssuedToParty.SelectedValue)
        If id > 0 Then
            CaseProcessAction.IssuedToPartyID = id
        End If
        If CaseProcessAction.IssuedToPartyID > 0 Then
            id = CaseProcessAction.IssuedToPartyID
        End If

        PopulatecboPartyAddressID(id)

    End Sub

    ''' <summary>
    ''' Lists the parent case's parties after a blank first entry with value 0. Confidential,
    ''' expunged or sealed parties carry OriginalPartyID as their value, so it is that ID that
    ''' matches the stored IssuedToPartyID.
    ''' </summary>
    Private Sub PopulateCboIssuedToPartyID()
        Try

            Dim lstCbi As New List(Of cComboItem)
            Dim cbi As cComboItem = Nothing

            lstCbi.Add(New cComboItem("", 0))

            If Not Me.CaseProcessAction.ParentCase Is Nothing AndAlso Not Me.CaseProcessAction.ParentCase.CaseParties Is Nothing Then

                For Each _party As cCaseParty In Me.CaseProcessAction.ParentCase.CaseParties

                    cbi = Nothing
                    Dim _id As Integer = _party.PartyID
                    If _party.IsConfidential() OrElse _party.IsExpunged() OrElse _party.IsSealed() Then
                        _id = _party.OriginalPartyID
                    End If
                    cbi = New cComboItem(_party.DisplayName, _id)
                    lstCbi.Add(cbi)
                Next

            End If

            With Me.cboIssuedToParty
                .DisplayMember = "Display"
                .ValueMember = "Value"
                ' Setting DataSource and SelectedValue can raise
                ' cboIssuedToParty_SelectedIndexChanged, which in turn loads the address list for
                ' the selected party.
                .DataSource = lstCbi

                If Me.CaseProcessAction.IssuedToPartyID > 0 Then
                    Me.cboIssuedToParty.SelectedValue = Me.CaseProcessAction.IssuedToPartyID
                Else
                    Me.cboIssuedToParty.SelectedValue = 0
                End If

            End With
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as PopulateCboIssuedToPartyID, but fills cboRequestedByParty and selects
    ''' the stored RequestedByPartyID.
    ''' </summary>
    Private Sub PopulateCboRequestedByPartyID()
        Try

            Dim lstCbi As New List(Of cComboItem)
            Dim cbi As cComboItem = Nothing

            lstCbi.Add(New cComboItem("", 0))

            If Not Me.CaseProcessAction.ParentCase Is Nothing AndAlso Not Me.CaseProcessAction.ParentCase.CaseParties Is Nothing Then

                For Each _party As cCaseParty In Me.CaseProcessAction.ParentCase.CaseParties

                    cbi = Nothing
                    Dim _id As Integer = _party.PartyID
                    If _party.IsConfidential() OrElse _party.IsExpunged() OrElse _party.IsSealed() Then
                        _id = _party.OriginalPartyID
                    End If
                    cbi = New cComboItem(_party.DisplayName, _id)
                    lstCbi.Add(cbi)
                Next

            End If

            With Me.cboRequestedByParty
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = lstCbi

                If Me.CaseProcessAction.RequestedByPartyID > 0 Then
                    Me.cboRequestedByParty.SelectedValue = Me.CaseProcessAction.RequestedByPartyID
                Else
                    Me.cboRequestedByParty.SelectedValue = 0
                End If

            End With
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the issued-to address combo for a party, starting with a blank entry. With a party
    ''' ID of 0 or less, only the blank entry is offered and no party is loaded.
    ''' </summary>
    Private Sub PopulatecboPartyAddressID(ByVal partyID As Integer)
        Try
            ' Setting this flag keeps cboPartyAddressID_SelectedValueChanged from overwriting the
            ' stored address while the list is rebound. The Finally block clears it even if
            ' loading fails.
            _loadingissueaddr = True
            Dim lstCbi As New List(Of cComboItem)
            Dim cbi As cComboItem = Nothing

            lstCbi.Add(New cComboItem("", 0))

            Dim p As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
            If partyID > 0 Then
                p.Load(partyID)
                Dim maxWidth As Integer = 0
                Dim addressWidth As Integer
                For Each address As cPartyAddress In p.PartyAddresses
                    ' Line breaks become spaces so that each address fits on one combo line. Lf is
                    ' replaced first, so a CR LF pair ends up as two spaces once the Cr pass runs.
                    Dim displayAddress As String = address.DisplayAddress.Replace(ControlChars.Lf, " ").Replace(ControlChars.NewLine, " ").Replace(ControlChars.Cr, " ").Replace(vbLf, " ")
                    addressWidth = TextRenderer.MeasureText(displayAddress, Me.cboIssuedToPartyAddressID.Font).Width
                    If addressWidth > maxWidth Then maxWidth = addressWidth
                    cbi = New cComboItem(displayAddress, (address.PartyAddressID))
                    lstCbi.Add(cbi)
                Next
                ' The drop-down is widened to the widest measured address, so long addresses are
                ' not cut off; the closed box keeps its own width.
                If maxWidth > 0 Then Me.cboIssuedToPartyAddressID.DropDownWidth = maxWidth

            End If

            With Me.cboIssuedToPartyAddressID
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = lstCbi

                ' The stored address is selected only if it belongs to the loaded party; otherwise
                ' the blank entry is shown.
                If partyID > 0 AndAlso Not Me.CaseProcessAction.ParentCase Is Nothing AndAlso Not p Is Nothing Then
                    If Not p.PartyAddresses.GetByPartyAddressID(Me.CaseProcessAction.IssuedToPartyAddressID) Is Nothing Then
                        Me.cboIssuedToPartyAddressID.SelectedValue = Me.CaseProcessAction.IssuedToPartyAddressID
                    Else
                        Me.cboIssuedToPartyAddressID.SelectedValue = 0
                    End If
                End If
                ' When no address is stored, or the stored one is not among the party's addresses,
                ' a positive combo value is adopted as the action's address. The blank entry never
                ' overwrites the stored ID.
                If Me.CaseProcessAction.IssuedToPartyAddressID = 0 OrElse Not p.PartyAddresses.Contains(Me.CaseProcessAction.IssuedToPartyAddressID) Then
                    If CIntFromObj(cboIssuedToPartyAddressID.SelectedValue) > 0 Then
                        Me.CaseProcessAction.IssuedToPartyAddressID = CIntFromObj(cboIssuedToPartyAddressID.SelectedValue)
                    End If
                End If
            End With


        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loadingissueaddr = False
        End Try
    End Sub

    ''' <summary>
    ''' Runs only on user changes. Unlike the party handler, it stores 0 when the blank entry is
    ''' chosen, which clears the address.
    ''' </summary>
    Private Sub cboPartyAddressID_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles cboIssuedToPartyAddressID.SelectedValueChanged
        If Not _loadingissueaddr Then
            Dim id As Integer = CIntFromObj(cboIssuedToPartyAddressID.SelectedValue)

            Me.CaseProcessAction.IssuedToPartyAddressID = id

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Follows the same rule as the issued-to party handler: a blank choice keeps the stored
    ''' requesting party and reloads that party's addresses.
    ''' </summary>
    Private Sub cboRequestedByParty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles cboRequestedByParty.SelectedIndexChanged
        Dim id As Integer = CIntFromObj(Me.cboRequestedByParty.SelectedValue)
        If id > 0 Then
            Me.CaseProcessAction.RequestedByPartyID = id
        End If
        If Me.CaseProcessAction.RequestedByPartyID > 0 Then
            id = Me.CaseProcessAction.RequestedByPartyID
        End If

        PopulateRequestingPartyAddressID(id)

    End Sub

    ''' <summary>
    ''' Works the same way as PopulatecboPartyAddressID for the requesting party's address combo. It
    ''' shares the _loadingissueaddr flag, so both address handlers are muted while either list is
    ''' rebuilt.
    ''' </summary>
    Private Sub PopulateRequestingPartyAddressID(ByVal partyID As Integer)
        Try
            _loadingissueaddr = True
            Dim lstCbi As New List(Of cComboItem)
            Dim cbi As cComboItem = Nothing

            lstCbi.Add(New cComboItem("", 0))

            Dim p As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
            If partyID > 0 Then
                p.Load(partyID)
                Dim maxWidth As Integer = 0
                Dim addressWidth As Integer
                For Each address As cPartyAddress In p.PartyAddresses
                    Dim displayAddress As String = address.DisplayAddress.Replace(ControlChars.Lf, " ").Replace(ControlChars.NewLine, " ").Replace(ControlChars.Cr, " ").Replace(vbLf, " ")
                    addressWidth = TextRenderer.MeasureText(displayAddress, Me.cboRequestedByPartyAddress.Font).Width
                    If addressWidth > maxWidth Then maxWidth = addressWidth
                    cbi = New cComboItem(displayAddress, (address.PartyAddressID))
                    lstCbi.Add(cbi)
                Next
                If maxWidth > 0 Then Me.cboRequestedByPartyAddress.DropDownWidth = maxWidth

            End If

            With Me.cboRequestedByPartyAddress
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = lstCbi

                If partyID > 0 AndAlso Not Me.CaseProcessAction.ParentCase Is Nothing Then
                    If p.PartyAddresses.GetByPartyAddressID(Me.CaseProcessAction.RequestedByAddressID) Is Nothing Then
                        Me.cboRequestedByPartyAddress.SelectedValue = 0
                    Else
                        Me.cboRequestedByPartyAddress.SelectedValue = Me.CaseProcessAction.RequestedByAddressID
                    End If
                End If
                ' The adoption check here tests RequestedByPartyID, not the address ID, before
                ' copying a positive combo value into RequestedByAddressID.
                If Me.CaseProcessAction.RequestedByPartyID = 0 OrElse Not p.PartyAddresses.Contains(Me.CaseProcessAction.RequestedByAddressID) Then
                    If CIntFromObj(cboRequestedByPartyAddress.SelectedValue) > 0 Then
                        Me.CaseProcessAction.RequestedByAddressID = CIntFromObj(cboRequestedByPartyAddress.SelectedValue)
                    End If
                End If
            End With


        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loadingissueaddr = False
        End Try
    End Sub


    ''' <summary>
    ''' Copies the user's chosen address, or 0 for blank, into RequestedByAddressID, but skips
    ''' changes raised while the list is being reloaded.
    ''' </summary>
    Private Sub cboRequestedByPartyAddress_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles cboRequestedByPartyAddress.SelectedValueChanged
        If Not _loadingissueaddr Then
            Dim id As Integer = CIntFromObj(cboRequestedByPartyAddress.SelectedValue)

            Me.CaseProcessAction.RequestedByAddressID = id

        End If

    End Sub


    Private Sub ucCaseProcessAction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Set before the combos are filled, because filling them can write party and address
            ' IDs back onto the action.
            CaseProcessAction.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
            Me.PopulatefgChargesComboLists()
            Me.PopulateCboIssuedToPartyID()
            Me.PopulateCboRequestedByPartyID()
            ' Brackets the programmatic status assignment so that code checking
            ' _loadingExecuteStatus can tell it apart from a user choice.
            _loadingExecuteStatus = True
            Me.luExecuteStatusCode.SelectedValue = Me.CaseProcessAction.ExecuteStatusCode
            _loadingExecuteStatus = False

            CheckToDisableWarrantNumber()
            EnforceSettings()
        Catch ex As Exception
            ' An exception in any step is reported, and the steps after it are skipped.
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' The warrant number box is enabled by default. It is disabled only when the action, its case,
    ''' a positive type ID and a positive court type ID are all present and
    ''' CheckToUseSequenceNumber(False) returns True.
    ''' </summary>
    Private Sub CheckToDisableWarrantNumber()
        txtWarrantNumber.Enabled = True

        If Not Me.CaseProcessAction Is Nothing AndAlso Not Me.CaseProcessAction.ParentCase Is Nothing AndAlso Me.CaseProcessAction.ProcessActionTypeID > 0 AndAlso Me.CaseProcessAction.ParentCase.CourtTypeID > 0 Then
            If Me.CaseProcessAction.CheckToUseSequenceNumber(False) = True Then
                txtWarrantNumber.Enabled = False
            End If

        End If

    End Sub

#Region "Reports"
    ''' <summary>
    ''' Builds the report and shows it at 50 percent zoom, titled with the process action type's
    ''' description. A report that is Nothing or not ready produces an information message instead,
    ''' and both the report and the form are disposed by their Using blocks.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Using report As IReport = CreateReport()
                If Not report Is Nothing AndAlso report.IsReady Then
                    Using frmSR As New frmShowReport(report, CourtGlobal.Globals.ProcessActionTypes.Item(Me.CaseProcessAction.ProcessActionTypeID).ProcessActionTypeDescription)
                        frmSR.crvReportViewer.Zoom(50)
                        frmSR.ShowDialog()
                    End Using
                Else
                    Dim sb As New System.Text.StringBuilder
                    sb.Append("The report could not be generated." & vbLf)
                    sb.Append("One or more of the query values were not set.")
                    MessageBox.Show(sb.ToString, "Query Not Ready", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
#End Region

End Class
