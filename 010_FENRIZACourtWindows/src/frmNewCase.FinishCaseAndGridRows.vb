Imports FENRIZA.Core
Imports FENRIZA.Controls
Imports System.Data
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court

Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Variable Declarations"
#End Region

#Region "Declares"

#End Region

    ''' <summary>
    ''' Method to take values on the form and to set the cCase object's proeprties/objects.
    ''' </summary>
    ''' <returns>True or False indicating success or failure</returns>
    ''' <remarks></remarks>
    Private Function FinishCase() As Boolean

        ' The order matters: validate, create and number the case, drop blank rows, save the child
        ' collections, link today's addresses to the new CaseID, save the case, then cashier.
        With _case

            'if the user hasn't selected a court type, we can't really do anything
            If .CourtTypeID = 0 Then
                MessageBox.Show("You must select a court type before creating a case.", "Create Case Canceled", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If Me.CheckForCaseEvent = False Then
                MessageBox.Show("Please select a case event for this case!", "Case Event Required", MessageBoxButtons.OK, MessageBoxIcon.Information)

                utcNewCase.Tabs("events").Selected = True
                Return False
            End If


            ' A case is created when it has no sequence number yet, or when it is a codefendant
            ' case that has not been created here. If creation fails, nothing is saved.
            If (Me._case.CaseSequenceNumber = 0) _
                OrElse (Me.CodefendentBaseCaseID > 0 AndAlso Not Me._CreatedCase) Then
                Me.CreateNewCase()

                If Not Me._CreatedCase Then
                    Return False
                End If
            End If

            ' With delayed numbering, the number is assigned only once the case has a status; an
            ' empty status leaves the case unnumbered.
            If Me.DelayAssigningCaseNumber AndAlso Me._case.CaseStatus.Length > 0 Then
                Me._case.SuperSecretAssignCaseNumber_DoNotUseIfYouDontKnowWhatItsFor()
            End If

            'Delete empty events
            For Each ce As cCaseEvent In .CaseEvents
                ' An event with EventID 0 is a blank grid row; it is deleted before the collection
                ' save.
                If ce.EventID = 0 Then
                    ce.Delete()
                End If
            Next

            .CaseEvents.Save()

            'Delete empty parties
            For Each cp As cCaseParty In .CaseParties
                If cp.PartyID = 0 Then
                    cp.Delete()
                End If
            Next cp

            .CaseParties.Save()

            'Just call these methods to assure that the collection is loaded
            Dim cpDef As cCaseParty = .FirstDefendant
            Dim cpPlntfs As cCaseParty = .FirstPlaintiff

            .CaseCharges.Save()

            'Loop thru the parties and set the plaintiff/defendant objects.
            Dim dtToday As Date = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime

            ' Only addresses the current user created today and that are not yet linked to a case
            ' get this CaseID. Addresses linked to another case keep that link.
            For Each cp As cCaseParty In .CaseParties
                If Not cp.Party Is Nothing Then
                    For Each pa As cPartyAddress In cp.Party.PartyAddresses
                        If pa.CreateByUserID = CourtGlobal.Database.CurrentUser.PartyID Then
                            If pa.CreateDate.Date = dtToday.Date Then
                                If pa.CreatedWithinCaseID = 0 Then
                                    pa.CreatedWithinCaseID = .CaseID
                                    pa.Save()
                                End If
                                ' An address made within this case is the party's address on it,
                                ' as the simple new case screen and citations link theirs.
                                If pa.CreatedWithinCaseID = .CaseID AndAlso cp.CasePartyAddresses.GetByPartyAddressID(pa.PartyAddressID) Is Nothing Then
                                    With CType(cp.CasePartyAddresses.CreateNew(), cCasePartyAddress)
                                        .PartyAddressID = pa.PartyAddressID
                                        .Save()
                                    End With
                                End If
                            End If
                        End If
                    Next pa
                End If
            Next cp

            ' The handler is attached before Save so that progress raised during the save reaches
            ' it. Each pass through here adds one more subscription.
            AddHandler _case.PercentDoneNotification, AddressOf HandleCasePercentDone

            _case.Save()

            Me._case.CreateRelatedCaseRecordsForCodefendantCases(Me.CodefendentBaseCaseID)

            ' The cashier opens only when the court type is set to auto-cashier and something is
            ' still owed; a zero balance skips it.
            If (.CourtType.AutoCashierCase) AndAlso (.CaseFees.GetTotalAmountOutstanding > 0) Then
                Using frm As New frmCashier2(_case, True, False, 0, "", "", 0, "")
                    frm.HandleToMainForm = CourtGlobal.HandleToMainForm
                    frm.ShowDialog()
                    ' The wait cursor is cleared only after the modal cashier window closes.
                    Application.UseWaitCursor = False
                End Using

            End If

            ' Returns True whatever the outcome in the cashier window.
            Return True
        End With

    End Function

    Protected Sub HandleCasePercentDone(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.PercentDoneNotificationEventArgs)
    End Sub

    Private Sub DisplayCaseParties()

        ' Keeps only the header row before the rows are rebuilt.
        fgParties.Rows.Count = 1

        With fgParties
            Dim cp As cCaseParty
            Dim r As Row
            Dim CellRange As CellRange
            For Each cp In Me.CaseParties
                ' Attorneys and judges get no row of their own; the first attorney appears on the
                ' party's row.
                If cp.CasePartyType <> "ATT" AndAlso cp.CasePartyType <> "JDG" Then
                    r = .Rows.Add

                    'we want to store off the cCaseParty object in the row's user data
                    'we'll need it later in order to save data that the user wants to 
                    'retain from selection to selection.
                    r.UserData = cp

                    CellRange = .GetCellRange(r.Index, miPartyType)
                    CellRange.Style = .Styles("CasePartyType")

                    Me.UpdateCasePartyRow(fgParties, r)
                End If
            Next cp

            ' A trailing blank row is left for entering a new party.
            Me.AddCasePartyRow(fgParties)
        End With

    End Sub

    Private Sub PrepopulateCaseCharge()
        Dim row As C1.Win.C1FlexGrid.Row, rowPrevious As C1.Win.C1FlexGrid.Row
        Dim cc As cCaseCharge, ccPrevious As cCaseCharge

        ' The first charge row takes the case's agency. A later row copies its arrest details from
        ' the row above, and only when that row holds a charge.
        If fgCaseCharges.Row = 1 Then
            row = fgCaseCharges.Rows(fgCaseCharges.Row)

            If Not row.UserData Is Nothing Then
                cc = CType(row.UserData, cCaseCharge)
                cc.ArrestingAgencyID = _case.AgencyID
            End If
        ElseIf fgCaseCharges.Row >= 2 Then
            row = fgCaseCharges.Rows(fgCaseCharges.Row)
            rowPrevious = fgCaseCharges.Rows(fgCaseCharges.Row - 1)

            If Not row.UserData Is Nothing Then
                cc = CType(row.UserData, cCaseCharge)
                ccPrevious = CType(rowPrevious.UserData, cCaseCharge)

                If Not ccPrevious Is Nothing Then
                    ' On a direct filing, the previous row's InitialChargeStatus goes into
                    ' ProsecutorChargeStatus, even when the previous charge was itself a direct
                    ' filing.
                    If Not cc.DirectFiling Then
                        cc.InitialChargeStatus = ccPrevious.InitialChargeStatus
                    Else
                        cc.ProsecutorChargeStatus = ccPrevious.InitialChargeStatus
                    End If
                    cc.OBTSNumber = ccPrevious.OBTSNumber
                    cc.OffenseDate = ccPrevious.OffenseDate
                    cc.ArrestDate = ccPrevious.ArrestDate
                    cc.ArrestingAgencyID = ccPrevious.ArrestingAgencyID
                    cc.ArrestingCaseNumber = ccPrevious.ArrestingCaseNumber
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Method to take the passed case charges and to update a flex grid row with that data.
    ''' </summary>
    ''' <param name="pRow">The passed C1.Win.C1FlexGrid.Row object</param>
    ''' <remarks></remarks>
    Private Sub UpdateCaseChargeRow(ByVal pRow As C1.Win.C1FlexGrid.Row)
        Dim cc As cCaseCharge
        Dim sValue As String
        Dim oDrug As cLookup

        cc = TryCast(pRow.UserData, cCaseCharge)
        ' Columns: 0 count, 1 statute code, 2 statute description, 3 status, 4 OBTS, 5 offense
        ' date, 6 arrest date, 7 agency ID, 8 arresting case number, 9 drug. A row with no charge
        ' clears only columns 3 to 9.
        If cc Is Nothing Then
            pRow.Item(3) = String.Empty
            pRow.Item(4) = String.Empty
            pRow.Item(5) = String.Empty
            pRow.Item(6) = String.Empty
            pRow.Item(7) = 0
            pRow.Item(8) = String.Empty
            pRow.Item(9) = String.Empty
            Exit Sub
        End If

        ' A direct filing shows the prosecutor status, statute and drug. Otherwise the initial
        ' ones are shown.
        If Not cc.DirectFiling Then
            pRow.Item(3) = cc.InitialChargeStatus
            pRow.Item(4) = cc.OBTSNumber
            pRow.Item(0) = cc.ChargeCount
            If cc.InitialStatute Is Nothing Then
                pRow.Item(1) = String.Empty
                pRow.Item(2) = String.Empty
            ElseIf Not CourtGlobal.Globals.Settings.ShowChargeDescriptionInNewCase Then
                pRow.Item(1) = cc.InitialStatute.UserDefinedCode
                pRow.Item(2) = cc.InitialStatute.StatuteShortDescription
                Me.fgCaseCharges.AutoSizeCol(2)
            Else
                pRow.Item(1) = cc.InitialStatute.UserDefinedCode & " - " & cc.InitialStatute.StatuteShortDescription
            End If
            ' A Date at its default value, midnight of 1/1/0001, means no date was entered, so the
            ' cell is left empty.
            If cc.OffenseDate <> #12:00:00 AM# Then
                pRow.Item(5) = cc.OffenseDate
            Else
                pRow.Item(5) = Nothing
            End If
            If cc.ArrestDate <> #12:00:00 AM# Then
                pRow.Item(6) = cc.ArrestDate
            Else
                pRow.Item(6) = Nothing
            End If
            pRow.Item(7) = cc.ArrestingAgencyID
            pRow.Item(8) = cc.ArrestingCaseNumber

            sValue = cc.InitialDrugType
            ' A drug code with no matching lookup shows as blank rather than as the raw code.
            If sValue.Length > 0 Then
                oDrug = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(sValue, "DrugType")
                If Not oDrug Is Nothing Then
                    pRow.Item(9) = oDrug.Description
                Else
                    pRow.Item(9) = String.Empty
                End If
            Else
                pRow.Item(9) = String.Empty
            End If
        Else
            pRow.Item(3) = cc.ProsecutorChargeStatus
            pRow.Item(4) = cc.OBTSNumber
            pRow.Item(0) = cc.ChargeCount
            If cc.ProsecutorStatute Is Nothing Then
                pRow.Item(1) = String.Empty
                pRow.Item(2) = String.Empty
            ElseIf Not CourtGlobal.Globals.Settings.ShowChargeDescriptionInNewCase Then
                pRow.Item(1) = cc.ProsecutorStatute.UserDefinedCode
                pRow.Item(2) = cc.ProsecutorStatute.StatuteShortDescription

                Me.fgCaseCharges.AutoSizeCol(2)
            Else
                pRow.Item(1) = cc.ProsecutorStatute.UserDefinedCode & " - " & cc.ProsecutorStatute.StatuteShortDescription

            End If

            If cc.OffenseDate <> #12:00:00 AM# Then
                pRow.Item(5) = cc.OffenseDate
            Else
                pRow.Item(5) = Nothing
            End If
            If cc.ArrestDate <> #12:00:00 AM# Then
                pRow.Item(6) = cc.ArrestDate
            Else
                pRow.Item(6) = Nothing
            End If
            pRow.Item(7) = cc.ArrestingAgencyID
            pRow.Item(8) = cc.ArrestingCaseNumber

            sValue = cc.ProsecutorDrugType
            If sValue.Length > 0 Then
                oDrug = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(sValue, "DrugType")
                If Not oDrug Is Nothing Then
                    pRow.Item(9) = oDrug.Description
                Else
                    pRow.Item(9) = String.Empty
                End If
            Else
                pRow.Item(9) = String.Empty
            End If
        End If
        Me.fgCaseCharges.AutoSizeCol(2)


    End Sub

    ''' <summary>
    ''' Method to map the appearance reason code into the appearance reason description
    ''' and only display the description on the grid.
    ''' </summary>
    ''' <param name="pRow">The passed C1.Win.C1FlexGrid.Row</param>
    ''' <param name="appearanceReasonCode">The case event code</param>
    Private Sub MapCaseEventRowAppearanceReasonDescriptionFromCode( _
        ByVal pRow As C1.Win.C1FlexGrid.Row, _
        ByVal appearanceReasonCode As String)

        'The appearance reason code
        Dim sAppearanceCode As String = appearanceReasonCode

        ' Stays Nothing when the code is empty or no lookup matches, so the cell gets an empty
        ' string.
        Dim oLookup As cLookup = Nothing

        'the text that we'll display on the grid
        'The appearance reason description
        Dim sAppearanceDesc As String = String.Empty
        'Only attempt to convert the appearance reason code
        'to the description if we've got an appearance reason code
        If Not String.IsNullOrEmpty(sAppearanceCode) Then
            'Get the lookup object that's hopefully associated with the appearance reason code
            oLookup = (From lkup In CourtGlobal.Globals.Lookups.GetLookups("AppearanceReason", "", "")
                Where lkup.Item2Code = sAppearanceCode AndAlso lkup.Item3Code = "").FirstOrDefault

            'If we got a valid lookup object, then let's grab the appearance reason description for use on the form.
            If (oLookup IsNot Nothing) Then
                ' Only lookups with this Item2Code and an empty Item3Code qualify; if several
                ' match, the first one is used.
                sAppearanceDesc = oLookup.Description
            End If
        End If

        'Set the text that we want to display on the grid
        pRow(miEventAppearanceReason) = sAppearanceDesc
    End Sub
    ''' <summary>
    ''' Method to set the default values for the case event row.
    ''' </summary>
    ''' <param name="pRow">The passed C1.Win.C1FlexGrid.Row object </param>
    ''' <remarks></remarks>
    Private Sub SetDefaultValuesForCaseEventRow(ByVal pRow As C1.Win.C1FlexGrid.Row)
        pRow(miEventTypeCode) = String.Empty
        pRow(miEventDate) = Nothing
        pRow(miEventTime) = Nothing
        pRow(miEventJudge) = String.Empty
        pRow(miEventLocation) = String.Empty
        pRow(miEventAppearanceReason) = String.Empty
    End Sub

    ''' <summary>
    ''' Method to map a case event into the associated case event row.
    ''' </summary>
    ''' <param name="pRow">The passed row object</param>
    ''' <param name="pCaseEvent">The case event to associate with the case event row</param>
    ''' <remarks></remarks>
    Private Sub MapCaseEventToCaseEventRow( _
        ByVal pRow As C1.Win.C1FlexGrid.Row, _
        ByVal pCaseEvent As cCaseEvent)

        If pCaseEvent Is Nothing Then
            Exit Sub
        End If


        ' ParentEvent and its EventType must be present; only a Nothing pCaseEvent is guarded.
        pRow(miEventTypeCode) = pCaseEvent.ParentEvent.EventType.EventTypeCode

        ' The default Date means no start was set, so both date and time cells are blanked. Both
        ' cells otherwise get the same full DateTime.
        If pCaseEvent.CaseStartDateTime = #12:00:00 AM# Then
            pRow(miEventDate) = String.Empty
            pRow(miEventTime) = String.Empty
        Else
            pRow(miEventDate) = pCaseEvent.CaseStartDateTime
            pRow(miEventTime) = pCaseEvent.CaseStartDateTime
        End If

        ' When there is no judge, the judge cell is not written and keeps whatever it held before.
        If (pCaseEvent.ParentEvent.JudgeID > 0) Then
            pRow(miEventJudge) = pCaseEvent.ParentEvent.Judge.DisplayName
        End If

        pRow(miEventLocation) = pCaseEvent.ParentEvent.CourtRoomCode

        'Map the appearance reason code into the appearance reason description to display on the flexgrid
        MapCaseEventRowAppearanceReasonDescriptionFromCode(pRow, pCaseEvent.AppearanceReason)
    End Sub

    ''' <summary>
    ''' Method to take the passed case event and to update a flex grid row with that data.
    ''' </summary>
    ''' <param name="pRow">The passed C1.Win.C1FlexGrid.Row object to update</param>
    ''' <remarks></remarks>
    Private Sub UpdateCaseEventRow(ByVal pRow As C1.Win.C1FlexGrid.Row)
        'Don't attempt to update anything if we don't have a case event
        If (pRow.UserData Is Nothing) Then
            SetDefaultValuesForCaseEventRow(pRow)
            Exit Sub
        End If

        'Get the actual case event that we want to use associated with the flexgrid row
        Dim ce As cCaseEvent = CType(pRow.UserData, cCaseEvent)

        'If the case event has no event, then
        'just set the default values on the current case event row.
        If (ce.EventID = 0) Then
            ' An event that still has no EventID is shown as a blank row, not mapped.
            SetDefaultValuesForCaseEventRow(pRow)
            Exit Sub
        End If

        'Map the passed case event info into the case event row
        MapCaseEventToCaseEventRow(pRow, ce)
    End Sub

    Private Sub UpdateCasePartyRow(ByRef pfg As C1FlexGrid, ByVal pRow As C1.Win.C1FlexGrid.Row)
        Dim cp As cCaseParty
        Dim oAttyType As cLookup
        Dim cr As C1.Win.C1FlexGrid.CellRange

        ' A row with no party clears only the name cell and returns before the party type style is
        ' applied.
        If pRow.UserData Is Nothing Then
            pRow.Item(miPartyName) = String.Empty
            Exit Sub
        Else
            cp = CType(pRow.UserData, cCaseParty)
            pRow.Item(miPartyName) = cp.DisplayName
            If Not String.IsNullOrEmpty(cp.CasePartyType) Then
                pRow.Item(miPartyType) = cp.CasePartyType
            End If

            ' Only the first attorney is shown. An attorney with no Party record leaves both
            ' attorney cells as they were.
            If ((Not cp.Attorneys Is Nothing) AndAlso _
                (cp.Attorneys.Count > 0) AndAlso _
                (Not cp.Attorneys.Item(0).Party Is Nothing)) Then
                pRow.Item(miAttorney) = cp.Attorneys.Item(0).DisplayName
                oAttyType = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(cp.Attorneys.Item(0).CasePartySubType, "CasePartySubType")
                ' An unknown subtype code leaves the attorney type cell unchanged.
                If Not oAttyType Is Nothing Then
                    pRow.Item(miAttorneyType) = oAttyType.Description
                End If
            End If
        End If

        cr = pfg.GetCellRange(pRow.Index, miPartyType)
        cr.Style = pfg.Styles("CasePartyType")

    End Sub

    Private Shared Function GetDataMap( _
        ByVal psTableName As String, _
        ByVal psFieldName As String) As C1.Win.C1FlexGrid.MultiColumnDictionary

        Dim fd As cFieldDefault
        Dim aData As String()
        Dim aRows As String()
        Dim i As Integer
        Dim dt As DataTable
        Dim dr As DataRow

        ' Builds the data map from the field default's ComboListValue. Returns Nothing when there
        ' is no field default or its list is empty.
        fd = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName(psTableName, psFieldName)
        If fd Is Nothing Then
            'no field default record found
            Return Nothing
        ElseIf fd.ComboListValue = String.Empty Then
            'field default record has no combo relatd definition in it.
            Return Nothing
        ElseIf fd.ComboListValue.StartsWith("-") Then
            'we are building our own datatable
            aData = Split(fd.ComboListValue.Substring(1), "|")
            dt = Nothing
            ' When key and display are the same field, the column is selected once.
            If aData(1) = aData(2) Then
                dt = CourtGlobal.Database.GetDataSet("SELECT " & aData(1) & " FROM " & aData(0) & " " & aData(3) & " ORDER BY " & aData(2), False).Tables(0)
            Else
                dt = CourtGlobal.Database.GetDataSet("SELECT " & aData(1) & "," & aData(2) & " FROM " & aData(0) & " " & aData(3) & " ORDER BY " & aData(2), False).Tables(0)
            End If
            Return New MultiColumnDictionary(dt, aData(1), New String() {aData(2)}, 0)
        Else
            'there is no table definition just values in a combo
            aRows = Split(fd.ComboListValue, "|")
            dt = New DataTable
            dt.Columns.Add("KeyValue", Type.GetType("System.Int16"))
            dt.Columns.Add("DisplayValue", Type.GetType("System.String"))
            For i = 0 To UBound(aRows)
                aData = Split(aRows(i), ";")
                dr = dt.Rows.Add
                dr("KeyValue") = CType(aData(0), Short)
                dr("DisplayValue") = aData(1)
            Next
            Return New MultiColumnDictionary(dt, "KeyValue", New String() {"DisplayValue"}, 0)
        End If
    End Function

    Private Sub LoadAttorneyTypes()

        ' The combo list holds subtype descriptions, not codes, matching the description that
        ' UpdateCasePartyRow writes into the same column.
        Dim sb As New StringBuilder
        Using clks As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
            clks.LoadByLookupGroup("CasePartySubType")
            For Each clk As cLookup In clks
                ' Puts a pipe between descriptions, with none before the first.
                If sb.ToString.Length = 0 Then
                    sb.Append(clk.Description)
                Else
                    sb.Append("|")
                    sb.Append(clk.Description)
                End If
            Next
        End Using
        Me.fgParties.Cols(Me.miAttorneyType).ComboList = sb.ToString

    End Sub


    ''' <summary>
    ''' Method to show or hide the case type fields based on the passed parameter.
    ''' </summary>
    ''' <param name="show">Boolean value determining if the fields are to be shown or hidden.</param>
    ''' <remarks></remarks>
    Private Sub HideShowCaseTypeFields(ByVal show As Boolean)
        lblCaseType.Visible = show
        pittCaseType.Visible = show
        pitlCaseTypeDescription.Visible = show
    End Sub

    Private Sub CheckForBonds()

        ' Any exception is shown to the user and not rethrown, so the caller carries on.
        Try
            'Can't search for bonds if we don't have a booking number.
            If _case.BookingNumber.Length = 0 Then
                Exit Sub
            End If

            'We don't want to search for bonds more than once.  Probably 
            'caused this routine to be called more than once by the user.
            If _bSearchedBonds Then
                Exit Sub
            End If
            _bSearchedBonds = True


            'Search the bonds table looking for bonds with the same booking
            Using cp As New cCaseBonds(CourtGlobal.Database, CourtGlobal.Globals)

            'Search the bonds table for bonds with the same booking number.
            'Exclude any booking number that are already assigned to another case
            cp.LoadByBookingNumber(_case.BookingNumber)

            cp.RemoveBondsAssignedToCases()

            If cp.Count = 0 Then
                Exit Sub
            End If

            Dim rslt As DialogResult
            Dim aIndexMap As System.Collections.ObjectModel.Collection(Of Integer)
            Dim x As Integer

            'Show the user the bond record and let them choose.
            Using frmSrch As New frmSearchCaseBonds
                frmSrch.Text = "Please choose the bonds you wish to merge."
                frmSrch.CaseBonds = cp
                frmSrch.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
                frmSrch.Text = "Please select the bonds you wish to merge."

                'The user shouldn't be allowed to search for a bond record since the records
                'that we're showing the user are only the bond records with the same booking
                'number all the other bond records aren't pertinent to the current booking.

                frmSrch.AllowSearchCase = False
                rslt = CType(frmSrch, Form).ShowDialog
                If rslt = System.Windows.Forms.DialogResult.OK Then
                    'If the user picks one or more bonds

                    'Disassociate this case from the base case (codefendant processing),
                    'so that it won't mess up any linkages between cases after the bonds
                    'have been attached.
                    'This is needed so that the bond handling process is the same for the
                    'first case as a codefendant case.
                    If frmSrch.SelectedBonds.Count > 0 Then
                        ' When at least one bond is chosen, the codefendant link is cleared and
                        ' the case is saved. Cancel is then hidden because the case now exists.
                        _case.BaseCaseIDForCodefendant = 0
                        Me._case.Save()
                        Me.btnCancel.Visible = False
                    End If

                    For Each cb As cCaseBond In frmSrch.SelectedBonds
                        'Merge each selected bond
                        cb.MergeWithNewCase(_case)
                    Next cb

                    'Remove the charge rows, empty or not; they are rebuilt from the case's charges below.
                    aIndexMap = New System.Collections.ObjectModel.Collection(Of Integer)

                    ' Walks from the bottom up so a removal does not shift rows not yet visited.
                    ' It stops at Rows.Fixed so header rows are kept.
                    For x = fgCaseCharges.Rows.Count - 1 To fgCaseCharges.Rows.Fixed Step -1
                        'If the row is empty or holds a charge
                        If fgCaseCharges.Rows(x).UserData Is Nothing OrElse TypeOf fgCaseCharges.Rows(x).UserData Is cCaseCharge Then
                            fgCaseCharges.Rows.Remove(x)
                        End If
                    Next

                    aIndexMap.Clear()


                    Dim cc As cCaseCharge
                    ' Rows are re-added from the case's charges after the merge.
                    For Each cc In _case.CaseCharges
                        AddCaseChargeRow(cc)
                    Next cc

                    ' A trailing blank row is left for entering another charge.
                    AddCaseChargeRow(Nothing)
                End If
            End Using
            End Using

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

End Class
