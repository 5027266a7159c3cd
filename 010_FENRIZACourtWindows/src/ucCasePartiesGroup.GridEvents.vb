' Handles editing, keyboard and mouse input for a grid of case parties, where column 0 holds the
' party's name and column 5 holds either a witness type or the party's attorney. fg_StartEdit
' picks the editor for a cell, often the shared ttbCourtAttorneyAndJudgeEditor lookup.
' fg_AfterEdit turns the committed value into a party ID or lookup code, writes it into
' CaseObject, CaseParties and CurrentCaseParty, saves, and finishes with RefreshPartiesNow. The
' key and mouse handlers do nothing while ReadOnly is set. Otherwise they turn shortcuts and
' clicks into context-menu, edit, add and delete requests for CurrentCaseParty, or start a lookup
' through the same shared editor.
Imports FENRIZA.Court.Business
Imports FENRIZA.Places.Business
Imports FENRIZA.CourtWin.cCourtViewBase
Imports FENRIZA.DradaNo.Events
Imports FENRIZA
Imports System.ComponentModel
Imports System.Drawing
Imports FENRIZA.DradaNo
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo.Framework
Imports FENRIZA.Court.CourtControls.FENRIZACourtTranslatedTextBox
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Windows.netSql.DataAccess.DataAccessObjects
Imports FENRIZALib.Conversion

Partial Public Class ucCasePartiesGroup
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region " Events "

#End Region
#Region " Private variables "

#End Region 'private variables

#Region " Private Methods "

#Region " Grid Events "

    ''' <summary>
    ''' Decides for each column whether editing may start and which editor it uses. Only columns 0
    ''' and 5 can be edited, and every other column cancels the edit.
    ''' </summary>
    Private Sub fg_StartEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit

        Select Case e.Col
            Case 0
                Dim strDefaultCasePartyType As String = ""

                ' A row with no Party yet defaults to "ATT", so a blank row can still be filled
                ' through the attorney/judge lookup.
                If CurrentCaseParty.Party Is Nothing Then
                    strDefaultCasePartyType = "ATT"
                Else
                    strDefaultCasePartyType = CurrentCaseParty.Party.PrimaryPartyType
                End If

                ' Only attorney and judge rows get the lookup editor in the name column. Any other
                ' primary party type, such as "PLTF", cancels, so those names cannot be typed over
                ' in the grid.
                If strDefaultCasePartyType = "ATT" OrElse strDefaultCasePartyType = "JDG" Then
                    InitializeAttorneyEditor()
                    fg.Editor = ttbCourtAttorneyAndJudgeEditor
                Else
                    'disable editing
                    e.Cancel = True
                End If
            Case 5
                ' Column 5 follows the group's CasePartyType. Witnesses get a combo list of
                ' witness types, and every other type gets the attorney lookup editor. When
                ' CasePartyType is Nothing, no editor is assigned and the edit is not cancelled.
                If Not CasePartyType Is Nothing Then
                    If CasePartyType.CasePartyType = "WIT" Then
                        fg.Cols(5).ComboList = GetWitnessTypeComboList()
                    Else
                        InitializeAttorneyEditor()
                        fg.Editor = ttbCourtAttorneyAndJudgeEditor
                    End If
                End If
            Case Else
                e.Cancel = True
        End Select

        Exit Sub

    End Sub

    ''' <summary>
    ''' Reads the committed cell as text. For column 0 that text is a party ID. For column 5 it is a
    ''' witness-type description, or the party ID is taken from the lookup editor. Every path that
    ''' does not exit early ends with RefreshPartiesNow.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        Dim strTemp As String = Convert.ToString(fg.Rows(e.Row)(e.Col))
        Dim intPartyID As Integer
        Select Case e.Col
            Case 0
                intPartyID = CIntFromObj(strTemp)
                ' Choosing the party already on the row, or a value that converts to 0, restores
                ' the display name and changes no data.
                If intPartyID = Me.CurrentCaseParty.PartyID OrElse intPartyID = 0 Then
                    e.Cancel = True
                    fg.Rows(e.Row)(e.Col) = Me.CurrentCaseParty.DisplayName
                    Exit Sub
                ElseIf intPartyID > 0 AndAlso Me.CaseParties.ContainsPartyIDCasePartyType(intPartyID, Me.CurrentCaseParty.CasePartyType) = True Then
                    MessageBox.Show(String.Format("{0} has already been added as a {1} on this case.",
                                                  Me.CaseParties.GetByPartyID(intPartyID).DisplayName, Me.CurrentCaseParty.CasePartyType),
                                    String.Format("Cannot Add Duplicate {0}", Me.CurrentCaseParty.CasePartyType),
                                    MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    fg.Rows(fg.Row)(0) = Me.CurrentCaseParty.DisplayName
                    Exit Sub
                End If

                ' A new attorney row (PartyID still 0) has no case role yet, so its parent's type
                ' decides whether the case's plaintiff or defendant attorney is set. A parent of
                ' any other type leaves the case fields alone.
                If Me.CurrentCaseParty.PartyID = 0 AndAlso Me.CurrentCaseParty.CasePartyType = "ATT" Then
                    Dim strCasePartyType As String = Me.CaseParties.GetByCasePartyID(Me.CurrentCaseParty.ParentCasePartyID).CasePartyType
                    Select Case strCasePartyType
                        Case "PLTF"
                            'attorney purpose
                            Me.CaseObject.PlaintiffAttorneyID = intPartyID
                        Case "DEF"
                            Me.CaseObject.DefendantAttorneyID = intPartyID
                    End Select
                Else
                    ' Compares the old PartyID against the case's role fields in this order, and
                    ' only the first match changes. If the old party is both the judge and the
                    ' first defendant, only JudgeID is replaced.
                    Select Case Me.CurrentCaseParty.PartyID
                        Case Me.CaseObject.JudgeID
                            ' A judge change must pass CanAssignJudge. On refusal,
                            ' JudgeRecusalReason is shown, the cell is restored and nothing is
                            ' saved.
                            If Me.CaseObject.CanAssignJudge(intPartyID) Then
                                Me.CaseObject.JudgeID = intPartyID
                                Me.CaseObject.Save()
                                ' Once a judge is set, a case that has no division yet (DivisionID
                                ' 0) goes on to division selection.
                                If Me.CaseObject.DivisionID = 0 Then SelectDivision()
                            Else
                                MessageBox.Show(Me.CaseObject.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                fg.Rows(e.Row)(e.Col) = Me.CurrentCaseParty.DisplayName
                                Exit Sub
                            End If
                        Case Me.CaseObject.FirstDefendantID
                            Me.CaseObject.FirstDefendantID = intPartyID
                            Me.CaseObject.Save()
                        Case Me.CaseObject.FirstPlaintiffID
                            Me.CaseObject.FirstPlaintiffID = intPartyID
                            Me.CaseObject.Save()
                        Case Me.CaseObject.DefendantAttorneyID
                            Me.CaseObject.DefendantAttorneyID = intPartyID
                            Me.CaseObject.Save()
                        Case Me.CaseObject.PlaintiffAttorneyID
                            Me.CaseObject.PlaintiffAttorneyID = intPartyID
                            Me.CaseObject.Save()
                    End Select
                    ' Updates the collection's entry and points CurrentCaseParty at that same
                    ' instance, so the later steps and the displayed name use the updated object.
                    If Me.CaseParties.Contains(Me.CurrentCaseParty.CasePartyID) Then
                        Me.CaseParties(Me.CurrentCaseParty.CasePartyID).PartyID = intPartyID
                        Me.CurrentCaseParty = Me.CaseParties(Me.CurrentCaseParty.CasePartyID)
                    End If
                    ' A top-level party that is not yet in the collection is added, so it is kept
                    ' when the list refreshes.
                    If Me.CurrentCaseParty.ParentCaseParties Is Nothing AndAlso Me.CaseParties.Contains(Me.CurrentCaseParty.ID) = False Then
                        Me.CaseParties.Add(Me.CurrentCaseParty)
                    End If
                    ' The editor leaves the raw ID in the cell. Writing DisplayName and forcing
                    ' Invalidate and Update shows the readable name at once.
                    fg.Rows(e.Row)(e.Col) = Me.CurrentCaseParty.DisplayName
                    fg.Invalidate(e.Row, e.Col)
                    fg.Update()

                    ' For an attorney row, the case-level plaintiff or defendant attorney is
                    ' filled only when the current value is not found among the case parties. An
                    ' existing valid assignment is therefore never overwritten here.
                    If Me.CurrentCaseParty.CasePartyType = "ATT" Then
                        Dim cpTemp As cCaseParty = Me.CaseParties.GetByCasePartyID(Me.CurrentCaseParty.ParentCasePartyID)
                        Select Case cpTemp.CasePartyType
                            Case "PLTF"
                                'attorney purpose
                                If Me.CaseParties.GetByPartyID(Me.CaseObject.PlaintiffAttorneyID) Is Nothing Then
                                    Me.CaseObject.PlaintiffAttorneyID = Me.CurrentCaseParty.PartyID
                                    Me.CaseObject.Save()
                                End If
                            Case "DEF"
                                If Me.CaseParties.GetByPartyID(Me.CaseObject.DefendantAttorneyID) Is Nothing Then
                                    Me.CaseObject.DefendantAttorneyID = Me.CurrentCaseParty.PartyID
                                    Me.CaseObject.Save()
                                End If
                        End Select
                    End If
                End If
            Case 5
                ' Maps the chosen description back to its code in the "WitnessType" lookup group.
                ' A description with no match leaves the party unchanged and unsaved.
                If Me.CurrentCaseParty.CasePartyType = "WIT" Then
                    Dim lo As cLookup = Nothing
                    lo = CourtGlobal.Globals.Lookups.GetByDescription(strTemp, "WitnessType")
                    If Not lo Is Nothing Then
                        Me.CurrentCaseParty.CasePartySubType = lo.Code
                        Me.CurrentCaseParty.Save()
                        Call RefreshPartiesNow()
                    End If
                Else
                    ' For types that allow attorneys, the party ID is read from the lookup
                    ' editor's Value instead of the cell text.
                    If Me.CasePartyType IsNot Nothing AndAlso Me.CasePartyType.AllowAttorney = True Then
                        strTemp = CStrFromObj(ttbCourtAttorneyAndJudgeEditor.Value)
                        CourtGlobal.Globals.CasePartyTypes.GetByCasePartyType("ATT")
                        intPartyID = CIntFromObj(strTemp)
                        ' Choosing the same attorney or nothing at all cancels. The refresh still
                        ' runs so the row's edit state is rebuilt.
                        If intPartyID = Me.CurrentCaseParty.PartyID OrElse intPartyID = 0 Then
                            e.Cancel = True
                            Me.RefreshPartiesNow() 'to fix readonly/edit issue on the case party form
                            Exit Sub
                        Else
                            Dim cp As FENRIZA.Court.Business.cCaseParty = Nothing


                            ' The first entry in Attorneys counts as the current attorney, and
                            ' choosing that same attorney again changes nothing.
                            If Me.CurrentCaseParty.Attorneys.Count > 0 Then
                                cp = Me.CurrentCaseParty.Attorneys(0)
                                If cp.PartyID = intPartyID Then
                                    e.Cancel = True
                                    Me.RefreshPartiesNow() 'to fix readonly/edit issue on the case party form
                                    Exit Sub
                                Else
                                    ' The replaced attorney row is not removed. It is deactivated
                                    ' with the database's current time and saved.
                                    cp.DeactivateDate = CourtGlobal.Database.GetCurrentDateTime
                                    cp.Save()

                                    ' An attorney previously attached to this party is reactivated
                                    ' (DeactivateDate cleared) and promoted, instead of a second
                                    ' row being created for it.
                                    Dim cpTemp As FENRIZA.Court.Business.cCaseParty = Me.CurrentCaseParty.GetAttorneyByPartyID(intPartyID)
                                    If cpTemp Is Nothing Then
                                        cpTemp = Me.CaseObject.CaseParties.CreateNew
                                        With cpTemp
                                            .ParentCasePartyID = cp.ParentCasePartyID
                                            ' The new row is sequenced after the existing
                                            ' attorneys. With 2 attorneys, it gets PartySequence
                                            ' 3.
                                            .PartySequence = Me.CurrentCaseParty.Attorneys.Count + 1
                                            .PartyID = intPartyID
                                            .CasePartyType = cp.CasePartyType
                                            'just copy the attorney's subtype code FOR NOW
                                            Dim attTemp As FENRIZA.Court.Business.cParty = CourtGlobal.Globals.PartyAttorneys(intPartyID)
                                            ' The subtype is copied only when the attorney has a
                                            ' non-blank primary subtype that also exists in the
                                            ' "CasePartySubType" lookup group. Otherwise the new
                                            ' row keeps its default subtype.
                                            If Not attTemp Is Nothing AndAlso attTemp.PrimaryPartySubType.Trim.Length > 0 AndAlso CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(attTemp.PrimaryPartySubType, "CasePartySubType") IsNot Nothing Then
                                                .CasePartySubType = CourtGlobal.Globals.PartyAttorneys(intPartyID).PrimaryPartySubType
                                            End If

                                            .CaseID = Me.CaseObject.CaseID
                                            .Save()
                                        End With
                                        Me.CurrentCaseParty.MakeAttorneyPrimaryAttorney(cpTemp)

                                        cp = cpTemp
                                    Else
                                        cpTemp.DeactivateDate = Nothing
                                        Me.CurrentCaseParty.MakeAttorneyPrimaryAttorney(cpTemp)
                                        cp = cpTemp
                                    End If

                                End If

                            Else
                                ' A party with no attorney yet gets a fresh "ATT" row linked to it
                                ' through ParentCasePartyID.
                                cp = Me.CaseObject.CaseParties.CreateNew("ATT")

                                With cp
                                    .PartyID = intPartyID
                                    .ParentCasePartyID = Me.CurrentCaseParty.CasePartyID
                                    Dim attTemp As FENRIZA.Court.Business.cParty = CourtGlobal.Globals.PartyAttorneys(intPartyID)
                                    If Not attTemp Is Nothing AndAlso attTemp.PrimaryPartySubType.Trim.Length > 0 AndAlso CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(attTemp.PrimaryPartySubType, "CasePartySubType") IsNot Nothing Then
                                        .CasePartySubType = CourtGlobal.Globals.PartyAttorneys(intPartyID).PrimaryPartySubType
                                    End If
                                    .Save()
                                End With
                            End If
                            ' Filing and responding types also update the case's attorney field,
                            ' but only when this party is the case's first plaintiff or first
                            ' defendant. Other parties on the same side do not change it.
                            If Me.CasePartyType.FilingParty Then
                                'make the Plaintiff Attorney assignment
                                If Me.CaseObject.FirstPlaintiffID = Me.CurrentCaseParty.PartyID Then
                                    Me.CaseObject.PlaintiffAttorneyID = cp.PartyID
                                End If
                            ElseIf Me.CasePartyType.RespondingParty Then
                                If Me.CaseObject.FirstDefendantID = Me.CurrentCaseParty.PartyID Then
                                    Me.CaseObject.DefendantAttorneyID = cp.PartyID
                                End If
                            End If
                            ' Saves the case party first and then the case, so the case-level
                            ' attorney ID and the attorney row are both stored before listeners
                            ' are notified.
                            cp.Save()
                            Me.CaseObject.Save()

                            RaiseEvent CasePartySelected(Me, New CasePartySelectedEventArgs(Nothing)) 'nothing means NEW otherwise send the case party
                            RaiseEvent CasePartySelected(Me, New CasePartySelectedEventArgs(_currentCaseParty)) 'nothing means NEW otherwise send the case party

                            ' Caches the display name in MemoryDisplayName and writes it to column
                            ' 5, so the cell shows the attorney's name rather than the selected
                            ' ID.
                            cp.MemoryDisplayName = cp.DisplayName

                            fg.Rows(fg.Row)(5) = cp.MemoryDisplayName
                        End If
                    End If
                End If
        End Select


        ' Rebuilds the party list after any change that did not exit early, so the grid matches
        ' the saved objects.
        Call RefreshPartiesNow()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Each shortcut is turned into a request for CurrentCaseParty. Context menu, edit and delete
    ''' ignore rows whose CasePartyID is 0 or less, which have not been saved yet.
    ''' </summary>
    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        If [ReadOnly] = False Then
            Select Case e.KeyData
                Case Keys.Shift Or Keys.F10, Keys.Apps
                    If Not Me.CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyID > 0 Then

                        ' A keyboard request has no mouse position, so the menu is anchored at the
                        ' top-left corner of the current cell.
                        Dim cmrea As New ContextMenuRequestedEventArgs(CurrentCaseParty, New Point(fg.GetCellRect(fg.Row, fg.Col).X, fg.GetCellRect(fg.Row, fg.Col).Y))
                        ContextMenuRequested(sender, cmrea)
                    End If
                Case Keys.Return, CourtGlobal.CourtKeys.EditParty 'REALLY ALT-E
                    ' Enter and the edit key open the party editor only from the name column.
                    If Not Me.CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyID > 0 AndAlso fg.Col = 0 Then
                        EditPartyRequested(CurrentCaseParty, EventArgs.Empty)
                    End If
                Case CourtGlobal.CourtKeys.DoLookup 'REALLY CTRL-F
                    ' The lookup key acts only when no cell editor is already open.
                    If fg.Editor Is Nothing Then
                        Select Case fg.Col
                            Case 0
                                ' In the name column, only judge rows start the lookup.
                                If Not Me.CurrentCaseParty Is Nothing AndAlso Me.CurrentCaseParty.CasePartyType = "JDG" Then
                                    fg.StartEditing(fg.Row, 0)
                                    ttbCourtAttorneyAndJudgeEditor.LaunchLookup()
                                End If
                            Case 5
                                If Not Me.CurrentCaseParty Is Nothing Then
                                    If Me.CasePartyType.AllowAttorney = True Then
                                        Try
                                            ' The flag stays True for the whole lookup and is
                                            ' cleared in Finally, even if the lookup or the edit
                                            ' throws.
                                            _selectingAttorney = True

                                            fg.Col = 5
                                            fg.StartEditing(fg.Row, 5)

                                            ttbCourtAttorneyAndJudgeEditor.FENRIZATabAfterLookup = False
                                            ttbCourtAttorneyAndJudgeEditor.LaunchLookup()
                                            ' A positive ID picked in the lookup is shown as the
                                            ' attorney's name. FinishEditing then commits the cell
                                            ' edit.
                                            If Not ttbCourtAttorneyAndJudgeEditor.Value Is Nothing Then
                                                If CIntFromObj(ttbCourtAttorneyAndJudgeEditor.Value) > 0 Then
                                                    fg.Rows(fg.Row)(5) = CourtGlobal.Globals.Attorneys(CIntFromObj(ttbCourtAttorneyAndJudgeEditor.Value)).DisplayName
                                                End If
                                            End If
                                            fg.FinishEditing()
                                        Finally
                                            _selectingAttorney = False
                                        End Try
                                    End If
                                End If
                        End Select
                    End If
                ' Deleting applies only to rows with a CasePartyID above 0.
                Case CourtGlobal.CourtKeys.DeleteRow, Keys.Delete  'REALLY ALT-D
                    If Not Me.CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyID > 0 Then
                        DeleteCasePartyRequested(CurrentCaseParty, EventArgs.Empty)
                    End If
                Case CourtGlobal.CourtKeys.AddRow, Keys.Insert 'REALLY ALT-R
                    'alt-r plays a musical note so lets use a system navigation key pad key -- insert
                    If TypeOf (Me.CurrentCaseParty) Is cCaseParty Then
                        AddCasePartyRequested(CurrentCaseParty, EventArgs.Empty)
                    End If
                Case Keys.Down, Keys.Up
                    ' Arrow keys only set keysdownup here, and the grid itself moves the row.
                    keysdownup = True
            End Select
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Does nothing while ReadOnly. When ParentHasDetails is False, a double-click only asks for
    ''' the parties tab.
    ''' </summary>
    Private Sub fg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseDoubleClick

        If [ReadOnly] Then Exit Sub

        If Me.ParentHasDetails = False Then
            RaiseEvent ShowPartiesTab(sender, EventArgs.Empty)
            Exit Sub
        End If

        If BugOff() Then Exit Sub

        ' Acts only on a valid row, and only when the current column is 0 or below.
        If IndexOutOfRange(fg.Row) = False AndAlso fg.Col <= 0 Then

            Dim i As Integer = fg.Row

            If Not Me.CurrentCaseParty Is Nothing AndAlso Me.CurrentCaseParty.CasePartyID <> 0 AndAlso fg.ColSel <> 1 Then
                If [ReadOnly] = False AndAlso Not Me.CurrentCaseParty Is Nothing AndAlso Not Me.CurrentCaseParty.Party Is Nothing Then
                    ' Judge rows and types with SpecialUseCode 3 are not opened for editing.
                    If Me.CasePartyType.SpecialUseCode <> 3 AndAlso Me.CasePartyType.CasePartyType <> "JDG" Then 'judge cannot be modified
                        'are we starting an editing session by double clicking.
                        If e.Button = MouseButtons.Left AndAlso Not Me.CurrentCaseParty Is Nothing Then

                            EditPartyRequested(CurrentCaseParty, e)
                        End If
                        ' Setting Row to -1 and then back to the saved index moves the selection
                        ' off the row and onto it again.
                        fg.Row = -1
                        fg.Row = i
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only a right-click does anything, and read-only controls return at once. The request is
    ''' shaped by the column actually clicked.
    ''' </summary>
    Private Sub fg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseDown
        If [ReadOnly] Then Exit Sub

        If e.Button = MouseButtons.Right Then
            fg.HitTest(e.Location)

            ' HitTest gives the column under the mouse, which can differ from the current column.
            Dim colClick As Integer = fg.HitTest(e.Location).Column

            Dim isSpecialUseCodeClick As Boolean = False

            If Me.CasePartyType IsNot Nothing Then
                ' Types with SpecialUseCode 16 show the cmsPROB menu when column 5 is clicked, and
                ' no request is raised.
                If Me.CasePartyType.SpecialUseCode = 16 AndAlso colClick = 5 Then
                    isSpecialUseCodeClick = True

                End If
            End If

            If Not Me.CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyID > 0 Then
                'Should we check to see if we clicked the attorney?
                If isSpecialUseCodeClick Then
                    cmsPROB.Show(Me.PointToScreen(e.Location))
                    Exit Sub
                    'clicked the attorney field: pick the attorney that matches the party's side
                ElseIf colClick = 5 AndAlso Me.CurrentCaseParty.Attorneys.Count > 0 AndAlso Not Me.CurrentCaseParty.CasePartyTypeClass Is Nothing Then

                    Dim cp As cCaseParty = Nothing

                    If Me.CurrentCaseParty.CasePartyTypeClass.RespondingParty OrElse Me.CurrentCaseParty.CasePartyTypeClass.SpecialUseCode = 1 Then 'is used to the defending attorney
                        'there IS a current case party
                        cp = (From x In Me.CurrentCaseParty.Attorneys Where x.PartyID = Me.CaseObject.DefendantAttorneyID).FirstOrDefault 'this code makes sure we get the def attorney when RESPONDING and/or special use code 1
                    ElseIf Me.CurrentCaseParty.CasePartyTypeClass.FilingParty OrElse Me.CurrentCaseParty.CasePartyTypeClass.SpecialUseCode = 2 Then 'is used to the plaintiff attorney
                        'there IS a current case party
                        cp = (From x In Me.CurrentCaseParty.Attorneys Where x.PartyID = Me.CaseObject.PlaintiffAttorneyID).FirstOrDefault 'this code makes sure we get the plaintiff attorney when FILING and/or special use code 2
                    End If

                    ' When no attorney matches the case-level ID, cp stays Nothing. The request is
                    ' still raised with the row as ParentObject, so the menu knows which party was
                    ' clicked.
                    Dim cmrea As ContextMenuRequestedEventArgs = Nothing

                    If Not cp Is Nothing Then
                        cmrea = New ContextMenuRequestedEventArgs(cp, e.Location)
                        cmrea.ParentObject = Me.CurrentCaseParty
                        ContextMenuRequested(sender, cmrea)
                    Else
                        cmrea = New ContextMenuRequestedEventArgs(cp, e.Location)
                        cmrea.ParentObject = Me.CurrentCaseParty
                        ContextMenuRequested(sender, cmrea)
                    End If

                Else
                    ' A click in any other column, or on a party with no attorneys, sends the case
                    ' party itself.
                    ContextMenuRequested(sender, New ContextMenuRequestedEventArgs(CurrentCaseParty, e.Location))
                End If
            End If
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Tab inside an open editor commits the edit immediately and is marked handled, so the grid
    ''' does no further processing of the key.
    ''' </summary>
    Private Sub fg_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fg.KeyDownEdit
        If e.KeyCode = Keys.Tab Then
            fg.FinishEditing()
            e.Handled = True
        End If
    End Sub

#End Region

#End Region

End Class
