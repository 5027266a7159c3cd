' Adds, changes, edits and removes the parties attached to the current case, and keeps the case's
' own party links (judge, first plaintiff and defendant, plaintiff and defendant attorneys) in
' step with the case-party records. Each action opens a modal search, edit or override form and
' writes the chosen party through the business objects. It then either updates the in-memory paged
' party lists or, when no pages exist, rebuilds the whole list with RefreshPartiesNow. Paging
' keeps parties grouped under sorted keys, and the grid is reloaded only when the changed page is
' the one last shown. Adding and removing set the shared _loading flag for their whole run and
' clear it in Finally blocks.
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win.UltraWinGrid

Partial Public Class ucCasePartiesGroup
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region "Class Level Variables"

#End Region

#Region "Private Methods"

#Region "Add New Party"

    ''' <summary>
    ''' Adds a party of the given type code. "ATT" goes to AddAttorney for the currently selected
    ''' party, and any other code goes through a search form. Non-judge codes create a new case
    ''' party and page it in, while "JDG" only reassigns the case's JudgeID and creates no case
    ''' party here.
    ''' </summary>
    Private Sub AddParty(psCasePartyTypeCode As String)
        Try

            _loading = True

            ' Attorneys are added only beneath a selected plaintiff or defendant; with any other
            ' selection this branch does nothing and shows no message.
            If psCasePartyTypeCode = "ATT" Then 'Adding an Attorney??
                If (CurrentCaseParty.CasePartyType = "PLTF") OrElse (CurrentCaseParty.CasePartyType = "DEF") Then
                    AddAttorney(CurrentCaseParty)
                End If
            Else

                ' Upper-cased so the limit lookup, the count and the "JDG" comparisons below all
                ' use the same form of the code.
                psCasePartyTypeCode = psCasePartyTypeCode.ToUpper()
                Dim max As Integer = CaseObject.CourtType.MaxForCasePartyType(psCasePartyTypeCode)
                ' A maximum of zero or less means no limit. Example: with a limit of 2 defendants
                ' and 2 already on the case, current >= max blocks the add. Judges are exempt
                ' because a judge selection replaces the assigned judge.
                If (max > 0) Then
                    Dim current As Integer = CaseObject.CaseParties.CountByPartyType(psCasePartyTypeCode)
                    If (current >= max) AndAlso (psCasePartyTypeCode <> "JDG") Then 'Don't prevent adding a judge.  The Judge is assigned TO the case.
                        MessageBox.Show("You cannot add any more " & CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(psCasePartyTypeCode).Description & "s to this case.  Limit for the court type is: " & CStr(CaseObject.CourtType.MaxForCasePartyType(psCasePartyTypeCode)), "Cannot Add Party", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If

                Using frm As New frmSearchParty("", psCasePartyTypeCode)
                    Dim loCasePartyType As cCasePartyType = Me.GetCasePartyTypeByCasePartyTypeCode(psCasePartyTypeCode)
                    frm.AllowPartyCodeSelection = False
                    ' A case that already has a judge gets a "Change" title, since choosing a
                    ' judge replaces the assigned one.
                    If (psCasePartyTypeCode = "JDG") AndAlso (CaseObject.JudgeID <> 0) Then
                        frm.Text = "Change " & If(Not loCasePartyType Is Nothing, loCasePartyType.Description, String.Empty)
                    Else
                        frm.Text = "Add New " & If(Not loCasePartyType Is Nothing, loCasePartyType.Description, String.Empty)
                    End If
                    If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        With CaseObject
                            If psCasePartyTypeCode <> "JDG" Then
                                Dim newCaseParty As cCaseParty = .CaseParties.CreateNew(psCasePartyTypeCode)
                                With newCaseParty
                                    .Party = frm.Party
                                    .PartyID = .PartyID
                                    ' A party newly created in the search form has PartyID 0, so
                                    ' it is saved first and the case party is then saved against a
                                    ' stored party.
                                    If .Party.PartyID = 0 Then
                                        .Party.Save()
                                    End If
                                    .CasePartyType = psCasePartyTypeCode
                                    .Save()
                                    ' The cached display name is what PlaceIntoPaging uses for the
                                    ' page key and for the sort order within a page.
                                    .MemoryDisplayName = .DisplayName
                                    PlaceIntoPaging(newCaseParty)
                                    If psCasePartyTypeCode = "JDG" Then
                                        CaseObject.JudgeID = .PartyID
                                        CaseObject.Save()
                                    End If
                                End With
                            Else

                                ' If CanAssignJudge rejects the pick, the reason from
                                ' JudgeRecusalReason is shown and the existing judge stays.
                                ' Otherwise the case is saved twice, first with JudgeID cleared
                                ' and then with the new judge, and the assignment counter check
                                ' runs before each save.
                                If CaseObject.CanAssignJudge(frm.Party.PartyID) Then
                                    CaseObject.JudgeID = 0
                                    CaseObject.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(CaseObject.JudgeID)
                                    CaseObject.Save()
                                    CaseObject.JudgeID = frm.Party.PartyID
                                    CaseObject.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(CaseObject.JudgeID)
                                    CaseObject.Save()
                                    'if they clicked the judge but we still do not have a division then select one...
                                    If CaseObject.DivisionID = 0 Then
                                        SelectDivision()
                                    End If
                                Else
                                    MessageBox.Show(CaseObject.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                                ' The selected party is passed to CloseGlobalParty whether or not
                                ' the judge was accepted.
                                CourtGlobal.Globals.CloseGlobalParty(frm.Party)
                            End If

                        End With

                        ' When no pages exist, nothing above updated the displayed list, so it is
                        ' rebuilt in full.
                        If Me.casePartiesPage.Count = 0 Then
                            RefreshPartiesNow()
                        End If
                    End If
                End Using

            End If

        Catch ex As Exception
            ' Errors, including ones raised while saving, are wrapped with the type code and case
            ' name and shown to the user rather than rethrown.
            Dim appEx As New ApplicationException("Error Trying to Add Case Party Type """ & StringUtils.GetString(psCasePartyTypeCode, "") & " to the case " & FENRIZALib.Conversion.GetObjectName(CaseObject) & ": " & ex.Message, ex)
            CourtGlobal.ShowError(appEx, "")
        Finally
            _loading = False
        End Try

    End Sub

#End Region

#Region "Case Paging"
    ''' <summary>
    ''' Inserts a case party into the in-memory paged lists without rebuilding them. It does nothing
    ''' when no pages exist, which is why callers refresh fully in that case. The page key is the
    ''' first two characters of the display name written twice, so "Smith" gives "Sm-Sm". A party
    ''' whose key already exists is appended to the end of that page without re-sorting.
    ''' </summary>
    Public Sub PlaceIntoPaging(cp As cCaseParty)
        If Me.casePartiesPage.Count > 0 Then
            cp.MemoryDisplayName = cp.DisplayName
            Dim reFetchKey As String = String.Empty
            Dim pageKey As String = String.Format("{0}-{1}", cp.MemoryDisplayName.Substring(0, 2), cp.MemoryDisplayName.Substring(0, 2))
            If Me.casePartiesPage.ContainsKey(pageKey) Then
                Me.casePartiesPage.Item(pageKey).Add(cp)
                reFetchKey = pageKey
            Else
                ' The new key is added only to find where it sorts among the existing page keys
                ' and is removed again below. The party itself goes into the page whose key sorts
                ' just before it, or at the top of the first page when no key sorts before it.
                Me.casePartiesPage.Add(pageKey, New List(Of cCaseParty))
                ' Example: with pages "Ab-Ad" and "Ma-Mz", "Sm-Sm" sorts to index 2, so the party
                ' joins "Ma-Mz". A key at index 0 sends the party to the original first page, now
                ' at index 1, which exists because at least one page was already present.
                Dim subscriptKey As Integer = Me.casePartiesPage.IndexOfKey(pageKey)
                If subscriptKey = 0 Then
                    Me.casePartiesPage.Item(Me.casePartiesPage.Keys(1)).Insert(0, cp)
                    reFetchKey = Me.casePartiesPage.Keys(1)
                Else
                    Me.casePartiesPage.Item(Me.casePartiesPage.Keys(subscriptKey - 1)).Add(cp)
                    ' The target page is re-sorted by display name after the append so the new
                    ' party lands in order.
                    Me.casePartiesPage.Item(Me.casePartiesPage.Keys(subscriptKey - 1)) = Me.casePartiesPage.Item(Me.casePartiesPage.Keys(subscriptKey - 1)).OrderBy(Function(x) x.MemoryDisplayName).ToList
                    reFetchKey = Me.casePartiesPage.Keys(subscriptKey - 1)
                End If
                Me.casePartiesPage.Remove(pageKey)

            End If
            ' The grid is reloaded only when the changed page is the one last loaded; other pages
            ' show the party when next opened.
            If Me._lastKey = reFetchKey Then
                Me.LoadFG(reFetchKey)
            End If
        End If
    End Sub

#End Region

#Region "Change Party"

    ''' <summary>
    ''' Swaps the party behind an existing case party after confirmation, keeping the case-party
    ''' record and its type. If the case party is first in sequence, the case's first plaintiff or
    ''' first defendant ID moves to the new party. The case is then saved and the whole list
    ''' refreshed.
    ''' </summary>
    Private Sub ChangeCaseParty(ByVal pcCaseParty As cCaseParty, ByVal pSubItem As FENRIZABaseClassItem)

        Try
            Dim lnID As Integer = 0

            If MessageBox.Show("Are you sure you want to change the party for the selected case party?", "Change Party?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                lnID = pcCaseParty.PartyID
                Using frmSearch As New frmSearchParty(True)
                    frmSearch.SelectType = SelectType.Single
                    frmSearch.ShowMerge = False
                    frmSearch.ShowAddButton = True
                    If frmSearch.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        pcCaseParty.Party = frmSearch.Party
                        pcCaseParty.MemoryDisplayName = pcCaseParty.DisplayName
                        pcCaseParty.Save()
                        ' PartySequence 1 marks the lead party of its type. The type is compared
                        ' with the court type's configured plaintiff and defendant codes rather
                        ' than literal strings.
                        If pcCaseParty.PartySequence = 1 Then
                            'then determine and update the appropriate defendant/plaintiff designation
                            If pcCaseParty.CasePartyType = CaseObject.CourtType.CasePartyTypePLTF Then
                                CaseObject.FirstPlaintiffID = pcCaseParty.PartyID
                            ElseIf pcCaseParty.CasePartyType = CaseObject.CourtType.CasePartyTypeDEF Then
                                CaseObject.FirstDefendantID = pcCaseParty.PartyID
                            End If
                        End If
                        CaseObject.Save()
                        RefreshPartiesNow()
                    End If
                End Using

            End If

        Catch ex As Exception
            Dim appEx As New ApplicationException("Error Trying to Change Case Party: " & FENRIZALib.Conversion.GetObjectName(pcCaseParty) & " with subitem " & FENRIZALib.Conversion.GetObjectName(pSubItem) & " in the case " & FENRIZALib.Conversion.GetObjectName(CaseObject) & ": " & ex.Message, ex)
            CourtGlobal.ShowError(appEx, "")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the party edit form for a case party, optionally preselecting a sub-record. After OK
    ''' it saves the party, updates the judge link when needed, refreshes and reselects the party,
    ''' and raises a "PartyEdited" property change on the case.
    ''' </summary>
    Public Sub EditCaseParty(pcCaseParty As cCaseParty, pSubItem As FENRIZABaseClassItem)
        Try
            'if the party that the user clicked is an administrative party only the administrator should be able to change it.
            If pcCaseParty.Party IsNot Nothing Then
                ' Parties with a non-empty primary party type are treated as administrative. They
                ' can be edited only with the EditCaseParty_ right for that type or with update
                ' rights on Admin_tblParty.
                If Not pcCaseParty.Party.PrimaryPartyType = String.Empty AndAlso Not CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseParty_" & pcCaseParty.Party.PrimaryPartyType) AndAlso Not CourtGlobal.CurrentUser.Rights.CanUpdate("Admin_tblParty") Then
                    MessageBox.Show("Edits for admin party types must be performed through the party admin screen." _
                                  & vbNewLine & "Please contact a system administrator to perform the edits required for this party.", "Cannot Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                'also if this is the default plaintiff prevent the user from editing, unless given rights to do so.
                If pcCaseParty.PartyID = CaseObject.CourtType.DefaultPlaintiffPartyID AndAlso Not CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseParty_DefaultPlaintiff") AndAlso Not CourtGlobal.CurrentUser.Rights.CanUpdate("Admin_tblParty") Then
                    MessageBox.Show("Edits for default plaintiff  " & pcCaseParty.Party.DisplayName & " must be performed through the party admin screen." _
                                  & vbNewLine & "Please contact a system administrator to perform the edits required for this party.", "Cannot Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
            ' The wait cursor covers building and loading the form and is cleared before the
            ' dialog is shown.
            Application.UseWaitCursor = True
            Using frmEditParty As New frmEditParty(pcCaseParty.PartyToEdit, CaseObject)
                ' In read-only mode the form still opens, but nothing is saved after OK.
                frmEditParty.ReadOnly = [ReadOnly]

                frmEditParty.IsCaseParty = True
                frmEditParty.CasePartyID = pcCaseParty.CasePartyID
                frmEditParty.PartyTypeCode = pcCaseParty.CasePartyType
                frmEditParty.LoadPartyInformation()
                Application.UseWaitCursor = False
                ' pSubItem selects the matching table row inside the form, so the user lands on
                ' the item that was clicked.
                If pSubItem IsNot Nothing Then frmEditParty.SelectByTableNameIDField(pSubItem.GetTableName, pSubItem.ID, "")
                If frmEditParty.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    If Not [ReadOnly] Then
                        ' The edited party is copied back only when the form returned the same
                        ' party; if its PartyID differs, the case party is left as it was.
                        If pcCaseParty.PartyID = frmEditParty.Party.PartyID Then
                            pcCaseParty.Party = frmEditParty.Party
                            pcCaseParty.Party.Save()
                        End If
                        ' Setting JudgeID again keeps the case's judge link pointing at this party
                        ' after its edit.
                        If pcCaseParty.CasePartyType = "JDG" Then
                            CaseObject.JudgeID = pcCaseParty.PartyID
                            CaseObject.Save()
                        End If
                        RefreshPartiesNow()
                        CurrentCaseParty = Nothing ' may not be necessary
                        ' Reassigns the selection after the refresh has rebuilt the list.
                        CurrentCaseParty = pcCaseParty
                        CaseObject.RaiseThePropertyChangedEvent(CaseObject, New ComponentModel.PropertyChangedEventArgs("PartyEdited"))
                    End If
                End If
            End Using

        Catch ex As Exception
            Dim appEx As New ApplicationException("Error Trying to Edit Case Party: " & FENRIZALib.Conversion.GetObjectName(pcCaseParty) & " with subitem " & FENRIZALib.Conversion.GetObjectName(pSubItem) & " in the case " & FENRIZALib.Conversion.GetObjectName(CaseObject) & ": " & ex.Message, ex)
            CourtGlobal.ShowError(appEx, "")
        End Try
    End Sub

#End Region

#Region "Remove Case Party"

    ''' <summary>
    ''' Removes a case party after a confirmation that defaults to No. It then removes the party's
    ''' child case parties, such as attorneys, by calling itself with recursiveCall set, which skips
    ''' the confirmation. Lead plaintiffs and defendants get extra handling so the case's first
    ''' party IDs follow the removal.
    ''' </summary>
    Private Sub RemoveCaseParty(pcCaseParty As cCaseParty, Optional ByVal recursiveCall As Boolean = False)
        If Me.ReadOnly Then Exit Sub
        ' Read-only mode and a null party end the call before _loading is set or any child is
        ' collected.
        If pcCaseParty Is Nothing Then Exit Sub
        Dim childCaseParties As New List(Of cCaseParty)
        Try
            _loading = True

            Dim lcCasePartyType As cCasePartyType = Me.GetCasePartyTypeByCasePartyTypeCode(pcCaseParty.CasePartyType)
            If Not recursiveCall Then
                ' Answering No exits before children are collected, so the Finally loop finds an
                ' empty list and removes nothing.
                If MessageBox.Show("Are you sure you want to remove the party " & Chr(34) & pcCaseParty.DisplayName & Chr(34) & " from this case?", "Confirm Removal of " & If(Not lcCasePartyType Is Nothing, lcCasePartyType.Description, String.Empty), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            'add children to list before attempting any removal...
            For Each cparty In CaseObject.CaseParties
                ' Children are matched by ParentCasePartyID against the parent's ID and held in a
                ' local list, which the Finally block works through even if removing the parent
                ' throws.
                If cparty.ParentCasePartyID = pcCaseParty.ID Then
                    childCaseParties.Add(cparty)
                End If
            Next

            ' For judges and attorneys, the matching case field is cleared and saved before the
            ' delete, so the case no longer points at the removed party.
            If pcCaseParty.CasePartyType = "JDG" Then
                CaseObject.JudgeID = 0
                CaseObject.Save()
                pcCaseParty.Delete(True)
                If Me.casePartiesPage.Count = 0 Then
                    RefreshPartiesNow()
                End If
                Me.Refresh()
            ElseIf pcCaseParty.CasePartyType = "ATT" Then
                ' An attorney that matches neither case attorney ID is simply deleted.
                If pcCaseParty.PartyID = CaseObject.DefendantAttorneyID Then
                    CaseObject.DefendantAttorneyID = 0
                    CaseObject.Save()
                ElseIf pcCaseParty.PartyID = CaseObject.PlaintiffAttorneyID Then
                    CaseObject.PlaintiffAttorneyID = 0
                    CaseObject.Save()
                End If
                pcCaseParty.Delete(True)
                If Me.casePartiesPage.Count = 0 Then
                    RefreshPartiesNow()
                End If
                Me.Refresh()
            Else
                If pcCaseParty.PartyID = CaseObject.FirstDefendantID Then
                    ' When the court type allows just one defendant, removing it needs the
                    ' override form; cancelling that form leaves the party in place.
                    If CaseObject.CourtType.MaxDefendantCount = 1 Then
                        Using frm As New frmOverride(CaseObject.ToBaseItem(), "Remove defendant from case")
                            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                pcCaseParty.Delete(True)
                                CaseObject.FirstDefendantID = 0
                                'now save the case since this will remove the case party from the collections...
                                CaseObject.Save()
                                If Me.casePartiesPage.Count = 0 Then
                                    RefreshPartiesNow()
                                End If
                                Me.RemoveFromPaging(pcCaseParty)
                                Me.Refresh()
                            End If
                        End Using
                    Else
                        ' The count is taken before the delete, so a count of 2 or more means
                        ' another defendant can become first through GetByCasePartyType("DEF").
                        ' With only this one, FirstDefendantID becomes 0.
                        Dim iCount As Integer = CaseObject.CaseParties.CountByPartyType("DEF")
                        If iCount > 1 Then
                            pcCaseParty.Delete(True)
                            CaseObject.FirstDefendantID = CaseObject.CaseParties.GetByCasePartyType("DEF").PartyID
                            If Me.casePartiesPage.Count = 0 Then
                                RefreshPartiesNow()
                            End If
                            Me.RemoveFromPaging(pcCaseParty)
                            Me.Refresh()
                        Else
                            pcCaseParty.Delete(True)
                            CaseObject.FirstDefendantID = 0
                            If Me.casePartiesPage.Count = 0 Then
                                RefreshPartiesNow()
                            End If
                            Me.RemoveFromPaging(pcCaseParty)
                            Me.Refresh()
                        End If
                    End If
                ElseIf pcCaseParty.PartyID = CaseObject.FirstPlaintiffID Then
                    ' Same rules as for the first defendant, applied to the first plaintiff and
                    ' MaxPlaintiffCount.
                    If CaseObject.CourtType.MaxPlaintiffCount = 1 Then
                        Using frm As New frmOverride(CaseObject.ToBaseItem(), "Remove plaintiff from case")
                            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                pcCaseParty.Delete(True)
                                CaseObject.FirstPlaintiffID = 0
                                'now save the case since this will remove the case party from the collections...
                                CaseObject.Save()
                                If Me.casePartiesPage.Count = 0 Then
                                    RefreshPartiesNow()
                                End If
                                Me.RemoveFromPaging(pcCaseParty)
                                Me.Refresh()
                            End If
                        End Using
                    Else
                        Dim iCount As Integer = CaseObject.CaseParties.CountByPartyType("PLTF")
                        If iCount > 1 Then
                            pcCaseParty.Delete(True)
                            CaseObject.FirstPlaintiffID = CaseObject.CaseParties.GetByCasePartyType("PLTF").PartyID
                            If Me.casePartiesPage.Count = 0 Then
                                RefreshPartiesNow()
                            End If
                            Me.RemoveFromPaging(pcCaseParty)
                            Me.Refresh()
                        Else
                            pcCaseParty.Delete(True)
                            CaseObject.FirstPlaintiffID = 0
                            If Me.casePartiesPage.Count = 0 Then
                                RefreshPartiesNow()
                            End If
                            Me.RemoveFromPaging(pcCaseParty)
                            Me.Refresh()
                        End If
                    End If
                Else
                    'else we just remove it.
                    pcCaseParty.Delete(True)
                    If Me.casePartiesPage.Count = 0 Then
                        RefreshPartiesNow()
                    End If
                    Me.Refresh()
                End If
            End If

        Catch ex As Exception
            Dim appEx As New ApplicationException("Error Trying to Remove the Case Party: " & FENRIZALib.Conversion.GetObjectName(pcCaseParty) & " in the case " & FENRIZALib.Conversion.GetObjectName(CaseObject) & ": " & ex.Message, ex)
            CourtGlobal.ShowError(appEx, "")
        Finally
            ' Collected children are removed here whether the parent's removal succeeded, threw,
            ' or was cancelled at the override form.
            For Each cp1 As cCaseParty In childCaseParties
                RemoveCaseParty(cp1, True)
            Next
            ' Each recursive call also clears _loading in its own Finally; the parent clears it
            ' again here.
            _loading = False
        End Try

    End Sub

    ''' <summary>
    ''' Removes the case party from each page list that holds it. When such a page is the one last
    ''' shown, the grid is reloaded and the scan stops; otherwise the scan goes on to later pages.
    ''' </summary>
    Public Sub RemoveFromPaging(cp As cCaseParty)
        'must confirm that the case party to remove is within the list because of the giant's
        'deft use of the listview property of the flexgrid.
        If Me.casePartiesPage.Count > 0 Then
            For x As Integer = 0 To Me.casePartiesPage.Keys.Count - 1
                If Me.casePartiesPage.Item(Me.casePartiesPage.Keys(x)).Contains(cp) Then
                    Me.casePartiesPage.Item(Me.casePartiesPage.Keys(x)).Remove(cp)
                    If _lastKey = Me.casePartiesPage.Keys(x) Then
                        Me.LoadFG(Me.casePartiesPage.Keys(x))
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub

#End Region

#Region "Check Case Party Limits"
    ''' <summary>
    ''' Determine if the case can have one more party of the indicated case party type as defined by the case's court type.
    ''' </summary>
    ''' <param name="psPartyTypeCode">Code for the case party type to be evaluated</param>
    ''' <returns>True if the maximum number of parties has not yet been reached or is not defined; else False and user is notified that the
    ''' maximum number has been reached.</returns>
    Private Function CasePartyTypeCountOk(ByVal psPartyTypeCode As String) As Boolean
        ' blnOK starts True, so type codes other than JDG, PLTF and DEF count as allowed, and so
        ' does any exception raised before a limit is found. Example: MaxPlaintiffCount 2 with 2
        ' plaintiffs gives 3 > 2 and returns False, while a maximum of 0 means no limit.
        Dim blnOK As Boolean = True
        ' The @PartyType placeholder is replaced with the type's plural label only when a limit is
        ' hit.
        Dim lsMaxMessage As String = "Unable to add because the number of @PartyType exceeds the maximum allowed for the case!"
        Try
            Select Case psPartyTypeCode
                Case "JDG" ' Judge
                    ' Judges have a fixed limit of one whatever the court type, so any existing
                    ' judge fails this check.
                    If CaseObject.CaseParties.JudgeCount + 1 > 1 Then
                        lsMaxMessage = lsMaxMessage.Replace("@PartyType", "Judge(s)")
                        blnOK = False
                    End If
                Case "PLTF" ' Plaintiff
                    If (CaseObject.CourtType.MaxPlaintiffCount <> 0) Then
                        If (CaseObject.CaseParties.PlaintiffCount + 1 > CaseObject.CourtType.MaxPlaintiffCount) Then
                            lsMaxMessage = lsMaxMessage.Replace("@PartyType", "Plaintiff(s)")
                            blnOK = False
                        End If
                    End If
                Case "DEF" 'Defendant
                    If (CaseObject.CourtType.MaxDefendantCount <> 0) AndAlso CaseObject.CaseParties.DefendantCount + 1 > CaseObject.CourtType.MaxDefendantCount Then
                        lsMaxMessage = lsMaxMessage.Replace("@PartyType", "Defendant(s)")
                        blnOK = False
                    End If
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            ' The warning is shown from Finally, so it appears once for whichever branch set blnOK
            ' to False.
            If Not blnOK Then
                MessageBox.Show(lsMaxMessage, "Court", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
        Return blnOK
    End Function

#End Region

    ''' <summary>
    ''' Adds an attorney case party under a plaintiff or defendant chosen through an attorney
    ''' search, and rejects a party already on the case as an attorney. The first attorney on each
    ''' side also fills the case's defendant or plaintiff attorney ID. The parent fills the first
    ''' defendant or plaintiff ID if that is still 0.
    ''' </summary>
    Public Sub AddAttorney(pcParentCaseParty As cCaseParty)

        If pcParentCaseParty.CasePartyType <> "DEF" AndAlso pcParentCaseParty.CasePartyType <> "PLTF" Then
            MessageBox.Show("Cannot add an attorney to " & pcParentCaseParty.ToString & ".   Not a Plaintiff or Defendant.", "Cannot Add Attorney", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Using frmSearchParties As New frmSearchParty("", "ATT")
            frmSearchParties.Text = "Add Attorney for " & pcParentCaseParty.ToString

            If frmSearchParties.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The duplicate check covers the whole case, so the same attorney cannot be added
                ' under a second party.
                If CaseObject.CaseParties.ContainsPartyIDCasePartyType(frmSearchParties.Party.PartyID, "ATT") Then
                    MessageBox.Show(String.Format("{0} has already been added as a {1} on this case.", CaseObject.CaseParties.GetByPartyID(frmSearchParties.Party.PartyID).DisplayName, "ATT"), (String.Format("Cannot Add Duplicate {0}", "ATT")), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else

                    Dim attorneyCaseParty As New cCaseParty(CourtGlobal.Database, CourtGlobal.Globals)

                    'auto create this case party since we cannot select it currently in this screen.
                    With attorneyCaseParty
                        .CasePartyType = "ATT"
                        .ParentCasePartyID = pcParentCaseParty.CasePartyID
                        .Party = frmSearchParties.Party
                        With frmSearchParties.Party
                            ' The party's primary sub type is copied only when it exists as a code
                            ' in the "CasePartySubType" lookup group.
                            If .PrimaryPartySubType.Trim.Length > 0 Then
                                If CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(.PrimaryPartySubType, "CasePartySubType") IsNot Nothing Then
                                    attorneyCaseParty.CasePartySubType = frmSearchParties.Party.PrimaryPartySubType
                                End If
                            End If
                        End With
                        .CaseID = CaseObject.CaseID
                    End With
                    ' These assignments run after the With block and replace its type and parent
                    ' values, so the saved record uses the form's PartyTypeCode and the parent's
                    ' ID.
                    attorneyCaseParty.CasePartyType = frmSearchParties.PartyTypeCode
                    attorneyCaseParty.ParentCasePartyID = pcParentCaseParty.ID
                    attorneyCaseParty.Save()
                    CaseObject.CaseParties.Add(attorneyCaseParty)
                    If pcParentCaseParty.CasePartyType = "DEF" AndAlso (CaseObject.FirstDefendantID = 0) Then
                        CaseObject.FirstDefendantID = pcParentCaseParty.PartyID
                    ElseIf pcParentCaseParty.CasePartyType = "PLTF" AndAlso CaseObject.FirstPlaintiffID = 0 Then
                        CaseObject.FirstPlaintiffID = pcParentCaseParty.PartyID
                    End If
                    ' Only an empty case attorney field is filled, so later attorneys on the same
                    ' side leave it unchanged.
                    If pcParentCaseParty.CasePartyType = "DEF" AndAlso CaseObject.DefendantAttorneyID = 0 Then
                        CaseObject.DefendantAttorneyID = attorneyCaseParty.PartyID
                    End If
                    If pcParentCaseParty.CasePartyType = "PLTF" AndAlso CaseObject.PlaintiffAttorneyID = 0 Then
                        CaseObject.PlaintiffAttorneyID = attorneyCaseParty.PartyID
                    End If
                    ' The full refresh rebuilds the list rather than paging the new attorney in.
                    RefreshPartiesNow()
                End If
            End If
        End Using
    End Sub

#End Region

End Class
