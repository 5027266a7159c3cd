' Handles the events of two grids on the new-case form. In the charges grid, each row's UserData
' holds a charge object; in the parties grid, each row's UserData holds a case-party object.
' Lookup keys and cell edits open lookup or party-search dialogs and write the chosen record onto
' the row's object. The row is then refreshed through UpdateCaseChargeRow or UpdateCasePartyRow,
' and a blank row is appended through AddCaseChargeRow or AddCasePartyRow. The charge cells shown
' on screen are worked out from the bound object each time they are drawn. Form fields carry state
' between handlers: the previous charge column steers tabbing, one flag allows only one party
' search at a time, and another stops the party grid from being redisplayed while a party is being
' set.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Windows.CourtTree
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class frmNewCaseSimple
    Inherits DradaNo.FENRIZAForm

#Region "Case Charges"


    ''' <summary>
    ''' Reads the current column's lowercase name to choose between the statute, charge-status and
    ''' arresting-agency lookups. oCaseCharge comes from the current row's UserData and is Nothing
    ''' on a row that has no charge bound to it yet. The delete and duplicate keys go to the
    ''' row-level helpers.
    ''' </summary>
    Private Sub fgCaseCharges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgCaseCharges.KeyDown
        Select Case e.KeyData
            Case CourtKeys.DoLookup
                Dim oColName As String
                oColName = Me.fgCaseCharges.Cols(Me.fgCaseCharges.Col).Name.ToLower
                Dim oCaseCharge As cCaseCharge = Nothing
                oCaseCharge = CType(fgCaseCharges.Rows(fgCaseCharges.Row).UserData, cCaseCharge)


                Select Case oColName
                    Case "initialstatuteid"
                        Dim f As DradaNo.frmLookup
                        Dim new_SelectIndex As Integer
                        Dim st As cStatute
                        ' The lookup is built from the field defaults for
                        ' tblCaseCharge.InitialStatuteID over the global statute list. When the
                        ' case's court type filters statutes, the DefaultCourtTypeCode search is
                        ' preset to the case's court type code, so only matching statutes are
                        ' listed.
                        f = InitLookupForm(Globals.FieldDefaults_GetByTableNameFieldName("tblCaseCharge", "InitialStatuteID"), Globals.Statutes, "")
                        If CaseFile.CourtType.FilterStatutes Then
                            f.LookupControl.GridColumns.SearchText("DefaultCourtTypeCode") = Me._case.CourtTypeCode
                        End If

                        ' 0 stands for no selection. A cancelled dialog, or a value that converts
                        ' to 0, skips the assignment block, but the prepopulate, update and
                        ' add-row calls below still run.
                        new_SelectIndex = 0
                        If f.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            new_SelectIndex = CIntFromObj(f.SelectedValue)
                        End If


                        If new_SelectIndex > 0 Then
                            st = Globals.Statutes.Item(new_SelectIndex)
                            If Not (st Is Nothing) Then
                                ' Columns 1 and 2 are written directly here. When the row has a
                                ' charge, OwnerDrawCell shows these columns from the charge's
                                ' statute instead.
                                fgCaseCharges.Rows(fgCaseCharges.Row).Item(1) = st.UserDefinedCode
                                fgCaseCharges.Rows(fgCaseCharges.Row).Item(2) = st.StatuteShortDescription
                                ' A row with no charge gets a new one from CaseFile.CaseCharges.
                                ' The charge is stored in the row's UserData so that later lookups
                                ' on the same row edit that same object.
                                If (CType(fgCaseCharges.Rows(fgCaseCharges.Row).UserData, cCaseCharge) Is Nothing) Then
                                    oCaseCharge = CaseFile.CaseCharges.CreateNew
                                    fgCaseCharges.Rows(fgCaseCharges.Row).UserData = oCaseCharge
                                End If

                                If (oCaseCharge Is Nothing) Then
                                    oCaseCharge = _case.CaseCharges.CreateNew
                                End If

                                Dim answer As DialogResult = Nothing
                                ' The warning appears only when three things hold: the statute
                                ' names a default court type, the case's court type has statute
                                ' warnings switched on, and the two types differ. For example, a
                                ' statute defaulting to court type 3 on a case of type 5 prompts
                                ' the user. Yes or OK assigns the statute; any other answer sets
                                ' InitialStatuteID to 0.
                                If st.DefaultCourtTypeID > 0 AndAlso _case.CourtType.WarningCourtTypeStatute AndAlso st.DefaultCourtTypeID <> _case.CourtTypeID Then
                                    answer = frmDontAskMessageBox.ShowMessage("The statute " & st.ToString & " should be used for " & CourtGlobal.Globals.CourtTypes.Item(st.DefaultCourtTypeID).CourtType & " cases." & vbCrLf & "This case has been created as a " & CourtGlobal.Globals.CourtTypes.Item(_case.CourtTypeID).CourtType & " case." & vbCrLf & "Are you sure you want to continue?", "ASKShowStatuteWarning", "Invalid Statute For " & CourtGlobal.Globals.CourtTypes.Item(_case.CourtTypeID).CourtType & " Case", MessageBoxButtons.YesNo, "Do not &warn me about this anymore", False)
                                    If answer = DialogResult.Yes OrElse answer = DialogResult.OK Then
                                        oCaseCharge.InitialStatuteID = new_SelectIndex
                                        ' When the charge already refers to a citation, the form's
                                        ' _Citation is pointed at it.
                                        If oCaseCharge.CitationID > 0 Then
                                            _Citation = oCaseCharge.Citation
                                        End If
                                    Else
                                        oCaseCharge.InitialStatuteID = 0
                                    End If
                                Else
                                    oCaseCharge.InitialStatuteID = new_SelectIndex
                                    If oCaseCharge.CitationID > 0 Then
                                        _Citation = oCaseCharge.Citation
                                    End If
                                End If

                            End If
                        End If
                        ' These three calls run after every lookup on this column, whether or not
                        ' a statute was chosen.
                        PrepopulateCaseCharge()
                        UpdateCaseChargeRow(fgCaseCharges.Rows(fgCaseCharges.Row))
                        AddCaseChargeRow()


                    Case "initialchargestatus"
                        If oCaseCharge Is Nothing Then
                            MessageBox.Show("Please enter a charge code before entering the charge status.", "Charge Code Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If
                        ' The lookup result is converted to a string. A blank or whitespace-only
                        ' result leaves the existing status unchanged.
                        Dim str As String = StringUtils.GetString(CourtGlobal.LaunchLookup("tblCaseCharge", "InitialChargeStatus", "Lookup Value"))
                        If str.Trim() <> "" Then
                            'Save the Charge Status
                            oCaseCharge.InitialChargeStatus = str
                            UpdateCaseChargeRow(fgCaseCharges.Rows(fgCaseCharges.Row))
                        End If
                    Case "arrestingagencyid"
                        If oCaseCharge Is Nothing Then
                            MessageBox.Show("Please enter a charge code before entering the arresting agency.", "Charge Code Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If
                        ' An ID of 0 or less means nothing was picked. A positive ID is checked
                        ' against the global agency list, and only an agency that is found there
                        ' is stored on the charge.
                        Dim iarrestingagencyid As Integer = CIntFromObj(CourtGlobal.LaunchLookup("tblCaseCharge", "ArrestingAgencyID", "Lookup Value"))
                        If iarrestingagencyid > 0 Then
                            Dim pa As cPartyAgency = Nothing
                            pa = CType(Globals.PartyAgencies.Item(iarrestingagencyid), cPartyAgency)
                            If Not (pa Is Nothing) Then
                                oCaseCharge.ArrestingAgencyID = pa.ID
                                UpdateCaseChargeRow(fgCaseCharges.Rows(fgCaseCharges.Row))
                            End If
                        End If

                End Select
            ' Delete and duplicate act on the grid's selection through their helpers, whatever the
            ' current column.
            Case CourtKeys.DeleteRow
                DeleteSelectedCharge()
            Case CourtKeys.DuplicateRow
                DuplicateCharges()

        End Select

    End Sub

    ''' <summary>
    ''' Replaces the drawn text of columns 1, 2, 3 and 7 with values worked out from the row's
    ''' charge: statute code, statute text, status description and agency description. Stored values
    ''' are turned into descriptions through the field-value lookup. SuppressBGUIUpdates is held
    ''' True while the cell is drawn.
    ''' </summary>
    Private Sub fgCaseCharges_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fgCaseCharges.OwnerDrawCell
        SuppressBGUIUpdates = True
        Dim oCC As cCaseCharge = CType(fgCaseCharges.Rows(e.Row).UserData, cCaseCharge)
        If Not (oCC Is Nothing) Then
            Select Case e.Col
                Case 3
                    e.Text = CourtGlobal.Globals.GetDescriptionForFieldValue(oCC.InitialChargeStatus, oCC.GetTableName, "InitialChargeStatus", True, "", False)
                Case 1
                    If Not (oCC.InitialStatute Is Nothing) Then
                        e.Text = oCC.InitialStatute.UserDefinedCode
                    Else
                        e.Text = ""
                    End If
                Case 2
                    If Not (oCC.InitialStatute Is Nothing) Then
                        e.Text = oCC.InitialStatute.ToString
                    Else
                        e.Text = ""
                    End If
                Case 7
                    e.Text = CourtGlobal.Globals.GetDescriptionForFieldValue(oCC.ArrestingAgencyID, oCC.GetTableName, "ArrestingAgencyID", True, "", False)
            End Select
        End If

        ' A date-typed cell whose value converts to the default Date is drawn blank. For example,
        ' an empty date cell shows nothing instead of the minimum date.
        If Not (Me.fgCaseCharges.GetCellStyle(e.Row, e.Col) Is Nothing) Then
            If Not (Me.fgCaseCharges.GetCellStyle(e.Row, e.Col).DataType Is Nothing) Then
                If Me.fgCaseCharges.GetCellStyle(e.Row, e.Col).DataType Is GetType(System.DateTime) Then
                    If CDateFromObj(Me.fgCaseCharges.Item(e.Row, e.Col)) = Nothing Then
                        e.Text = ""
                    End If
                End If
            End If
        End If


        SuppressBGUIUpdates = False
    End Sub

    ''' <summary>
    ''' Column 2 is never left selected. The previous column tells which way the user was moving:
    ''' going from 1 to 2 jumps on to 3, and going from 3 to 2 jumps back to 1.
    ''' </summary>
    Private Sub fgCaseCharges_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCaseCharges.RowColChange
        Select Case _
                fgCaseCharges.Col
            Case 1
                'DO Nothing -- This is the button column

            Case 2
                If _iChargePreviousCol < fgCaseCharges.Col Then
                    fgCaseCharges.Select(fgCaseCharges.Row, 3)
                Else
                    fgCaseCharges.Select(fgCaseCharges.Row, 1)
                End If

            Case Else


        End Select
        ' Saved after the redirect, so the stored column is the one actually selected, for example
        ' 3 rather than 2.
        _iChargePreviousCol = fgCaseCharges.Col
        _iChargePreviousRow = fgCaseCharges.Row

    End Sub

    ''' <summary>
    ''' Editing is refused on the header row and on the description column 2. For column 1, the
    ''' editor opens with the statute's user-defined code rather than the cell text. It opens empty
    ''' when the charge has no statute ID or the statute cannot be found. A row with no charge keeps
    ''' the editor's default text.
    ''' </summary>
    Private Sub fgCaseCharges_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseCharges.StartEdit

        If (e.Row > 0) AndAlso (e.Col <> 2) Then
            Select Case e.Col
                Case 1
                    If Not (CType(fgCaseCharges.Rows(e.Row).UserData, cCaseCharge) Is Nothing) Then
                        Dim oCaseCharge As cCaseCharge
                        oCaseCharge = CType(fgCaseCharges.Rows(e.Row).UserData, cCaseCharge)
                        If oCaseCharge.InitialStatuteID = 0 Then
                            fgCaseCharges.Editor.Text = String.Empty
                        Else
                            If oCaseCharge.InitialStatute Is Nothing Then
                                fgCaseCharges.Editor.Text = String.Empty
                            Else
                                fgCaseCharges.Editor.Text = oCaseCharge.InitialStatute.UserDefinedCode
                            End If
                        End If
                    End If
            End Select
        Else
            e.Cancel = True
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Although named for plaintiffs, this handles every new row of the parties grid. It styles the
    ''' party-type cell and binds a new case party, so that AfterEdit finds an object already on the
    ''' row.
    ''' </summary>
    Private Sub fgPlaintiffs_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.AfterAddRow

        LogDebugInfo("fgPlaintiffs_AfterAddRow  Row=" & e.Row & " Col=" & e.Col)

        With fgParties
            Dim cr As CellRange = fgParties.GetCellRange(e.Row, miPartyType)
            cr.Style = .Styles("CasePartyType")

            Dim oCaseParty As FENRIZA.Court.Business.cCaseParty = CaseParties.CreateNew()
            .Rows(e.Row).UserData = oCaseParty
        End With

    End Sub

    ''' <summary>
    ''' Makes sure the edited row has a case party, creating and binding one if needed, then acts on
    ''' the edited column. bNeedNewParty records that the party was created here; the
    ''' driver's-licence branch uses it to fill in the party type.
    ''' </summary>
    Private Sub fgParties_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.AfterEdit


        LogDebugInfo("fgParties_AfterEdit  Row=" & e.Row & " Col=" & e.Col)


        Dim oGrid As C1.Win.C1FlexGrid.C1FlexGrid = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)
        Dim oRow As Row = oGrid.Rows(e.Row)
        Dim oCaseParty As FENRIZA.Court.Business.cCaseParty = Nothing
        Dim bNeedNewParty As Boolean = False
        Dim keyExpectedPartyType As String = String.Empty
        If (oRow.UserData Is Nothing) Then
            ' keyExpectedPartyType is still empty here, so the new party is created with an empty
            ' type key.
            oCaseParty = CaseParties.CreateNew(keyExpectedPartyType)
            oRow.UserData = oCaseParty
            bNeedNewParty = True
        Else
            oCaseParty = CType(oRow.UserData, FENRIZA.Court.Business.cCaseParty)
        End If
        Select Case e.Col
            Case miPartyType
                Dim oCPT As FENRIZA.Court.Business.cCasePartyType


                ' The typed party type must be one of the case's new-case party types. An unknown
                ' type clears the cell and leaves without cancelling the edit.
                oCPT = _case.NewCasePartyTypes(False).GetByCasePartyType(oRow(miPartyType).ToString)
                If oCPT Is Nothing Then
                    MessageBox.Show("Parties of type " & oRow(miPartyType).ToString & " cannot be added during case creation.", "Cannot Add Party Type " & oRow(miPartyType).ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    oRow(miPartyType) = String.Empty
                    Exit Sub
                End If
                ' Special use code 2 is checked against PlaintiffCount and MaxPlaintiffCount, and
                ' code 1 against DefendantCount and MaxDefendantCount. A maximum of 0 means no
                ' limit. For example, with MaxDefendantCount 1 and one defendant already on the
                ' case, the type is cleared and the edit is cancelled.
                If oCPT.SpecialUseCode = 2 AndAlso _case.CourtType.MaxPlaintiffCount > 0 AndAlso _case.CourtType.MaxPlaintiffCount = _case.CaseParties.PlaintiffCount Then
                    MessageBox.Show("The maximum number of party type " & oCPT.Description & "s have already been added to the case.", "Cannot Add Party Type " & oCPT.CasePartyType, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    oRow(miPartyType) = String.Empty
                    e.Cancel = True
                    Exit Sub
                End If
                If oCPT.SpecialUseCode = 1 AndAlso _case.CourtType.MaxDefendantCount > 0 AndAlso _case.CourtType.MaxDefendantCount = _case.CaseParties.DefendantCount Then
                    MessageBox.Show("The maximum number of " & oCPT.Description & "s have already been added to the case.", "Cannot Add Party Type " & oCPT.CasePartyType, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    oRow(miPartyType) = String.Empty
                    e.Cancel = True
                    Exit Sub
                End If
                oCaseParty.CasePartyType = oRow(miPartyType).ToString
                ' The sequence number comes from how many parties of the same type the owning
                ' collection holds once the type is set.
                oCaseParty.PartySequence = oCaseParty.ParentCaseParties.CountByPartyType(oCaseParty.CasePartyType)
                Dim searchPartyType As String = String.Empty
                ' The search is limited to this party type only when the type has
                ' SearchByPartyType set.
                If oCPT.SearchByPartyType Then
                    searchPartyType = oCPT.CasePartyType
                End If
                Using f As New frmSearchParty("", searchPartyType)
                ' The flag stops a nested call of this branch from opening a second search while
                ' one is showing. Every normal exit from the block resets it.
                If _onlyShowPartySearchOneAtATime = False Then
                    _onlyShowPartySearchOneAtATime = True
                    ' The search opens only when the row has no party name yet. On OK, the party
                    ' is set, the row is refreshed and a row is appended; for a code 1 type, the
                    ' party's ID is also kept in _previousDefendantID. On cancel, an unnamed row
                    ' has its type cleared and the edit cancelled.
                    If ((oRow(miPartyName) Is Nothing OrElse oRow(miPartyName).ToString.Trim = "")) Then
                        If (f.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                            oCaseParty.Party = f.Party
                            UpdateCasePartyRow(oGrid, oRow)
                            AddCasePartyRow(oGrid)
                            If oCPT.SpecialUseCode = 1 Then
                                _previousDefendantID = f.Party.PartyID
                            End If
                            _onlyShowPartySearchOneAtATime = False

                        Else
                            If (oRow(miPartyName) Is Nothing) OrElse oRow(miPartyName).ToString.Trim = "" Then
                                oRow(miPartyType) = String.Empty
                                e.Cancel = True
                            End If
                            _onlyShowPartySearchOneAtATime = False
                            Exit Sub
                        End If
                    End If
                    _onlyShowPartySearchOneAtATime = False
                    ' Afterwards, selection moves to the party-type cell of the grid's last row.
                    fgParties.Select(fgParties.Rows.Count - 1, miPartyType)
                End If
                End Using
            ' A typed attorney code is looked up by party code and accepted only if it is found
            ' and active. An unknown or inactive code shows a message and leaves attorneyID at 0.
            ' A zero ID, including from an empty cell, clears the cell and every attorney on the
            ' party.
            Case miAttorney
                Dim attorneyID As Integer = 0
                If oGrid.Rows(e.Row).Item(miAttorney).ToString.Trim <> String.Empty Then
                    If Not (cParty.PartyAttorneys.GetByPartyCode(oGrid.Rows(e.Row).Item(miAttorney).ToString.Trim) Is Nothing) AndAlso cParty.PartyAttorneys.GetByPartyCode(oGrid.Rows(e.Row).Item(miAttorney).ToString.Trim).Active Then
                        attorneyID = CType(cParty.PartyAttorneys.GetByPartyCode(oGrid.Rows(e.Row).Item(miAttorney).ToString.Trim), FENRIZA.Court.Business.cBaseParty).PartyID
                    Else
                        Dim message As String = oGrid.Rows(e.Row).Item(miAttorney).ToString.ToUpper & " is not a valid attorney code."
                        MessageBox.Show(message, "Invalid Attorney Code", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If
                End If

                If attorneyID = 0 Then
                    oGrid.Rows(e.Row).Item(miAttorney) = ""
                    oCaseParty.ClearAllAttorneys()

                    Exit Sub
                End If
                ' The cell is overwritten with the attorney's display name, so after the edit it
                ' holds a name and not the typed code.
                Dim strSearchDisplay As String = cParty.PartyAttorneys.GetByID(attorneyID).DisplayName
                oGrid.Rows(e.Row).Item(miAttorney) = strSearchDisplay

                ' Only the first attorney is changed and saved. If this party is the case's first
                ' defendant or first plaintiff, the case-level attorney ID is set to match. A
                ' party with no attorney gets one added instead.
                If oCaseParty.Attorneys.Count > 0 Then
                    oCaseParty.Attorneys.Item(0).PartyID = attorneyID

                    oCaseParty.Attorneys.Item(0).Save()
                    If oCaseParty.IsADefendant AndAlso (oCaseParty.Party.PartyID = _case.FirstDefendant.PartyID) Then
                        _case.DefendantAttorneyID = attorneyID
                    ElseIf oCaseParty.IsAPlaintiff AndAlso (oCaseParty.Party.PartyID = _case.FirstPlaintiff.PartyID) Then
                        _case.PlaintiffAttorneyID = attorneyID
                    End If
                Else
                    oCaseParty.AddAttorney(attorneyID)
                End If
            ' The typed description is matched against CasePartySubType lookups, and its code is
            ' saved on the first attorney. Nothing happens when the description is unknown or the
            ' party has no attorney.
            Case miAttorneyType
                If Not oRow(miAttorneyType) Is Nothing Then
                    Dim oLkp As cLookup = Globals.Lookups.GetByDescription(oRow(miAttorneyType).ToString, "CasePartySubType")
                    If Not (oLkp Is Nothing) AndAlso oCaseParty.Attorneys.Count > 0 Then
                        With oCaseParty.Attorneys.Item(0)
                            .CasePartySubType = oLkp.Code
                            .Save()
                        End With
                    End If
                End If
            ' Fetches a party by the typed licence number. If one is found, it is placed on the
            ' row. _SelectingParty is raised meanwhile so the first-defendant change handler skips
            ' redisplaying the grid.
            Case miDLNumber
                If (Not (oCaseParty Is Nothing)) Then
                    If Not (oRow(miDLNumber) Is Nothing) Then
                        Dim sDLNumber As String = oRow(miDLNumber).ToString()
                        Dim p As cParty = Globals.GetPartyFromSvcByDLNumber(sDLNumber)
                        If (Not p Is Nothing) Then
                            _SelectingParty = True
                            oCaseParty.Party = p
                            UpdateCasePartyRow(fgParties, fgParties.Rows(e.Row))
                            ' When the party was created in this handler, the type cell is filled
                            ' from the party's primary party type.
                            If bNeedNewParty Then
                                If fgParties.Rows.Count > 1 Then
                                    oRow(miPartyType) = oCaseParty.Party.PrimaryPartyType
                                End If

                            End If
                            AddCasePartyRow(fgParties)
                            ' The licence number is copied onto the case only when this party is a
                            ' defendant.
                            If oCaseParty.IsADefendant Then
                                _case.FirstDefendantDLNumber = sDLNumber
                            End If
                            _SelectingParty = False
                            GotoNextParty()
                        End If
                    End If
                End If
                ' Cleared here again so the flag is False even when no party was found.
                _SelectingParty = False

        End Select
    End Sub

    ''' <summary>
    ''' When the case's first defendant changes, the party grid is redisplayed unless a party is
    ''' being set from the grid. Every QA grid in the QA panel then rebuilds its questions.
    ''' </summary>
    Private Sub _case_FirstDefendantIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _case.FirstDefendantIDChanged
        LogDebugInfo("_case_FirstDefendantIDChanged  Row=" & fgParties.Row & " Col=" & fgParties.Col)
        If Not (_SelectingParty) Then DisplayCaseParties()
        If Me.pnlQACase.Controls.Count > 0 Then
            For Each ctrl As System.Windows.Forms.Control In Me.pnlQACase.Controls
                If TypeOf (ctrl) Is ucNewCaseQAGrid Then
                    CType(ctrl, ucNewCaseQAGrid).qaNewCase.RebuildQA(False)
                End If
            Next
        End If
    End Sub

    Private Sub fgParties_Enter(sender As Object, e As EventArgs) Handles fgParties.Enter
        LogDebugInfo("fgParties_Enter  Row=" & fgParties.Row & " Col=" & fgParties.Col)
    End Sub

    ''' <summary>
    ''' Each time the grid gets focus, GotoNextParty is called after the position is logged.
    ''' </summary>
    Private Sub fgParties_GotFocus(sender As Object, e As EventArgs) Handles fgParties.GotFocus
        LogDebugInfo("fgParties_GotFocus Row=" & fgParties.Row & " Col=" & fgParties.Col)
        GotoNextParty()
    End Sub

    ''' <summary>
    ''' The lookup key opens an attorney or party search, depending on the column. Delete on the
    ''' attorney column removes the attorneys.
    ''' </summary>
    Private Sub fgParties_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgParties.KeyDown
        LogDebugInfo("fgParties_KeyDown Row=" & fgParties.Row & " Col=" & fgParties.Col)
        Select Case e.KeyData
            Case (CourtKeys.DoLookup)
                Dim oGrid As C1.Win.C1FlexGrid.C1FlexGrid = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)
                Select Case oGrid.Col
                    Case miAttorney

                        ' The search is limited to the "ATT" party type. On OK, the first
                        ' attorney's party ID is replaced, or an attorney is added if there is
                        ' none. The case-level attorney ID is mirrored for the first defendant or
                        ' first plaintiff. The cell shows the chosen display name even when the
                        ' row has no case party.
                        Using f As New frmSearchParty("", "ATT")

                            If f.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                Dim oCaseParty As FENRIZA.Court.Business.cCaseParty = TryCast(oGrid.Rows(oGrid.Row).UserData, FENRIZA.Court.Business.cCaseParty)
                                If Not (oCaseParty Is Nothing) Then
                                    If oCaseParty.Attorneys.Count > 0 Then
                                        oCaseParty.Attorneys.Item(0).PartyID = f.Party.PartyID
                                        If oCaseParty.IsADefendant AndAlso (oCaseParty.Party.PartyID = _case.FirstDefendant.PartyID) Then
                                            _case.DefendantAttorneyID = f.Party.PartyID
                                        ElseIf oCaseParty.IsAPlaintiff AndAlso (oCaseParty.Party.PartyID = _case.FirstPlaintiff.PartyID) Then
                                            _case.PlaintiffAttorneyID = f.Party.PartyID
                                        End If
                                    Else
                                        oCaseParty.AddAttorney(f.Party.PartyID)
                                    End If
                                End If
                                Dim strSearchDisplay As String = f.Party.DisplayName
                                oGrid.Rows(oGrid.Row).Item(miAttorney) = strSearchDisplay
                            End If
                        End Using

                    Case miPartyName
                        Dim oRow As Row = oGrid.Rows(oGrid.Row)
                        Dim sPartyType As String = If(oRow(miPartyType) IsNot Nothing, oRow(miPartyType).ToString(), String.Empty)
                        Dim oCaseParty As FENRIZA.Court.Business.cCaseParty = TryCast(oGrid.Rows(oGrid.Row).UserData, FENRIZA.Court.Business.cCaseParty)
                        ' The row's type limits the search only when it is a known new-case type
                        ' with SearchByPartyType set; otherwise the search is open to every type.
                        Dim oCPT As FENRIZA.Court.Business.cCasePartyType = _case.NewCasePartyTypes(False).GetByCasePartyType(sPartyType)

                        If oCPT Is Nothing OrElse Not oCPT.SearchByPartyType Then
                            sPartyType = String.Empty
                        End If

                        Using f As New frmSearchParty("", sPartyType)
                            Dim dr As DialogResult = f.ShowDialog()
                            ' On OK, the party ID is set on the row's case party and the name cell
                            ' is filled from the case party's display name. A row with no case
                            ' party is left unchanged.
                            If dr = System.Windows.Forms.DialogResult.OK AndAlso oCaseParty IsNot Nothing Then
                                oCaseParty.PartyID = f.Party.PartyID
                                oRow(miPartyName) = oCaseParty.DisplayName
                            End If
                        End Using
                End Select
            ' Delete is acted on only in the attorney column. There it clears every attorney on
            ' the row's party and empties the cell, even when the row has no party.
            Case Keys.Delete
                Dim oGrid As C1.Win.C1FlexGrid.C1FlexGrid = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)
                If oGrid.Col = miAttorney Then
                    Dim oCaseParty As FENRIZA.Court.Business.cCaseParty = TryCast(oGrid.Rows(oGrid.Row).UserData, FENRIZA.Court.Business.cCaseParty)
                    If Not (oCaseParty Is Nothing) Then
                        oCaseParty.ClearAllAttorneys()
                    End If
                    oGrid.Rows(oGrid.Row).Item(miAttorney) = String.Empty
                End If
        End Select

    End Sub

End Class
