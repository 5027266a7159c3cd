' Drives the main form's sentencing tab. It pushes edited charge fields into the charges grids,
' lets the user pick a new court statute for the selected charge through a lookup dialog, and
' refills every sentencing control from one selected charge. PopulateSentencingState is the
' central loader: it resets the lookup panels, rebinds fields, picks court-type-specific lookup
' groups and sets each term control. It then gates editing by the prosecutor's final action and
' finishes by loading the fees grid and invoking the tab update delegate. Fee rows are filled by
' MapSentencingFeeGridRowToCaseFee and styled by SetSentencingFeeGridCellStyles, which builds a
' per-case drop-down showing charge counts for stored charge IDs.
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
imports CourtDataLayer
imports FENRIZA.Court.InCourt.CourtGrid
imports FENRIZA.Court.Business
imports C1.Win.C1FlexGrid.Util
Imports CourtConstants
Imports FENRIZA.Court.CourtGlobals
Imports FENRIZA.Court
Imports FENRIZA.CourtControls
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZALib


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Sentencing Tab"

    ''' <summary>
    ''' Refreshes one changed field of a charge in both the main charges grid and, when loaded, the
    ''' prosecutor phase grid.
    ''' </summary>
    Private Sub UpdateChargeGrids(ByVal field As String, ByVal cc As FENRIZA.Court.Business.cCaseCharge)
        ' Skips the grid while it is being torn down, since writing cells into a disposed control
        ' would throw.
        If Not ChargesGrid Is Nothing AndAlso Not ChargesGrid.IsDisposed AndAlso Not ChargesGrid.Disposing Then
            For Each Row As C1.Win.C1FlexGrid.Row In ChargesGrid.Rows
                ' Rows are matched by their "ID" column against CaseChargeID. Only the first
                ' matching row is updated, and a charge with no row is silently ignored.
                If FENRIZALib.Conversion.CIntFromObj(Row("ID")) = cc.CaseChargeID Then
                    UpdateGridCell(field, cc, Row)
                    Exit For
                End If
            Next
        End If

        ' The prosecutor phase control owns its own grid, so it gets the whole charge and does its
        ' own cell mapping rather than going through UpdateGridCell.
        If Not _ucProsecutorPhase Is Nothing AndAlso Not _ucProsecutorPhase.ChargesGrid Is Nothing _
         AndAlso Not _ucProsecutorPhase.ChargesGrid.IsDisposed AndAlso Not _ucProsecutorPhase.ChargesGrid.Disposing Then
            _ucProsecutorPhase.UpdateGrid(cc)
        End If
    End Sub

    ''' <summary>
    ''' Maps a changed business field name to a fixed grid column index and copies the charge's
    ''' current value into that cell. Several field names share a column because the court and
    ''' prosecutor versions display in the same place.
    ''' </summary>
    Private Sub UpdateGridCell(ByVal fieldname As String, ByVal cc As FENRIZA.Court.Business.cCaseCharge, ByVal row As C1.Win.C1FlexGrid.Row)

        ' A field name not listed here changes no cell, but the grid is still repainted below.
        Select Case fieldname
            Case "ProsecutorSequenceNumber"
                row.Item(1) = cc.ChargeCount
            Case "CourtStatuteID", "ProsecutorStatuteID"
                row.Item(4) = cc.SummaryText
            Case "CourtChargeDegree", "ProsecutorChargeDegree"
                ' The two-argument If shows the court degree when it is set and falls back to the
                ' prosecutor degree only when the court degree is Nothing.
                row.Item(6) = If(cc.CourtChargeDegree, cc.ProsecutorChargeDegree)
            Case "ProsecutorFinalAction"
                row.Item(7) = cc.ProsecutorFinalActionDescription
            Case "SetBondAmount"
                row.Item(8) = cc.SetBondAmount
            Case "AmendedBondAmount"
                row.Item(9) = cc.AmendedBondAmount
            Case "ChargePoints"
                row.Item(12) = cc.ChargePoints
            Case "BondType"
                row.Item(11) = cc.CaseOrRelatedBondTypeDescription
            Case "BondAmount"
                row.Item(10) = cc.CaseOrRelatedBondAmount
            Case "CourtActionTaken"
                row.Item(2) = cc.CourtActionTaken
        End Select

        ' Invalidate plus Update forces an immediate repaint so the edit shows without waiting for
        ' the next paint cycle.
        Me.ChargesGrid.Invalidate()
        Me.ChargesGrid.Update()
    End Sub

    Private Sub ChargeCode_Click(sender As Object, e As EventArgs) Handles ChargeCode.Click
        Me.EditCharge()
    End Sub

    ''' <summary>
    ''' Lets the user replace the selected charge's court statute, honoring the override checkbox
    ''' that bypasses court-type filtering.
    ''' </summary>
    Private Sub EditCharge()
        If GetSelectedCharge() Is Nothing Then Exit Sub

        Dim statuteID As Integer = Me.DisplayStatuteSelection(Me.chkOverride.Checked)

        ' DisplayStatuteSelection returns 0 when the dialog is cancelled or nothing is selected,
        ' so only a real pick changes the charge.
        If statuteID > 0 Then
            Me.GetSelectedCharge.CourtStatuteID = statuteID
            'New function to handle the updating.
            UpdateCourtChargeStatus()
        End If
        ' Clears the button's selected state whether or not a statute was chosen.
        Me.ChargeCode.Selected = False
    End Sub

    ''' <summary>
    ''' Shows the statute lookup dialog and returns the chosen statute ID, or 0 when there is no
    ''' selected charge or case and no court type ID was passed, or when the user cancels.
    ''' </summary>
    Private Function DisplayStatuteSelection(Optional ByVal overrideFilterStatutes As Boolean = False, Optional ByVal courtTypeID As Integer = 0) As Integer
        Dim statuteID As Integer = 0

        If (GetSelectedCharge() Is Nothing OrElse GetSelectedCharge.ParentCase Is Nothing) AndAlso courtTypeID = 0 Then Exit Function

        Try
            Application.UseWaitCursor = True
            ' DoEvents lets the wait cursor appear before the lookup form starts loading.
            Application.DoEvents()

            'Filter the statutes list by the charge's case's court type's court type code. (Or by the court type ID if it was passed as a parameter?)
            Dim fenrizaFilter As New SharedRemoting.FENRIZAFilterValue

            With fenrizaFilter
                .ComparisonType = ComparisonTypes.eEquals
                .Field = "DefaultCourtTypeCode"
                ' A positive courtTypeID takes precedence over the selected charge's case. If that
                ' ID is not found, the filter value is left unassigned.
                If courtTypeID > 0 Then
                    Dim prosecutorType As cCourtType = Globals.CourtTypes.GetByID(courtTypeID)
                    If prosecutorType IsNot Nothing Then
                        .Value = prosecutorType.CourtType
                    End If
                Else
                    .Value = GetSelectedCharge.ParentCase.CourtTypeCode
                End If
            End With

            ' The lookup form is created through a shared delegate for the CourtStatuteID column
            ' of tblCaseCharge, and Using disposes it after the dialog closes.
            Using statuteLookup As frmLookup = StaticInfo.delInitLookupForm.Invoke("tblCaseCharge", "CourtStatuteID")
                AddHandler statuteLookup.Shown, AddressOf HandleFormShown

                'If the court type filters the statutes, the fenriza filter gets applied to the form
                'If not, the fenriza filter gets applied after user indicates they want to override.
                If GetSelectedCharge.ParentCase.CourtType.FilterStatutes AndAlso Not overrideFilterStatutes Then
                    statuteLookup.FENRIZAFilter = fenrizaFilter
                End If

                If statuteLookup.ShowDialog = Windows.Forms.DialogResult.OK Then
                    statuteID = CInt(statuteLookup.SelectedValue)
                End If

                ' Detaching the Shown handler keeps the form from holding a reference back to this
                ' form.
                RemoveHandler statuteLookup.Shown, AddressOf HandleFormShown
            End Using

            fenrizaFilter = Nothing
        Finally
            ' Restored in Finally so a failure in the dialog does not leave the whole application
            ' showing a wait cursor.
            Application.UseWaitCursor = False
        End Try

        Return statuteID
    End Function

    ' Need to reload charges grid because it has become stale-filtered Here is where the check will be done. 
    'Should it not look to see what 1 has that 2 doesn't or vis versa, this is just quick way of doing it.
    'Had it been a smaller grid or more alerted to the changes then only update then. Which this was would
    'almost certainly be a refresh on the case.
    Private Function ChargesGridDataSourceNeedsChanged(ByVal cases As IEnumerable(Of cCase)) As Boolean
        Dim ids As List(Of Integer)
        Dim currentCharges As List(Of cCaseCharge) = TryCast(ChargesGrid.DataSource, List(Of FENRIZA.Court.Business.cCaseCharge))

        ' A grid bound to nothing, or to a different collection type, always needs a new data
        ' source.
        If currentCharges Is Nothing Then Return True

        ' Alter for the passed in list of cases, to allow for the current selected charges
        'to be pared down and at least handle a scenario when the sentencing case gets refreshed.
        Dim list As List(Of cCaseCharge) =
            (From x As FENRIZA.Court.Business.cCase In cases
           From y As FENRIZA.Court.Business.cCaseCharge In x.CaseCharges
           Where ucMuniSentencing.ShouldDisplayCharge(ChargeFilter, y) Select y).ToList

        ' With 3 charges shown and 4 now passing the filter, the counts differ and a rebind is
        ' needed without comparing IDs.
        If list.Count <> currentCharges.Count Then Return True

        ids = currentCharges.Select(Function(x As FENRIZA.Court.Business.cCaseCharge) x.ID).ToList
        Dim idsToCompare As List(Of Integer) = list.Select(Function(x As FENRIZA.Court.Business.cCaseCharge) x.ID).ToList
        ' With equal counts, any ID in the new list that is absent from the current list means the
        ' set changed. For example, current {10, 11} and new {10, 12} returns True.
        Dim idsDifference As List(Of Integer) = (From i As Integer In idsToCompare Where Not ids.Contains(i)).ToList

        Return idsDifference.Count > 0

    End Function

    ''' <summary>
    ''' Runs on the BackgroundWorker's thread and repopulates form state with its argument set to
    ''' False.
    ''' </summary>
    Private Sub Handle_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        PopulateState(False)
    End Sub

    ''' <summary>
    ''' Unhooks both handlers before disposing so the finished worker keeps no references to this
    ''' form.
    ''' </summary>
    Private Sub Handle_WorkCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim bg As BackgroundWorker = TryCast(sender, BackgroundWorker)

        If bg IsNot Nothing Then
            RemoveHandler bg.DoWork, AddressOf Handle_DoWork
            RemoveHandler bg.RunWorkerCompleted, AddressOf Handle_WorkCompleted

            bg.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The four force-reload flags are plain wrappers over backing fields. They mark sections whose
    ''' data must be reloaded on next display.
    ''' </summary>
    Private Property ForceReloadSentencing() As Boolean
        Get
            Return Me._ForceReloadSentencing
        End Get
        Set(ByVal value As Boolean)
            Me._ForceReloadSentencing = value
        End Set
    End Property

    Private Property ForceReloadDockets() As Boolean
        Get
            Return Me._ForceReloadDockets
        End Get
        Set(ByVal value As Boolean)
            Me._ForceReloadDockets = value
        End Set
    End Property

    Private Property ForceReloadCompliances() As Boolean
        Get
            Return Me._ForceReloadCompliances
        End Get
        Set(ByVal value As Boolean)
            Me._ForceReloadCompliances = value
        End Set
    End Property

    Private Property ForceReloadMotions() As Boolean
        Get
            Return Me._ForceReloadMotions
        End Get
        Set(ByVal value As Boolean)
            Me._ForceReloadMotions = value
        End Set
    End Property

    ''' <summary>
    ''' Marks all four sections stale at once, for example after the underlying case data changes.
    ''' </summary>
    Private Sub ForceReloadControls()
        ForceReloadSentencing = True
        ForceReloadDockets = True
        ForceReloadCompliances = True
        ForceReloadMotions = True
    End Sub

    ''' <summary>
    ''' Refills the drop-down items of the plea, court action, charge status and both judge buttons.
    ''' </summary>
    Private Sub PopulateSentencingButtonItems()
        Me.Populate_btnPlea()
        Me.Populate_btnCourtActionTaken()
        Me.Populate_btnChargeStatus()
        Me.Populate_btnDispositionJudge()
        Me.Populate_btnSentencingJudge()
    End Sub

    ''' <summary>
    ''' The community service control holds hours and supervision cost separately from the charge
    ''' bindings, so it is copied by hand and reset to zero when no charge is selected.
    ''' </summary>
    Private Sub PopulateCommunityServiceFields(pCaseCharge As cCaseCharge)
        ' Disconnect between fields
        If pCaseCharge IsNot Nothing Then
            Me.UcNumCommunityService.CostsOfSupervision = pCaseCharge.CostOfSupervisionRate
            Me.UcNumCommunityService.Hours = pCaseCharge.CommunityServiceHours
        Else
            Me.UcNumCommunityService.CostsOfSupervision = 0D
            Me.UcNumCommunityService.Hours = 0D
        End If
        Me.UcNumCommunityService.UpdateDisplay()
    End Sub

    ''' <summary>
    ''' Loads every sentencing control from one charge, which may be Nothing to clear the tab. It
    ''' also clears the sentencing reload flag because the tab is now current.
    ''' </summary>
    Private Sub PopulateSentencingState(ByVal charge As FENRIZA.Court.Business.cCaseCharge, Optional ByVal forceReload As Boolean = False)

        Dim lookupGroup As String

        Me.LookupPanel1.InitializePanel()
        Me.LookupPanel2.InitializePanel()
        Me.LookupPanel3.InitializePanel()
        Me.LookupPanel4.InitializePanel()
        Me.LookupPanel5.InitializePanel()
        Me.LookupPanel6.InitializePanel()
        Me.LookupPanel7.InitializePanel()
        ' The status control receives all selected charges, not just the one being displayed.
        Me.SentenceStatusControl.CaseCharges = Me.GetSelectedCharges
        Me._ForceReloadSentencing = False

        Me.PopulateSentencingButtonItems()

        Me.CreateSentencingBindings(charge)

        Me.lkpCountyOfSupervision.BaseItem = charge

        ' Disconnect between fields
        Me.PopulateCommunityServiceFields(charge)

        ' A court-type-specific group is used when it exists. If the case's court type code is TR
        ' and a "SentenceProvisionTR" group exists, that group is used; otherwise plain
        ' "SentenceProvision" is kept.
        lookupGroup = "SentenceProvision"
        If charge IsNot Nothing AndAlso Globals.Lookups.LookupGroupExists("SentenceProvision" & charge.ParentCase.CourtTypeCode) Then
            lookupGroup &= charge.ParentCase.CourtTypeCode
        End If

        ' The group is assigned only when it differs, so switching between charges of the same
        ' court type does not reset the lookup.
        If Me.lkpProvisions.LookupGroup <> lookupGroup Then
            Me.lkpProvisions.LookupGroup = lookupGroup
        End If

        lookupGroup = "SpecialSentenceProvision"
        If charge IsNot Nothing AndAlso Globals.Lookups.LookupGroupExists("SpecialSentenceProvision" & charge.ParentCase.CourtTypeCode) Then
            lookupGroup &= charge.ParentCase.CourtTypeCode
        End If

        If Me.lkpSpecialProvisions.LookupGroup <> lookupGroup Then
            Me.lkpSpecialProvisions.LookupGroup = lookupGroup
        End If

        Me.lkpProvisions.BaseItem = charge
        Me.lkpSpecialProvisions.BaseItem = charge

        ' Highlights the case notes button orange when the case has any note marked as a sentence
        ' alert; otherwise it uses the normal blue.
        If charge IsNot Nothing AndAlso charge.ParentCase IsNot Nothing AndAlso charge.ParentCase.CaseNotes IsNot Nothing _
               AndAlso charge.ParentCase.CaseNotes.FirstOrDefault(Function(x As cCaseNote)
                                                                      Return x.ePrivateNote = NoteType.SentenceAlert
                                                                  End Function) IsNot Nothing Then
            Me.btnCaseNotes.BackColor = Color.DarkOrange
        Else
            Me.btnCaseNotes.BackColor = Color.FromArgb(55, 121, 205)
        End If

        Dim conditions As New List(Of cLookup)
        Dim condition As cLookup = Nothing
        lookupGroup = "ProbationCondition"

        ' Same court-type group fallback as the provision lookups, applied to probation
        ' conditions.
        If charge IsNot Nothing AndAlso Globals.Lookups.LookupGroupExists("ProbationCondition" & charge.ParentCase.CourtTypeCode) Then
            lookupGroup &= charge.ParentCase.CourtTypeCode
        End If

        If charge IsNot Nothing Then
            ' Deleted conditions are skipped, and condition codes that have no lookup in the
            ' chosen group are dropped rather than raising an error.
            For Each c As cCaseChargeProbationCondition In charge.CaseChargeProbationConditions.Where(
                                Function(t As FENRIZA.Court.Business.cCaseChargeProbationCondition)
                                    Return Not t.IsDeleted
                                End Function
                                                                                                )
                condition = Globals.Lookups.GetByCodeLookupGroup(c.ProbationConditionCode, lookupGroup)
                If condition IsNot Nothing Then
                    conditions.Add(condition)
                End If
            Next
        End If
        If Probation.ConditionsLookupGroup <> lookupGroup Then
            Probation.ConditionsLookupGroup = lookupGroup
        End If

        If charge IsNot Nothing Then
            Me.GetSentenceNotesControl.Text = charge.SentenceNotes
        Else
            Me.GetSentenceNotesControl.Text = ""
        End If

        Me.Probation.CaseCharge = charge
        If charge IsNot Nothing Then
            ' Each term control gets years, months and days separately. SetTerm is called only
            ' when a charge exists.
            Me.Probation.SetTerm(charge.ProbationLengthYears, charge.ProbationLengthMonths, charge.ProbationLengthDays)
        End If
        Me.Probation.ConditionsVisible = True

        Me.ConfinementMax.CaseCharge = charge
        If charge IsNot Nothing Then
            Me.ConfinementMax.SetTerm(charge.MaxConfinementYears, charge.MaxConfinementMonths, charge.MaxConfinementDays)
        End If
        Me.GetConfinementMax.ConditionsVisible = False

        Me.ConfinementMin.CaseCharge = charge
        Me.GetConfinementMin.TypeVisible = False
        If charge IsNot Nothing Then
            Me.ConfinementMin.SetTerm(charge.MinConfinementYears, charge.MinConfinementMonths, charge.MinConfinementDays)
        End If
        Me.GetConfinementMin.ConditionsVisible = False
        Me.Suspended.TypeVisible = False
        Me.Suspended.CodeVisible = False

        If charge IsNot Nothing Then
            Me.Suspended.SetTerm(charge.SuspendConfinementYears, charge.SuspendConfinementMonths, charge.SuspendConfinementDays)
        End If
        Me.Suspended.ConditionsVisible = False

        Me.CreditTimeServed.CaseCharge = charge
        Me.CreditTimeServed.TypeVisible = False
        If charge IsNot Nothing Then
            Me.CreditTimeServed.SetTerm(charge.CreditTimeServedYears, charge.CreditTimeServedMonths, charge.CreditTimeServedDays)
        End If
        Me.CreditTimeServed.ConditionsVisible = False

        Me.DrugTerm.TypeVisible = False
        Me.DrugTerm.CodeVisible = False

        If charge IsNot Nothing Then
            Me.DrugTerm.SetTerm(charge.DrugTraffickingTermYears, charge.DrugTraffickingTermMonths, charge.DrugTraffickingTermDays)
        End If
        Me.DrugTerm.ConditionsVisible = False

        Me.CommunityControl.TypeVisible = False
        Me.CommunityControl.CodeVisible = False
        If charge IsNot Nothing Then
            Me.CommunityControl.SetTerm(charge.CommunityControlYears, charge.CommunityControlMonths, charge.CommunityControlDays)
        End If
        Me.CommunityControl.ConditionsVisible = False

        Me.DLSuspension.CaseCharge = charge

        If charge IsNot Nothing Then
            Me.DLSuspension.SetTerm(charge.LicenseSuspendedYears, charge.LicenseSuspendedMonths, charge.LicenseSuspendedDays)
        End If
        Me.DLSuspension.ConditionsVisible = False

        Me.DLRestriction.CaseCharge = charge
        Me.DLRestriction.TypeVisible = False
        If charge IsNot Nothing Then
            Me.DLRestriction.SetTerm(charge.LicenseRestrictedYears, charge.LicenseRestrictedMonths, charge.LicenseRestrictedDays)
        End If
        Me.DLRestriction.ConditionsVisible = False

        Me.UpdateTabCompletionStatus()

        ' A blank final action, or one not found in the global list, leaves sentencing enabled. A
        ' known action enables or disables it by its AllowCourtPhase flag.
        If charge IsNot Nothing AndAlso charge.ProsecutorFinalAction.Trim.Length > 0 Then
            Dim action As cProsecutorFinalAction = Globals.ProsecutorFinalActions.Where(
                Function(x As cProsecutorFinalAction)
                    Return x.FinalAction = charge.ProsecutorFinalAction
                End Function).FirstOrDefault
            If action IsNot Nothing Then
                EnableDisableSentencing(action.AllowCourtPhase)
            Else
                EnableDisableSentencing(True)
            End If
        Else
            EnableDisableSentencing(True)
        End If

        'IMPORTANT: Call this method last
        Me.LoadSentencingCaseFeesGrid()
        'execute the updates asynchronously left to right on the tab
        'so it'll seem faster to the user, else all of them have to complete 
        'before populating starts for the sentencing UI controls
        Me._updateSentencingTab.Invoke()
    End Sub

#Region "Map Case Fees Collection to Grid"

    ''' <summary>
    ''' Copies one case fee into a fees grid row. The ChargeCount column stores the CaseChargeID,
    ''' and the per-case style attached here turns that ID into the displayed count.
    ''' </summary>
    Private Sub MapSentencingFeeGridRowToCaseFee(ByVal row As C1.Win.C1FlexGrid.Row, ByVal pCaseFee As FENRIZA.Court.Business.cCaseFee)

        row(SentencingGridColumns.AssessedFee) = pCaseFee.Assessed
        row(SentencingGridColumns.Fee) = pCaseFee.Fee.FeeCode
        row(SentencingGridColumns.ChargeCount) = pCaseFee.CaseChargeID
        Me.fgSentencingFees.SetCellStyle(row.Index, SentencingGridColumns.ChargeCount, "ChargeCount" & pCaseFee.CaseID)
        ' AwayFromZero rounding turns 12.345 into 12.35, where the default banker's rounding would
        ' give 12.34.
        row(SentencingGridColumns.BaseFineAmt) = Math.Round(pCaseFee.BaseFineAmount, 2, MidpointRounding.AwayFromZero)
        row(SentencingGridColumns.TotalFee) = Math.Round(pCaseFee.TotalFee, 2, MidpointRounding.AwayFromZero)
        row(SentencingGridColumns.WaiverAmt) = pCaseFee.WaivedAmount
        row(SentencingGridColumns.Paid) = pCaseFee.AmountPaid
        row(SentencingGridColumns.Due) = pCaseFee.AmountOutstanding
        ' Dates are stored as MM/dd/yyyy text, so these cells hold strings rather than date
        ' values.
        row(SentencingGridColumns.EffectiveDate) = pCaseFee.EffectiveDate.ToString("MM/dd/yyyy")
        ' Added DUE Column
        row(SentencingGridColumns.FeeDueDate) = pCaseFee.DueDate.ToString("MM/dd/yyyy")

    End Sub

    ''' <summary>
    ''' Styles the base fine cell by fee type and builds the charge-count drop-down for the fee's
    ''' case.
    ''' </summary>
    Private Sub SetSentencingFeeGridRowBaseFineAmountCellStyle(ByVal row As C1.Win.C1FlexGrid.Row, ByVal pCaseFee As FENRIZA.Court.Business.cCaseFee)
        Select Case pCaseFee.Fee.FeeType
            Case FeeTypes.Flat_Amount
                fgSentencingFees.SetCellStyle(row.Index, SentencingGridColumns.BaseFineAmt, "Currency")
                ' AllowEditing is a column-wide setting, so the base fine column's editability is
                ' whatever the last styled row's fee type set.
                fgSentencingFees.Cols(SentencingGridColumns.BaseFineAmt).AllowEditing = True
            Case FeeTypes.Fine_Variable_Count
                fgSentencingFees.SetCellStyle(row.Index, SentencingGridColumns.BaseFineAmt, "Count")
                fgSentencingFees.Cols(SentencingGridColumns.BaseFineAmt).AllowEditing = True
            Case FeeTypes.Percent
                fgSentencingFees.SetCellStyle(row.Index, SentencingGridColumns.BaseFineAmt, "NoEditCurrency")
                fgSentencingFees.Cols(SentencingGridColumns.BaseFineAmt).AllowEditing = False
        End Select

        Dim cellStyle As C1.Win.C1FlexGrid.CellStyle = Nothing
        Dim multiColumnDictionary As C1.Win.C1FlexGrid.MultiColumnDictionary = Nothing
        Dim dt As New DataTable

        Dim col As New DataColumn("CaseChargeID", GetType(Integer))
        dt.Columns.Add(col)

        col = New DataColumn("ChargeCount", GetType(String))
        dt.Columns.Add(col)

        ' The leading row with ID 0 and empty text lets a fee not tied to any charge show a blank
        ' cell.
        Dim dtRow As DataRow = dt.Rows.Add()

        dtRow("CaseChargeID") = 0
        dtRow("ChargeCount") = String.Empty

        ' Sorting reorders the parent case's own charge collection so the drop-down lists counts
        ' in order.
        pCaseFee.ParentCase.CaseCharges.Sort("ChargeCount")

        For Each caseCharge As FENRIZA.Court.Business.cCaseCharge In pCaseFee.ParentCase.CaseCharges
            dtRow = dt.Rows.Add()
            dtRow("CaseChargeID") = caseCharge.CaseChargeID
            dtRow("ChargeCount") = caseCharge.ChargeCount.ToString
        Next

        ' Maps CaseChargeID keys to ChargeCount text. For charges 501 and 502 with counts 1 and 2,
        ' a cell holding 502 shows "2" and a cell holding 0 shows blank.
        multiColumnDictionary = New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, "CaseChargeID", New String() {"ChargeCount"}, 0)
        ' The style name includes the case ID, so fees from different cases each get a drop-down
        ' of their own case's charges.
        cellStyle = fgSentencingFees.Styles.Add("ChargeCount" & pCaseFee.CaseID.ToString)
        With cellStyle
            .DataType = System.Type.GetType("System.Int32")
            .DataMap = CType(multiColumnDictionary, IDictionary)
        End With

        fgSentencingFees.SetCellStyle(row.Index, SentencingGridColumns.ChargeCount, "ChargeCount" & pCaseFee.CaseID.ToString)

    End Sub

    ''' <summary>
    ''' Total fee cells always use currency formatting, and the column stays editable.
    ''' </summary>
    Private Sub SetSentencingFeeGridTotalFeeCellStyle(ByVal row As C1.Win.C1FlexGrid.Row)
        Me.fgSentencingFees.SetCellStyle(row.Index, SentencingGridColumns.TotalFee, "Currency")
        Me.fgSentencingFees.Cols(SentencingGridColumns.TotalFee).AllowEditing = True
    End Sub

    ''' <summary>
    ''' Applies all per-row styles for a fee row. The base fine style runs first because it also
    ''' builds the charge-count style for the row's case.
    ''' </summary>
    Private Sub SetSentencingFeeGridCellStyles(ByVal row As C1.Win.C1FlexGrid.Row, ByVal pCaseFee As FENRIZA.Court.Business.cCaseFee)
        Me.SetSentencingFeeGridRowBaseFineAmountCellStyle(row, pCaseFee)
        Me.SetSentencingFeeGridTotalFeeCellStyle(row)
    End Sub

#End Region


#End Region
End Class
