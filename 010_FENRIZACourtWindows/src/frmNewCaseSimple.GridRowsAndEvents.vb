' Copies the business objects held in each grid row's UserData into the charge, event and party
' grid cells, and pushes control edits back into the case held in _case. The row-update methods
' blank a row when it has no UserData, and otherwise copy fields from the cCaseCharge, cCaseEvent
' or cCaseParty it holds. The party grid's StartEdit sends the info column to a party editor and
' the name column to a party search. After a search, a blank row is appended and GotoNextParty
' moves to the first incomplete row, held off while _SelectingParty is set. Other helpers build
' dropdown lists, link unassigned bonds to a charge, and keep two preference checkboxes mutually
' exclusive through _changingCheckBoxes.
#Region " Imports "

Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports FENRIZA.Court.Business.cCaseDocument
Imports FENRIZA.FENRIZALib
Imports C1.C1Excel
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.Court.Business.cCase
Imports FENRIZA.Court.Business.cCaseBonds
Imports FENRIZA.Court.Business.cCaseEvents
Imports C1.Win.C1FlexGrid.CellRange
Imports System.IO.Compression
Imports FENRIZA.SharedRemoting

#End Region

Partial Public Class frmNewCaseSimple
    Inherits DradaNo.FENRIZAForm

#Region " Local Variable Definitions "

    'used to tell which tab / page is active so user Shortcut keys do the right thing
    '  for example:  An overwrite on a next name field may not be what the user wants to do
    Private Enum eTab
        ''' <summary>
        ''' Members take the default values 0 to 6 in declared order, so reordering them changes the
        ''' number each tab maps to.
        ''' </summary>
        CaseInfo
        Charges
        CaseFees
        Citations
        Events
        Dockets
        CoDefendants
    End Enum
#End Region

#Region " Window Form Designer generated code "

#End Region

#Region " Charges Grid "

    ''' <summary>
    ''' Fills a charges row from the cCaseCharge in its UserData: count, statute code and
    ''' description, status, OBTS number, offense and arrest dates, agency ID and arresting case
    ''' number in columns 0 to 8. With no charge attached, columns 3 to 8 are blanked (column 7 gets
    ''' 0) and columns 0 to 2 keep whatever they held.
    ''' </summary>
    Private Sub UpdateCaseChargeRow(pRow As Row)
        If pRow.UserData Is Nothing Then
            pRow(3) = String.Empty
            pRow(4) = String.Empty
            pRow(5) = String.Empty
            pRow(6) = String.Empty
            pRow(7) = 0
            pRow(8) = String.Empty
        Else
            Dim newCharge As cCaseCharge = CType(pRow.UserData, cCaseCharge)

            pRow(3) = newCharge.InitialChargeStatus
            pRow(4) = newCharge.OBTSNumber
            pRow(0) = newCharge.ChargeCount
            If newCharge.InitialStatute Is Nothing Then
                pRow(1) = String.Empty
                pRow(2) = String.Empty
            Else
                pRow(1) = newCharge.InitialStatute.UserDefinedCode
                pRow(2) = newCharge.InitialStatute.StatuteShortDescription

                ' Widens the description column to the new statute text; it is sized again once
                ' the rest of the row is filled.
                fgCaseCharges.AutoSizeCol(2)
            End If

            ' A date equal to its type's default is written as Nothing, so the cell shows blank
            ' instead of a placeholder date; the arrest date below follows the same rule.
            If newCharge.OffenseDate <> Nothing Then
                pRow(5) = newCharge.OffenseDate
            Else
                pRow(5) = Nothing
            End If

            If newCharge.ArrestDate <> Nothing Then
                pRow(6) = newCharge.ArrestDate
            Else
                pRow(6) = Nothing
            End If
            pRow(7) = newCharge.ArrestingAgencyID
            pRow(8) = newCharge.ArrestingCaseNumber

            fgCaseCharges.AutoSizeCol(2)
        End If
    End Sub

    ''' <summary>
    ''' Only the OBTS column (4) is checked: the trimmed editor text must be empty or exactly 10
    ''' characters. For example '12345' shows the error and e.Cancel keeps the edit from being
    ''' accepted, while blank or '1234567890' passes.
    ''' </summary>
    Private Sub fgCaseCharges_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles fgCaseCharges.ValidateEdit
        Dim pRow As Row = fgCaseCharges.Rows(e.Row)

        Select Case e.Col
            Case 4
                If (fgCaseCharges.Editor.Text.Trim.Length <> 0 AndAlso _
                    fgCaseCharges.Editor.Text.Trim.Length <> 10) Then
                    MessageBox.Show("OBTS Number must be 10 characters in length.", "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
        End Select
    End Sub

#End Region

#Region " Events Grid "

    ''' <summary>
    ''' Fills an event row from the cCaseEvent in UserData. An event with EventID 0 gets blank cells
    ''' like a row with no UserData, so only saved events show their type, start, judge and
    ''' courtroom.
    ''' </summary>
    Private Sub UpdateCaseEventRow(pRow As Row)
        If pRow.UserData Is Nothing Then
            pRow(miEventTypeCode) = String.Empty
            pRow(miEventDate) = String.Empty
            pRow(miEventTime) = String.Empty
            pRow(miEventJudge) = String.Empty
            pRow(miEventLocation) = String.Empty
        Else
            Dim tCaseEvent As cCaseEvent = CType(pRow.UserData, cCaseEvent)

            If tCaseEvent.EventID = 0 Then
                pRow(miEventTypeCode) = String.Empty
                pRow(miEventDate) = Nothing
                pRow(miEventTime) = Nothing
                pRow(miEventJudge) = String.Empty
                pRow(miEventLocation) = String.Empty
            Else
                ' Type code, judge and courtroom all come from ParentEvent, so a saved event needs
                ' ParentEvent, its EventType and its Judge loaded before the row is filled.
                pRow(miEventTypeCode) = tCaseEvent.ParentEvent.EventType.EventTypeCode
                If tCaseEvent.CaseStartDateTime = Nothing Then
                    pRow(miEventDate) = String.Empty
                    pRow(miEventTime) = String.Empty
                Else
                    pRow(miEventDate) = tCaseEvent.CaseStartDateTime
                    pRow(miEventTime) = tCaseEvent.CaseStartDateTime
                End If
                pRow(miEventJudge) = tCaseEvent.ParentEvent.Judge.DisplayName
                pRow(miEventLocation) = tCaseEvent.ParentEvent.CourtRoomCode
            End If
        End If
    End Sub

#End Region

#Region " EVENTS "

    ''' <summary>
    ''' The assignment is skipped while _bLoading is true, so filling or presetting the combo during
    ''' load does not write a branch back into the case.
    ''' </summary>
    Private Sub cboCountyBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountyBranch.SelectedIndexChanged
        If Not _bLoading Then
            _case.CountyBranchID = CInt(cboCountyBranch.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' The case type is copied when the combo is validated, not on each selection change, and
    ''' nothing happens when no case is loaded.
    ''' </summary>
    Private Sub cmbCaseType_Validated(sender As Object, e As System.EventArgs) Handles cboCaseType.Validated
        If _case IsNot Nothing Then
            _case.CaseTypeID = FENRIZALib.Conversion.CIntFromObj(cboCaseType.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Attaches the party in _previousDefendantID to this case as a defendant, but only when that
    ''' party is not already a defendant on the case.
    ''' </summary>
    Private Sub lblAddPreviousDEF_Click(sender As Object, e As EventArgs) Handles lblAddPreviousDEF.Click
        If CaseParties.GetByCasePartyTypeCaseIDPartyID(_case.CourtType.CasePartyTypeDEF, _case.CaseID, _previousDefendantID) Is Nothing Then

            Dim tCaseParty As cCaseParty = Nothing

            Dim bNoMoreDefendants As Boolean = False
            ' At the court type's defendant limit, an existing defendant slot with no party
            ' (PartyID 0 or less) may still be reused. For example, with MaxDefendantCount 2 and
            ' two defendants, one of them empty, the empty one is filled; if both have parties,
            ' nothing happens.
            If _case.CaseParties.CountByPartyType(_case.CourtType.CasePartyTypeDEF) >= _case.CourtType.MaxDefendantCount Then
                bNoMoreDefendants = True
                For Each tCP As cCaseParty In _case.CaseParties
                    If tCP.CasePartyType = _case.CourtType.CasePartyTypeDEF AndAlso
                        tCP.PartyID <= 0 Then
                        tCaseParty = tCP
                        bNoMoreDefendants = False
                        Exit For
                    End If
                Next
            End If

            If Not bNoMoreDefendants Then
                ' Below the limit, an existing defendant entry from CaseParties is reused; a new
                ' entry with sequence 1 is created only when none exists.
                If tCaseParty Is Nothing Then
                    tCaseParty = CaseParties.GetByCasePartyType(_case.CourtType.CasePartyTypeDEF)
                End If
                If tCaseParty Is Nothing Then
                    tCaseParty = CaseParties.CreateNew()
                    tCaseParty.CasePartyType = _case.CourtType.CasePartyTypeDEF
                    tCaseParty.PartySequence = 1
                End If

                tCaseParty.PartyID = _previousDefendantID
                ' The party link is saved at once and the party grid is redrawn from the case.
                tCaseParty.Save()

                DisplayCaseParties()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The preferences are always rewritten from this box, even when the change comes from the list
    ''' checkbox's handler. Checking this box clears the list box under _changingCheckBoxes so that
    ''' handler skips its own update.
    ''' </summary>
    Private Sub chkOpenInTabs_CheckedChanged(sender As Object, e As EventArgs) Handles chkOpenInTabs.CheckedChanged
        CourtGlobal.Globals.UserPreferences.NewCaseOpenInTabs = chkOpenInTabs.Checked
        CourtGlobal.Globals.UserPreferences.NewCaseOpenInList = Not CourtGlobal.Globals.UserPreferences.NewCaseOpenInTabs
        If Not _changingCheckBoxes Then
            If chkOpenInTabs.Checked Then
                _changingCheckBoxes = True
                chkOpenInList.Checked = False
                _changingCheckBoxes = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' While _changingCheckBoxes is set this handler does nothing, so clearing the box from the
    ''' tabs handler keeps the preferences that handler just wrote.
    ''' </summary>
    Private Sub chkOpenInList_CheckedChanged(sender As Object, e As EventArgs) Handles chkOpenInList.CheckedChanged
        If Not _changingCheckBoxes Then
            CourtGlobal.Globals.UserPreferences.NewCaseOpenInList = chkOpenInList.Checked
            CourtGlobal.Globals.UserPreferences.NewCaseOpenInTabs = Not CourtGlobal.Globals.UserPreferences.NewCaseOpenInList

            If chkOpenInList.Checked Then
                _changingCheckBoxes = True
                ' User settings are reloaded first, then clearing chkOpenInTabs runs its handler,
                ' which writes tabs False and list True from the now unchecked box.
                CourtGlobal.LoadUserSettings()
                chkOpenInTabs.Checked = False
                _changingCheckBoxes = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the first driver's licence photo of the first defendant in CaseParties. The picture
    ''' box is hidden when there is no case, no party list, no defendant, no linked party or no
    ''' photo.
    ''' </summary>
    Private Sub UpdateDefendantPhoto()
        If _case Is Nothing OrElse _case.CaseParties Is Nothing Then
            picDef.Image = Nothing
            picDef.Visible = False
            Return
        End If
        Dim tDefendant As cCaseParty = Nothing

        For Each tCaseParty As cCaseParty In CaseParties
            If tCaseParty.IsADefendant Then
                tDefendant = tCaseParty
                Exit For
            End If
        Next

        If tDefendant IsNot Nothing AndAlso
             tDefendant.Party IsNot Nothing AndAlso
             tDefendant.Party.GetDLPhotos.Count > 0 Then
            ' Of the first photo entry, only its first picture is shown.
            picDef.Image = tDefendant.Party.GetDLPhotos()(0).GetFirstPictureInCollection
            picDef.Visible = True
        Else
            picDef.Image = Nothing
            picDef.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a key-to-display map for a grid column from the ComboListValue of the field default
    ''' for the given table and field. It returns Nothing when no default exists or its value is
    ''' empty.
    ''' </summary>
    Private Shared Function GetDataMap(psTableName As String, psFieldName As String) As MultiColumnDictionary
        Dim pFieldDefault As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName(psTableName, psFieldName)
        If pFieldDefault Is Nothing Then
            Return Nothing
        Else
            If pFieldDefault.ComboListValue = String.Empty Then
                Return Nothing
            Else
                If pFieldDefault.ComboListValue.StartsWith("-") Then
                    'we will have to create a datatable from the values requested
                    ' set up as delimited string
                    '  ex:  "-ReportsTable|ReportCode|Report|Where active = 1"
                    '  copy the string into an array by splitting on the pipe
                    Dim saValues() As String = Split(pFieldDefault.ComboListValue.Substring(1), "|")
                    Dim dt As DataTable = Nothing
                    ' The parts are table, key column, display column and a trailing clause, so
                    ' exactly four or more parts are needed or indexing fails. The example gives
                    ' SELECT ReportCode,Report FROM ReportsTable Where active = 1 ORDER BY Report.
                    ' When the key and display columns match, the column is selected once.
                    If saValues(1) = saValues(2) Then
                        dt = CourtGlobal.Database.GetDataSet("SELECT " & saValues(1) & " FROM " & saValues(0) & " " & saValues(3) & " ORDER BY " & saValues(2), False).Tables(0)
                    Else
                        dt = CourtGlobal.Database.GetDataSet("SELECT " & saValues(1) & "," & saValues(2) & " FROM " & saValues(0) & " " & saValues(3) & " ORDER BY " & saValues(2), False).Tables(0)
                    End If

                    Return New MultiColumnDictionary(dt, saValues(1), New String() {saValues(2)}, 0)
                Else
                    ' Otherwise the value is a pipe-separated list of key;text pairs: '1;Yes|0;No'
                    ' gives rows (1, Yes) and (0, No). Keys are Int16, so a non-numeric key or one
                    ' outside -32768 to 32767 fails in CShort, and a pair without a semicolon
                    ' fails on its missing text.
                    Dim saValues() As String = Split(pFieldDefault.ComboListValue, "|")
                    Dim tTable As New DataTable
                    tTable.Columns.Add("KeyValue", Type.GetType("System.Int16"))
                    tTable.Columns.Add("DisplayValue", Type.GetType("System.String"))
                    For iIndex As Integer = 0 To UBound(saValues)
                        Dim saValueParts() As String = Split(saValues(iIndex), ";")
                        Dim r As DataRow = tTable.Rows.Add
                        r("KeyValue") = CShort(saValueParts(0))
                        r("DisplayValue") = saValueParts(1)
                    Next
                    Return New MultiColumnDictionary(tTable, "KeyValue", New String() {"DisplayValue"}, 0)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds the attorney type column's dropdown as a pipe-delimited list of CasePartySubType
    ''' lookup descriptions, in load order; descriptions A, B and C become 'A|B|C'.
    ''' </summary>
    Private Sub LoadAttorneyTypes()
        Dim sDropDownValues As New StringBuilder
        Using lookups As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
            lookups.LoadByLookupGroup("CasePartySubType")
            For Each lookup As cLookup In lookups
                If sDropDownValues.ToString.Length = 0 Then
                    sDropDownValues.Append(lookup.Description)
                Else
                    sDropDownValues.Append("|")
                    sDropDownValues.Append(lookup.Description)
                End If
            Next
        End Using
        ' The column holds description text, which matches what UpdateCasePartyRow writes into the
        ' same column after looking up an attorney's subtype.
        CType(fgParties.Cols(miAttorneyType), Column).ComboList = sDropDownValues.ToString
    End Sub

    ''' <summary>
    ''' Finds bonds with this number not yet tied to a case and links one to the charge and to
    ''' _case.CaseBonds. An empty number returns Nothing without a query. No match shows a message
    ''' and returns Nothing; one match is linked directly; several let the user pick in
    ''' frmSelectBond, where cancelling returns Nothing.
    ''' </summary>
    Private Function CheckForBonds(ByVal BondNumber As String, ByRef CaseCharge As cCaseCharge) As cCaseBond
        If BondNumber.Length > 0 Then
            Using lBonds As New cCaseBonds(CourtGlobal.Database, CourtGlobal.Globals)
                lBonds.LoadUnassignedBondsByBondNumber(BondNumber)

                Select Case lBonds.Count()
                    Case 0
                        MessageBox.Show("Bond Number """ & BondNumber & """ was either not found or is already associated with another case.  Cannot associate this bond number with this charge.",
                                "Cannot Assign Bond", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return Nothing

                    Case 1
                        ' Linking only sets the bond's CaseCharge and adds it to the case's bond
                        ' list; no save happens in this method.
                        lBonds.Items(0).CaseCharge = CaseCharge
                        _case.CaseBonds.Add(lBonds.Items(0))
                        Return lBonds.Items(0)

                    Case Else
                        Using box As New frmSelectBond(lBonds)
                            If box.ShowDialog() = DialogResult.OK Then
                                box.CaseBond.CaseCharge = CaseCharge
                                _case.CaseBonds.Add(box.CaseBond)
                                Return box.CaseBond
                            Else
                                Return Nothing
                            End If
                        End Using
                End Select
            End Using
        Else
            Return Nothing
        End If
    End Function

#End Region

#Region " Party Grid "

    ''' <summary>
    ''' Copies the cCaseParty in UserData into the party row: name, type, first attorney and its
    ''' type, licence number, and address plus phone or the phone alone. With no UserData only the
    ''' name cell is cleared. The defendant photo is refreshed on every call, whichever branch runs.
    ''' </summary>
    Private Sub UpdateCasePartyRow(ByRef pfg As C1.Win.C1FlexGrid.C1FlexGrid, pRow As Row)
        CourtGlobal.LogDebugInfo("UpdateCasePartyRow(START)" & " Row=" & pRow.Index & " Col=" & fgParties.Col)
        If pRow.UserData Is Nothing Then
            pRow(miPartyName) = String.Empty
        Else
            Dim tCaseParty As cCaseParty = CType(pRow.UserData, cCaseParty)
            pRow(miPartyName) = tCaseParty.DisplayName
            pRow(miPartyType) = tCaseParty.CasePartyType

            ' Only the first attorney is shown; when its subtype code has no lookup, the attorney
            ' type cell keeps its old value.
            If tCaseParty.Attorneys IsNot Nothing AndAlso
                tCaseParty.Attorneys.Count > 0 AndAlso
                tCaseParty.Attorneys(0).Party IsNot Nothing Then
                pRow(miAttorney) = tCaseParty.Attorneys(0).DisplayName
                Dim tLookup As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(tCaseParty.Attorneys(0).CasePartySubType, "CasePartySubType")
                If tLookup IsNot Nothing Then
                    pRow(miAttorneyType) = tLookup.Description
                End If
            End If

            If tCaseParty.Party IsNot Nothing Then
                pRow(miDLNumber) = tCaseParty.Party.DriversLicenseNumber
                If tCaseParty.Party.CurrentAddress Is Nothing Then
                    pRow(miPartyInfo) = tCaseParty.Party.DisplayPhone
                Else
                    pRow(miPartyInfo) = tCaseParty.Party.CurrentAddress.DisplayAddress & " " & tCaseParty.Party.DisplayPhone
                End If
            End If

            ' The party type cell gets the grid's CasePartyType style each time the row is filled.
            Dim tCell As CellRange = pfg.GetCellRange(pRow.Index, miPartyType)
            tCell.Style = pfg.Styles("CasePartyType")
        End If
        UpdateDefendantPhoto()
    End Sub

    ''' <summary>
    ''' This handler and the next two only write the grid's current row and column to the debug log,
    ''' to trace focus and selection moves.
    ''' </summary>
    Private Sub fgParties_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgParties.Leave
        CourtGlobal.LogDebugInfo("fgParties_Leave " & " Row=" & fgParties.Row & " Col=" & fgParties.Col)
    End Sub
    Private Sub fgParties_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgParties.LostFocus
        CourtGlobal.LogDebugInfo("fgParties_LostFocus " & " Row=" & fgParties.Row & " Col=" & fgParties.Col)
    End Sub
    Private Sub fgParties_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgParties.RowColChange
        CourtGlobal.LogDebugInfo("fgParties_RowColChange " & " Row=" & fgParties.Row & " Col=" & fgParties.Col)
    End Sub

    ''' <summary>
    ''' Takes over editing on the party grid. The info column opens the party editor, the name
    ''' column opens a party search, and the licence column only sets _SelectingParty; other columns
    ''' edit normally.
    ''' </summary>
    Private Sub fgParties_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.StartEdit
        CourtGlobal.LogDebugInfo("fgParties_StartEdit" & " Row=" & e.Row & " Col=" & e.Col)

        Select Case e.Col
            Case miPartyInfo
                ' Inline editing of the info cell is always cancelled; changes go through
                ' frmEditParty.
                e.Cancel = True
                Dim iPartyID As Integer = 0
                Try
                    Dim pRow As Row = fgParties.Rows(e.Row)
                    If pRow.UserData Is Nothing Then
                        Exit Sub
                    Else
                        Dim pCaseParty As cCaseParty = CType(pRow.UserData, cCaseParty)
                        If pCaseParty Is Nothing Then
                            Exit Sub
                        End If
                        Dim tParty As cParty = pCaseParty.Party
                        iPartyID = pCaseParty.PartyID
                        ' A row without a linked party, or with a PartyID of 0 or less, opens
                        ' nothing.
                        If tParty Is Nothing Or iPartyID <= 0 Then
                            Exit Sub
                        End If

                        ' The party is reopened by ID through the global party store, and
                        ' CloseGlobalParty releases it after the dialog closes, accepted or not.
                        tParty = CourtGlobal.Globals.OpenGlobalParty(iPartyID)

                        Using box As New frmEditParty(tParty, False, Nothing)
                            ' The editor is read-only unless the user may update the right named
                            ' AccessPartyType_ followed by the party's primary type code.
                            box.ReadOnly = Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & tParty.PrimaryPartyType)
                            box.IsCaseParty = False
                            box.PartyTypeCode = tParty.PrimaryPartyType
                            box.LoadPartyInformation()
                            If box.ShowDialog() = DialogResult.OK Then
                                tParty = box.Party
                                tParty.Save()
                                'Note:  case party info should automatically change because references have changed
                                '        not sure if this is true or not now that cParty had been revised to no longer 
                                '        be a singleton.

                                Refresh()
                                UpdateCasePartyRow(fgParties, pRow)
                            End If
                            CourtGlobal.Globals.CloseGlobalParty(tParty)
                        End Using
                    End If

                Catch ex As Exception
                    ' Any failure is rethrown with the party ID in the message and the original
                    ' exception kept as the inner exception.
                    Throw New ApplicationException("Failure during Showing Edit Party Form for PartyID " & iPartyID & ": " & ex.Message, ex)
                End Try

            Case miPartyName
                If e.Row > 0 Then
                    If e.Col <> miPartyType Then
                        Dim pRow As Row = fgParties.Rows(e.Row)
                        Dim tParty As cCaseParty = Nothing

                        Dim bIsNew As Boolean = False
                        ' An empty row gets a new cCaseParty attached before the search, so the
                        ' row stays bound to it even if the search is cancelled.
                        If pRow.UserData Is Nothing Then
                            tParty = CaseParties.CreateNew
                            pRow.UserData = tParty
                            bIsNew = True
                        Else
                            tParty = CType(pRow.UserData, cCaseParty)
                        End If
                        ' _SelectingParty stays set while the search dialog is open and is cleared
                        ' just before GotoNextParty, so that call is not blocked.
                        _SelectingParty = True
                        Using box As New frmSearchParty(_sChar)
                        If box.ShowDialog() = DialogResult.OK Then
                            tParty.Party = box.Party

                            UpdateCasePartyRow(fgParties, fgParties.Rows(e.Row))
                            ' For a newly created entry, the row's type cell takes the chosen
                            ' party's primary type, but only when the grid has more than one row.
                            If bIsNew AndAlso fgParties.Rows.Count > 1 Then
                                pRow(miPartyType) = tParty.Party.PrimaryPartyType
                            End If
                            ' A fresh blank row is appended before moving to the next incomplete
                            ' party.
                            AddCasePartyRow(fgParties)
                            _SelectingParty = False
                            GotoNextParty()
                        Else
                            _SelectingParty = False
                            e.Cancel = True
                        End If
                        End Using
                    Else
                        e.Cancel = True
                    End If
                End If
            Case miDLNumber
                ' Editing the licence number sets _SelectingParty, which holds off GotoNextParty
                ' until the flag is cleared.
                _SelectingParty = True
        End Select
    End Sub

    ''' <summary>
    ''' Selects the first bound row still needing input: a blank case party type selects its type
    ''' cell, otherwise PartyID 0 selects its name cell. For rows (DEF, 12) then ('', 0), the second
    ''' row's type cell is selected. If all bound rows are complete, the last row's type cell is
    ''' chosen; nothing happens while _SelectingParty is set.
    ''' </summary>
    Private Sub GotoNextParty()
        CourtGlobal.LogDebugInfo("GotoNextParty" & " Row=" & fgParties.Row & " Col=" & fgParties.Col)
        If Not _SelectingParty Then
            Dim bFound As Boolean = False
            For Each pRow As Row In fgParties.Rows
                If Not pRow.UserData Is Nothing Then
                    ' The type is checked before the party ID, so a row missing both goes to its
                    ' type cell first; CasePartyType must not be Nothing, since Trim is called on
                    ' it.
                    If CType(pRow.UserData, cCaseParty).CasePartyType.Trim.Length = 0 Then
                        CourtGlobal.LogDebugInfo("GotoNextParty Selecting" & " Row=" & pRow.Index & " Col=" & miPartyType)
                        fgParties.Select(pRow.Index, miPartyType)
                        bFound = True
                        Exit For
                    ElseIf CType(pRow.UserData, cCaseParty).PartyID = 0 Then
                        CourtGlobal.LogDebugInfo("GotoNextParty Selecting" & " Row=" & pRow.Index & " Col=" & miPartyName)
                        fgParties.Select(pRow.Index, miPartyName)
                        bFound = True
                        Exit For
                    End If
                End If
            Next
            If Not bFound Then
                CourtGlobal.LogDebugInfo("GotoNextParty Selecting" & " Row=" & (fgParties.Rows.Count - 1) & " Col=" & miPartyType)
                fgParties.Select(fgParties.Rows.Count - 1, miPartyType)
            End If
        End If
    End Sub
#End Region

End Class
