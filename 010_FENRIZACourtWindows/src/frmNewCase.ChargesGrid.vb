' Runs the charges grid on the new-case form and picks a judge from the defendant's earlier cases.
' Each data row of fgCaseCharges holds its cCaseCharge in the row's UserData. That charge is
' created on the row's first edit or first statute lookup, using the chkDirectFile setting at that
' moment. Cell edits and lookup-key picks are then written into the charge. Its DirectFiling flag
' decides whether initial or prosecutor fields are set. Moving to another row renames columns 5
' and 6 to match that row's filing mode, which changes the field those columns write through
' FieldByName.
#Region " Imports "

Imports FENRIZALib.Conversion
Imports FENRIZALib.Enums
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib
Imports FENRIZA.Court

#End Region

Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " New Windows Form Designer generated code "

    'Required by the Windows Form Designer

#End Region

#Region " Private Variables "

#End Region

    ''' <summary>
    ''' Copies the judge from one of the defendant's other cases that already has a judge; when no
    ''' such case exists, the current judge is left unchanged.
    ''' </summary>
    Private Sub AutoAssignJudgeByDefendant(ByVal def As cCaseParty)
        Dim caseCol As IEnumerable(Of cCase) = (From x As cCase In cCases.GetCasesWithDefendant(def.PartyID) Where x.JudgeID <> 0 AndAlso x.CaseNumber <> _case.CaseNumber Order By x.CaseOpenDate Descending)
        ' The final pick is by highest CaseID, not by the open-date order above. For example, if
        ' case 15 opened earlier than case 12, case 15 is still chosen.
        Dim beforeCase As cCase = (From x In caseCol Order By x.CaseID Descending).FirstOrDefault
        If beforeCase IsNot Nothing Then
            Dim beforeJudge As cParty = beforeCase.Judge
            ' Any judge already on the case is reset to 0 and then replaced by the earlier case's
            ' judge.
            If _case.JudgeID <> 0 Then
                _case.JudgeID = 0
            End If
            _case.JudgeID = beforeJudge.PartyID
        End If
    End Sub

    ''' <summary>
    ''' Column 4 follows the OBTS setting and column 6 the status-date setting; a Nothing
    ''' presentation leaves both columns as they were.
    ''' </summary>
    Private Sub SetColumnsVisibleInChargesGrid(ByVal ctp As cCourtTypePresentation)
        If ctp IsNot Nothing Then
            fgCaseCharges.Cols(4).Visible = ctp.NewCase_ShowOBTS
            fgCaseCharges.Cols(6).Visible = ctp.NewCase_ShowStatusDate
        End If
    End Sub

    ''' <summary>
    ''' Builds the pipe-separated ComboList for column 9. The leading space becomes a blank first
    ''' choice, and because the builder is never empty, each description gets a "|" before it. For
    ''' example, lookups "A" and "B" give " |A|B".
    ''' </summary>
    Private Sub SetupDrugTypeDropDownInCasechargeGrid()
        Dim sb As New System.Text.StringBuilder
        sb.Append(" ")
        For Each dt As cLookup In Globals.Lookups.GetLookups("DrugType", "", "")
            sb.AppendFormat("{0}{1}", IIf(sb.Length > 0, "|", ""), dt.Description)
        Next
        Me.fgCaseCharges.Cols(9).ComboList = sb.ToString
        Me.fgCaseCharges.Cols(9).AllowEditing = True
    End Sub

    ''' <summary>
    ''' Makes sure the edited row has a charge, stamps the defendant's name on it, and stores the
    ''' edited column into the charge. It always finishes by calling AddCaseChargeRow(Nothing).
    ''' </summary>
    Private Sub fgCaseCharges_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseCharges.AfterEdit
        Dim row As Row = fgCaseCharges.Rows(e.Row)
        Dim cc As cCaseCharge = Nothing

        If CType(fgCaseCharges.Rows(e.Row), RowCol).UserData IsNot Nothing Then
            cc = CType(row, RowCol).UserData
        Else
            ' A new charge takes DirectFiling from chkDirectFile as it is now; changing the
            ' checkbox later does not alter charges that already exist. Column 3 is styled to
            ' match the charge's filing mode.
            cc = CaseFile.CaseCharges.CreateNew
            cc.DirectFiling = chkDirectFile.Checked
            CType(row, RowCol).UserData = cc
            CurrentChargeForCopyPrevious = cc
            If cc.DirectFiling = False Then
                fgCaseCharges.SetCellStyle(row.Index, 3, fgCaseCharges.Styles("InitialChargeStatus"))
            Else
                fgCaseCharges.SetCellStyle(row.Index, 3, fgCaseCharges.Styles("ProsecutorChargeStatus"))
            End If
        End If

        ' On every edit, ArrestPartyNameID is set from defendant 1's Name-type party name, but
        ' only when that defendant and party exist and have at least one name.
        If _case.CaseParties.GetDefendant(1) IsNot Nothing Then
            If _case.CaseParties.GetDefendant(1).Party IsNot Nothing Then
                If _case.CaseParties.GetDefendant(1).Party.PartyNames.Count >= 1 Then
                    cc.ArrestPartyNameID = _case.CaseParties.GetDefendant(1).Party.PartyNames.GetByPartyNameType(PartyNameType.Name).PartyNameID
                End If
            End If
        End If

        Select Case e.Col
            Case 1
                ' Column 1 holds a statute ID. An ID that is not in Globals.Statutes clears
                ' InitialStatuteID, while ProsecutorStatuteID is left as it was.
                Dim s As Integer = CIntFromObj(fgCaseCharges(e.Row, 1))
                Dim sol As cStatute
                If Globals.Statutes.Contains(s) Then
                    sol = Globals.Statutes(s)
                    ' The warning appears only when all three hold: the statute has a default
                    ' court type, the case's court type turns the warning on, and the two court
                    ' types differ. For example, a statute defaulting to court type 3 on a type-5
                    ' case brings up the prompt.
                    If sol.DefaultCourtTypeID > 0 AndAlso CType(_case.CourtType, cBaseCourtType).WarningCourtTypeStatute AndAlso sol.DefaultCourtTypeID <> _case.CourtTypeID Then
                        Dim result As DialogResult = frmDontAskMessageBox.ShowMessage( _
                                            "The statute " & sol.ToString & " should be used for " & Globals.CourtTypes(sol.DefaultCourtTypeID).CourtType & " cases." & vbCrLf & _
                                            "This case has been created as a " & Globals.CourtTypes(_case.CourtTypeID).CourtType & " case." & vbCrLf & _
                                            "Are you sure you want to continue?", _
                                            "ASKShowStatuteWarning", _
                                            "Invalid Statute For " & Globals.CourtTypes(_case.CourtTypeID).CourtType & " Case", _
                                            MessageBoxButtons.YesNo, "Do not &warn me about this anymore", False)
                        ' Both Yes and OK count as accepting the statute despite the court-type
                        ' mismatch.
                        If result = DialogResult.Yes OrElse result = DialogResult.OK Then
                            'Also need to set the default initial charge status
                            If cc.DirectFiling = False Then
                                cc.InitialStatuteID = s
                            Else
                                cc.ProsecutorStatuteID = s
                                ' For a direct-filed charge, the lookup is searched
                                ' case-insensitively for group initialchargestatus with key
                                ' defaultdirectfile. If it is found, the statute is also stored as
                                ' the initial statute and its code becomes the initial charge
                                ' status; if not, only the prosecutor statute is set.
                                Dim cdf As cLookup = (From x As cLookup In CourtGlobal.Globals.Lookups Where x.LookupGroup.ToLower = "initialchargestatus" And x.LookupKey.ToLower = "defaultdirectfile").FirstOrDefault

                                If cdf IsNot Nothing Then
                                    cc.InitialStatuteID = s
                                    cc.InitialChargeStatus = cdf.Code
                                End If
                                cdf = Nothing
                            End If

                            ' When the charge is linked to a citation, that citation becomes the
                            ' form's _Citation.
                            If cc.CitationID > 0 Then
                                _Citation = cc.Citation
                            End If
                        Else
                            ' Declining clears the statute for the charge's mode; a direct-filed
                            ' charge has both its prosecutor and initial statute cleared.
                            If cc.DirectFiling = False Then
                                cc.InitialStatuteID = 0
                            Else
                                cc.ProsecutorStatuteID = 0
                                cc.InitialStatuteID = 0
                            End If
                        End If
                    Else
                        If cc.DirectFiling = False Then
                            'Also need to set the default initial charge status
                            cc.InitialStatuteID = s
                        Else
                            cc.ProsecutorStatuteID = s
                            Dim cdf As cLookup = (From x As cLookup In CourtGlobal.Globals.Lookups Where x.LookupGroup.ToLower = "initialchargestatus" And x.LookupKey.ToLower = "defaultdirectfile").FirstOrDefault
                            If cdf IsNot Nothing Then
                                cc.InitialStatuteID = s
                                cc.InitialChargeStatus = cdf.Code
                            End If
                            cdf = Nothing
                        End If
                        If cc.CitationID > 0 Then
                            _Citation = cc.Citation
                        End If
                    End If
                Else
                    cc.InitialStatuteID = 0
                End If
                ' These two calls run after every column-1 edit, including one whose statute was
                ' declined or not found.
                PrepopulateCaseCharge()
                UpdateCaseChargeRow(fgCaseCharges.Rows(e.Row))
            Case 7
                cc.ArrestingAgencyID = CIntFromObj(fgCaseCharges(e.Row, 7))
            Case 8
                ' A non-empty result from CheckArrestingCaseNumber only shows an information
                ' message. The value is still stored on the next line, so a duplicate number does
                ' not block the edit.
                Dim sb As System.Text.StringBuilder = cCaseCharge.CheckArrestingCaseNumber(StringFromObject(fgCaseCharges.Rows(e.Row)(8)), 0)
                If sb.Length() > 0 Then
                    MessageBox.Show(sb.ToString, "Case Number Exists", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' FieldByName writes to the field named after the column's Name. That name, not
                ' the caption, decides which charge field receives the value.
                cc.FieldByName(fgCaseCharges.Cols(e.Col).Name) = row(e.Col)
            Case 9
                ' A blank or space-only entry clears the drug type for the charge's mode. A
                ' description not found in the DrugType lookup leaves the stored code unchanged; a
                ' found one stores its Code, not its description.
                Dim drugTypeTemp As String = StringFromObject(fgCaseCharges.Rows(e.Row)(e.Col)).Trim
                If drugTypeTemp.Length = 0 Then
                    If cc.DirectFiling = False Then
                        cc.InitialDrugType = ""
                    Else
                        cc.ProsecutorDrugType = ""
                    End If
                ElseIf Globals.Lookups.GetByDescription(drugTypeTemp, "DrugType") IsNot Nothing Then
                    If cc.DirectFiling = False Then
                        cc.InitialDrugType = Globals.Lookups.GetByDescription(drugTypeTemp, "DrugType").Code
                    Else
                        cc.ProsecutorDrugType = Globals.Lookups.GetByDescription(drugTypeTemp, "DrugType").Code
                    End If
                End If
            Case 3
                If cc.DirectFiling = False Then
                    ' The status column writes to the initial or the prosecutor status, depending
                    ' on the charge's filing mode.
                    cc.InitialChargeStatus = CStrFromObj(row(e.Col))
                Else
                    cc.ProsecutorChargeStatus = CStrFromObj(row(e.Col))
                End If
            Case Else
                ' This branch also covers columns 5 and 6. Their Names are changed by
                ' SetChargeGridDirectFiling, so the same column writes different fields for
                ' direct-filed and other charges.
                cc.FieldByName(fgCaseCharges.Cols(e.Col).Name) = row(e.Col)
        End Select
        AddCaseChargeRow(Nothing)
    End Sub

    ''' <summary>
    ''' Runs only while the grid is not being disposed, and only for data rows below the fixed rows
    ''' that already hold a cCaseCharge. Blank rows leave the previous charge selection and column
    ''' setup in place.
    ''' </summary>
    Private Sub fgCaseCharges_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCaseCharges.AfterRowColChange
        If Not fgCaseCharges.IsDisposed AndAlso Not fgCaseCharges.Disposing Then
            If fgCaseCharges.Row >= fgCaseCharges.Rows.Fixed AndAlso _
                fgCaseCharges.Row < fgCaseCharges.Rows.Count AndAlso TypeOf CType(fgCaseCharges.Rows(fgCaseCharges.Row), RowCol).UserData Is cCaseCharge Then
                CurrentChargeForCopyPrevious = TryCast(CType(fgCaseCharges.Rows(fgCaseCharges.Row), RowCol).UserData, cCaseCharge)
                Dim cc1 As cCaseCharge = TryCast(CType(fgCaseCharges.Rows(fgCaseCharges.Row), RowCol).UserData, cCaseCharge)
                If cc1 IsNot Nothing Then
                    SetChargeGridDirectFiling(cc1.DirectFiling)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Captions and Names of columns 5 and 6 apply to the whole grid, so every row shows the mode
    ''' of the current row. For example, on a direct-filed row an edit in column 5 reaches
    ''' FieldByName("ProsecutorFileDate"); otherwise it reaches FieldByName("OffenseDate"). Only the
    ''' current row's column-3 style is changed.
    ''' </summary>
    Private Sub SetChargeGridDirectFiling(ByVal df As Boolean)
        If df Then
            fgCaseCharges.SetCellStyle(fgCaseCharges.Row, 3, fgCaseCharges.Styles("ProsecutorChargeStatus"))
            fgCaseCharges.Cols(5).Caption = "File Date"
            fgCaseCharges.Cols(5).Name = "ProsecutorFileDate"
            fgCaseCharges.Cols(6).Caption = "Decision Dt"
            fgCaseCharges.Cols(6).Name = "ProsecutorFinalDecisionDate"
        Else
            fgCaseCharges.SetCellStyle(fgCaseCharges.Row, 3, fgCaseCharges.Styles("InitialChargeStatus"))
            fgCaseCharges.Cols(5).Caption = "Offense Dt"
            fgCaseCharges.Cols(5).Name = "OffenseDate"
            fgCaseCharges.Cols(6).Caption = "Status Date"
            fgCaseCharges.Cols(6).Name = "ArrestDate"
        End If
    End Sub

    Private Sub fgCaseCharges_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCaseCharges.GotFocus
    End Sub

    ''' <summary>
    ''' The lookup key opens a picker that depends on the current column's name; the delete-row and
    ''' duplicate-row keys act on the selected charges.
    ''' </summary>
    Private Sub fgCaseCharges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgCaseCharges.KeyDown
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.DoLookup
                Dim colname As String = fgCaseCharges.Cols(fgCaseCharges.Col).Name.ToLower
                Dim cc As cCaseCharge = Nothing
                ' cc is Nothing when the current row has no charge yet.
                cc = TryCast(CType(fgCaseCharges.Rows(fgCaseCharges.Row), RowCol).UserData, cCaseCharge)
                Select Case colname
                    Case "initialstatuteid"
                        Dim fd As cFieldDefault = Nothing
                        ' The initial-statute field default is used only for an existing charge
                        ' that is not direct-filed. A row without a charge uses the prosecutor
                        ' field default, even if chkDirectFile is clear.
                        If cc IsNot Nothing AndAlso cc.DirectFiling = False Then
                            fd = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseCharge", "InitialStatuteID")
                        Else
                            fd = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseCharge", "ProsecutorStatuteID")
                        End If
                        Dim f7 As FENRIZA.DradaNo.frmLookup = CourtGlobal.InitLookupForm(fd, Globals.Statutes, "")
                        ' When the court type filters statutes, the picker is pre-filtered to
                        ' statutes whose default court type code matches the case.
                        If _case.CourtType.FilterStatutes Then
                            f7.LookupControl.GridColumns.SearchText("DefaultCourtTypeCode") = _case.CourtTypeCode
                        End If
                        Dim stat_ID As Integer = 0
                        ' Cancelling leaves stat_ID at 0, so no charge is created or changed; only
                        ' AddCaseChargeRow still runs.
                        If f7.ShowDialog = DialogResult.OK Then
                            stat_ID = CIntFromObj(f7.SelectedValue)
                        End If
                        If stat_ID > 0 Then
                            Dim sol As cStatute = Globals.Statutes(stat_ID)
                            If sol IsNot Nothing Then
                                ' The statute's code and short description are put into columns 1
                                ' and 2 before any charge is created for the row.
                                fgCaseCharges.Rows(fgCaseCharges.Row)(1) = sol.UserDefinedCode
                                fgCaseCharges.Rows(fgCaseCharges.Row)(2) = sol.StatuteShortDescription
                                ' A charge created here takes its DirectFiling value from
                                ' chkDirectFile, as in AfterEdit.
                                If CType(fgCaseCharges.Rows(fgCaseCharges.Row), RowCol).UserData Is Nothing Then
                                    cc = CaseFile.CaseCharges.CreateNew
                                    cc.DirectFiling = chkDirectFile.Checked
                                    CType(fgCaseCharges.Rows(fgCaseCharges.Row), RowCol).UserData = cc
                                    CurrentChargeForCopyPrevious = cc
                                    If cc.DirectFiling = False Then
                                        fgCaseCharges.SetCellStyle(fgCaseCharges.Row, 3, fgCaseCharges.Styles("InitialChargeStatus"))
                                    Else
                                        fgCaseCharges.SetCellStyle(fgCaseCharges.Row, 3, fgCaseCharges.Styles("ProsecutorChargeStatus"))
                                    End If
                                End If

                                If cc Is Nothing Then cc = _case.CaseCharges.CreateNew

                                If cc IsNot Nothing Then
                                    ' Same court-type warning as the column-1 edit. Unlike that
                                    ' path, this one does not apply the default direct-file
                                    ' initial status, and declining clears only the statute for
                                    ' the charge's mode.
                                    If sol.DefaultCourtTypeID > 0 AndAlso CType(_case.CourtType, cBaseCourtType).WarningCourtTypeStatute AndAlso sol.DefaultCourtTypeID <> _case.CourtTypeID Then
                                        Dim result As DialogResult = frmDontAskMessageBox.ShowMessage( _
                                            "The statute " & sol.ToString & " should be used for " & Globals.CourtTypes(sol.DefaultCourtTypeID).CourtType & " cases." & vbCrLf & _
                                            "This case has been created as a " & Globals.CourtTypes(_case.CourtTypeID).CourtType & " case." & vbCrLf & _
                                            "Are you sure you want to continue?", _
                                            "ASKShowStatuteWarning", _
                                            "Invalid Statute For " & Globals.CourtTypes(_case.CourtTypeID).CourtType & " Case", _
                                            MessageBoxButtons.YesNo, "Do not &warn me about this anymore", False)
                                        If result = DialogResult.Yes OrElse result = DialogResult.OK Then
                                            If cc.DirectFiling = False Then
                                                cc.InitialStatuteID = stat_ID
                                            Else
                                                cc.ProsecutorStatuteID = stat_ID
                                            End If

                                            If cc.CitationID > 0 Then
                                                _Citation = cc.Citation
                                            End If
                                        Else
                                            If cc.DirectFiling = False Then
                                                cc.InitialStatuteID = 0
                                            Else
                                                cc.ProsecutorStatuteID = 0
                                            End If
                                        End If
                                    Else
                                        If cc.DirectFiling = False Then
                                            cc.InitialStatuteID = stat_ID
                                        Else
                                            cc.ProsecutorStatuteID = stat_ID
                                        End If
                                        If cc.CitationID > 0 Then
                                            _Citation = cc.Citation
                                        End If
                                    End If
                                End If
                            End If
                            ' These refresh calls run only after a statute was picked and found in
                            ' Globals.Statutes.
                            PrepopulateCaseCharge()
                            UpdateCaseChargeRow(fgCaseCharges.Rows(fgCaseCharges.Row))
                        Else
                            'No value chosen
                        End If
                        ' Runs whether or not a statute was chosen.
                        AddCaseChargeRow(Nothing)
                    Case "initialchargestatus"
                        ' A status can only be picked for a row that already has a charge;
                        ' otherwise the user is told to enter a charge code first and the handler
                        ' stops.
                        If cc Is Nothing Then
                            MessageBox.Show("Please enter a charge code before entering the charge status.", "Charge Code Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        If cc.DirectFiling = False Then
                            ' The lookup result becomes "" when empty, and a blank or space-only
                            ' pick leaves the current status unchanged. The lookup field used
                            ' depends on the charge's filing mode.
                            Dim status As String = StringUtils.GetString(CourtGlobal.LaunchLookup("tblCaseCharge", "InitialChargeStatus", "Lookup Value"), "")
                            If status.Trim <> "" Then
                                cc.InitialChargeStatus = status
                                UpdateCaseChargeRow(fgCaseCharges.Rows(fgCaseCharges.Row))
                            End If
                        Else
                            Dim status As String = StringUtils.GetString(CourtGlobal.LaunchLookup("tblCaseCharge", "ProsecutorChargeStatus", "Lookup Value"), "")
                            If status.Trim <> "" Then
                                cc.ProsecutorChargeStatus = status
                                UpdateCaseChargeRow(fgCaseCharges.Rows(fgCaseCharges.Row))
                            End If
                        End If
                    Case "arrestingagencyid"
                        If cc Is Nothing Then
                            MessageBox.Show("Please enter a charge code before entering the arresting agency.", "Charge Code Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        ' The agency is stored only when the lookup returns a positive ID that is
                        ' found in Globals.PartyAgencies; the stored value is that agency's ID.
                        Dim agyID As Integer = CIntFromObj(CourtGlobal.LaunchLookup("tblCaseCharge", "ArrestingAgencyID", "Lookup Value"))
                        If agyID > 0 Then
                            Dim pa As cPartyAgency = Nothing
                            pa = CType(Globals.PartyAgencies(agyID), cPartyAgency)
                            If pa IsNot Nothing Then
                                cc.ArrestingAgencyID = pa.ID
                                UpdateCaseChargeRow(fgCaseCharges.Rows(fgCaseCharges.Row))
                            End If
                        End If
                End Select
            ' Deletes the selected charges when the delete-row key is pressed.
            Case CourtGlobal.CourtKeys.DeleteRow
                DeleteSelectedCharge()
            ' Duplicates the selected charges when the duplicate-row key is pressed.
            Case CourtGlobal.CourtKeys.DuplicateRow
                DuplicateCharges()
        End Select

    End Sub

End Class
