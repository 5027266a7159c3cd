' Drives the creation of new court cases from this form, for either a fresh case or a co-defendant
' of an existing base case. StartNewCase disposes of any earlier case, builds a new _case, binds
' the lookup controls through SetupTranslation and resets the party and charge grids. Both grids
' keep a trailing blank entry row. FinishCase then saves either the one case or one case per
' charge through CreateNewCase, which saves the parent before relinking and saving its child
' collections. Afterwards, depending on user preferences, it prints labels and opens the new cases
' in tabs or in the "MyNewCases" list. _case, _CreatedCase, _CourtTypeID and CodefendentBaseCaseID
' are the state these methods share.
Imports System.Collections.ObjectModel
Imports C1.Win.C1FlexGrid
Imports CourtConstants
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo.FENRIZAControlData
Imports FENRIZA.SharedRemoting

Partial Public Class frmNewCaseSimple
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Events"

    ''' <summary>
    ''' Lets the user pick an attorney by lookup while editing the attorney column of the parties
    ''' grid. Other keys and other columns pass through untouched.
    ''' </summary>
    Private Sub fgParties_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fgParties.KeyDownEdit
        LogDebugInfo("fgParties_KeyDownEdit Row=" & e.Row & " Col=" & e.Col)
        If e.KeyData = CourtKeys.DoLookup Then
            Dim fg As C1.Win.C1FlexGrid.C1FlexGrid
            fg = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)
            If fg.Col = miAttorney Then
                ' The search is opened with an empty name and the "ATT" type, so the dialog is
                ' limited to attorney parties.
                Using frmLookup As New frmSearchParty("", "ATT")
                    If frmLookup.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        Dim pty As cCaseParty
                        pty = TryCast(fg.Rows(fg.Row).UserData, cCaseParty)
                        If pty IsNot Nothing Then
                            ' The row's party is tied to the case's party collection before the
                            ' attorney is added, so AddAttorney runs against the collection of the
                            ' case being built.
                            pty.ParentCollection = _case.CaseParties
                            pty.AddAttorney(frmLookup.Party.PartyID)
                        End If
                        Dim tstr As String
                        tstr = frmLookup.Party.PartyCode
                        ' The editor text is set even when the row carries no party object, so the
                        ' cell shows the chosen code in either case.
                        fg.Editor.Text = tstr
                    End If
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sizes the case type drop-down to its widest entry once a data source is attached. The widths
    ''' are measured over the court type's CaseTypesByPermissions, not over the DataSource object
    ''' itself.
    ''' </summary>
    Private Sub cboCaseType_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCaseType.DataSourceChanged
        If cboCaseType.DataSource IsNot Nothing Then
            'activating one more time the auto drop down size functionality. 
            Dim iWidth As Integer = 0
            Dim sSizeF As SizeF

            Using grf As Graphics = cboCaseType.CreateGraphics()

                For Each i As cCaseType In _case.CourtType.CaseTypesByPermissions
                    ' Convert.ToInt32 rounds the measured float, so a widest text of 123.6 pixels
                    ' gives a drop-down width of 124.
                    sSizeF = grf.MeasureString(i.CaseTypeWithDescription, cboCaseType.Font)
                    If sSizeF.Width > iWidth Then
                        iWidth = Convert.ToInt32(sSizeF.Width)
                    End If
                Next
            End Using

            ' With no case types to measure, the width would stay 0, so a small fixed width of 10
            ' is used instead.
            If iWidth = 0 Then
                iWidth = 10
            End If
            cboCaseType.DropDownWidth = iWidth

        End If
    End Sub

#End Region

#Region "Methods"

    Private Sub cmbCaseType_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCaseType.SelectedValueChanged
    End Sub

#End Region

    ''' <summary>
    ''' Binds the court type, county branch and case type lookup controls to CaseFile and its ID
    ''' fields. StartNewCase calls it both before and after the grids are reset, and the lists it
    ''' builds depend on _CourtTypeID at the time of the call.
    ''' </summary>
    Protected Sub SetupTranslation()
        With pitlCourtTypeDescription
            .FENRIZASelectedObject = CaseFile
            .FENRIZAValueFieldName = "CourtTypeID"
            .NULLText = ""
            .SetTranslationFromFieldDefaults()
            .Init()
        End With

        ' An unset county branch shows "(Not Selected)", while the court type description shows an
        ' empty string.
        With ptlCountyBranch
            .FENRIZASelectedObject = CaseFile
            .FENRIZAValueFieldName = "CountyBranchID"
            .NULLText = "(Not Selected)"
            .SetTranslationFromFieldDefaults()
            .Init()
        End With

        With pittCourtType
            .FENRIZASelectedObject = CaseFile
            .FENRIZAValueFieldName = "CourtTypeID"
            .SetTranslationFromFieldDefaults()

            'If a new case enumerate only indigenous court types from which the user is allowed to create a case.
            'If a co-defendant in which case _CourtTypeID is already set enumerate all local and 
            'none indigenous court types from which the user is allowed to create a case.
            If _CourtTypeID = 0 Then
                'New Case
                _AllowedCourtTypes = Globals.CourtTypes.GetCollectionByCreatePermissions(True)
            Else
                'Co-defendant
                _AllowedCourtTypes = Globals.CourtTypes.GetCollectionByCreatePermissions(False)
            End If

            'Case files should not show All case types
            .FENRIZADisplayClassObject = _AllowedCourtTypes
            ' Init runs only after the display collection is assigned, so the control lists just
            ' the permitted court types chosen above.
            .Init()
        End With

        With pitlCaseTypeDescription
            .FENRIZASelectedObject = CaseFile
            .FENRIZAValueFieldName = "CaseTypeID"
            .SetTranslationFromFieldDefaults()

            'should show only user allowed case types grid
            _AllowedCaseTypes = Globals.CaseTypes.GetCollectionByCreatePermissions()
            .FENRIZADisplayClassObject = _AllowedCaseTypes
            .NULLText = "(Not Selected)"
            .Init()
        End With

    End Sub

    ''' <summary>
    ''' Points the citation viewer at one charge and moves focus to it. The case is set before the
    ''' charge and its citation, so the viewer has its parent when they arrive. The charge must have
    ''' a current phase statute, because the caption reads three of its fields.
    ''' </summary>
    Private Sub DisplayCitation(ByVal pcCharge As cCaseCharge)

        CitationViewer.ParentCase = _case

        CitationViewer.CaseCharge = pcCharge
        CitationViewer.CurrentCitation = pcCharge.Citation

        ' For charge count 2, for example, the caption reads "Enter Citation For Charge Count 2 "
        ' followed by the statute's user code, its number in parentheses and its short
        ' description.
        ugbCitation.Text = "Enter Citation For Charge Count " & pcCharge.ChargeCount.ToString & " " & pcCharge.CurrentPhaseStatute.UserDefinedCode & ": (" & pcCharge.CurrentPhaseStatute.StatuteNumber & ") " & pcCharge.CurrentPhaseStatute.StatuteShortDescription
        ugbCitation.Refresh()
        CitationViewer.CitationControl.Focus()

    End Sub

    ''' <summary>
    ''' Appends a charge row only when the last row already has something in column 1 or when a
    ''' charge object is passed in. This keeps at most one blank entry row when called with Nothing.
    ''' </summary>
    Private Sub AddCaseChargeRow(Optional ByVal pcCaseCharge As cCaseCharge = Nothing)
        Dim Row As C1.Win.C1FlexGrid.Row
        Row = fgCaseCharges.Rows(fgCaseCharges.Rows.Count - 1)


        If Row IsNot Nothing Then
            If Row(1) IsNot Nothing AndAlso Row(1).ToString <> String.Empty OrElse
                pcCaseCharge IsNot Nothing Then
                Row = fgCaseCharges.Rows.Add()
                ' Column 0 holds a running count taken from the row count after the add. With the
                ' header and one filled row, the add makes the count 3, so the new row is labelled
                ' "2.".
                Row(0) = (fgCaseCharges.Rows.Count - 1).ToString & "."

                'Turn off the combos
                fgCaseCharges.SetCellStyle(Row.Index, 1, "InitialStatuteID")
                fgCaseCharges.SetCellStyle(Row.Index, 3, "InitialChargeStatus")
                fgCaseCharges.SetCellStyle(Row.Index, 7, "ArrestingAgencyID")
                ' UserData carries the charge object for the row, and later code such as
                ' PrepopulateCaseCharge reads it back from there. A blank row gets Nothing.
                Row.UserData = pcCaseCharge
                If pcCaseCharge IsNot Nothing Then
                    UpdateCaseChargeRow(Row)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a blank party row only when the last row's party name cell holds text. Repeated calls
    ''' therefore never stack up more than one empty row.
    ''' </summary>
    Private Sub AddCasePartyRow(ByRef pfg As C1.Win.C1FlexGrid.C1FlexGrid)
        LogDebugInfo("AddCasePartyRow  Row=" & pfg.Row)
        If pfg.Rows.Item(pfg.Rows.Count - 1)(miPartyName) IsNot Nothing AndAlso pfg.Rows.Item(pfg.Rows.Count - 1)(miPartyName).ToString <> String.Empty Then
            'case party code is not empty so add a row
            Dim Row As C1.Win.C1FlexGrid.Row
            Row = pfg.Rows.Add()
            ' Only the party type cell gets the "CasePartyType" style, which gives that column its
            ' own editor on the new row.
            pfg.SetCellStyle(Row.Index, miPartyType, "CasePartyType")
            LogDebugInfo("AddCasePartyRow  RowAdded=" & Row.Index)
        End If
    End Sub

    ''' <summary>
    ''' Finalises and persists a case that is already filled in memory, and is used both for _case
    ''' and for each per-charge copy. The order matters: the case is saved first, then registered in
    ''' the globals, then its children are relinked to its ID and saved.
    ''' </summary>
    Private Sub CreateNewCase(ByRef NewCase As cCase)

        NewCase.CaseOpenDate = pdbCaseOpenDate.Value

        ' The sequence number is converted to text and back with CInt, so the value passed on
        ' equals the case's current sequence number.
        Dim snum As String = NewCase.CaseSequenceNumber.ToString

        NewCase.CreateNewCase(NewCase.CaseOpenDate, False, CInt(snum), _PendingCase, False)

        ' A pending case is given the "PEND" status after the business-level CreateNewCase call,
        ' so this status is what remains set.
        If _PendingCase Then
            NewCase.CaseStatus = "PEND"
        End If

        'Let's set the sworn by officer for the caseID on the case tables here so we won't have to get it from parties.
        'It appears that GetCaseOfficerID may not work at this point when the CaseCharge "ArrestingAgencyID" is set in the UserPrefs
        NewCase.SwornByOfficerID = NewCase.GetOfficerIDFromCaseParties()

        ' The court type picker is locked once the case is being created, and StartNewCase enables
        ' it again for the next case.
        pittCourtType.Enabled = False

        NewCase.Save()

        AddCaseToGlobals(NewCase)

        'Before we return the case we need to link all the previous child collections with the parent ID
        ' This is only required when the case has been initially brought into memory and not saved to the database
        ' i.e. this does not happen with frmCaseInfo.
        Dim oCol As IPTGBaseClassCollection
        ' Each child item whose collection has a parent gets its parent-ID field set to the saved
        ' parent's ID before the collection is saved. The field name is the parent's table name
        ' plus "ID", with the first three characters removed.
        For Each oCol In NewCase.ChildCollections

            Dim oItem As FENRIZABaseClassItem
            For Each oItem In oCol 'There should really be a public collection property here
                If oItem.ParentCollection IsNot Nothing AndAlso oItem.ParentCollection.ParentItem IsNot Nothing Then
                    oItem.FieldByName((oItem.ParentCollection.ParentItem.GetTableName & "ID").Substring(3)) = oCol.ParentItem.ID
                End If
            Next

            oCol.Save()

        Next
        ' FinishCase reads this flag, so a co-defendant case is not created a second time.
        _CreatedCase = True
    End Sub

    ''' <summary>
    ''' Registers the saved case in the global open-case list unless a case with the same CaseID is
    ''' already there.
    ''' </summary>
    Private Sub AddCaseToGlobals(ByVal tcase As cCase)
        'Don't try to open a case if it is already open
        'Because the open will not result in the case being open it will 
        'cause an extra focus shift which is annoying

        If Not Globals.OpenCases.Contains(tcase.CaseID) Then
            'The open function searches by code so we need to add a code
            Globals.OpenGlobalCase(tcase)


        End If
    End Sub

    ''' <summary>
    ''' Opens the case as a tab in the main form and then raises its global reference count by one
    ''' to match that open tab.
    ''' </summary>
    Private Sub OpenCaseInMainForm(ByVal caseID As Int32)
        CourtGlobal.HandleToMainForm.OpenSingleCase(caseID)
        'increment the global ref count by 1 since the case is open.
        CourtGlobal.Globals.SetGlobalCaseRefernceCount(caseID, 1)
    End Sub

    ''' <summary>
    ''' Creates a general case events control for the current _case and docks it to fill the events
    ''' panel. It is only current for the _case that exists when it is called.
    ''' </summary>
    Private Sub SetupCaseEvents()
        _caseEvents = New ucGeneralCaseEvents(_case)
        _caseEvents.Dock = DockStyle.Fill
        Me.pnlEvents.Controls.Add(_caseEvents)

    End Sub

    ''' <summary>
    ''' Resets the form for a new entry. _bCreatingNewCase is held True for the whole reset and
    ''' cleared at the end.
    ''' </summary>
    Private Sub StartNewCase()
        lblAddPreviousDEF.Visible = False
        _bCreatingNewCase = True

        'Start a new case and set things up
        _CreatedCase = False
        ' A case that was already saved (ID > 0) is released through the global case list, while
        ' an unsaved one is just disposed.
        If _case IsNot Nothing Then
            If _case.ID > 0 Then
                Globals.CloseGlobalCase(_case, False)
            Else
                _case.Dispose()
            End If
        End If

        _case = New cCase(Nothing, Nothing)


        SetupTranslation()

        _case.CaseOpenYear = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime.Year

        'case open date
        _case.CaseOpenDate = _CaseOpenDate

        PopulateCourtType()

        'Adding co-defendant case code to identify the base case the co-defendant is added to.

        Dim lcurrentJudgeID As Integer = 0
        Dim lcurrentCourtTypeID As Integer = 0

        ' On the co-defendant path the base case is opened, and court type, judge, agency,
        ' jurisdiction, open year and sequence number are copied from it. The base case is closed
        ' again in Finally whether or not this succeeds.
        If CodefendentBaseCaseID > 0 Then
            Dim currentBaseCase As cCase = Nothing

            Try
                currentBaseCase = Globals.OpenGlobalCase(CodefendentBaseCaseID)
                If currentBaseCase IsNot Nothing Then
                    _case.BaseCaseIDForCodefendant = CodefendentBaseCaseID
                    lcurrentJudgeID = currentBaseCase.JudgeID
                    lcurrentCourtTypeID = currentBaseCase.CourtTypeID
                    _case.CourtTypeID = currentBaseCase.CourtTypeID
                    _case.JudgeID = currentBaseCase.JudgeID
                    _case.AgencyID = currentBaseCase.AgencyID
                    _case.JurisdictionID = currentBaseCase.JurisdictionID
                    _case.JudgeAssignReason = "Co-Defendant Case"
                    _case.CaseOpenYear = currentBaseCase.CaseOpenYear
                    _case.CaseSequenceNumber = currentBaseCase.CaseSequenceNumber
                    ' The default identifier is "A", and the court type's own first identifier
                    ' replaces it when a court type is set. The base case then gives the next
                    ' letter not yet used from that starting point.
                    Dim defendantIdentifer As String = "A"
                    If _case.CourtType IsNot Nothing Then
                        defendantIdentifer = _case.CourtType.FirstDefendantIdentifier
                    End If

                    'Incremental case number logic added on 9/21/2018.
                    cboCaseType.DropDownStyle = ComboBoxStyle.DropDown
                    cboCaseType.Text = currentBaseCase.GetNextAvailableCaseNumberLetter(defendantIdentifer)
                    _case.DefendantIdentifier = cboCaseType.Text
                    'CaseNumber and UniformCaseNumber both needs to be calculated again when a case type is selected in UI.
                    _case.CaseNumber = _case.CourtType.AssignCaseNumber(_case, False)
                    ' The same assignment runs twice: False produces the case number and True the
                    ' uniform case number.
                    _case.UniformCaseNumber = _case.CourtType.AssignCaseNumber(_case, True)
                    Me.ShowCaseNumberInTitlebar()
                End If
            Catch ex As Exception
                Throw
            Finally
                If currentBaseCase IsNot Nothing Then
                    Globals.CloseGlobalCase(currentBaseCase, False)
                End If
            End Try
        Else
            ' A plain new case hides the charges, dockets, events, fees, citation and warrants
            ' sections. Only the co-defendant path leaves them as they were.
            pnlCharges.Visible = False
            ugbCaseDockets.Visible = False
            pnlEvents.Visible = False
            ugbCaseFees.Visible = False
            ugbCitation.Visible = False
            pnlWarrants.Visible = False
        End If

        'reset the parties tab and the charges tab to their original state
        fgParties.Rows.Count = 1
        AddCasePartyRow(fgParties)

        fgCaseCharges.Rows.Count = 1
        fgCaseCharges.Col = 1
        ' Passing Nothing adds a charge row only if column 1 of the last remaining row holds text.
        AddCaseChargeRow(Nothing)

        SetupTranslation()

        RemoveControlsFromContainer(Me.pnlQACase)
        RemoveControlsFromContainer(Me.pnlEvents)
        RemoveControlsFromContainer(Me.pnlWarrants)

        ' For a new case both locals are still 0, so the court type and judge are cleared. For a
        ' co-defendant they put back the base case's values after the rebinding above.
        _case.CourtTypeID = lcurrentCourtTypeID
        _case.JudgeID = lcurrentJudgeID
        PopulateCourtType()
        pittCourtType.Enabled = True

        Dim tempTitleBar As String = String.Empty
        If _CourtTypeID = 0 Then
            tempTitleBar = "New Case"
        Else
            ' With _CourtTypeID set, the title reads "New " followed by that court type's
            ' description.
            tempTitleBar = "New " & _
                           CType(Globals.CourtTypes.Item(_CourtTypeID), cCourtType).CourtTypeDescription
        End If

        Me.Text = tempTitleBar
        Me.ExtraCaption = String.Empty

        UpdateDefendantPhoto()

        _bCreatingNewCase = False
        pittCourtType.Focus()
    End Sub

    ''' <summary>
    ''' Returns False only when no court type is chosen, after telling the user. Every other path
    ''' returns True, including the one where nothing is created.
    ''' </summary>
    Private Function FinishCase() As Boolean
        If _case.CourtTypeID = 0 Then
            MessageBox.Show("You must select a court type before creating a case.", "Create Case Canceled", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim tempListSelectCase As Integer = 0

        ' CaseSequenceNumber is copied from the base case on the co-defendant path, so a case is
        ' created when it is zero, or when it is a co-defendant case not yet created here. When
        ' neither holds, none of these branches run and True is still returned.
        If _case.CaseSequenceNumber = 0 OrElse (CodefendentBaseCaseID > 0 AndAlso Not _CreatedCase) Then
            ' In the per-charge branch every charge becomes its own case. Each new case shares the
            ' header fields, parties and events of _case but holds a single charge.
            If chkSeparateCasePerCharge.Checked = True Then

                Dim newCaseCharge As cCaseCharge = Nothing
                Dim newCaseParty As cCaseParty = Nothing
                Dim newCaseEvent As cCaseEvent = Nothing
                Dim newCaseBond As cCaseBond = Nothing

                If _case.CaseCharges.Count() > 0 Then
                    For Each baseCaseCharge As cCaseCharge In _case.CaseCharges
                        Dim newCase As New cCase(Database, Globals)

                        ' Parties, events, bonds and charges are left out here because they are copied
                        ' or moved one by one below. The case is saved first so newCase.CaseID
                        ' exists before any child takes it.
                        _case.CopyTo(newCase, "CaseParties", "CaseEvents", "CaseBonds", "CaseCharges")
                        newCase.Save()

                        'party
                        For Each caseParty As cCaseParty In _case.CaseParties
                            ' Parties are matched by PartyID, so a party ID already on the new
                            ' case is not copied again.
                            If Not newCase.CaseParties.ContainsPartyID(caseParty.PartyID) Then
                                newCaseParty = newCase.CaseParties.CreateNew()
                                caseParty.CopyTo(newCaseParty, Nothing)
                                newCaseParty.CaseID = newCase.CaseID
                                newCaseParty.Save()
                            End If
                        Next

                        'event
                        For Each caseEvent As cCaseEvent In _case.CaseEvents
                            newCaseEvent = newCase.CaseEvents.CreateNew()
                            caseEvent.CopyTo(newCaseEvent, Nothing)
                            newCaseEvent.CaseID = newCase.CaseID
                            newCaseEvent.Save()
                        Next

                        'charge
                        newCaseCharge = newCase.CaseCharges.CreateNew()
                        baseCaseCharge.CopyTo(newCaseCharge, Nothing)

                        newCaseCharge.CaseID = newCase.CaseID
                        ' Each split case holds only this one charge, so both sequence numbers
                        ' start again at 1.
                        newCaseCharge.InitialSequenceNumber = 1
                        newCaseCharge.ProsecutorSequenceNumber = 1
                        newCaseCharge.Save()

                        ' CreateNewCase runs after the charge is saved, so the relinking step in
                        ' it sees the case's parties, events and charge.
                        CreateNewCase(newCase)

                        Dim baseBond As cCaseBond = Nothing
                        ' The bond list is walked backwards because matching bonds are removed
                        ' from _case.CaseBonds inside the loop. Moving forward would skip the item
                        ' after each removal.
                        For index = _case.CaseBonds.Count() - 1 To 0 Step -1
                            baseBond = _case.CaseBonds.Items(index)
                            ' Bonds are matched by object identity with the source charge. Each
                            ' one is repointed to the copied charge and moved from _case to the
                            ' new case.
                            If baseBond.CaseCharge IsNot Nothing AndAlso baseBond.CaseCharge Is baseCaseCharge Then
                                baseBond.CaseCharge = newCaseCharge
                                baseBond.CaseID = newCase.CaseID
                                baseBond.Save()
                                newCase.CaseBonds.Add(baseBond)
                                _case.CaseBonds.Remove(baseBond)
                            End If
                        Next
                        If Globals.UserPreferences.AutoLabelPrint Then
                            Printing.PrintCaseLabel(newCase)
                        End If

                        ' tempListSelectCase only records the first case created, and that case is
                        ' the one later selected in the list.
                        If Globals.UserPreferences.NewCaseOpenInList AndAlso tempListSelectCase = 0 Then
                            tempListSelectCase = newCase.CaseID
                        End If

                        If Globals.UserPreferences.NewCaseOpenInTabs Then
                            OpenCaseInMainForm(newCase.ID)
                        End If

                    Next
                Else
                    ' With no charges to split, the per-charge option falls back to creating _case
                    ' itself as one case.
                    CreateNewCase(_case)
                    tempListSelectCase = _case.CaseID

                    If Globals.UserPreferences.AutoLabelPrint Then
                        Printing.PrintCaseLabel(_case)
                    End If

                    If Globals.UserPreferences.NewCaseOpenInTabs Then
                        OpenCaseInMainForm(_case.ID)
                    End If
                End If
                If Globals.UserPreferences.NewCaseOpenInList Then
                    ' The list needs a saved "MyNewCases" query of type "CaseList". Without one
                    ' the user is told, and no list is opened.
                    Dim qilist As cQuery = CType(Globals.Queries, cBaseQueries).GetByQueryKeyQueryType("MyNewCases", "CaseList")
                    If qilist Is Nothing Then
                        MessageBox.Show("Unable to show new cases in list, CaseList ""MyNewCases"" is not configured.", "Unable to Open List",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Dim clform As frmCaseInformation = Nothing
                        ' If the list tab is missing it is opened. If it already exists it is
                        ' redisplayed instead. Either way its form is taken from the "MyNewCases"
                        ' tab.
                        If CourtGlobal.HandleToMainForm.GetTabByKey("MyNewCases") Is Nothing Then
                            CourtGlobal.HandleToMainForm.OpenList(qilist.QueryID, True)
                            clform = CType(CourtGlobal.HandleToMainForm.GetTabByKey("MyNewCases").Form, frmCaseInformation)
                        Else
                            clform = CType(CourtGlobal.HandleToMainForm.GetTabByKey("MyNewCases").Form, frmCaseInformation)
                            clform.DisplayLists(False, False)
                        End If
                        ' In the per-charge branch this selects the first new case. When there
                        ' were no charges it selects _case.
                        clform.SelectCaseInList(tempListSelectCase)
                        clform.ToggleListDetail("")
                    End If
                End If

            Else
                ' Without per-charge splitting, _case is created as one case and then gets the
                ' same label, tab and list steps.
                CreateNewCase(_case)

                If Globals.UserPreferences.AutoLabelPrint Then
                    Printing.PrintCaseLabel(_case)
                End If

                If Globals.UserPreferences.NewCaseOpenInTabs Then
                    OpenCaseInMainForm(_case.ID)
                End If

                If Globals.UserPreferences.NewCaseOpenInList Then
                    Dim qilist As cQuery = CType(Globals.Queries, cBaseQueries).GetByQueryKeyQueryType("MyNewCases", "CaseList")
                    If qilist Is Nothing Then
                        MessageBox.Show("Unable to show new cases in list, CaseList ""MyNewCases"" is not configured.", "Unable to Open List",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Dim clform As frmCaseInformation = Nothing
                        If CourtGlobal.HandleToMainForm.GetTabByKey("MyNewCases") Is Nothing Then
                            CourtGlobal.HandleToMainForm.OpenList(qilist.QueryID, True)
                            clform = CType(CourtGlobal.HandleToMainForm.GetTabByKey("MyNewCases").Form, frmCaseInformation)
                        Else
                            clform = CType(CourtGlobal.HandleToMainForm.GetTabByKey("MyNewCases").Form, frmCaseInformation)
                            clform.DisplayLists(False, False)
                        End If
                        tempListSelectCase = _case.CaseID
                        clform.SelectCaseInList(tempListSelectCase)
                        clform.ToggleListDetail("")
                    End If
                End If
            End If
        End If


        Return True
    End Function

    Protected Sub HandleCasePercentDone(ByVal sender As Object, ByVal e As PercentDoneNotificationEventArgs)
    End Sub

    ''' <summary>
    ''' Rebuilds the parties grid from CaseParties. Attorneys ("ATT") and judges ("JDG") are left
    ''' out of the grid. A blank entry row is then added if the last shown row has a party name.
    ''' </summary>
    Private Sub DisplayCaseParties()
        fgParties.Rows.Count = 1
        With Me.fgParties
            For Each Party As cCaseParty In CaseParties
                'Do not display the Attorney in the grid
                'The fgPartyKeyDownEdit can handle "ATT" type.

                If Not (Party.CasePartyType = "ATT" OrElse Party.CasePartyType = "JDG") Then
                    Dim row As C1.Win.C1FlexGrid.Row
                    row = .Rows.Add()
                    row.UserData = Party

                    Dim cel As C1.Win.C1FlexGrid.CellRange
                    ' Only the party type cell gets the "CasePartyType" style, as in
                    ' AddCasePartyRow.
                    cel = Me.fgParties.GetCellRange(row.Index, miPartyType)
                    cel.Style = fgParties.Styles("CasePartyType")
                    UpdateCasePartyRow(fgParties, row)
                End If
            Next
        End With
        AddCasePartyRow(Me.fgParties)
    End Sub

    ''' <summary>
    ''' Fills defaults on the current charge row. Row 1 takes the arresting agency from the case
    ''' agency. Later rows copy status, OBTS number, offense and arrest dates, arresting agency and
    ''' arresting case number from the row above. Row 0 is left alone.
    ''' </summary>
    Private Sub PrepopulateCaseCharge()
        'first charge only prepopulates arresting agency
        If fgCaseCharges.Row = 1 Then
            Dim row = fgCaseCharges.Rows(fgCaseCharges.Row)
            If row.UserData IsNot Nothing Then
                CType(row.UserData, cCaseCharge).ArrestingAgencyID = _case.AgencyID
            End If
        ElseIf fgCaseCharges.Row >= 2 Then
            Dim row = fgCaseCharges.Rows(fgCaseCharges.Row)
            If row.UserData IsNot Nothing Then
                'grab previous case charge if exists
                Dim currentCharge = CType(row.UserData, cCaseCharge)
                ' The previous row's UserData becomes Nothing when it holds no charge, and the
                ' check below then skips the copy.
                Dim oldCharge = CType(fgCaseCharges.Rows(fgCaseCharges.Row - 1).UserData, cCaseCharge)
                If oldCharge IsNot Nothing Then
                    currentCharge.InitialChargeStatus = oldCharge.InitialChargeStatus
                    currentCharge.OBTSNumber = oldCharge.OBTSNumber
                    currentCharge.OffenseDate = oldCharge.OffenseDate
                    currentCharge.ArrestDate = oldCharge.ArrestDate
                    currentCharge.ArrestingAgencyID = oldCharge.ArrestingAgencyID
                    currentCharge.ArrestingCaseNumber = oldCharge.ArrestingCaseNumber
                End If
            End If
        End If
    End Sub

End Class
