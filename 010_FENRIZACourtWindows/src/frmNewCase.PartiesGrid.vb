Imports C1.Win.C1FlexGrid


Imports FENRIZA.Core
Imports FENRIZA.Common
Imports FENRIZA.Controls
Imports FENRIZA.Utilities
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports CourtConstants.Constants

Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Private Properties and Methods "

#Region "Form Declarations"
#End Region

#Region " Case Parties Object "

    ''' <summary>
    ''' Copies each grid edit onto the row's case party. Party type edits are checked against the
    ''' party types allowed at case creation and the court's plaintiff and defendant limits, and may
    ''' open a party search. Attorney edits take an attorney code and save the case.
    ''' </summary>
    Private Sub fgParties_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgParties.AfterEdit
        ' AfterEdit will set the value from the grid to the underlying Business Layer object
        If _case Is Nothing Then Exit Sub

        Dim grid As C1FlexGrid = CType(sender, C1FlexGrid)
        Dim row As Row = grid.Rows(e.Row)
        Dim objNewCaseParty As cCaseParty = Nothing
        Dim onlyAttorneyForCase As String = String.Empty
        Dim newCasePartyType As cCasePartyType

        'Get the party type selected in the row
        newCasePartyType = _case.NewCasePartyTypes.GetByCasePartyType(row.Item(miPartyType).ToString)

        'See if there is already a case party 
        If row.UserData Is Nothing Then

            'Determine if this has already been added and we get the correct one b/c more than one case party can have the same case party type
            If Not newCasePartyType Is Nothing AndAlso
               Not _case.CaseParties.Where(Function(cp) (cp.PartyID = 0) AndAlso
                                                        (cp.CasePartyType = newCasePartyType.CasePartyType)).FirstOrDefault Is Nothing Then
                ' Reuse a case party of this type that has no party yet, instead of creating
                ' another one. More than one case party can share a type.
                objNewCaseParty = _case.CaseParties.Where(Function(cp) (cp.PartyID = 0) AndAlso
                                                                       (cp.CasePartyType = newCasePartyType.CasePartyType)).FirstOrDefault
            Else
                'Not already added, then add it now
                objNewCaseParty = CaseParties.CreateNew(onlyAttorneyForCase)
            End If


            ' Binding the case party to the row means later edits on this row, and the lookup
            ' keys, act on the same object.
            row.UserData = objNewCaseParty

        Else

            objNewCaseParty = DirectCast(row.UserData, cCaseParty)

        End If
        Select Case e.Col
            Case miPartyType
                ' User has selected a party type here.  Either they just selected blank on 
                ' an existing case party or they set the party type of the new party
                ' and we will want to create a new one and add it to the database if they know the name

                'Check if this was a valid party type to add at this point
                If newCasePartyType Is Nothing Then
                    'This party type is not valid than tell the user, clear out the field and exit 
                    MessageBox.Show("Parties of type " & row.Item(miPartyType).ToString & " cannot be added during case creation.", "Cannot Add Party Type " & row.Item(miPartyType).ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' No e.Cancel here. The row keeps its bound case party with its type
                    ' unchanged.
                    row.Item(miPartyType) = String.Empty

                    Exit Sub

                Else
                    'The new party type is good so set it and create a new party

                    objNewCaseParty.CasePartyType = newCasePartyType.CasePartyType

                    ' Now we are assuming below that party type is not empty since it would have been changed to not be empty
                    ' if we get here.
                    Dim existingCasePartyCount As Integer = If(objNewCaseParty.CasePartyType = newCasePartyType.CasePartyType _
                                                               AndAlso objNewCaseParty.CaseID = _case.CaseID, 1, 0)


                    'Check if this is legal
                    If (newCasePartyType.SpecialUseCode = CasePartyTypeSpecialUseEnum.Plaintiff) AndAlso
                            (_case.CourtType.MaxPlaintiffCount > 0) AndAlso
                            (_case.CourtType.MaxPlaintiffCount = _case.CaseParties.PlaintiffCount - existingCasePartyCount) Then
                        'They want to add too many plaintiffs
                        MessageBox.Show("The maximum number of party type " & newCasePartyType.Description & "s have already been added to the case.", "Cannot Add Party Type " & newCasePartyType.CasePartyType, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' The court limit counts this row's own party once. The row is full only
                        ' when the count, less that one, equals the maximum. For example, with a
                        ' maximum of 2 and a PlaintiffCount of 3 that includes this party, 3 - 1 =
                        ' 2, so the type is cleared and the edit cancelled. A maximum of 0 means
                        ' no limit.
                        row.Item(miPartyType) = String.Empty
                        e.Cancel = True
                        Exit Sub
                    ElseIf (newCasePartyType.SpecialUseCode = CasePartyTypeSpecialUseEnum.Defendant) AndAlso
                            (_case.CourtType.MaxDefendantCount > 0) AndAlso
                            (_case.CourtType.MaxDefendantCount = _case.CaseParties.DefendantCount - existingCasePartyCount) Then
                        'They want to add too many defendants
                        MessageBox.Show("The maximum number of " & newCasePartyType.Description & "s have already been added to the case.", "Cannot Add Party Type " & newCasePartyType.CasePartyType, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        row.Item(miPartyType) = String.Empty
                        e.Cancel = True
                        Exit Sub
                    Else
                        'Otherwise, add the party here automatically
                        objNewCaseParty.CasePartyType = row.Item(miPartyType).ToString
                        ' Always assign the sequence number, otherwise duplicate checking will kick in
                        ' when loading the next case party.
                        objNewCaseParty.PartySequence = objNewCaseParty.ParentCaseParties.CountByPartyType(objNewCaseParty.CasePartyType)

                        Dim partyTypeCode As String = String.Empty
                        If newCasePartyType.SearchByPartyType Then
                            ' An empty code lets the search return parties of any type.
                            partyTypeCode = newCasePartyType.CasePartyType
                        End If

                        ' They can add a party if they want right here too
                        ' but check if they already selected one.
                        If objNewCaseParty.PartyID <= 0 Then
                            Using frmSearch As New frmSearchParty("", partyTypeCode)
                            frmSearch.IsCaseNew = True
                            If frmSearch.ShowDialog = DialogResult.OK Then
                                Dim errMsg As String
                                ' An empty message means the party may be added. Otherwise the row
                                ' keeps its type but gets no party.
                                errMsg = CourtGlobal.Globals.CanAddPartyToCase(CaseParties.ParentCase, frmSearch.Party, objNewCaseParty.CasePartyType)
                                If errMsg.Length > 0 Then
                                    MessageBox.Show(errMsg, "Cannot Add Party", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit Sub
                                End If
                                objNewCaseParty.Party = frmSearch.Party

                                ' changed to be consistent with other form
                                UpdateCasePartyRow(grid, row)

                                ' changed to be consistent with other form
                                AddCasePartyRow(grid)

                                ' Remembered so that an attorney can be matched to the last
                                ' defendant added.
                                If newCasePartyType.SpecialUseCode = CasePartyTypeSpecialUseEnum.Defendant Then
                                    ' Save which was previous defendant in case we need an attorney below
                                    _previousDefendantID = frmSearch.Party.PartyID
                                End If

                                ' Judge assignment applies only to the DEF type, and only when
                                ' both the global setting and the court type allow it.
                                If (objNewCaseParty.CasePartyType = "DEF") AndAlso
                                    (CourtGlobal.Globals.Settings.NewCaseAssignPreviousJudge AndAlso _case.CourtType.UseOpenCaseJudge) Then
                                    AutoAssignJudgeByDefendant(objNewCaseParty)
                                End If

                            Else
                                ' If the search was cancelled and no party was chosen, the type is
                                ' cleared on both the row and the object, so the row is left
                                ' empty.
                                If objNewCaseParty.PartyID <= 0 Then
                                    ' If the user selected no party then get rid of this case party
                                    row.Item(miPartyType) = String.Empty
                                    objNewCaseParty.CasePartyType = ""
                                End If
                                e.Cancel = True
                                Exit Sub

                            End If
                            End Using
                        End If

                    End If
                End If

            Case miAttorney
                'Verify this attorney is good
                Dim ok2SaveAttorney As Integer = 0
                If grid.Rows(e.Row).Item(miAttorney).ToString.Trim <> String.Empty Then

                    If cParty.PartyAttorneys.GetByPartyCode(grid.Rows(e.Row).Item(miAttorney).ToString.Trim) Is Nothing OrElse
                       Not cParty.PartyAttorneys.GetByPartyCode(grid.Rows(e.Row).Item(miAttorney).ToString.Trim).Active Then
                        MessageBox.Show(grid.Rows(e.Row).Item(miAttorney).ToString.ToUpper & " is not a valid attorney code.", "Invalid Attorney Code", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ok2SaveAttorney = cParty.PartyAttorneys.GetByPartyCode(grid.Rows(e.Row).Item(miAttorney).ToString.Trim).PartyID
                    End If
                End If

                ' An unknown or inactive code also leaves this at 0, so an invalid entry clears
                ' the cell and all attorneys, just like a blank one.
                If ok2SaveAttorney = 0 Then
                    'The attorney is blank, delete any exisitng attorneys
                    grid.Rows(e.Row).Item(miAttorney) = ""
                    objNewCaseParty.ClearAllAttorneys()
                Else
                    Dim attorney As cParty
                    Dim attorneyName As String

                    attorney = cParty.PartyAttorneys.GetByID(ok2SaveAttorney)

                    ' The attorney is good, add or update the attorney
                    attorneyName = attorney.DisplayName
                    grid.Rows(e.Row).Item(miAttorney) = attorneyName

                    ' Only the first attorney is shown in the grid, so only Attorneys(0) is
                    ' replaced. Any other attorneys are left as they are.
                    If objNewCaseParty.Attorneys.Count > 0 Then
                        'update existing attorney record
                        objNewCaseParty.Attorneys(0).PartyID = ok2SaveAttorney
                        objNewCaseParty.Attorneys(0).Save()

                        'update the adhoc attorney id
                        If objNewCaseParty.IsADefendant AndAlso
                            (objNewCaseParty.Party.PartyID = _case.FirstDefendant.PartyID) Then
                            ' The case-level attorney IDs follow only the first defendant and the
                            ' first plaintiff. Attorneys of other parties do not touch them.
                            _case.DefendantAttorneyID = ok2SaveAttorney
                        ElseIf objNewCaseParty.IsAPlaintiff AndAlso
                           (objNewCaseParty.Party.PartyID = _case.FirstPlaintiff.PartyID) Then
                            _case.PlaintiffAttorneyID = ok2SaveAttorney
                        End If
                    Else
                        'Add a new attorney
                        objNewCaseParty.AddAttorney(ok2SaveAttorney)
                    End If

                    'Get and save attorney type, if needed
                    If FENRIZALib.Conversion.CStrFromObj(grid.Rows(e.Row).Item(miAttorneyType)).Length > 0 Then
                        Dim attyType As cLookup
                        ' The grid shows the description, but the stored value is the code from
                        ' the CasePartySubType lookup.
                        attyType = CourtGlobal.Globals.Lookups.GetByDescription(row.Item(miAttorneyType).ToString, "CasePartySubType")
                        If Not attyType Is Nothing Then
                            If Not objNewCaseParty Is Nothing Then
                                If Not objNewCaseParty.Attorneys(0) Is Nothing Then
                                    objNewCaseParty.Attorneys(0).CasePartySubType = attyType.Code
                                End If
                            End If
                        End If
                    End If

                End If
                ' The case is saved after every attorney edit, including one that cleared the
                ' attorneys.
                _case.Save()


            Case miAttorneyType
                'Save the attorney type on the attorney
                If Not row.Item(miAttorneyType) Is Nothing Then
                    Dim attyType As cLookup
                    attyType = CourtGlobal.Globals.Lookups.GetByDescription(row.Item(miAttorneyType).ToString,
                                                                            "CasePartySubType")
                    ' With no attorney on the row, the chosen type stays only in the grid cell.
                    If Not attyType Is Nothing AndAlso objNewCaseParty.Attorneys.Count > 0 Then
                        Dim atty As cCaseParty = objNewCaseParty.Attorneys(0)
                        atty.CasePartySubType = attyType.Code
                        atty.Save()
                    End If
                End If

        End Select

    End Sub

    Private Sub fgParties_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgParties.GotFocus
    End Sub

    ''' <summary>
    ''' Handles the lookup key on the attorney and party name columns outside edit mode. Each one
    ''' opens a party search seeded with _sChar.
    ''' </summary>
    Private Sub fgParties_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgParties.KeyDown
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.DoLookup
                Dim grid As C1FlexGrid = CType(sender, C1FlexGrid)

                Select Case grid.Col
                    Case miAttorney
                        ' Open search parties to look for a person or an organization in the person table
                        Using frmSearch As New frmSearchParty(_sChar, "ATT")
                            frmSearch.IsCaseNew = True
                            If frmSearch.ShowDialog = DialogResult.OK Then
                                Dim objNewCaseParty As cCaseParty

                                objNewCaseParty = TryCast(grid.Rows(grid.Row).UserData, cCaseParty)
                                If Not objNewCaseParty Is Nothing Then
                                    ' The attorney calls below need the case party attached to the
                                    ' case's collection.
                                    If objNewCaseParty.ParentCollection Is Nothing Then
                                        objNewCaseParty.ParentCollection = _case.CaseParties
                                    End If

                                    If objNewCaseParty.Attorneys.Count > 0 Then
                                        'update existing attorney record
                                        objNewCaseParty.Attorneys(0).PartyID = frmSearch.Party.PartyID

                                        'update the adhoc attorney id
                                        If objNewCaseParty.IsADefendant AndAlso
                                            (objNewCaseParty.Party.PartyID = _case.FirstDefendant.PartyID) Then
                                            _case.DefendantAttorneyID = frmSearch.Party.PartyID
                                        ElseIf objNewCaseParty.IsAPlaintiff AndAlso
                                           (objNewCaseParty.Party.PartyID = _case.FirstPlaintiff.PartyID) Then
                                            _case.PlaintiffAttorneyID = frmSearch.Party.PartyID
                                        End If
                                    Else
                                        'Add a new attorney
                                        objNewCaseParty.AddAttorney(frmSearch.Party.PartyID)
                                    End If
                                End If

                                Dim attName As String

                                'get the selected attorney name
                                attName = frmSearch.Party.DisplayName

                                ' put the text in the textbox in the grid
                                grid.Rows(grid.Row).Item(miAttorney) = attName

                            End If
                        End Using

                    Case miPartyName
                        Dim pType As String = FENRIZALib.Conversion.CStrFromObj(grid.Rows(grid.Row).Item(miPartyType))
                        Dim searchType As String = pType
                        Dim objNewCaseParty As cCaseParty = TryCast(grid.Rows(grid.Row).UserData, cCaseParty)
                        Dim caseParty As cCasePartyType = _case.NewCasePartyTypes.GetByCasePartyType(pType)


                        ' An unknown type, or one not searched by type, gives an empty search
                        ' type. That allows parties referenced by many cases, such as attorneys or
                        ' agencies, to be found.
                        If (caseParty Is Nothing) OrElse
                            (caseParty.SearchByPartyType = False) Then
                            ' Pass empty case party type so we can search on attorney, prosecuter, etc.
                            ' generally lawyers or other agencies who can be referenced by many case parties
                            searchType = String.Empty
                        End If

                        ' Open search parties to look for a person or an organization in the person table
                        Using frmSearch As New frmSearchParty(_sChar, searchType)
                            frmSearch.IsCaseNew = True
                            If frmSearch.ShowDialog = DialogResult.OK Then
                                ' The add check needs a type. Without one, the party is attached
                                ' without being checked.
                                If pType.Length > 0 Then

                                    Dim canAdd As String

                                    canAdd = CourtGlobal.Globals.CanAddPartyToCase(CaseParties.ParentCase, frmSearch.Party, pType)
                                    If canAdd.Length > 0 Then
                                        MessageBox.Show(canAdd, "Cannot Add Party", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If

                                End If

                                Dim newCaseParty As Boolean = False
                                ' A row with no case party, or one already deleted, gets a fresh
                                ' case party added to the case.
                                If objNewCaseParty Is Nothing OrElse objNewCaseParty.IsDeleted Then
                                    objNewCaseParty = _case.CaseParties.Add
                                    grid.Rows(grid.Row).UserData = objNewCaseParty
                                    newCaseParty = True
                                End If
                                If Not objNewCaseParty Is Nothing Then
                                    objNewCaseParty.PartyID = frmSearch.Party.PartyID
                                    objNewCaseParty.Save()
                                    ' Copy mailing data onto the one in the mailing list if it exists and an existing recipient changes
                                    If _mailingListImported AndAlso (Not newCaseParty) Then

                                        Dim mailingListCaseParties As List(Of cCaseParty) = CaseFile.CaseParty(objNewCaseParty.CasePartyType)
                                        ' The imported mailing list copy is refreshed only for the
                                        ' first entry of this type that has no party. This happens
                                        ' only when an existing case party changes, never when one
                                        ' was just created.
                                        Dim emptyCaseParty As cCaseParty = mailingListCaseParties.FirstOrDefault(Function(x) x.PartyID <= 0)
                                        If Not emptyCaseParty Is Nothing Then
                                            emptyCaseParty.Load(objNewCaseParty.CasePartyID)
                                        End If
                                    End If

                                End If
                                If objNewCaseParty.CasePartyType = "DEF" AndAlso
                                    (CourtGlobal.Globals.Settings.NewCaseAssignPreviousJudge AndAlso
                                    _case.CourtType.UseOpenCaseJudge) Then
                                    AutoAssignJudgeByDefendant(objNewCaseParty)
                                End If

                                grid.Rows(grid.Row).Item(miPartyName) = objNewCaseParty.DisplayName
                            End If
                        End Using

                End Select
            ' Delete clears all attorneys of the row's case party, and does so only in the
            ' attorney column.
            Case Keys.Delete
                Dim grid As C1FlexGrid = CType(sender, C1FlexGrid)
                Select Case grid.Col
                    Case miAttorney
                        Dim objNewCaseParty As cCaseParty = TryCast(grid.Rows(grid.Row).UserData, cCaseParty)
                        If Not objNewCaseParty Is Nothing Then objNewCaseParty.ClearAllAttorneys()
                        grid.Rows(grid.Row).Item(miAttorney) = String.Empty

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Handles the lookup key while the attorney cell is being edited. The search starts empty.
    ''' </summary>
    Private Sub fgParties_KeyDownEdit(ByVal sender As Object, ByVal e As KeyEditEventArgs) Handles fgParties.KeyDownEdit
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.DoLookup
                Dim grid As C1FlexGrid = CType(sender, C1FlexGrid)

                Select Case grid.Col
                    Case miAttorney
                        ' Open search parties to look for a person or an organization in the person table
                        Using frmSearch As New frmSearchParty("", "ATT")
                            frmSearch.IsCaseNew = True
                            If frmSearch.ShowDialog = DialogResult.OK Then
                                Dim objNewCaseParty As cCaseParty = TryCast(grid.Rows(grid.Row).UserData, cCaseParty)
                                If Not objNewCaseParty Is Nothing Then
                                    objNewCaseParty.ParentCollection = _case.CaseParties
                                    If objNewCaseParty.Attorneys.Count = 0 Then objNewCaseParty.AddAttorney(frmSearch.Party.PartyID)
                                End If

                                Dim attName As String
                                attName = frmSearch.Party.PartyCode

                                ' The editor gets the party code, not the name. When the edit
                                ' ends, AfterEdit resolves this text with GetByPartyCode and
                                ' writes back the display name. A name typed here would not be
                                ' found as a code.
                                grid.Editor.Text = attName
                            End If

                        End Using
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Places the mailing list recipients that have a party into matching placeholder rows, or
    ''' inserts new rows for them. Afterwards, mailing list entries with no party are removed from
    ''' the case file.
    ''' </summary>
    Private Sub UpdateGridWithMailingListParties()
        ' After the party list is filled in or added from the mailing list,
        ' insert mail list parties where there is not a court case
        ' party or add to the bottom.
        ' Also remove the extra ones if the list is smaller.

        Dim matchFound As Boolean = False

        Dim caseList As List(Of cCaseParty)

        ' Mailing list recipients
        For Each mailinglistcaseparty As cCaseParty In CaseFile.CaseParties.Where(Function(xMail) xMail.PartyID <> 0 AndAlso
                                                                                                    xMail.CasePartyType = "MAIL")
            matchFound = False
            If Not matchFound Then

                ' Check all current court case parties
                For index As Integer = 0 To Me.fgParties.Rows.Count - 2

                    Dim row As Row = Me.fgParties.Rows(index)
                    ' A row is filled only if its type text is the mailing list code and it still
                    ' shows the placeholder name.
                    If row(miPartyType).ToString = mailinglistcaseparty.CasePartyType _
                                AndAlso
                            row(miPartyName).ToString = "No Party Selected" Then
                        ' Update existing case party
                        ' Set row.userdata to case party
                        row.UserData = mailinglistcaseparty

                        row(miPartyName) = mailinglistcaseparty.DisplayName
                        matchFound = True
                        Exit For
                    End If
                Next index

                ' Skip the remaining if a match was found and updated in the loop above.
                If matchFound Then
                    Continue For
                End If

            End If

            ' Add to next row - existing case party does not exist

            Dim newRow As Row = Me.fgParties.AddItem("", Me.fgParties.Rows.Count - 1)
            newRow.UserData = mailinglistcaseparty
            ' Appended rows show a description rather than the type code.
            newRow.Item(miPartyType) = "Mailing List Recipient"
            newRow.Item(miPartyName) = mailinglistcaseparty.DisplayName

        Next

        ' Mailing list entries without a recipient

        caseList = CaseFile.CaseParties.Where(Function(xMail) xMail.PartyID = 0 AndAlso
                                                         xMail.CasePartyType = "MAIL").ToList

        ' caseList is a separate list made with ToList, so removing entries from CaseParties here
        ' does not change the sequence being looped over.
        For Each mailinglistcaseparty As cCaseParty In caseList
            CaseFile.CaseParties.Remove(mailinglistcaseparty)
        Next

    End Sub


#End Region

#End Region
End Class
