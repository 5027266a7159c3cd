' Handles the touch buttons on the main form that set a charge's disposition judge, court action
' taken and court charge status, and tracks changes to the charge selection. Each button handler
' works the same way. It builds a picker list from the lookups, preselects the current value,
' shows PopLookups, applies the choice and then refreshes the button caption through the matching
' Populate_ method. Disposition and status changes are written to every charge in the charge
' selection and saved. A disposition also stamps a decision date, sets the judge and charge
' status, updates the court result and may offer to close cases.
#Region " Imports "

Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Core
Imports FENRIZA.Core.DataSource
Imports FENRIZA.Core.IO
Imports FENRIZA.Core.Reports
Imports FENRIZA.Core.Utils.Dialogs
Imports FENRIZA.Core.Windows.Touch
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.cCase
Imports FENRIZA.Court.Constants
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Controls
Imports Infragistics.Win.UltraWinTabControl
#End Region 'Imports ...

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Declarations "


#End Region ' Declarations


#Region " Events "

    Private Sub btnDispositionJudge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
          Handles btnDispositionJudge.Click

        ' GetSelectedCharge supplies the focused charge, and that charge's current judge is the
        ' one preselected.
        Dim charge As cCaseCharge = Me.GetSelectedCharge

        If charge Is Nothing Then
            Exit Sub
        End If

        Dim TheLookups As cLookups = Nothing

        ' The picker offers only active judges, sorted by display name, with PartyID and
        ' DisplayName naming the fields used for the value and the text.
        TheLookups = ucProcessAction_Touch.CreateLookups(CourtGlobals.Globals.PartyJudges_Active _
            .OrderBy(Function(x) x.DisplayName) _
            .Select(Function(y) y.ToBaseItem) _
            .ToList, "PartyID", "DisplayName")

        Dim theLookUp As cLookup = Nothing
        Dim selectedLookups As New List(Of cLookup)
        If charge.DispositionJudgeID > 0 Then
            If TheLookups.Contains(charge.DispositionJudgeID) Then
                selectedLookups.Add(TheLookups.Item(charge.DispositionJudgeID))
            Else
                If CourtGlobals.Globals.PartyJudges.Contains(charge.DispositionJudgeID) Then
                    theLookUp = New cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                    theLookUp.SuppressDirty = True
                    theLookUp.Active = True
                    theLookUp.ICPEnabled = True
                    theLookUp.ID = charge.DispositionJudgeID
                    theLookUp.Code = charge.DispositionJudgeID.ToString
                    theLookUp.Description = CourtGlobals.Globals.PartyJudges.Item(charge.DispositionJudgeID).DisplayName
                    selectedLookups.Add(theLookUp)
                End If
            End If
        End If

        selectedLookups = PopLookups("Judge", TheLookups, selectedLookups, False)

        ' Exactly one selection sets the judge. Any other count, including an empty result when
        ' the user clears the choice, resets the judge to 0.
        If selectedLookups.Count = 1 Then
            charge.DispositionJudgeID = FENRIZALib.Conversion.CIntFromObj(selectedLookups(0).Code)
        Else
            charge.DispositionJudgeID = 0
        End If

        ' The caption is refreshed before the lookups are disposed, because it reads only from the
        ' global judge list.
        Populate_btnDispositionJudge()

        TheLookups.Dispose()
        TheLookups = Nothing

        ' Each returned lookup is disposed, including the temporary one built for an inactive
        ' judge.
        For Each theLookup In selectedLookups
            theLookup.Dispose()
        Next
        selectedLookups.Clear()
    End Sub

    ''' <summary>
    ''' Reads the name from the full judge list, not only the active judges, so an inactive judge
    ''' stored on the charge still shows by name. It falls back to "Not Selected" when there is no
    ''' charge, the ID is 0 or the ID is unknown.
    ''' </summary>
    Private Sub Populate_btnDispositionJudge()
        Dim charge As cCaseCharge = Me.GetSelectedCharge
        If charge IsNot Nothing AndAlso _
            charge.DispositionJudgeID > 0 AndAlso _
            CourtGlobals.Globals.PartyJudges.Contains(charge.DispositionJudgeID) Then
            btnDispositionJudge.Text = (From p As cParty In CourtGlobals.Globals.PartyJudges _
                Where p.PartyID = charge.DispositionJudgeID).FirstOrDefault.DisplayName
        Else
            btnDispositionJudge.Text = "Not Selected"
        End If
    End Sub

    Private Sub btnCourtActionTaken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnCourtActionTaken.Click

        If Me.GetSelectedCharge Is Nothing Then
            Exit Sub
        End If

        Dim charge As cCaseCharge = Me.GetSelectedCharge
        ' The lookup type is specific to the court type, so a case with court type code X reads
        ' "CourtActionTakenX". When that type has no entries, the generic "CourtActionTaken" list
        ' is used instead.
        Dim caType As String = "CourtActionTaken" & charge.ParentCase.CourtTypeCode
        Dim lookupsCA As cLookups = CourtGlobals.Globals.Lookups.GetLookups(caType, "", "")
        Dim lookupCA As cLookup = Nothing
        If lookupsCA.Count() = 0 Then
            caType = "CourtActionTaken"
            lookupsCA = CourtGlobals.Globals.Lookups.GetLookups(caType, "", "")
        End If

        ' Only entries that are both active and ICP-enabled are offered, keyed by Code.
        Dim TheLookups As cLookups = ucProcessAction_Touch.CreateLookups(lookupsCA.Where(Function(x) x.Active AndAlso x.ICPEnabled).Select(Function(y) y.ToBaseItem).ToList, "Code", "Description")

        Dim theLookUp As cLookup = Nothing
        Dim selectedLookups As New List(Of cLookup)

        ' A current code that the filter hid is taken from the unfiltered list, so the existing
        ' disposition still appears as selected.
        If TheLookups.Where(Function(x) x.Code = charge.CourtActionTaken).FirstOrDefault IsNot Nothing Then
            selectedLookups.Add(TheLookups.Where(Function(x) x.Code = charge.CourtActionTaken).FirstOrDefault)
        Else
            lookupCA = lookupsCA.Where(Function(x) x.Code = charge.CourtActionTaken).FirstOrDefault
            If lookupCA IsNot Nothing Then
                selectedLookups.Add(lookupCA)
            End If
        End If

        selectedLookups = PopLookups("Disposition", TheLookups, selectedLookups, False)

        ' When nothing is chosen, a lookup with a blank code is passed on so Disposition_Changed
        ' clears the disposition.
        If selectedLookups.Count > 0 Then
            theLookUp = selectedLookups(0)
        Else
            theLookUp = New cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals)
            theLookUp.Code = ""
        End If

        Try
            ' DoEvents lets the wait cursor paint before the slower save work begins.
            Application.UseWaitCursor = True
            Application.DoEvents()
            Disposition_Changed(theLookUp, EventArgs.Empty)

            TheLookups.Dispose()
            TheLookups = Nothing
            ' The blank lookup is disposed only when it was created here, that is, when no
            ' selection came back.
            If selectedLookups.Count = 0 Then
                theLookUp.Dispose()
            End If
            theLookUp = Nothing
            lookupsCA.Dispose()
            lookupsCA = Nothing
            Populate_btnCourtActionTaken()
        Finally
            ' The Finally block restores the cursor even when applying the disposition throws.
            Application.UseWaitCursor = False
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Resolves the lookup type the same way the click handler does, with the same generic
    ''' fallback. It matches against the unfiltered list, so inactive or non-ICP codes still show
    ''' their description.
    ''' </summary>
    Private Sub Populate_btnCourtActionTaken()
        Dim charge As cCaseCharge = Me.GetSelectedCharge
        If charge IsNot Nothing Then
            Dim caType As String = "CourtActionTaken" & charge.ParentCase.CourtTypeCode
            Dim lookupsCA As cLookups = CourtGlobals.Globals.Lookups.GetLookups(caType, "", "")
            If lookupsCA.Count() = 0 Then
                caType = "CourtActionTaken"
                lookupsCA = CourtGlobals.Globals.Lookups.GetLookups(caType, "", "")
            End If
            Dim lookupCA As cLookup = lookupsCA.Where(Function(x) x.Code = charge.CourtActionTaken).FirstOrDefault
            If lookupCA IsNot Nothing Then
                btnCourtActionTaken.Text = lookupCA.Description
            Else
                btnCourtActionTaken.Text = "Not Selected"
            End If
            lookupCA = Nothing
            lookupsCA.Dispose()
            lookupsCA = Nothing
        Else
            btnCourtActionTaken.Text = "Not Selected"
        End If
    End Sub

    ''' <summary>
    ''' The sender is a cLookup whose Code is the new court action code, and a blank code clears the
    ''' disposition on every selected charge.
    ''' </summary>
    Private Sub Disposition_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim newValue As String = String.Empty
        If sender IsNot Nothing Then
            newValue = CType(sender, cLookup).Code
        End If

        ' The no-op check looks only at the focused charge: both its current value and the new
        ' value must be blank.
        If CType(Me.GetSelectedCharge, cBaseCaseCharge).CourtActionTaken.Trim.Length = 0 AndAlso newValue.Trim.Length = 0 Then
            Exit Sub
        End If

        Try
            Application.UseWaitCursor = True
            Application.DoEvents()

            ' Auto tasking stays off while the charges are saved and the court result is updated,
            ' and it is switched back on just before the close-case prompts.
            CourtGlobals.Globals.EnableAutoTasking = False
            ' The change is applied to every charge in the charge selection, not only the focused
            ' one.
            For Each charge As cCaseCharge In Me.GetSelectedChargesFromChargeSelection.ToList
                CType(charge, cBaseCaseCharge).CourtActionTaken = newValue
                If newValue.Trim.Length > 0 Then
                    ' The decision date is the database's current date with the time removed. The
                    ' judge is copied from the selected docket event only when an event is
                    ' selected.
                    CType(charge, cBaseCaseCharge).CourtDecisionDate = CourtGlobals.Globals.Database.GetCurrentDateTime.Date
                    If CourtDocketManager.SelectedEvent IsNot Nothing Then
                        charge.DispositionJudgeID = CType(CourtDocketManager.SelectedEvent, cBaseEvent).JudgeID
                        Populate_btnDispositionJudge()
                    End If
                Else
                    CType(charge, cBaseCaseCharge).CourtDecisionDate = Nothing
                    charge.DispositionJudgeID = 0
                    Populate_btnDispositionJudge()
                End If

                ' Charge status is derived from the statutes. A missing court statute defaults to
                ' the initial statute. The status is "S" when the two match and "A" when they
                ' differ. For example, initial 10 with court 0 becomes 10 and gives "S", while
                ' initial 10 with court 12 gives "A".
                If charge.CourtStatuteID = 0 Then
                    charge.CourtStatuteID = charge.InitialStatuteID
                End If
                If charge.CourtStatuteID = charge.InitialStatuteID Then
                    CType(charge, cBaseCaseCharge).CourtChargeStatus = "S"
                Else
                    CType(charge, cBaseCaseCharge).CourtChargeStatus = "A"
                End If
                charge.Save()
            Next
            ' The court result is updated only when a disposition was set, not when it was
            ' cleared.
            If newValue.Trim <> String.Empty Then
                UpdateCourtResult()
            End If

            CourtGlobals.Globals.EnableAutoTasking = True

            ' A case is queued for a close prompt only while every charge checked so far has a
            ' disposition whose LookupKey is "closecase". The first charge that fails stops the
            ' loop, and later charges are not checked. Each CaseID is queued once, even when
            ' several of its charges qualify.
            Dim casesToPromptToClose As New List(Of Integer)
            For Each charge As cCaseCharge In Me.GetSelectedChargesFromChargeSelection.ToList
                Dim bClosePrompt As Boolean = True
                Dim theLookUp As cLookup = Nothing
                ' The code is looked up in the court-type-specific type first and then in the
                ' generic type, matching the fallback used by the picker.
                If CourtGlobals.Globals.Lookups.GetByCode(CType(charge, cBaseCaseCharge).CourtActionTaken, "CourtActionTaken" & charge.ParentCase.CourtTypeCode) IsNot Nothing Then
                    theLookUp = CourtGlobals.Globals.Lookups.GetByCode(CType(charge, cBaseCaseCharge).CourtActionTaken, "CourtActionTaken" & charge.ParentCase.CourtTypeCode)
                Else
                    theLookUp = CourtGlobals.Globals.Lookups.GetByCode(CType(charge, cBaseCaseCharge).CourtActionTaken, "CourtActionTaken")
                End If

                If theLookUp Is Nothing Then
                    bClosePrompt = False
                    Exit For
                Else
                    If Not String.Equals(theLookUp.LookupKey, "closecase", StringComparison.CurrentCultureIgnoreCase) Then
                        bClosePrompt = False
                        Exit For
                    End If
                End If

                If bClosePrompt Then
                    If Not casesToPromptToClose.Contains(CType(charge, cBaseCaseCharge).CaseID) Then
                        casesToPromptToClose.Add(CType(charge, cBaseCaseCharge).CaseID)
                    End If
                End If
            Next

            If casesToPromptToClose.Count > 0 Then
                ' Only selected cases whose ID was queued are prompted, one message box per case.
                Dim myCases As List(Of cCase) = GetSelectedCases.Where(Function(x) casesToPromptToClose.Contains(CType(x, cBaseCase).CaseID)).ToList
                For Each theCase As cCase In myCases
                    If MessageBox.Show("Do you want to close case " & CType(theCase, cBaseCase).CaseNumber & "?", "Close Case", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        ' A confirmed case is closed with the database's current date and saved at
                        ' once.
                        theCase.CloseCase(CourtGlobals.Globals.Database.GetCurrentDateTime.Date)
                        theCase.Save()
                    End If

                    ' The compliance check runs whatever the close answer was. One message per
                    ' case is shown for the first open compliance whose action contains "6B" or
                    ' "25" and that is neither complete nor on hold.
                    For Each compliance As cCaseCompliance In CType(theCase, cBaseCase).CaseCompliances
                        If compliance.ComplianceAction.Trim.Length > 0 Then
                            If compliance.ComplianceAction.Contains("6B") OrElse
                               compliance.ComplianceAction.Contains("25") Then
                                If Not CType(compliance, cBaseCaseCompliance).Complete AndAlso
                                   Not CType(compliance, cBaseCaseCompliance).Hold Then
                                    MessageBox.Show("It appears the defendant's drivers license has been suspended.  Print the DL Clearance letter.", "Print DL Clearance", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Finally
            Application.UseWaitCursor = False
        End Try
        ' The sentencing tab is refreshed after the Try block, so this call is skipped when the
        ' block throws.
        _updateSentencingTab()
    End Sub

    ''' <summary>
    ''' Exits quietly when there is no case, court type or result list. Otherwise the first court
    ''' result flagged AtDisposition sets the menu caption and is passed on through
    ''' CourtResultChanged with an empty argument.
    ''' </summary>
    Private Sub UpdateCourtResult()
        Dim currentCase As cCase = Me.GetSelectedCase
        If currentCase Is Nothing OrElse currentCase.CourtType Is Nothing OrElse CType(currentCase.CourtType, cBaseCourtType).CourtTypeCourtResults Is Nothing Then
            Exit Sub
        End If

        For Each courtResult As cCourtTypeCourtResult In CType(currentCase.CourtType, cBaseCourtType).CourtTypeCourtResults
            If CType(courtResult, cBaseCourtTypeCourtResult).AtDisposition Then
                Me.MenuCourtResult.SharedProps.Caption = "Court Result: " & CType(courtResult, cBaseCourtTypeCourtResult).CourtResult
                CourtResultChanged("")
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the court action handler, but uses the single "CourtChargeStatus" lookup type, with
    ''' no court-type variant and no wait cursor.
    ''' </summary>
    Private Sub btnChargeStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnChargeStatus.Click

        If Me.GetSelectedCharge Is Nothing Then
            Exit Sub
        End If


        Dim charge As cCaseCharge = Me.GetSelectedCharge
        Dim caType As String = "CourtChargeStatus"
        Dim lookupsCA As cLookups = CourtGlobals.Globals.Lookups.GetLookups(caType, "", "")
        Dim lookupCA As cLookup = Nothing
        Dim TheLookups As cLookups = ucProcessAction_Touch.CreateLookups(lookupsCA.Where(Function(x) x.Active AndAlso x.ICPEnabled).Select(Function(y) y.ToBaseItem).ToList, "Code", "Description")

        Dim theLookUp As cLookup = Nothing
        Dim selectedLookups As New List(Of cLookup)

        ' A current status hidden by the active and ICP filter is taken from the unfiltered list,
        ' so it still shows as selected.
        If TheLookups.Where(Function(x) x.Code = charge.CourtChargeStatus).FirstOrDefault IsNot Nothing Then
            selectedLookups.Add(TheLookups.Where(Function(x) x.Code = charge.CourtChargeStatus).FirstOrDefault)
        Else
            lookupCA = lookupsCA.Where(Function(x) x.Code = charge.CourtChargeStatus).FirstOrDefault
            If lookupCA IsNot Nothing Then
                selectedLookups.Add(lookupCA)
            End If
        End If


        selectedLookups = PopLookups("Charge Status", TheLookups, selectedLookups, False)

        ' A missing selection becomes a blank code, which luCourtChargeStatus_SelectedIndexChanged
        ' writes to every selected charge.
        If selectedLookups.Count > 0 Then
            theLookUp = selectedLookups(0)
        Else
            theLookUp = New cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals)
            theLookUp.Code = ""
        End If

        luCourtChargeStatus_SelectedIndexChanged(theLookUp, EventArgs.Empty)
        TheLookups.Dispose()
        TheLookups = Nothing
        If selectedLookups.Count = 0 Then
            theLookUp.Dispose()
        End If
        theLookUp = Nothing
        lookupsCA.Dispose()
        lookupsCA = Nothing
        Populate_btnChargeStatus()
    End Sub

    ''' <summary>
    ''' Matches against the unfiltered status list, so any stored code that exists shows its
    ''' description, otherwise "Not Selected".
    ''' </summary>
    Private Sub Populate_btnChargeStatus()
        Dim charge As cCaseCharge = Me.GetSelectedCharge
        If charge IsNot Nothing Then
            Dim caType As String = "CourtChargeStatus"
            Dim lookupsCA As cLookups = CourtGlobals.Globals.Lookups.GetLookups(caType, "", "")
            Dim lookupCA As cLookup = lookupsCA.Where(Function(x) x.Code = charge.CourtChargeStatus).FirstOrDefault
            If lookupCA IsNot Nothing Then
                btnChargeStatus.Text = lookupCA.Description
            Else
                btnChargeStatus.Text = "Not Selected"
            End If
            lookupCA = Nothing
            lookupsCA.Dispose()
            lookupsCA = Nothing
        Else
            btnChargeStatus.Text = "Not Selected"
        End If
    End Sub

    ''' <summary>
    ''' The trimmed code is written to every selected charge. For "a", "r" or "e", in any case, the
    ''' user picks a statute, and only a positive result replaces CourtStatuteID. Each charge is
    ''' saved on its own, and then the charges list and form state are rebuilt.
    ''' </summary>
    Private Sub luCourtChargeStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim newValue As String = String.Empty
        If sender IsNot Nothing Then
            newValue = CType(sender, cLookup).Code
        End If

        Dim changedStatute As Boolean = False

        For Each charge As cCaseCharge In Me.GetSelectedChargesFromChargeSelection.ToList
            CType(charge, cBaseCaseCharge).CourtChargeStatus = newValue.Trim
            Select Case newValue.Trim.ToLower
                Case "a", "r", "e"
                    Dim newStatuteCode As Integer = Me.DisplayStatuteSelection(charge, False, 0)
                    If newStatuteCode > 0 Then
                        charge.CourtStatuteID = newStatuteCode
                        changedStatute = True
                    End If
            End Select
            charge.Save()
        Next

        Me.PopulateChargesList(_ucCaseInfo.SelectedCases, False)

        Me.PopulateState(False)

    End Sub

    ''' <summary>
    ''' Records the case selected at this point in _previousCase and starts recording before the
    ''' selection is applied.
    ''' </summary>
    Private Sub SelectedChargesChanged(
    ByVal sender As Object,
    ByVal e As EventArgs) Handles _ucCaseInfo.SelectedChargesChanged


        Dim watch As Stopwatch = New Stopwatch()

        watch.Start()
        _previousCase = GetSelectedCase()

        StartRecording()
        Dim forceRefresh As Boolean = False
        ' A forced refresh is requested only when the details tab is active and the change came
        ' from a C1FlexGrid whose parent is named "uccaseinfo", compared without regard to case.
        ' In that case the control's ForceCasesRefresh flag decides.
        If String.Equals(Me.utcMain.ActiveTab.Key, "details", StringComparison.CurrentCultureIgnoreCase) AndAlso sender IsNot Nothing Then
            Dim c1Grid As C1.Win.C1FlexGrid.C1FlexGrid = TryCast(sender, C1.Win.C1FlexGrid.C1FlexGrid)
            If c1Grid IsNot Nothing Then
                If c1Grid.Parent IsNot Nothing Then
                    If String.Equals(c1Grid.Parent.Name, "uccaseinfo", StringComparison.CurrentCultureIgnoreCase) Then
                        forceRefresh = _ucCaseInfo.ForceCasesRefresh
                    End If
                End If
            End If
        End If

        DoSelectionChanged(forceRefresh)
        watch = Nothing
    End Sub


    ''' <summary>
    ''' Holds the cases that were selected just before the charge selection changed, sorted by
    ''' CaseID, as candidates for StopRecording.
    ''' </summary>
    Private _StopRecordingCasesList As List(Of cCase)
    Private Property StopRecordingCasesList() As List(Of cCase)
        Get
            Return _StopRecordingCasesList
        End Get
        Set(ByVal value As List(Of cCase))
            _StopRecordingCasesList = value
        End Set
    End Property
    ''' <summary>
    ''' Takes the snapshot before the selection changes, so it still holds the outgoing cases.
    ''' </summary>
    Private Sub _ucCaseInfo_BeforeSelectedChargeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _ucCaseInfo.BeforeSelectedChargeChanged

        If _ucCaseInfo Is Nothing Then
            Exit Sub
        Else
            Dim casesList As List(Of cCase) = _ucCaseInfo.SelectedCases
            StopRecordingCasesList = casesList.OrderBy(Function(x) x.CaseID).ToList()
        End If
        Return
    End Sub
    ''' <summary>
    ''' Finalizes the recording of each case in the list that is recording and not held. A null list
    ''' or a null entry is skipped.
    ''' </summary>
    Private Sub StopRecording(ByVal list As List(Of cCase))
        If list IsNot Nothing Then
            For Each theCase As cCase In list
                If theCase IsNot Nothing Then
                    If theCase.IsRecording AndAlso
                       Not theCase.HoldRecordings Then
                        theCase.FinalizeRecording()
                    End If
                End If
            Next
        End If

    End Sub

#End Region


End Class
