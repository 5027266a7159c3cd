' Handlers and helpers for a user control that lists a court case's parties. HandleMenuClick reads
' the request and parent objects stored in _LastContextMenuEventArgs and uses the clicked item's
' Name to pick an action. Most actions change the chosen cCaseParty or CaseObject and then call
' RefreshPartiesNow. Party-type changes can also be applied to related cases and then raise
' PartyTypeChanged. The other methods build pipe-separated lookup lists, set up the attorney/judge
' lookup editor, pick a division, and dispose that editor's temporary selected object when the
' editor goes away.
Imports Drarivan.ImagXpressSdk
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.FENRIZALib
Imports FENRIZA.Court.Windows.Utilities
Imports CourtGlobal

Partial Public Class ucCasePartiesGroup
    Inherits FENRIZAUserControl
#Disable Warning BC42105
#Disable Warning BC42106
#Disable Warning BC42353

#Enable Warning BC42353 ' Function '' can crash at run-time because it does not contain a 'Return' statement in all possible execution paths.
#Enable Warning BC42106
#Enable Warning BC42105

#Region "Event Handlers..."
    ''' <summary>
    ''' One handler serves every listed menu item and button. The item is chosen by comparing Name
    ''' strings. Actions read the row captured in _LastContextMenuEventArgs, where RequestObject is
    ''' the clicked item and ParentObject is its owner.
    ''' </summary>
    Protected Sub HandleMenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddJudge.Click, mnuAddPlaintiff.Click, mnuAddDefendant.Click, mnuAddVictim.Click,
     mnuAddBondDepositor.Click, mnuAddBondInsurance.Click, mnuAddOfficer.Click, mnuAddAttorney.Click, mnuEditParty.Click, mnuDeleteParty.Click,
     mnuEditRestitution.Click, mnuMakePrimary.Click, mnuSealParty.Click, mnuExpungeParty.Click, mnuConfidentialParty.Click, btnViewAttorneyInfo.Click,
     btnChangePartyType.Click, mnuChangeParty.Click, mnuAssignAttorney.Click, btnEditAttorneyInfo.Click
        ' If no context-menu arguments were captured, the click does nothing at all, including the
        ' assign-attorney and Tag-driven add steps below.
        If _LastContextMenuEventArgs IsNot Nothing Then
            Dim uSendingLabel As String = String.Empty
            Dim oMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Select Case oMenuItem.Name
                Case mnuEditRestitution.Name
                Case mnuMakePrimary.Name
                    ' When both RequestObject and ParentObject are case parties, the clicked row
                    ' is nested under a party and is made its primary attorney. Only a DEF or PLTF
                    ' parent stores the ID, and other parent types change nothing. This branch
                    ' does not call RefreshPartiesNow.
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty AndAlso TypeOf (_LastContextMenuEventArgs.ParentObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        Dim loParent As cCaseParty = CType(_LastContextMenuEventArgs.ParentObject, cCaseParty)
                        If loParent.CasePartyType = "DEF" Then
                            CaseObject.DefendantAttorneyID = loCP.PartyID
                        ElseIf loParent.CasePartyType = "PLTF" Then
                            CaseObject.PlaintiffAttorneyID = loCP.PartyID
                        End If
                    ElseIf TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        ' For a top-level party, a filing party becomes the case's first plaintiff
                        ' and a responding party becomes the first defendant. Every branch then
                        ' puts the party at sequence 1 and hands it, with its type, to the
                        ' collection so that type's sequence numbers are rebuilt.
                        If loCP.CasePartyTypeClass.FilingParty Then
                            CaseObject.FirstPlaintiffID = loCP.PartyID
                            loCP.PartySequence = 1
                            CaseParties.ResequencePartiesByCasePartyType(loCP, loCP.CasePartyType)
                        ElseIf loCP.CasePartyTypeClass.RespondingParty Then
                            CaseObject.FirstDefendantID = loCP.PartyID
                            loCP.PartySequence = 1
                            CaseParties.ResequencePartiesByCasePartyType(loCP, loCP.CasePartyType)
                        Else
                            loCP.PartySequence = 1
                            CaseParties.ResequencePartiesByCasePartyType(loCP, loCP.CasePartyType)
                        End If
                        ' The list is refreshed once after any of the three branches, so the new
                        ' ordering is shown.
                        RefreshPartiesNow()
                    End If
                Case mnuAddAttorney.Name
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        AddAttorney(loCP)
                    End If
                Case mnuChangeParty.Name
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        ' The party is passed twice, once typed and once as the raw request
                        ' object, matching the edit call below.
                        ChangeCaseParty(loCP, _LastContextMenuEventArgs.RequestObject)
                    End If
                Case mnuEditParty.Name
                    ' Editing targets the clicked party if it is one. Otherwise it falls back to
                    ' the parent party while still passing the clicked object as the second
                    ' argument.
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        EditCaseParty(loCP, _LastContextMenuEventArgs.RequestObject)
                    ElseIf TypeOf (_LastContextMenuEventArgs.ParentObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.ParentObject, cCaseParty)
                        EditCaseParty(loCP, _LastContextMenuEventArgs.RequestObject)
                    End If
                Case mnuDeleteParty.Name
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        RemoveCaseParty(loCP, False)
                    End If
                Case mnuSealParty.Name
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        ' Sealing asks for confirmation but unsealing does not. The party is
                        ' refreshed only when something changed.
                        If Not loCP.IsSealed Then
                            If MessageBox.Show("Are you sure you want to SEAL " & loCP.DisplayName & " ?",
                                               "Are you sure?",
                                               MessageBoxButtons.YesNo,
                                               MessageBoxIcon.Question) = DialogResult.Yes Then
                                loCP.Seal(Nothing)
                                RefreshPartiesNow()
                            End If
                        Else
                            loCP.UnSeal()
                            RefreshPartiesNow()
                        End If
                    End If
                Case mnuExpungeParty.Name
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        ' Expunging works like sealing: confirm before expunging, undo at once if
                        ' the party is already expunged.
                        If Not loCP.IsExpunged Then
                            If MessageBox.Show("Are you sure you want to EXPUNGE Party " & loCP.DisplayName & " ?",
                                               "Are you sure?",
                                               MessageBoxButtons.YesNo,
                                               MessageBoxIcon.Question) = DialogResult.Yes Then
                                loCP.Expunge(Nothing)
                                RefreshPartiesNow()
                            End If
                        Else
                            loCP.UnExpunge()
                            RefreshPartiesNow()
                        End If
                    End If
                Case mnuConfidentialParty.Name
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        ' Confidential flag follows the same toggle pattern: confirm only when
                        ' setting it, clear it straight away when already set.
                        If Not loCP.IsConfidential Then
                            If MessageBox.Show("Are you sure you want to set Party " & loCP.DisplayName & " as confidential?",
                                               "Are you sure?",
                                               MessageBoxButtons.YesNo,
                                               MessageBoxIcon.Question) = DialogResult.Yes Then
                                loCP.SetConfidential(Nothing)
                                RefreshPartiesNow()
                            End If
                        Else
                            loCP.UnSetConfidential()
                            RefreshPartiesNow()
                        End If
                    End If
                Case btnViewAttorneyInfo.Name
                    ' Only offered for nested rows, since both the clicked object and its parent
                    ' must be case parties. The Using block disposes the modal form, and with it
                    ' the detail control, once the dialog closes.
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty AndAlso TypeOf (_LastContextMenuEventArgs.ParentObject) Is cCaseParty Then
                        Dim loDefAtty As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        Using loGeneric As New frmGeneric()
                            loGeneric.Name = "frmDisplayAttorneyInfo"
                            loGeneric.Text = "Attorney " & loDefAtty.ProperName
                            Dim loUC As New ucCasePartiesDetail(loDefAtty)
                            loUC.Dock = DockStyle.Fill
                            loGeneric.MainContainer.Controls.Add(loUC)
                            loGeneric.ShowDialog()
                        End Using
                    End If
                Case btnEditAttorneyInfo.Name
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty AndAlso TypeOf (_LastContextMenuEventArgs.ParentObject) Is cCaseParty Then
                        Dim loCaseParty As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        ' The form's properties are set before LoadPartyInformation so it loads
                        ' with the case-party ID and type. The wait cursor is turned off so the
                        ' modal dialog does not look busy.
                        Using loFrm As New frmEditParty(loCaseParty.Party, CaseObject)
                            loFrm.ReadOnly = [ReadOnly]
                            loFrm.IsCaseParty = True
                            loFrm.CasePartyID = loCaseParty.CasePartyID
                            loFrm.PartyTypeCode = loCaseParty.CasePartyType
                            loFrm.LoadPartyInformation()
                            Application.UseWaitCursor = False
                            ' Changes are kept only when the dialog returns OK and this control is
                            ' not read-only. A read-only control discards any edits made in the
                            ' form.
                            If loFrm.ShowDialog() = DialogResult.OK AndAlso [ReadOnly] = False Then
                                loCaseParty.Party = loFrm.Party
                                loCaseParty.Party.Save()
                                ' A PropertyChanged named "PartyEdited" is raised on the case so
                                ' listeners on CaseObject can react to the saved party.
                                CaseObject.RaiseThePropertyChangedEvent(CaseObject, New ComponentModel.PropertyChangedEventArgs("PartyEdited"))
                            End If
                        End Using
                    End If
                ' Two modal steps. First a new type is picked, and Cancel or a blank choice leaves
                ' lsReturnCasePartyType empty so nothing changes. Then related cases holding the
                ' same party under the old type may be retyped.
                Case btnChangePartyType.Name
                    If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                        Dim loCP As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                        Dim lsReturnCasePartyType As String = String.Empty
                        Using loGeneric As New frmGeneric()
                            loGeneric.Name = "frmChangePartyType"
                            loGeneric.BackColor = Color.AliceBlue
                            Dim loUC As New ucChangePartyType(loCP)
                            loUC.Dock = DockStyle.Fill
                            loGeneric.MainContainer.Controls.Add(loUC)
                            loGeneric.Text = ""
                            If loGeneric.ShowDialog() = DialogResult.OK Then
                                If loUC.SelectedPartyType.Trim.Length > 0 Then
                                    lsReturnCasePartyType = loUC.SelectedPartyType
                                End If
                            End If
                        End Using
                        If lsReturnCasePartyType.Trim.Length > 0 Then
                            ' The old type is kept before overwriting because related cases are
                            ' matched on it, while the query below uses the new type.
                            Dim lsOldCasePartyType As String = loCP.CasePartyType
                            loCP.CasePartyType = lsReturnCasePartyType
                            Using loGeneric As New frmGeneric()
                                loGeneric.Name = "frmSelectRelatedCases"
                                loGeneric.Text = ""
                                loGeneric.BackColor = Color.AliceBlue
                                ' Single quotes in the type code are doubled so it stays inside
                                ' its string literal. The two placeholders are then replaced
                                ' textually with the numeric IDs, e.g. CaseID 42 and PartyID 7
                                ' give "... 42, 7, 'DEF'".
                                Dim lsSQL As String = "EXECUTE win_RelatedCasesContainingPartyAndPartyTypeExists_2_7 @CaseID, @PartyID, '" & loCP.CasePartyType.Replace("'", "''") & "'"
                                lsSQL = lsSQL.Replace("@CaseID", CaseObject.CaseID.ToString)
                                lsSQL = lsSQL.Replace("@PartyID", loCP.PartyID.ToString)
                                Dim loUC As New ucGenericSelection(lsSQL, "", "Select Related Cases To Change Party Type")
                                ' The select-all checkbox is moved 200 pixels right of its
                                ' designed position.
                                loUC.chkSelectAll.Location = New Point(loUC.chkSelectAll.Location.X + 200, loUC.chkSelectAll.Location.Y)
                                ' Data is filled before the dialog is shown so the row count check
                                ' below can skip the dialog when no related case matches.
                                loUC.FillData()
                                loUC.Dock = DockStyle.Fill
                                loGeneric.MainContainer.Controls.Add(loUC)
                                If loUC.Data.Tables.Count > 0 AndAlso loUC.Data.Tables(0).Rows.Count > 0 Then
                                    If loGeneric.ShowDialog() = DialogResult.OK Then
                                        Dim loIDs As New List(Of Integer)
                                        ' Only the rows the user selected are used. Their
                                        ' ChildCaseID values become the related cases to update.
                                        For Each dr As DataRowView In loUC.Selection
                                            loIDs.Add(CIntFromObj(dr("ChildCaseID")))
                                        Next
                                        Dim loCase As cCase = Nothing, loCaseParty As cCaseParty = Nothing
                                        For Each lnCaseID As Integer In loIDs
                                            ' Each related case is opened, its matching party
                                            ' retyped and saved, and the case closed in Finally
                                            ' even if the save throws. An exception still leaves
                                            ' the loop, so later cases are not processed.
                                            Try
                                                loCase = Globals.OpenGlobalCase(lnCaseID)
                                                ' FirstOrDefault returns Nothing when the case has
                                                ' no entry for this party under the old type, and
                                                ' such a case is left unchanged.
                                                loCaseParty = (From z As cCaseParty In loCase.CaseParties Where z.PartyID = loCP.PartyID AndAlso z.CasePartyType = lsOldCasePartyType).FirstOrDefault
                                                If loCaseParty IsNot Nothing Then
                                                    loCaseParty.CasePartyType = lsReturnCasePartyType
                                                    loCaseParty.Save()
                                                End If
                                            Finally
                                                If loCase IsNot Nothing Then
                                                    Globals.CloseGlobalCase(loCase, False)
                                                    loCase = Nothing
                                                End If
                                            End Try
                                        Next
                                    End If
                                End If
                            End Using
                            ' Raised whenever a new type was chosen, whether or not any related
                            ' cases were found or updated.
                            RaiseEvent PartyTypeChanged(Me, EventArgs.Empty)
                        End If
                    End If
            End Select
            ' Checked after the Select, by name. The clicked party is the attorney, and the user
            ' picks which party receives it.
            If oMenuItem.Name = mnuAssignAttorney.Name Then
                If TypeOf (_LastContextMenuEventArgs.RequestObject) Is cCaseParty Then
                    Dim loAttorney As cCaseParty = CType(_LastContextMenuEventArgs.RequestObject, cCaseParty)
                    Dim loCaseParties As New cCaseParties(Nothing, Nothing)
                    ' Only parties whose type, looked up in the global party-type list, has
                    ' AllowAttorney set are offered. A party whose type is missing from that list
                    ' is dropped by the join.
                    Dim loPartiesThatAllowAttorney = (From loCParty As cCaseParty In CaseParties
                                                      Join loCartType As cCasePartyType In Globals.CasePartyTypes
                                                      On loCParty.CasePartyType Equals loCartType.CasePartyType
                                                      Where loCartType.AllowAttorney = True
                                                      Select loCParty)
                    For Each loCaseParty As cCaseParty In loPartiesThatAllowAttorney
                        loCaseParties.Add(loCaseParty)
                    Next
                    ' A new collection is filled with the eligible parties so the selection form
                    ' lists only those.
                    Using loPartySelection As New frmSelectItem(loCaseParties, "Select Party", True)
                        If loPartySelection.ShowDialog() = DialogResult.OK Then
                            ' After adding the attorney, the case is reloaded and the parties are
                            ' redrawn through _parentControl rather than RefreshPartiesNow.
                            CType(loPartySelection.Selection, cCaseParty).AddAttorney(loAttorney)
                            _parentControl.CaseObject.Refresh()
                            _parentControl.RefreshParties()
                        End If
                    End Using
                End If
            End If
            ' Independent of the name checks, any clicked item with a Tag adds a party whose type
            ' code is the Tag text. An item matched above that also carries a Tag therefore does
            ' both.
            If oMenuItem.Tag IsNot Nothing Then
                Dim lsTag As String = StringUtils.GetString(oMenuItem.Tag, "")
                AddParty(lsTag)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Case-type party types are tried first and court-type ones only if that yields nothing. The
    ''' result is Nothing when neither defines the code, and empty collections are skipped.
    ''' </summary>
    Private Function GetCasePartyTypeByCasePartyTypeCode(casePartyTypeCode As String) As cCasePartyType
        Dim loTmpCasePartyType As cCasePartyType = Nothing
        If CaseObject.CaseType IsNot Nothing AndAlso CaseObject.CaseType.CasePartyTypes.Count > 0 Then
            loTmpCasePartyType = CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(casePartyTypeCode)
        End If
        If loTmpCasePartyType Is Nothing Then
            If CaseObject.CourtType IsNot Nothing AndAlso CaseObject.CourtType.CasePartyTypes.Count > 0 Then
                loTmpCasePartyType = CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(casePartyTypeCode)
            End If
        End If
        Return loTmpCasePartyType
    End Function

#End Region

#Region "Exposed Support Methods..."

#Enable Warning BC42105
#Enable Warning BC42106

    ''' <summary>
    ''' Returns the upper-cased descriptions of the CasePartySubType lookups joined with "|", e.g.
    ''' "MINOR|GUARDIAN". On an error the message is shown and whatever was built so far, possibly
    ''' an empty string, is returned.
    ''' </summary>
    Public Function GetComboList() As String
        Dim lsList As New Text.StringBuilder
        Try
            Using loLookups As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
                loLookups.LoadByLookupGroup("CasePartySubType")
                For Each loLookup As cLookup In loLookups
                    ' The separator goes before every entry except the first, so the result never
                    ' starts or ends with "|".
                    If lsList.ToString.Length = 0 Then
                        lsList.Append(loLookup.Description.ToUpper)
                    Else
                        lsList.Append("|")
                        lsList.Append(loLookup.Description.ToUpper)
                    End If
                Next
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return lsList.ToString
    End Function

    ''' <summary>
    ''' Same format as GetComboList but built from the WitnessType lookup group, with the same error
    ''' handling and partial result.
    ''' </summary>
    Public Function GetWitnessTypeComboList() As String
        Dim lsList As New Text.StringBuilder
        Try
            Using loLookups As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
                loLookups.LoadByLookupGroup("WitnessType")
                For Each loLookup As cLookup In loLookups
                    If lsList.ToString.Length = 0 Then
                        lsList.Append(loLookup.Description.ToUpper)
                    Else
                        lsList.Append("|")
                        lsList.Append(loLookup.Description.ToUpper)
                    End If
                Next loLookup
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return lsList.ToString
    End Function

    ''' <summary>
    ''' Sets up the lookup editor to look up by PartyCode and store PartyID, filtered to active
    ''' entries. A temporary case party is used as the selected object to seed the current value.
    ''' </summary>
    Private Sub InitializeAttorneyEditor()
        Dim loCaseParty As cCaseParty = CurrentCaseParty
        ttbCourtAttorneyAndJudgeEditor.Name = "ttbCourtAttorneyEditor"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAAllowF9Lookup = True
        ttbCourtAttorneyAndJudgeEditor.FENRIZAValueFieldName = "PartyID"
        Dim loTmpCaseParty As New cCaseParty(Nothing, Nothing)
        ttbCourtAttorneyAndJudgeEditor.FENRIZALookupDisplayField = "PartyCode"
        ttbCourtAttorneyAndJudgeEditor.FENRIZALookupValueField = "PartyID"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Field = "Active"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Value = "True"
        ' A judge row looks up judges and is seeded with its own PartyID. A type that allows
        ' attorneys looks up attorneys and is seeded with the first attorney's PartyID, if any.
        ' For other types neither list nor Tag is set here.
        If CurrentCaseParty.CasePartyType = "JDG" Then
            ttbCourtAttorneyAndJudgeEditor.Tag = "JDG"
            ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyJudges
            loTmpCaseParty.PartyID = CurrentCaseParty.PartyID
        ElseIf CasePartyType IsNot Nothing AndAlso CasePartyType.AllowAttorney = True Then
            ttbCourtAttorneyAndJudgeEditor.Tag = "ATT"
            ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyAttorneys
            If CurrentCaseParty.Attorneys.Count > 0 Then
                loTmpCaseParty.PartyID = CurrentCaseParty.Attorneys.Item(0).PartyID
            End If
        End If
        ' The temporary case party becomes the editor's selected object, and the editor's Disposed
        ' handler disposes it. Init runs last so it sees every setting made above.
        ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject = loTmpCaseParty
        ttbCourtAttorneyAndJudgeEditor.UseTextOnFlexGrid = False
        ttbCourtAttorneyAndJudgeEditor.Init()
    End Sub
    ''' <summary>
    ''' Picks a division through a lookup dialog. The source is the case judge's divisions when a
    ''' judge is set and has any, else the court type's, else the case type's. With no source no
    ''' dialog appears.
    ''' </summary>
    Private Sub SelectDivision()
        Using frm As New frmLookup("", Nothing)
            Dim loDivisions As cDivisions = Nothing
            If CaseObject.JudgeID > 0 AndAlso CaseObject.Judge IsNot Nothing AndAlso CType(CaseObject.Judge, cPartyJudge).Divisions.Count > 0 Then
                loDivisions = CType(CaseObject.Judge, cPartyJudge).Divisions
            ElseIf CaseObject.CourtType.Divisions.Count > 0 Then
                loDivisions = CaseObject.CourtType.Divisions
            ElseIf CaseObject.CaseType IsNot Nothing AndAlso CaseObject.CaseType.Divisions.Count > 0 Then
                loDivisions = CaseObject.CaseType.Divisions
            End If
            ' Two columns are added: a visible "Division" caption over DivisionName and a hidden
            ' DivisionID that serves as the returned value.
            If loDivisions IsNot Nothing Then
                frm.DataSource = loDivisions
                Dim loDescription As New FENRIZAColumnInfo("DivisionName")
                loDescription.Caption = "Division"
                loDescription.ShowOnSearch = False
                Dim loID As New FENRIZAColumnInfo("DivisionID")
                loID.ShowOnSearch = False
                loID.Hidden = True
                frm.LookupControl.GridColumns.Add(loDescription)
                frm.LookupControl.GridColumns.Add(loID)
                frm.LookupControl.ValueFieldName = "DivisionID"
                frm.LookupControl.ShowSearch = True
                ' Only OK changes CaseObject.DivisionID, and Cancel leaves the current division as
                ' it was.
                If frm.ShowDialog = DialogResult.OK Then
                    CaseObject.DivisionID = CIntFromObj(CType(frm.SelectedValue, Object))
                End If
            End If
        End Using
    End Sub
#Enable Warning BC42105
#End Region

#Region "Event Handlers..."

    ''' <summary>
    ''' Disposes the editor's selected object along with the editor, which covers the temporary case
    ''' party set in InitializeAttorneyEditor. DirectCast requires that object to implement
    ''' IDisposable.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_Disposed(sender As Object, e As EventArgs) Handles ttbCourtAttorneyAndJudgeEditor.Disposed
        If ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject IsNot Nothing Then
            DirectCast(ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject, IDisposable).Dispose()
        End If
    End Sub

    Private Sub ttbCourtAttorneyAndJudgeEditor_KeyDown(sender As Object, e As KeyEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.KeyDown
        ' Only the Escape key is acted on, and it calls FinishEditing with True. Other keys pass
        ' through untouched.
        If e.KeyData = Keys.Escape Then
            fg.FinishEditing(True)
        End If
    End Sub

#End Region
End Class
