' Handles docket-grid editing and docket event management on the case information form. In the
' grid, the lookup key in an attorney column opens a party search and writes the chosen attorney
' to the case behind each selected row, and Delete clears an attorney column. Two shared helpers
' build "|"-joined combo lists of court results and pleas. The event toolbar is kept in step with
' the selected event through a property-change handler and after each clerk lookup. Adding or
' removing cases changes the event's scheduled count, saves the event once, rebuilds the docket
' and refreshes the first in-court window.
Imports FENRIZA.Controls.EventArgs
Imports System.Drawing.Printing
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports FENRIZA.Controls
Imports Infragistics.Win.UltraWinToolbars
Imports System.Data
Imports FENRIZA.Court.InCourt
Imports CitationScanTransmitterInternal
Imports FENRIZA.Court.Common.DTOs

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm


    ''' <summary>
    ''' The lookup key is tested first, so it never reaches the Delete handling in the Else branch.
    ''' </summary>
    Private Sub fgList_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fgList.KeyDownEdit
        ' Key events can still arrive while the form is closing, and touching a disposed grid
        ' would throw.
        If fgList.IsDisposed OrElse fgList.Disposing Then Exit Sub

        If e.KeyCode = CourtGlobal.Globals.CommandMaps.DoLookup Then

            ' The key is marked handled before the fixed-row check, so it never reaches the
            ' editor, even on a header row.
            e.Handled = True
            ' This branch matches the column by Caption, while the Delete branch matches by Name.
            Dim lColName As String = fgList.Cols(fgList.Col).Caption

            ' Fixed rows are header rows with no case behind them.
            If fgList.Row < fgList.Rows.Fixed Then Exit Sub

            If lColName = "ProsecutingAttorney" OrElse lColName = "DefendingAttorney" Then

                'Handle search for party browser here.
                Using lPartyBrowser As New frmSearchParty("", "ATT")
                    ' Cancelling the search leaves the cell and all cases unchanged.
                    If lPartyBrowser.ShowDialog() = DialogResult.OK Then
                        ' The open editor gets the code, so the value it commits is the chosen
                        ' party code and not the typed text.
                        fgList.Editor.Text = lPartyBrowser.Party.PartyCode
                        Select Case lColName.ToLower
                            Case "defendingattorney"
                                ' The edited row is set directly, which covers the case where it
                                ' is not among the selected rows.
                                fgList.Rows(e.Row).Item("DefendingAttorney") = lPartyBrowser.Party.PartyCode
                                ' Every selected row gets the same attorney. Each case is found in
                                ' mCurrentListCases by its CaseID as a string key, and a row whose
                                ' case is not found is neither saved nor redrawn. With three
                                ' selected rows that are all found, three cases are saved one
                                ' after another.
                                For Each lRow As Row In fgList.Rows.Selected
                                    Dim lCase As cCase = TryCast(Me.mCurrentListCases.Item(CIntFromObj(lRow.Item("CaseID")).ToString), cCase)
                                    If lCase IsNot Nothing Then
                                        ' The case stores the PartyID, while the grid shows the
                                        ' PartyCode.
                                        lCase.DefendantAttorneyID = lPartyBrowser.Party.PartyID
                                        lCase.Save()
                                        lRow.Item("DefendingAttorney") = lPartyBrowser.Party.PartyCode
                                    End If
                                Next
                            ' This branch mirrors the defending branch, but writes the case's
                            ' PlaintiffAttorneyID.
                            Case "prosecutingattorney"
                                fgList.Rows(e.Row).Item("ProsecutingAttorney") = lPartyBrowser.Party.PartyCode
                                For Each lRow As Row In Me.fgList.Rows.Selected
                                    Dim lCase As cCase = TryCast(Me.mCurrentListCases.Item(CIntFromObj(lRow.Item("CaseID")).ToString), cCase)
                                    If lCase IsNot Nothing Then
                                        lCase.PlaintiffAttorneyID = lPartyBrowser.Party.PartyID
                                        lCase.Save()
                                        lRow.Item("ProsecutingAttorney") = lPartyBrowser.Party.PartyCode
                                    End If
                                Next
                        End Select
                    End If
                End Using
            End If
        Else
            ' Delete acts only in court docket mode, and only in columns whose Name contains
            ' "attorney" in any letter case.
            If e.KeyCode = Keys.Delete AndAlso Me.OpenMode = eOpenMode.CourtDocket Then
                If Me.fgList.Cols(Me.fgList.Col).Name.ToLower.IndexOf("attorney") > -1 Then
                    ' The cell is cleared even when _case is Nothing.
                    fgList.Rows(Me.fgList.Row).Item(Me.fgList.Col) = String.Empty
                    ' The id change goes to the form's _case field, not to cases looked up from
                    ' the selected rows.
                    If _case IsNot Nothing Then
                        Select Case Me.fgList.Cols(Me.fgList.Col).Name.ToLower
                            Case "defendingattorney"
                                Me._case.DefendantAttorneyID = 0
                            Case "prosecutingattorney"
                                Me._case.PlaintiffAttorneyID = 0
                        End Select
                    End If
                    ' Saving is skipped when CaseID is 0 or lower, so the cleared id then stays in
                    ' memory only.
                    If _case IsNot Nothing AndAlso _case.CaseID > 0 Then
                        Me._case.Save()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the court result texts for the case's court type, sorted ascending and joined with
    ''' "|". A case or court type that is Nothing gives an empty string. For example, results
    ''' "Guilty" and "Dismissed" give "Dismissed|Guilty".
    ''' </summary>
    Public Shared Function GetComboList(ByVal pcase As cCase) As String
        Dim lBuilder As New StringBuilder()

        Try
            If pcase IsNot Nothing AndAlso pcase.CourtType IsNot Nothing Then
                ' Sort reorders the court type's own collection, so later loops over it also see
                ' this order.
                pcase.CourtType.CourtTypeCourtResults.Sort("CourtResult ASC")
                For Each vCourtTypeCourtResult As cCourtTypeCourtResult In pcase.CourtType.CourtTypeCourtResults
                    ' A separator goes before every item except the first. A blank or all-space
                    ' result becomes a single space, so it still takes a slot in the list.
                    lBuilder.AppendFormat("{0}{1}", IIf(lBuilder.Length = 0, "", "|"), IIf(vCourtTypeCourtResult.CourtResult.Trim.Length = 0, " ", vCourtTypeCourtResult.CourtResult.Trim))
                Next
            End If
        Catch ex As Exception
            ' The error is shown and the text built so far is still returned.
            CourtGlobal.ShowError(ex, "")
        End Try

        GetComboList = lBuilder.ToString
    End Function

    ''' <summary>
    ''' Joins the descriptions of the "CourtFinalPlea" lookup group with "|" in load order, without
    ''' sorting. An empty group or a failed load gives an empty string.
    ''' </summary>
    Private Shared Function GetPleaComboList() As String
        Dim lBuilder As New StringBuilder
        Try
            Using lLookups As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
                lLookups.LoadByLookupGroup("CourtFinalPlea")
                For Each lLookup As cLookup In lLookups
                    If lBuilder.ToString.Length = 0 Then
                        lBuilder.Append(lLookup.Description)
                    Else
                        lBuilder.Append("|")
                        lBuilder.Append(lLookup.Description)
                    End If
                Next
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

        Return lBuilder.ToString

    End Function

    ''' <summary>
    ''' Only the properties shown on the toolbar cause a refresh; other property changes are
    ''' ignored.
    ''' </summary>
    Private Sub mcSelectedEvent_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _selectedEvent.PropertyChanged
        Select Case e.PropertyName
            Case "JudgeID", "StartDateTime", "EventTypeID", "PrimaryClerkID", "SecondaryClerkID"
                RefreshCaseEventToolbar()
        End Select
    End Sub



    ''' <summary>
    ''' Shows one of three states. A selected event shows its judge, date, type and clerks. No
    ''' selected event with EventCount above zero shows "MULTIPLE EVENTS" and blanks the rest.
    ''' Otherwise every field reads N/A.
    ''' </summary>
    Public Sub RefreshCaseEventToolbar()
        Dim lEvent As cEvent = Me.CourtDocketManager.SelectedEvent
        If lEvent IsNot Nothing Then
            lblJudgeName.Text = lEvent.JudgeName
            btnJudge.Text = lEvent.JudgeName
            lblEventDate.Text = String.Format("Date: {0} {1}", lEvent.StartDateTime.ToShortDateString, lEvent.StartDateTime.ToShortTimeString)
            lblEventType.Text = "Event Type: " & lEvent.EventType.EventTypeCode & "    Court Docket    "
            btnPrimaryClerk.Text = lEvent.PrimaryClerkDisplayName
            btnSecondaryClerk.Text = lEvent.SecondaryClerkDisplayName
        Else
            If Me.CourtDocketManager.EventCount > 0 Then
                lblJudgeName.Text = "MULTIPLE EVENTS"
                btnJudge.Text = "MULTIPLE EVENTS"
                lblEventDate.Text = String.Empty
                lblEventType.Text = String.Empty
                btnPrimaryClerk.Text = String.Empty
                btnSecondaryClerk.Text = String.Empty
            Else
                lblJudgeName.Text = "N/A"
                btnJudge.Text = "N/A"
                lblEventDate.Text = "Date: N/A"
                lblEventType.Text = "Event Type: N/A     Court Docket     "
                btnPrimaryClerk.Text = "(N/A)"
                btnSecondaryClerk.Text = "(N/A)"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks read-only first, then the selected event. A lookup that returns Nothing is a cancel
    ''' and changes nothing. A chosen value is saved on the event at once and then shown on the
    ''' toolbar.
    ''' </summary>
    Public Sub SelectPrimaryClerk()

        If Me.ReadOnly Then
            MessageBox.Show("Form is read only Cannot Set Primary Clerk", "Read Only", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Me.CourtDocketManager.SelectedEvent Is Nothing Then
            MessageBox.Show("Cannot Set Primary Clerk, no Event Selected", "No Event Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim retVal As Object = Nothing
        ' The lookup's result comes back as an Object and is converted with CIntFromObj before it
        ' is assigned.
        retVal = CourtGlobal.LaunchLookup("tblEvent", "PrimaryClerkID", "Lookup Value")
        If retVal IsNot Nothing Then
            Me.CourtDocketManager.SelectedEvent.PrimaryClerkID = CIntFromObj(retVal)
            Me.CourtDocketManager.SelectedEvent.Save()
            RefreshCaseEventToolbar()
        End If
    End Sub

    ''' <summary>
    ''' Works like SelectPrimaryClerk, but sets SecondaryClerkID.
    ''' </summary>
    Public Sub SelectSecondaryClerk()
        If Me.ReadOnly Then
            MessageBox.Show("Form is Read only Cannot Set Secondary Clerk", "Read Only", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Me.CourtDocketManager.SelectedEvent Is Nothing Then
            MessageBox.Show("Cannot Set Secondary Clerk, no Event Selected", "No Event Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim retVal As Object = Nothing
        retVal = CourtGlobal.LaunchLookup("tblEvent", "SecondaryClerkID", "Lookup Value")
        If retVal IsNot Nothing Then
            Me.CourtDocketManager.SelectedEvent.SecondaryClerkID = CIntFromObj(retVal)
            Me.CourtDocketManager.SelectedEvent.Save()
            RefreshCaseEventToolbar()
        End If
    End Sub

    ''' <summary>
    ''' Works on the top row of the grid selection only. That case is opened through OpenGlobalCase
    ''' and closed in Finally on every path, including early exits. An empty Plea cell goes straight
    ''' to the plea dialog. A filled cell first asks whether to change it, and answering No reprints
    ''' the plea with the text already in the cell. The form is printed only when PrintPleaForm is
    ''' True.
    ''' </summary>
    Private Sub EnterPleaForSelectedCase(Optional ByVal PrintPleaForm As Boolean = True)
        Dim lCase As cCase = Nothing
        ' The current wait-cursor setting is saved and switched off so the dialogs show a normal
        ' cursor, then restored in Finally.
        Dim lUseWaitCursor As Boolean = Application.UseWaitCursor
        Try

            Application.UseWaitCursor = False
            ' Selection.r1 is the top selected row, so one case is handled even when several rows
            ' are selected.
            lCase = CourtGlobal.Globals.OpenGlobalCase(Convert.ToInt32(fgList.Rows(Me.fgList.Selection.r1).Item("CaseID")))
            Dim lCurrentPlea As String = Me.fgList.Rows(Me.fgList.Selection.r1).Item("Plea").ToString.Trim
            Dim lPleaString As New StringBuilder
            If lCurrentPlea.Length = 0 Then
                Using lPleaBrowser As New frmEnterPlea2(lCase.CaseCharges)
                    If lPleaBrowser.ShowDialog = DialogResult.OK Then
                        ' Builds the summary shown in the grid. For example, charges 1 and 2 whose
                        ' pleas are described as "Guilty" and "Not Guilty" give "1 - Guilty, 2 -
                        ' Not Guilty".
                        For Each lCharge As cCaseCharge In lCase.CaseCharges
                            ' A failure while appending one charge is swallowed and the loop goes
                            ' on; any text appended before the failure stays in the summary.
                            Try
                                If lPleaString.Length > 0 Then
                                    lPleaString.Append(", ")
                                    lPleaString.Append(lCharge.ChargeCount.ToString & " - ")
                                    lPleaString.Append(CourtGlobal.Globals.Lookups.GetByCode(lCharge.CourtFinalPlea.ToString, "CourtFinalPlea").Description)
                                Else
                                    lPleaString.Append(lCharge.ChargeCount.ToString & " - ")
                                    lPleaString.Append(CourtGlobal.Globals.Lookups.GetByCode(lCharge.CourtFinalPlea.ToString, "CourtFinalPlea").Description)
                                End If
                            Catch ex As Exception
                                'Dont Worry about it at this point.  Keep moving.
                            End Try
                        Next
                        Me.fgList.Rows(Me.fgList.Selection.r1).Item("Plea") = lPleaString.ToString
                        ' The same summary string written to the grid is passed to
                        ' InCourt.EnterPlea together with the selected event.
                        If PrintPleaForm Then InCourt.EnterPlea(lCase, CourtDocketManager.SelectedEvent, lPleaString.ToString)
                    Else
                        ' Cancelling a first entry sets every charge to the "CourtFinalPlea"
                        ' lookup whose OBTS code is "5" and saves each charge. If no such lookup
                        ' exists, the charges are left as they are; either way the cell is
                        ' cleared.
                        Dim lLookup As cLookup = CourtGlobal.Globals.Lookups.GetByLookupGroup_OBTSCode("CourtFinalPlea", "5")
                        If lLookup IsNot Nothing Then
                            For Each lCharge As cCaseCharge In lCase.CaseCharges
                                lCharge.CourtFinalPlea = lLookup.Code.Trim
                                lCharge.Save()
                            Next
                        End If
                        lLookup = Nothing
                        Me.fgList.Rows(Me.fgList.Selection.r1).Item("Plea") = ""
                    End If
                End Using
            Else
                If MessageBox.Show("Change Plea?", "Would you like to change the Plea(s) entered?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Using lPleaBrowser As New frmEnterPlea2(lCase.CaseCharges)
                        If lPleaBrowser.ShowDialog = DialogResult.OK Then
                            For Each lCharge As cCaseCharge In lCase.CaseCharges
                                Try
                                    If lPleaString.Length > 0 Then
                                        lPleaString.Append(", ")
                                        lPleaString.Append(lCharge.ChargeCount.ToString & " - ")
                                        lPleaString.Append(CourtGlobal.Globals.Lookups.GetByCode(lCharge.CourtFinalPlea.ToString, "CourtFinalPlea").Description)
                                    Else
                                        lPleaString.Append(lCharge.ChargeCount.ToString & " - ")
                                        lPleaString.Append(CourtGlobal.Globals.Lookups.GetByCode(lCharge.CourtFinalPlea.ToString, "CourtFinalPlea").Description)
                                    End If
                                Catch ex As Exception
                                    'Dont Worry about it at this point.  Keep moving.
                                End Try
                            Next
                            Me.fgList.Rows(Me.fgList.Selection.r1).Item("Plea") = lPleaString.ToString
                            If PrintPleaForm Then InCourt.EnterPlea(lCase, CourtDocketManager.SelectedEvent, lPleaString.ToString)
                        Else
                            ' Cancelling a change leaves the cell and charges as they were;
                            ' Finally still closes the case and restores the cursor.
                            Exit Sub
                        End If
                    End Using
                Else
                    If PrintPleaForm Then InCourt.EnterPlea(lCase, CourtDocketManager.SelectedEvent, Me.fgList.Rows(Me.fgList.Selection.r1).Item("Plea").ToString)
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            Application.UseWaitCursor = lUseWaitCursor
            If lCase IsNot Nothing Then
                CourtGlobal.Globals.CloseGlobalCase(lCase, False)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' These handlers only pass through to form methods; three of them carry an extra case, case id
    ''' or status argument.
    ''' </summary>
    Private Sub ICPAddCaseToDocket(ByVal sender As Object, ByVal e As EventArgs)
        AddCasesToDocket()
    End Sub

    Private Sub ICPRemoveCaseFromDocket(ByVal sender As Object, ByVal e As EventArgs)
        RemoveCasesFromDocket()
    End Sub

    Private Sub ICPShowCaseHistory(ByVal sender As Object, ByVal e As EventArgs, ByVal pcase As cCase)
        ShowCaseHistory(pcase)
    End Sub
    Private Sub ICPShowCaseNotes(ByVal sender As Object, ByVal e As EventArgs, ByVal pcase As cCase)
        ShowCaseNotes(pcase)
    End Sub
    Private Sub ICPOpenSingleCase(ByVal sender As Object, ByVal e As EventArgs, ByVal pCaseID As Integer)
        CourtGlobal.HandleToMainForm.OpenSingleCase(pCaseID)
    End Sub
    Private Sub ICPShowPendingDocuments(ByVal sender As Object, ByVal e As EventArgs, ByVal eDocumentStatus As enumFinalizeStatus)
        Me.DisplayDocuments(eDocumentStatus, True)
    End Sub

    ''' <summary>
    ''' A refresh follows the same rule as after adding or removing cases: rebuild with
    ''' CreateCourtDocket when the manager has events, otherwise reopen with OpenCourtDocket.
    ''' </summary>
    Private Sub ICPRefreshDocket(ByVal sender As Object, ByVal e As EventArgs)
        If Me.CourtDocketManager.HasEvents Then
            CreateCourtDocket()
        Else
            OpenCourtDocket()
        End If
    End Sub
    ''' <summary>
    ''' The event checks run only when an event is selected; with none, the search still opens and
    ''' the callback refuses. An inactive event refuses, a closed one needs an override, and a full
    ''' one needs confirmation. An EventCountMax of 0 skips the limit check; with max 20 and 20
    ''' scheduled, the user is asked.
    ''' </summary>
    Private Sub AddCasesToDocket()

        If Me.CourtDocketManager.SelectedEvent IsNot Nothing Then
            Dim lcEvent As cEvent = Me.CourtDocketManager.SelectedEvent
            If lcEvent.Active Then
                If lcEvent.Closed Then
                    Using lOverride As New frmOverride(lcEvent.ToBaseItem, "Allow scheduling to closed Event.")
                        If lOverride.ShowDialog <> DialogResult.OK Then Exit Sub
                    End Using
                End If

                If lcEvent.EventCountMax > 0 AndAlso lcEvent.EventCountScheduled >= (lcEvent.EventCountMax) Then
                    If MessageBox.Show("This event has already reached its case limit.  Do you still wish to add a case?", "Docket Is Full", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                End If
            Else
                MessageBox.Show("This event is inactive and no cases may be scheduled.", "Inactive Event", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        Using fCase As New frmSearchCase(Nothing)


            ' The callback is attached only while the dialog is shown. Extended selection lets
            ' ShowCases deliver several case ids at once.
            AddHandler fCase.ShowCases, AddressOf AddCasesToDocketCallBack
            fCase.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
            fCase.ListMode = True
            fCase.ShowDialog()
            RemoveHandler fCase.ShowCases, AddressOf AddCasesToDocketCallBack
        End Using
        ' Only the first in-court window is refreshed.
        If _inCourtWindows IsNot Nothing AndAlso _inCourtWindows.Count > 0 Then
            _inCourtWindows(0).RefreshDocket()
        End If
    End Sub


    ''' <summary>
    ''' The second capacity check counts the whole incoming batch, including cases already linked
    ''' that will not raise the count. With max 20, 18 scheduled and 4 ids, the message says the
    ''' event is over-scheduled by 2.
    ''' </summary>
    Private Sub AddCasesToDocketCallBack(ByVal sender As Object, ByVal e As CaseSearchEventArgs)

        If Me.CourtDocketManager.SelectedEvent IsNot Nothing Then
            Dim lNewCaseCount As Integer = 0
            Dim lcEvent As cEvent = Me.CourtDocketManager.SelectedEvent

            'Check to see if we are over scheduling the event.
            If lcEvent.EventCountMax > 0 AndAlso (e.CaseIDs.Count > 0) Then
                If lcEvent.EventCountScheduled + e.CaseIDs.Count > lcEvent.EventCountMax Then
                    Dim lnNew As Integer = e.CaseIDs.Count
                    Dim lnOver As Integer = lcEvent.EventCountScheduled + e.CaseIDs.Count - lcEvent.EventCountMax
                    If MessageBox.Show("Adding " & lnNew.ToString & " cases will over schedule this event by " & lnOver.ToString & " cases." & vbCrLf & " Do you still wish to proceed?", "Docket Is Full", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

                End If
            End If
        End If

        Dim lCase As cCase = Nothing

        ' This null check comes after the capacity block, which is skipped entirely when no event
        ' is selected.
        If Me.CourtDocketManager.SelectedEvent Is Nothing Then
            MessageBox.Show("Cannot add case to event.  No event selected.", "Cannot Add Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        For Each id As Integer In e.CaseIDs
            lCase = CourtGlobal.Globals.OpenGlobalCase(id)

            If lCase IsNot Nothing Then
                ' A case already linked to the event gets no second case event and does not change
                ' the count.
                If lCase.CaseEvents.GetByEventID(Me.CourtDocketManager.SelectedEvent.EventID) Is Nothing Then
                    Dim lcCaseEvent As cCaseEvent = lCase.CaseEvents.CreateNew
                    lcCaseEvent.CaseEventTypeID = Me.CourtDocketManager.SelectedEvent.EventTypeID
                    lcCaseEvent.EventID = Me.CourtDocketManager.SelectedEvent.ID
                    ' Case events are saved per case inside the loop; the event itself is saved
                    ' once after the loop.
                    lCase.CaseEvents.Save()
                    ' The scheduled count goes up only for a case newly linked to this event.
                    Me.CourtDocketManager.SelectedEvent.EventCountScheduled += 1
                End If
                ' Cases are matched by CaseID, so re-adding a case already on the docket does not
                ' add a second row.
                If Me.CourtDocketManager.Cases.Where(Function(pCase2 As cCase) pCase2.CaseID = lCase.CaseID).FirstOrDefault Is Nothing Then
                    Me.CourtDocketManager.Cases.Add(lCase)
                End If

            End If
        Next
        ' This single save stores the scheduled count that was raised inside the loop.
        Me.CourtDocketManager.SelectedEvent.Save()
        If Me.CourtDocketManager.HasEvents Then
            CreateCourtDocket()
        Else
            OpenCourtDocket()
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected event's case event from each selected row's case, after a confirmation
    ''' whose default button is No. Rows whose case is not found through GetCase, or is not linked
    ''' to the event, are skipped and do not change the count.
    ''' </summary>
    Private Sub RemoveCasesFromDocket()
        If Me.CourtDocketManager.SelectedEvent Is Nothing Then
            MessageBox.Show("Cannot remove case from event.  No event selected.", "Cannot Remove Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you want to remove these cases?", "Confirm Remove", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Try


            ' DoEvents lets the wait cursor paint before the loop. Finally switches it off rather
            ' than restoring the earlier setting.
            Application.UseWaitCursor = True
            Application.DoEvents()
            Dim lCase As cCase = Nothing
            Dim lCaseEvent As cCaseEvent = Nothing
            For Each lRow As C1.Win.C1FlexGrid.Row In fgList.Rows
                If lRow.Selected Then
                    lCase = Me.CourtDocketManager.GetCase(CIntFromObj(lRow.Item("CaseID")))
                    If lCase IsNot Nothing Then
                        lCaseEvent = lCase.CaseEvents.GetByEventID(Me.CourtDocketManager.SelectedEvent.EventID)
                        If lCaseEvent IsNot Nothing Then
                            lCaseEvent.Delete(True)
                            ' The scheduled count goes down only when a case event was removed.
                            Me.CourtDocketManager.SelectedEvent.EventCountScheduled -= 1
                        End If
                    End If
                End If
            Next
            ' The event is saved once after the loop to store the lowered count; the docket is
            ' then rebuilt and the first in-court window refreshed, as after adding.
            Me.CourtDocketManager.SelectedEvent.Save()

            If Me.CourtDocketManager.HasEvents Then
                CreateCourtDocket()
            Else
                OpenCourtDocket()
            End If
            If _inCourtWindows IsNot Nothing AndAlso _inCourtWindows.Count > 0 Then
                _inCourtWindows.Item(0).RefreshDocket()
            End If
        Finally
            Application.UseWaitCursor = False
            Application.DoEvents()
        End Try

    End Sub

End Class
