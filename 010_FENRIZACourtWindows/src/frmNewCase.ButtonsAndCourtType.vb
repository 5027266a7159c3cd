' Partial form class holding the button handlers and court-type setup for a new-case wizard. The
' handlers cover duplicating a charge, adding special events, cancelling, finishing, and starting
' a codefendant case. DoCourtType drives the layout: it looks up the case's court type, checks
' case-type permissions, picks the criminal or civil panel, sets tab visibility, rebuilds default
' parties and the case-type dropdown, and shows fee-count fields. The methods share the form's
' _case and CaseFile objects, CaseParties and CodefendentBaseCaseID. The finish handlers turn off
' owner drawing and editing on fgCaseCharges while a case is finished, then turn them back on.
Imports Court.Business
Imports FENRIZA.Court.Business
Imports FENRIZA_UI.DradaNo
Imports System.Text
Imports Court.CourtControls
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports DradaNo
Imports Infragistics
Imports IG = Infragistics.Win.UltraWinToolbars
Imports Court.SharedRemoting
Imports WinForms.Court.Windows.Accounting
Imports WinForms.Court.Windows.Docket
Imports Court.CompositeUIApp
Imports Court.CivilTraffic
Imports WinForms.Court.Windows.Dispo
Imports FENRIZA.Court.CourtControls
Imports System.ComponentModel
Imports System.Linq
Imports System.Collections.Generic
Imports UI
Imports C1.Win.C1FlexGrid

Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm


#Region "Duplicate Charges"
    ''' <summary>
    ''' Copies the charge on the selected grid row a number of times the user types in, saving each
    ''' copy and filling a grid row for it.
    ''' </summary>
    Public Sub DuplicateCharges()

        Dim ccChargeToCopy As cCaseCharge
        Dim oCaseChargeObject As Object

        ' Selection.r2 is the bottom row of the grid selection, so only that row's charge is
        ' duplicated when several rows are selected.
        oCaseChargeObject = fgCaseCharges.Rows(fgCaseCharges.Selection.r2).UserData

        ' A row with no charge in UserData, such as a blank entry row, gives nothing to copy.
        If oCaseChargeObject Is Nothing Then Exit Sub

        ccChargeToCopy = CType(oCaseChargeObject, cCaseCharge)
        Dim strVal As String = InputBox("How many times would you like to copy this charge?", "Duplicate " & ccChargeToCopy.ToString)

        ' InputBox returns an empty string when the user cancels, so cancelling does nothing and
        ' shows no error.
        If strVal.Length > 0 Then
            ' Only whole numbers pass. A value of 0 or a negative number makes the For loop run
            ' zero times, though the extra AddCaseChargeRow after the loop still runs.
            If Integer.TryParse(strVal.Trim, Nothing) Then
                Dim intVal As Integer = Convert.ToInt32(strVal)
                Dim NewCaseCharge As cCaseCharge = Nothing
                For i As Integer = 1 To intVal
                    NewCaseCharge = _case.CaseCharges.CreateNew
                    Dim nCitationID As Integer = 0
                    Dim nCitationCaseDocketID As Integer = 0
                    ' When the source has a citation, the statute is set on the new charge first.
                    ' The new charge's own CitationID and citation docket ID are then read so they
                    ' can be restored after CopyTo overwrites the fields with the source's values.
                    If ccChargeToCopy.Citation IsNot Nothing Then
                        NewCaseCharge.InitialStatuteID = ccChargeToCopy.InitialStatuteID
                        nCitationID = NewCaseCharge.CitationID
                        nCitationCaseDocketID = NewCaseCharge.Citation.CaseDocketID
                    End If
                    ccChargeToCopy.CopyTo(NewCaseCharge, Nothing)
                    ' Restores the copy's own citation ID. It is 0 when the source had no
                    ' citation.
                    NewCaseCharge.CitationID = nCitationID
                    ' The sequence number and charge count come from the collection's count at
                    ' this point. For example, if the collection holds 4 charges after CreateNew,
                    ' the copy gets 4 for both.
                    NewCaseCharge.InitialSequenceNumber = _case.CaseCharges.Count
                    NewCaseCharge.ChargeCount = NewCaseCharge.InitialSequenceNumber
                    If NewCaseCharge.Citation IsNot Nothing Then
                        If ccChargeToCopy.Citation IsNot Nothing Then
                            ' Citation fields are copied from the source citation. The docket ID
                            ' saved earlier is then put back so the copy's citation keeps its own
                            ' docket link.
                            ccChargeToCopy.Citation.CopyTo(NewCaseCharge.Citation, Nothing)
                        End If
                        NewCaseCharge.Citation.CaseDocketID = nCitationCaseDocketID
                        ' The citation is saved before its charge.
                        NewCaseCharge.Citation.Save()
                    End If
                    NewCaseCharge.Save()
                    ' The grid's last row is the one filled for this copy. AddCaseChargeRow then
                    ' appends a fresh last row for the next pass.
                    Dim nRow As Row = fgCaseCharges.Rows(fgCaseCharges.Rows.Count - 1)
                    nRow.UserData = NewCaseCharge
                    UpdateCaseChargeRow(nRow)
                    AddCaseChargeRow(Nothing)
                Next
                AddCaseChargeRow(Nothing)
            Else
                MessageBox.Show("Value Must Be Numeric", "Invalid Value", MessageBoxButtons.OK)
            End If
        End If

    End Sub
#End Region

#Region "Special Events"
    Private Sub btnAddSpecialEvent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddSpecialEvent.Click
        AddSpecialEvent()
    End Sub
    ''' <summary>
    ''' Opens the special-event dialog preset with the case's judge and court type. On OK it
    ''' activates and saves the event, schedules it on the case, disposes the event object, saves
    ''' the case's event collection and redraws the event list.
    ''' </summary>
    Public Sub AddSpecialEvent()
        Using addSpecialEvent As New frmAddSpecialEvent()
            addSpecialEvent.EventObject.JudgeID = _case.JudgeID
            addSpecialEvent.SpecialEventsControl.DisplayForCourtTypeID = CaseFile.CourtTypeID
            If addSpecialEvent.ShowDialog = DialogResult.OK Then
                Dim nEvent As cEvent = addSpecialEvent.EventObject
                nEvent.Active = True
                nEvent.Save()
                _case.ScheduleCaseEvent(nEvent)
                nEvent.Dispose()
                _case.CaseEvents.Save()
                DisplayCaseEvents()
            End If
        End Using
    End Sub
#End Region

#Region "Lookup Filter"
    ''' <summary>
    ''' Narrows the initial-charge lookup to the case's court type by putting the court type code in
    ''' the lookup grid's DefaultCourtTypeCode search field. With no case loaded, the lookup is left
    ''' unfiltered.
    ''' </summary>
    Protected Sub FilterOutLookupByCourtType(ByVal sender As Object, ByVal e As FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbInitialCaseCharge.LookupRequested
        If _case IsNot Nothing Then
            e.LookupForm.LookupControl.GridColumns.SearchText("DefaultCourtTypeCode") = _case.CourtTypeCode
        End If
    End Sub
#End Region

#Region "Test"
    ''' <summary>
    ''' Opens the party search in new-case mode and shows the chosen party's display name when the
    ''' user picks one.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Using testform As New frmSearchParty()
            testform.IsCaseNew = True
            If testform.ShowDialog = DialogResult.OK Then
                MessageBox.Show(testform.Party.DisplayName)
            End If
        End Using
    End Sub
#End Region

#Region "Cancel"
    ''' <summary>
    ''' They want to cancel, delete everything that belongs to this case.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Answering No leaves the case and all its records untouched.
        Dim rslt As DialogResult = MessageBox.Show("Are you sure you want to cancel creating a new case and lose all changes?", "Cancel New Case", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If rslt = DialogResult.Yes Then

            ' The dialog result is set to Cancel before any deleting, so the caller sees a
            ' cancelled form even if a delete below fails.
            Me.DialogResult = DialogResult.Cancel

            If _case IsNot Nothing Then
                'the following is deleting case charges, citations, defendants,
                'tortfeasors, parties, requests,  and pretty much anything with a case id
                'associated that doesn't get deleted in delete case with with DeletePreviousCaseData
                ''This is a hack to fix a circular reference problem with cases in the scripting that involves the case charge, the citation, and case.  Pulled this code out of the ~.delete function in the cCaseCharge object inorder to bypass the problem.
                For Each childCollection As IPTGBaseClassCollection In _case.ChildCollections()
                    ' Each child collection is walked from the last index to the first, so that if
                    ' deleting removes an item from InnerList, the lower indices still to be
                    ' visited do not shift.
                    For intItem As Integer = childCollection.Count - 1 To 0 Step -1
                        Dim childItem As FENRIZABaseClassItem = CType(childCollection.InnerList()(intItem), FENRIZABaseClassItem)
                        ' Auto-docketing is turned off on each child before Delete(True) is called
                        ' on it.
                        childItem.EnableAutoDocket = False
                        childItem.Delete(True)
                    Next
                Next
                'then delete the case, automatic, recall requests, and such
                If _case.CaseID > 0 Then
                    ' The case itself is only deleted when it has been saved (CaseID > 0). Its
                    ' global reference count is zeroed first, then the case is deleted, disposed
                    ' and dropped from the form. An unsaved case only loses its children.
                    Globals.SetGlobalCaseRefernceCount(_case.CaseID, 0)
                    _case.Delete(True)
                    _case.Dispose()
                    _case = Nothing
                End If
            End If
            ' Marks the form as finished or cancelled before it closes.
            _FinishedOrCanceled = True
            Me.Close()
            Exit Sub
        End If

        Exit Sub

    End Sub
#End Region

#Region "Finish"
    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ' The charge grid is switched to normal drawing and made read-only while the case is
        ' finished and opened, then restored to owner drawing and editing afterwards.
        Me.fgCaseCharges.DrawMode = DrawModeEnum.Normal
        Me.fgCaseCharges.AllowEditing = False

        Me.FinishAndOpen()

        Me.fgCaseCharges.DrawMode = DrawModeEnum.OwnerDraw
        Me.fgCaseCharges.AllowEditing = True

    End Sub
    ''' <summary>
    ''' Runs only when FinishCase reports success. It then reloads the case, prints its label if the
    ''' user preference asks for it, opens the case globally and in the main form, and closes this
    ''' dialog with OK.
    ''' </summary>
    Protected Function FinishAndOpen() As Boolean
        If FinishCase() Then
            _case.Refresh()
            If Globals.UserPreferences.AutoLabelPrint Then
                Printing.PrintCaseLabel(_case)
            End If
            Globals.OpenGlobalCase(_case)
            HandleToMainForm.OpenSingleCase(_case.ID)
            Me.DialogResult = DialogResult.OK
            Me.Close()
            _FinishedOrCanceled = True

        End If
    End Function

    ''' <summary>
    ''' After a successful finish, prints the label if the preference is set and hands the case to
    ''' the main form's AddMROCase. It also opens the case in a tab when chkOpenInTabs is checked,
    ''' then resets the form through StartNewCase for the next case.
    ''' </summary>
    Protected Function FinishAndAdd() As Boolean
        If FinishCase() Then
            If Globals.UserPreferences.AutoLabelPrint Then
                Printing.PrintCaseLabel(_case)
            End If
            HandleToMainForm.AddMROCase(_case)
            If chkOpenInTabs.Checked Then
                HandleToMainForm.OpenSingleCase(_case.ID)
            End If
            StartNewCase()
        End If
    End Function
#End Region

#Region "Finish Add"
    ''' <summary>
    ''' If the Save button is pushed, save this case and start a new case.
    ''' It is possible the save will not happen but we want to try to be 
    ''' consistant according to what happen to the "Save and Add" button.
    ''' </summary>
    Private Sub btnFinishAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishAdd.Click

        ' A plain save-and-add clears the codefendant base, so the next case is not built from
        ' this one's number. btnAddCodefendant instead sets it to the finished case's ID.
        CodefendentBaseCaseID = 0

        Me.fgCaseCharges.DrawMode = DrawModeEnum.Normal
        Me.fgCaseCharges.AllowEditing = False

        Me.FinishAndAdd()

        Me.fgCaseCharges.DrawMode = DrawModeEnum.OwnerDraw
        Me.fgCaseCharges.AllowEditing = True
        ' The court type picker is enabled again for the next case, and the current charge is kept
        ' in PreviousCharge so it can be copied into that case.
        Me.pittCourtType.Enabled = True
        PreviousCharge = Me.CurrentChargeForCopyPrevious

        Exit Sub
    End Sub
    ''' <summary>
    ''' Finishes the current case and starts a new case as its codefendant. FirstDefendantIdentifier
    ''' falls back to "A" when the case has no court type object.
    ''' </summary>
    Private Sub btnAddCodefendant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCodefendant.Click

        Dim nCourtTypeID As Integer = _case.CourtTypeID
        Dim strFirstCase = "A"
        If _case.CourtType IsNot Nothing Then
            strFirstCase = _case.CourtType.FirstDefendantIdentifier
        End If

        Me.fgCaseCharges.DrawMode = DrawModeEnum.Normal
        Me.fgCaseCharges.AllowEditing = False

        'GET off the -00 now by removing it from the core data.
        If CurrentUser.Rights.OnlyCanAccess("ChangeCourtTypeAndCaseTypeOnChildCase") Then
            FinishCase()
        End If
        _case.GetNextAvailableCaseNumberLetter(strFirstCase)
        ' An unsaved case is saved with no codefendant base of its own, so that it has an ID to
        ' serve as the base for the next case.
        If _case.ID <= 0 Then
            _case.BaseCaseIDForCodefendant = 0
            _case.Save()
        End If


        ' Storing this case's ID makes the next case a codefendant. In DoCourtType it copies this
        ' case's open year and sequence number and takes the next free defendant letter.
        CodefendentBaseCaseID = _case.ID
        Me.FinishAndAdd()

        Me.fgCaseCharges.DrawMode = DrawModeEnum.OwnerDraw
        Me.fgCaseCharges.AllowEditing = True

    End Sub
#End Region


    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NextPage()


    End Sub
    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        PreviousPage()

    End Sub

#Region "Court Type and Case Type"
    ''' <summary>
    ''' Rebuilds the form for the case's current court type. The reset flag is passed only to
    ''' NewCasePartyTypes. Nothing runs when CourtTypeID is 0, except that the codefendant button is
    ''' always disabled first.
    ''' </summary>
    Public Sub DoCourtType(Optional ByVal reset As Boolean = False)
        btnAddCodefendant.Enabled = False
        If Not _case.CourtTypeID = 0 Then
            Dim ctID As Integer = _case.CourtTypeID

            Dim ct As cCourtType = Nothing
            ' The court type comes from the global cache. An ID missing from the cache shows an
            ' error and leaves the form as it was.
            If Globals.CourtTypes.Contains(ctID) Then
                ct = Globals.CourtTypes(ctID)
            End If

            If ct Is Nothing Then
                MessageBox.Show("Invalid Court Type ID:  " & ctID.ToString, "Invalid Court Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The block is reached when the court type has case types but the user has permission
            ' for none of them. If the user can create cases in only one court type, the form is
            ' closed because there is nothing else to pick. Otherwise the method stops so another
            ' court type can be chosen.
            If _case.CourtType.CaseTypesByPermissions.Count = 0 AndAlso _case.CourtType.CaseTypes.Count > 0 Then
                Dim sbMessage As New StringBuilder()
                sbMessage.AppendLine("You do not have rights to create cases for any case types within this court type.")
                sbMessage.AppendLine("Please select another court type or see an administrator to review your permissions.")
                MessageBox.Show(sbMessage.ToString, "Cannot Create Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Globals.CourtTypes.GetCollectionByCreatePermissions(False).Count = 1 Then
                    Me.Close()
                Else
                    Exit Sub
                End If
            End If

            'cCourtType.Presentation(_case.CaseTypeID) will not [should not] return null
            Dim ctp As cCourtTypePresentation = ct.Presentation(_case.CaseTypeID)

            ' A case type detail format of "CRIMINAL", compared case-insensitively, shows the
            ' criminal panel. Any other value shows the civil panel. The shown panel is docked to
            ' fill, the other is undocked and hidden, and the matching appeal panel is shown only
            ' when NewCase_LowerTribunal is set.
            If String.Compare(ctp.NewCase_CaseTypeDetailFormat, "CRIMINAL", True) = 0 Then
                pnlCriminal.Dock = DockStyle.Fill
                pnlCriminal.BringToFront()
                pnlCriminal.Visible = True
                pnlCivil.Visible = False
                pnlCivil.Dock = DockStyle.None
                pnlCivil.SendToBack()
                If ctp.NewCase_LowerTribunal Then
                    pnlAppeal_Criminal.Visible = True
                    pnlAppeal_Criminal.BringToFront()
                Else
                    pnlAppeal_Criminal.Visible = False
                    pnlAppeal_Criminal.SendToBack()
                End If
            Else
                pnlCivil.Dock = DockStyle.Fill
                pnlCivil.BringToFront()
                pnlCivil.Visible = True
                pnlCriminal.Visible = False
                pnlCriminal.Dock = DockStyle.None
                pnlCriminal.SendToBack()
                If ctp.NewCase_LowerTribunal Then
                    pnlAppeal_Civil.Visible = True
                    pnlAppeal_Civil.BringToFront()
                Else
                    pnlAppeal_Civil.Visible = False
                    pnlAppeal_Civil.SendToBack()
                End If
            End If

            SetTabVisibilityForCourtTypePresentation(ctp)

            ' For an unsaved case, parties are deleted from last to first. When a codefendant base
            ' is set, parties of type "JDG" are kept. For example, DEF, PLT and JDG with base ID
            ' 55 leave only JDG, while base 0 deletes all three. Default parties are then
            ' requested and the party grid is redrawn.
            If CaseParties.Count > 0 AndAlso CaseFile.CaseID = 0 Then
                For intThis As Integer = CaseParties.Count - 1 To 0 Step -1
                    If _CodefendentBaseCaseID = 0 OrElse CaseParties.Items(intThis).CasePartyType <> "JDG" Then
                        CaseParties.Items(intThis).Delete(True)
                    End If
                Next
            End If
            CaseFile.CaseParties.CreateDefaultParties(False)
            DisplayCaseParties()

            ' The court type's default jurisdiction and agency are applied only when they are
            ' nonzero. The jurisdiction picker stays enabled only when the court type has no
            ' default jurisdiction.
            If Not ct.DefaultJurisdictionID = 0 Then
                CaseFile.JurisdictionID = ct.DefaultJurisdictionID
            End If

            If Not _case.CourtType.DefaultAgencyID = 0 Then
                CaseFile.AgencyID = _case.CourtType.DefaultAgencyID
            End If
            pittJurisdiction.Enabled = (ct.DefaultJurisdictionID = 0)
            EnableJudge()
            pittJurisdiction.Enabled = (ct.DefaultJurisdictionID = 0)

            Dim caseType As String = CType(pittCaseType, TextBox).SelectedText

            ' The currently selected case type is captured before the dropdown is rebound, so it
            ' can be selected again if it is still allowed.
            Dim currentCaseTypeObj As FENRIZABaseClassItem = TryCast(pittCaseType.FENRIZASelectedObject, FENRIZABaseClassItem)
            Dim caseTypes As cCaseTypes
            ' A court type with no case types uses the case-type box to show the defendant
            ' identifier instead. The box is disabled, and the case's CaseTypeID is cleared.
            If _case.CourtType.CaseTypes.Count = 0 Then
                Dim strIdentifier As String = "A"

                strIdentifier = _case.CourtType.FirstDefendantIdentifier
                ' For a codefendant case with no number yet, the base case is opened and the next
                ' free letter after the court type's first identifier is taken. The base case's
                ' open year, sequence number and open date are copied, and the case and uniform
                ' numbers are assigned from them. The open date is then cleared, the base case is
                ' released, and the court type is locked.
                If CodefendentBaseCaseID <> 0 Then
                    If _case.CaseNumber = String.Empty Then
                        Dim cc As cCase = Globals.OpenGlobalCase(CodefendentBaseCaseID)
                        If cc IsNot Nothing Then
                            strIdentifier = cc.GetNextAvailableCaseNumberLetter(strIdentifier)
                            _case.CaseOpenYear = cc.CaseOpenYear
                            _case.CaseSequenceNumber = cc.CaseSequenceNumber
                            _case.DefendantIdentifier = strIdentifier
                            _case.CaseOpenDate = cc.CaseOpenDate
                            _case.CaseNumber = _case.CourtType.AssignCaseNumber(_case, False)
                            _case.UniformCaseNumber = _case.CourtType.AssignCaseNumber(_case, True)
                            _case.CaseOpenDate = Nothing
                            Globals.CloseGlobalCase(cc, False)
                            pittCourtType.Readonly = True
                        End If
                    Else
                        ' A codefendant case that already has a number keeps its existing
                        ' defendant identifier.
                        strIdentifier = _case.DefendantIdentifier
                    End If
                End If
                _case.CaseTypeID = Nothing

                CType(pittCaseType, TextBox).Text = strIdentifier
                pittCaseType.Enabled = False
                ' An empty identifier hides the case-type fields.
                If String.IsNullOrEmpty(strIdentifier) Then
                    HideShowCaseTypeFields(False)
                End If

            Else
                ' Otherwise the dropdown is bound to the case types the user is allowed to use,
                ' sorted by the "CaseType" field, and writes into CaseFile.CaseTypeID.
                Dim bShowCaseTypeDropDown As Boolean = True
                HideShowCaseTypeFields(bShowCaseTypeDropDown)
                caseTypes = _case.CourtType.CaseTypesByPermissions
                caseTypes.Sort("CaseType")
                With pittCaseType
                    .Enabled = True
                    .FENRIZASelectedObject = CaseFile
                    .FENRIZAValueFieldName = "CaseTypeID"
                    .FENRIZADisplayClassObject = caseTypes
                    .Init()
                End With
                Dim lCount As Integer = caseTypes.Count
                ' Picks a default only when the case has no case type yet. An empty list leaves
                ' nothing selected. With no earlier selection, the first item is used. An earlier
                ' selection is kept if its ID is still in the list; otherwise the first item is
                ' used. For example, an earlier ID of 12 against a list of 5 and 9 selects 5.
                If _case.CaseTypeID = 0 Then
                    If lCount = 0 Then 'Select First Item In the Case Type Drop Down
                    ElseIf currentCaseTypeObj Is Nothing Then
                        pittCaseType.FENRIZASelectedObject = pittCaseType.FENRIZADisplayClassObject.InnerList(0)
                        _case.CaseTypeID = CType(pittCaseType.FENRIZASelectedObject, cCaseType).CaseTypeID
                    ElseIf Not currentCaseTypeObj Is Nothing Then
                        Dim testCaseTypeObj As Object = pittCaseType.FENRIZADisplayClassObject.InnerList.Cast(Of Object).Where(Function(w) DirectCast(w, cCaseType).CaseTypeID = currentCaseTypeObj.ID).FirstOrDefault
                        If testCaseTypeObj Is Nothing Then
                            pittCaseType.FENRIZASelectedObject = pittCaseType.FENRIZADisplayClassObject.InnerList(0)
                            _case.CaseTypeID = CType(pittCaseType.FENRIZASelectedObject, cCaseType).CaseTypeID
                        Else
                            pittCaseType.FENRIZASelectedObject = pittCaseType.FENRIZADisplayClassObject.InnerList.Cast(Of Object).Where(Function(w) DirectCast(w, cCaseType).CaseTypeID = currentCaseTypeObj.ID).FirstOrDefault
                            _case.CaseTypeID = CType(pittCaseType.FENRIZASelectedObject, cCaseType).CaseTypeID
                        End If
                    End If
                End If
            End If

            ' Branch controls are shown only for court types that use branches. The combo's
            ' DataSource is cleared before Items.Clear, because a WinForms ComboBox does not allow
            ' its Items to be changed while it is data-bound. It is then rebound sorted by branch
            ' code.
            Dim bDisplayBranchControls As Boolean = ct.UseBranch
            lblCountyBranch.Visible = bDisplayBranchControls
            ptlCountyBranch.Visible = bDisplayBranchControls
            cboCountyBranch.Visible = bDisplayBranchControls
            If bDisplayBranchControls Then
                Dim countyBranches As DataTable = Globals.CountyBranches.GetDataViewSorted("CountyBranchCode", "", False).ToTable
                cboCountyBranch.DataSource = Nothing
                cboCountyBranch.Items.Clear()
                cboCountyBranch.DisplayMember = "CountyBranchCode"
                cboCountyBranch.ValueMember = "CountyBranchID"
                cboCountyBranch.DataSource = countyBranches
            End If


            ' Court types that do not number cases automatically open the case-number editor. The
            ' title bar is refreshed only when that dialog returns OK.
            If Not _case.CourtType.AutoAssignCaseNumber Then
                Using sc As New frmEditCaseNumber(_case, False)
                    If sc.ShowDialog() = DialogResult.OK Then
                        ShowCaseNumberInTitlebar()
                    End If
                End Using
            End If

            ' The party-type column of the parties grid gets a fresh DataMap built from the case's
            ' party types, so each stored CasePartyType code is shown with its Description.
            With fgParties.Styles("CasePartyType")
                Dim dt As DataTable = _case.NewCasePartyTypes(reset).GetDataTable
                Dim d As New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, "CasePartyType", {"Description"}, 0)
                .DataMap = d
            End With


            ' The defendant and summons count fields appear only when the court type has a fee ID
            ' above 0 for them. The page count also needs that fee's AlertForNumberOfPages flag.
            Dim nvis As Boolean = (_case.CourtType.NumberDefendantsFeeID > 0)
            lblNumberDefendants.Visible = nvis
            txtNumberDefendants.Visible = nvis

            nvis = (_case.CourtType.NumberSummonsFeeID > 0)
            lblNumberSummons.Visible = nvis
            txtNumberSummons.Visible = nvis

            nvis = (_case.CourtType.NumberPagesLisPendensFeeID > 0)
            lblNumberPages.Visible = (nvis AndAlso _case.CourtType.NumberPagesLisPendensFee.AlertForNumberOfPages)
            txtNumberPages.Visible = (nvis AndAlso _case.CourtType.NumberPagesLisPendensFee.AlertForNumberOfPages)

            If _case.CourtType IsNot Nothing Then
                ' The add-previous-defendant label appears only for court types in the CRIMINAL
                ' category, compared case-insensitively, and only when a previous defendant ID is
                ' above 0.
                lblAddPreviousDEF.Visible = (String.Compare(_case.CourtType.Category, "CRIMINAL", True) = 0 AndAlso _previousDefendantID > 0)
            Else
                lblAddPreviousDEF.Visible = False
            End If

        End If


    End Sub
#End Region

    ''' <summary>
    ''' Shows or hides the charges, fees, events and foreclosure tabs from the presentation
    ''' settings, and shows all four when there are none. The fee and foreclosure contents are
    ''' rebuilt only when their tabs end up visible.
    ''' </summary>
    Private Sub SetTabVisibilityForCourtTypePresentation(ctp As cCourtTypePresentation)
        If ctp IsNot Nothing Then
            Me.utcNewCase.Tabs("charges").Visible = ctp.NewCase_ShowCaseCharges
            Me.utcNewCase.Tabs("fees").Visible = ctp.NewCase_ShowCaseFees
            Me.utcNewCase.Tabs("events").Visible = ctp.NewCase_ShowEvents
            Me.utcNewCase.Tabs("foreclosure").Visible = ctp.NewCase_ShowForeclosure
        Else
            Me.utcNewCase.Tabs("charges").Visible = True
            Me.utcNewCase.Tabs("fees").Visible = True
            Me.utcNewCase.Tabs("events").Visible = True
            Me.utcNewCase.Tabs("foreclosure").Visible = True
        End If

        'If fee tab is visible then add fee controls
        If Me.utcNewCase.Tabs("fees").Visible Then
            Me.LoadCaseFeeTabItems()
        End If
        'If foreclosure tab is visible then add fore controls
        If Me.utcNewCase.Tabs("foreclosure").Visible Then
            Me.LoadForeclosureTabItems()
        End If
    End Sub

#Region "Fees"
    ''' <summary>
    ''' Replaces the fee grid with a new one bound to the current case. An existing grid is found by
    ''' the name "ucCaseFeesGrid" and disposed. The new one gets the same name, so the next call
    ''' finds it again.
    ''' </summary>
    Private Sub LoadCaseFeeTabItems()
        Dim cffUserControl As ucCaseFeesGrid = Nothing
        If Me.ugbCaseFees.Controls.Count > 0 Then
            cffUserControl = TryCast(Me.ugbCaseFees.Controls("ucCaseFeesGrid"), ucCaseFeesGrid)
            If cffUserControl IsNot Nothing Then
                cffUserControl.Dispose()
            End If
        End If
        cffUserControl = New ucCaseFeesGrid(Me._case)
        cffUserControl.Name = "ucCaseFeesGrid"
        Me.ugbCaseFees.Controls.Add(cffUserControl)
        cffUserControl.Dock = DockStyle.Fill
        cffUserControl.BringToFront()
    End Sub
#End Region

#Region "Foreclosure"
    ''' <summary>
    ''' Makes sure the case has at least one parcel and one foreclosure record before building the
    ''' foreclosure control, which is created from the case.
    ''' </summary>
    Private Sub LoadForeclosureTabItems()
        If _case.CaseParcels.Count = 0 Then
            _case.CaseParcels.CreateNew()
        End If
        If _case.CaseForeclosures.Count = 0 Then
            _case.CaseForeclosures.CreateNew()
        End If
        Dim cfoUserControl As ucForeclosureParcel = Nothing
        ' Any earlier foreclosure control is found by its name "ucForeclosureParcel" and disposed,
        ' then a new one with the same name is docked to fill the group box.
        If Me.ugbForeclosure.Controls.Count > 0 Then
            cfoUserControl = TryCast(Me.ugbForeclosure.Controls("ucForeclosureParcel"), ucForeclosureParcel)
            If cfoUserControl IsNot Nothing Then
                cfoUserControl.Dispose()
            End If
        End If
        cfoUserControl = New ucForeclosureParcel(_case)
        cfoUserControl.Name = "ucForeclosureParcel"
        cfoUserControl.Dock = DockStyle.Fill
        Me.ugbForeclosure.Controls.Add(cfoUserControl)
        Me.ugbForeclosure.BringToFront()
    End Sub
#End Region


#Region "Toggle Judge Search"

    ''' <summary>
    ''' Sets the judge picker from the case's JudgeID. It enables the jurisdiction picker when the
    ''' case has no court type or its court type has no default jurisdiction.
    ''' </summary>
    Private Sub EnableJudge()
        Me.pittJudge.Value = _case.JudgeID
        Me.pittJurisdiction.Enabled = (CaseFile.CourtType Is Nothing OrElse CaseFile.CourtType.DefaultJurisdictionID = 0)

        Exit Sub

    End Sub
#End Region

#Region "Select Case Parties"
    ''' <summary>
    ''' Call Search Party window for those that haven't been defined know id.
    ''' </summary>
    Private Sub SelectCaseParties()
        ' Returns at once while the form is closing. Otherwise it makes sure default parties
        ' exist, then opens a party search for each party with no PartyID, titled with that party
        ' type's description.
        Try
            If _formClosing Then Exit Sub
            CaseParties.CreateDefaultParties(False)
            Dim dialogCaseparty As frmSearchParty
            For Each cp As cCaseParty In CaseParties
                If cp.PartyID = 0 Then
                    dialogCaseparty = New frmSearchParty(_sChar)
                    dialogCaseparty.IsCaseNew = True
                    dialogCaseparty.Text = "Select " & Globals.Lookups.GetDescriptionForCode(cp.CasePartyType, "CasePartyType")
                    If dialogCaseparty.ShowDialog = DialogResult.OK Then
                        ' For a typed party, the global rule check must return an empty message. A
                        ' non-empty message is shown, and the whole routine stops, leaving any
                        ' later parties unassigned and the party grid not redrawn.
                        If cp.CasePartyType.Length > 0 Then
                            Dim caseCanAddPartyMessages As String
                            caseCanAddPartyMessages = Globals.CanAddPartyToCase(CaseParties.ParentCase, dialogCaseparty.Party, cp.CasePartyType)

                            If caseCanAddPartyMessages.Length > 0 Then
                                MessageBox.Show(caseCanAddPartyMessages, "Cannot Add Party", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        End If
                        ' The chosen party is assigned only on OK. A cancelled search leaves that
                        ' party empty and moves on to the next one.
                        cp.Party = dialogCaseparty.Party
                    End If
                    dialogCaseparty.Dispose()
                    dialogCaseparty = Nothing
                End If
            Next
            DisplayCaseParties()
        Catch ex As Exception
            ' Any exception during party selection is reported through ShowError rather than
            ' thrown back to the caller.
            ShowError(ex, "")
        End Try
    End Sub
#End Region

End Class
