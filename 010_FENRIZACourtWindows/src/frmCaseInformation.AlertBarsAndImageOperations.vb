' Drives the case form's alert strips, window title, General tab, image-operation cleanup and
' previous-case lookup. The Set* alert methods show or hide a toolstrip, panel and label together
' and call StartFlasher whenever an alert appears; the two Set*Alerts methods that check
' _skipFlasherTillLater do nothing while it is set. _case_PropertyChanged re-runs the party-based
' refreshes when parties or the first defendant change. Image handlers hold only the most recent
' LastImageOperationEventArgs in _eventLastImageOperation and release its stream and temp file
' when a newer one arrives or the operation completes. GetPreviousCase walks backwards through
' case numbers by recursion until it finds a case the user may open.
#Region "Imports"
Imports FENRIZA.Common
Imports System.ComponentModel
Imports System.IO
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.CourtDataLayer
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
#End Region

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Controls"
#End Region

#Region "Class Fields"

#End Region

#Region "Class Properties"
    ''' <summary>
    ''' Builds the "other active process" alert from the first defendant's other cases plus every
    ''' case party whose type class sets ShowActiveProcessAlert. At most eight entries go into the
    ''' label text. Later entries go onto a single overflow button on utbOtherActiveProcess. If
    ''' nothing remains to show, the strip, panel and label are hidden and
    ''' OtherActiveProcessCasesText is cleared.
    ''' </summary>
    Private Sub SetOtherActiveProcessCases(ByVal pcase As cCase)
        'look for the pending cases that belong to this defendant

        If _skipFlasherTillLater = True OrElse pcase Is Nothing Then Return

        'get the toolstrip button if it exists already

        Dim tbtn As ToolStripButton = Nothing

        'get the main party id
        Dim iDefendantId As Int32
        ' Case numbers for the chosen defendant, as one string that is split on "|" below; stays
        ' empty when no defendant id is found.
        Dim sCaseNumbersWithPendingCases As String
        Dim sText As String = String.Empty
        ' Accumulates "|Name has active process on: ..." entries, one per alerting party with
        ' results, so it starts with a "|" whenever it is not empty.
        Dim sOtherPartiesMsg As String = ""

        ' The overflow button from an earlier call is removed and disposed first, so a rebuild
        ' never leaves two buttons keyed "btnOverflow".
        If Me.utbOtherActiveProcess.Items.ContainsKey("btnOverflow") Then
            tbtn = TryCast(Me.utbOtherActiveProcess.Items("btnOverflow"), ToolStripButton)
            Me.utbOtherActiveProcess.Items.RemoveByKey("btnOverflow")
            tbtn.Dispose()
            tbtn = Nothing
        End If
        If Not pcase Is Nothing Then
            iDefendantId = 0
            ' For a secured first defendant only OriginalPartyID is used, and if that is not
            ' positive the id stays 0 and the defendant lookup is skipped; an unsecured or missing
            ' first defendant falls back to FirstDefendantID.
            If pcase.FirstDefendant IsNot Nothing AndAlso pcase.FirstDefendant.PartySecurity > 0 Then
                ' We really don't want to tell user that some other defendant has outstanding pendings if they cannot access this defendant's cases so first party in pendings line needs to be accessible party..
                If pcase.FirstDefendant.OriginalPartyID > 0 Then iDefendantId = pcase.FirstDefendant.OriginalPartyID ' Get the pendings first from accessible defendant multi-party since security on cases points to the multi-party record
            Else
                iDefendantId = pcase.FirstDefendantID
            End If
            sCaseNumbersWithPendingCases = String.Empty
            If iDefendantId > 0 Then
                ' The current CaseID is passed in along with the party id; the case's own number
                ' is also filtered out again in the loop below.
                sCaseNumbersWithPendingCases = cCase.CaseNumbersWithActiveProcessForFirstDefendantID(iDefendantId, pcase.CaseID)
            End If

            ' Iterates the form's _case parties, not the pcase argument, running one
            ' active-process lookup per party whose type class asks for the alert.
            For Each party As cCaseParty In _case.CaseParties
                If party.CasePartyTypeClass IsNot Nothing Then
                    If party.CasePartyTypeClass.ShowActiveProcessAlert Then
                        sText = cCase.CaseNumbersWithActiveProcessForFirstDefendantID(party.PartyID, pcase.CaseID)
                        If sText.Length > 0 Then
                            sOtherPartiesMsg += "|" + party.DisplayName + " has active process on: " + sText
                        End If
                    End If
                End If
            Next

            'split the text and look for other case numbers besides this one
            If sCaseNumbersWithPendingCases.Length > 0 OrElse sOtherPartiesMsg.Length > 0 Then
                'First fill in Defendant numbers
                Dim sb_DefendantCases As New Text.StringBuilder
                Dim sb_OtherPartyCases As New Text.StringBuilder
                ' Splitting "|A1|B2" yields an empty first element, which the Trim().Length check
                ' skips, as it does the single empty element from an empty string.
                Dim ary() As String = Split(sCaseNumbersWithPendingCases, "|")
                Dim iCount As Integer = 0
                ' iCount is shared with the other-party loop, so the eight-entry limit covers both
                ' lists together. Example with 10 defendant cases: entries 1–8 go into the label.
                ' Entry 9 adds "(more in overflow)" and moves to the overflow builder, and entry
                ' 10 follows it there. Every other-party message then goes to overflow too.
                For Each number As String In ary
                    If number <> _case.CaseNumber AndAlso number.Trim().Length > 0 Then
                        iCount += 1
                        'if we have already added eight or more to the tooltip
                        'then add them to a toolstrip so they are not cut off.
                        If iCount <= 8 Then
                            sb_DefendantCases.AppendFormat("{0}{1}", IIf(sb_DefendantCases.Length > 0, ", ", ""), number)
                        Else
                            If iCount = 9 Then sb_DefendantCases.AppendFormat("{0}{1}", IIf(sb_DefendantCases.Length > 0, ", ", ""), "(more in overflow)")
                            sb_OtherPartyCases.AppendFormat("{0}{1}", IIf(sb_OtherPartyCases.Length > 0, ", ", ""), number)
                        End If
                    End If
                Next
                ' The array is emptied before it is reused for the other-party split.
                Array.Clear(ary, 0, ary.Length)
                Array.Resize(ary, 0)
                'Now fill in Other Party numbers
                ary = Split(sOtherPartiesMsg, "|")
                ' Each element here is a whole "Name has active process on: ..." message rather
                ' than a bare case number, and it is appended the same way.
                For Each number As String In ary
                    If number <> _case.CaseNumber AndAlso number.Trim().Length > 0 Then
                        iCount += 1
                        'if we have already added eight or more to the tooltip
                        'then add them to a toolstrip so they are not cut off.
                        If iCount <= 8 Then
                            sb_DefendantCases.AppendFormat("{0}{1}", IIf(sb_DefendantCases.Length > 0, ", ", ""), number)
                        Else
                            If iCount = 9 Then sb_DefendantCases.AppendFormat("{0}{1}", IIf(sb_DefendantCases.Length > 0, ", ", ""), "(more in overflow)")
                            sb_OtherPartyCases.AppendFormat("{0}{1}", IIf(sb_OtherPartyCases.Length > 0, ", ", ""), number)
                        End If
                    End If
                Next
                Array.Clear(ary, 0, ary.Length)
                Array.Resize(ary, 0)
                ' The label can still be empty even when lookups returned text, because an entry
                ' that only repeats the current case number is skipped. That case falls to the
                ' hide branch.
                If sb_DefendantCases.Length > 0 Then
                    If sCaseNumbersWithPendingCases.Length > 0 Then
                        ' The "Defendant has active process on:" prefix is added only when the
                        ' defendant lookup returned something. Otherwise the text starts directly
                        ' with the first party message.
                        sb_DefendantCases.Insert(0, "Defendant has active process on: ")
                    End If
                    Me.OtherActiveProcessCasesText = sb_DefendantCases.ToString()
                    utbOtherActiveProcess.Visible = True
                    pnl_utbOtherActiveProcess.Visible = True
                    lblOtherActiveProcess.Text = sb_DefendantCases.ToString()
                    lblOtherActiveProcess.Visible = True
                    'If more than the max cases add them to a toolstrip button
                    If sb_OtherPartyCases.Length > 0 Then
                        tbtn = New ToolStripButton
                        tbtn.Text = sb_OtherPartyCases.ToString()
                        tbtn.Name = "btnOverflow"
                        utbOtherActiveProcess.Items.Add(tbtn)
                    End If
                    StartFlasher()
                Else
                    Me.OtherActiveProcessCasesText = String.Empty
                    utbOtherActiveProcess.Visible = False
                    pnl_utbOtherActiveProcess.Visible = False
                    lblOtherActiveProcess.Text = ""
                    lblOtherActiveProcess.Visible = False
                End If
            Else
                Me.OtherActiveProcessCasesText = String.Empty
                utbOtherActiveProcess.Visible = False
                pnl_utbOtherActiveProcess.Visible = False
                lblOtherActiveProcess.Text = ""
                lblOtherActiveProcess.Visible = False
            End If
        Else
            Me.OtherActiveProcessCasesText = String.Empty
            utbOtherActiveProcess.Visible = False
            pnl_utbOtherActiveProcess.Visible = False
            lblOtherActiveProcess.Text = ""
            lblOtherActiveProcess.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Shows the party disposition alert when the case's parties report any DispositionAlerts text
    ''' and hides it for an empty string or no case. Unlike SetOtherActiveProcessCases, the no-case
    ''' branch does not touch the label's Visible flag.
    ''' </summary>
    Private Sub SetPartyDispositionAlerts()
        If _skipFlasherTillLater Then Return
        Dim sWordsShowing As String

        If _case Is Nothing Then
            utbPartyDispositionAlert.Visible = False
            pnl_utbPartyDisposotionAlerts.Visible = False
            lblPartyDispositionAlert.Text = String.Empty

            Return
        End If
        sWordsShowing = _case.CaseParties.DispositionAlerts

        If sWordsShowing.Length > 0 Then
            utbPartyDispositionAlert.Visible = True
            pnl_utbPartyDisposotionAlerts.Visible = True
            lblPartyDispositionAlert.Text = sWordsShowing
            StartFlasher()
        Else
            utbPartyDispositionAlert.Visible = False
            pnl_utbPartyDisposotionAlerts.Visible = False
            lblPartyDispositionAlert.Text = String.Empty
        End If

    End Sub
    ''' <summary>
    ''' Builds the window title: an optional "(Read Only) " prefix, a type word and case number, a
    ''' CRLF, then the case style. In a muni system with a court type whose NewMenuItem is set, the
    ''' court type description replaces "File#". Outside muni systems the fixed word "Case#" is
    ''' used. For example, a writable muni non-warrant case 123 with style "X v Y" gives "File# 123"
    ''' + CRLF + "X v Y".
    ''' </summary>
    Public Sub DisplayTopMostCaseTab(ByRef pcCase As cCase)
        Dim sType As String = "File#"

        If pcCase IsNot Nothing AndAlso _
            pcCase.CourtType IsNot Nothing AndAlso _
            pcCase.CourtType.NewMenuItem Then
            sType = pcCase.CourtType.CourtTypeDescription
        End If

        If pcCase Is Nothing Then
            If CourtGlobal.Globals IsNot Nothing AndAlso _
                CourtGlobal.Globals.Settings IsNot Nothing AndAlso _
                CourtGlobal.Globals.Settings.MuniSystem Then
                Me.Text = "File Not Open"
            Else
                Me.Text = "Case Not Open"
            End If
        Else
            If CourtGlobal.Globals IsNot Nothing AndAlso CourtGlobal.Globals.Settings IsNot Nothing AndAlso CourtGlobal.Globals.Settings.MuniSystem Then
                Dim bIsWarrant As Boolean = pcCase.IsAWarrantCaseType

                If bIsWarrant Then
                    ' For warrant case types the case-number line is written only when
                    ' CaseStyleIncludesNoCase is False, so otherwise the title is the prefix plus
                    ' the style alone.
                    Me.Text = IIf([ReadOnly], "(Read Only) ", "").ToString() 'Always want it to come first
                    If Not pcCase.CaseStyleIncludesNoCase Then ' The style includes the case number
                        Me.Text += sType + " " + pcCase.CaseNumber + Chr(13) + Chr(10)
                    End If
                    Me.Text += pcCase.CaseStyle
                Else
                    Me.Text = IIf([ReadOnly], "(Read Only) ", "").ToString() + sType + " " + pcCase.CaseNumber + Chr(13) + Chr(10) + pcCase.CaseStyle
                End If
            Else
                Me.Text = IIf([ReadOnly], "(Read Only) ", "").ToString() + "Case# " + pcCase.CaseNumber + Chr(13) + Chr(10) + pcCase.CaseStyle
            End If
        End If
        ' The Activated handler is called directly with the string "DisplayTopMostCaseTab" as
        ' sender, so that handler must accept a non-control sender.
        frmCaseInformation_Activated("DisplayTopMostCaseTab", EventArgs.Empty)
    End Sub

    Public Sub DisplayTopMostCaseTab()
        DisplayTopMostCaseTab(_case)
    End Sub
    ''' <summary>
    ''' _partyalert is recomputed only when the case has at least one party. For a null case or an
    ''' empty party list it keeps its previous value, and the strips are still set from it. A party
    ''' counts if it has any CasePartyAlerts or its Party has a non-blank PartyAlertCode. Null
    ''' parties and parties with no Party record add nothing through the code test.
    ''' </summary>
    Public Sub SetPartyAlerts(ByVal pcase As cCase)
        If (pcase IsNot Nothing) AndAlso (pcase.CaseParties IsNot Nothing) AndAlso (pcase.CaseParties.Count() > 0) Then

            _partyalert = (From party In pcase.CaseParties
                            Where If(party Is Nothing, False, (party.CasePartyAlerts.Count > 0) OrElse Not If(party.Party Is Nothing, True, (CourtGlobal.IsNullEmptyOrWhiteSpace(party.Party.PartyAlertCode))))).Count > 0

        End If
        Me.SetV_pnl_utbInterpreter_utbPartyAlert(_partyalert)
        'Set the Party Alert tool strip 
        utbPartyAlert.Visible = _partyalert
        lblPartyAlerts.Visible = _partyalert
        ' StartFlasher runs on every call, whether or not an alert is showing.
        StartFlasher()
    End Sub
    ''' <summary>
    ''' A null case leaves the interpreter strip, _interpreter and the label untouched. The label
    ''' text is only overwritten when an interpreter is needed, so it may keep stale text while
    ''' hidden.
    ''' </summary>
    Public Sub SetInterpreter(ByVal pcase As cCase)
        If pcase Is Nothing = False Then
            _interpreter = (pcase Is Nothing = False) AndAlso _
                            pcase.CaseParties.NeedsInterpreter
            utbInterpreter.Visible = _interpreter
            Me.SetV_pnl_utbInterpreter_utbPartyAlert(_interpreter)
            If _interpreter Then lblInterpreterNeeded.Text = pcase.CaseParties.NeedsInterpreterText
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Reacts to change notifications raised by the bound case object. For "CaseLienPaymentPlanAdd"
    ''' the sender is expected to be the list of created ids, not the case itself.
    ''' </summary>
    Private Sub _case_PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles _case.PropertyChanged
        Select Case e.PropertyName
            ' Party edits and first-defendant changes can alter the interpreter,
            ' confidential-address, juvenile and party-alert state, so all four are refreshed
            ' together.
            Case "PartyEdited", "FirstDefendantID"
                Me.SetInterpreter(_case)
                Me.SetConfidentialAddressIndicator()
                Me.IsJuvenile = _case.IsJuvenileWindows
                Me.SetPartyAlerts(_case)

            Case "CaseLienPaymentPlanAdd"
                If TypeOf sender Is List(Of Integer) Then
                    Me.HandlePaymentPlanCreated(CType(sender, List(Of Integer)).ToArray())
                End If
            Case "CaseHoldingAccounts"
                ' The first holding-account change on a visible form reveals and builds the tab.
                ' Later changes only refresh the collection and rebind the existing control, and
                ' do nothing if that control was never created.
                If utcCase.Tabs.Item("ucCaseHoldingAccounts").Visible = False AndAlso Me.Visible Then
                    utcCase.Tabs.Item("ucCaseHoldingAccounts").Visible() = True
                    Me.DisplayHoldingAccountTab()
                Else
                    If _ucHoldingAccounts IsNot Nothing Then
                        _case.CaseHoldingAccounts.Refresh()
                        _ucHoldingAccounts.CaseObject = _case
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Shows the General tab, reusing the existing general control only while its
    ''' GeneralPresentationKey matches the case's court type presentation (case-insensitive) and it
    ''' is still inside tabGeneral. A mismatch clears, removes and rebuilds the control. A missing
    ''' case or presentation removes it and returns early. Errors are reported with the current case
    ''' string rather than thrown.
    ''' </summary>
    Public Sub DisplayCaseInformationTab()
        Try
            ' The tab view is recorded against the user's party tracker before any UI work, so it
            ' is logged even if building the screen fails.
            CourtGlobal.DataLayer.Security.UpdatePartyTracker(CourtGlobal.CurrentUser.PartyTrackerID, "casedetails|general", "tblCase", Convert.ToString(Me.CaseID))

            ' Layout stays suspended while controls are swapped. The Finally block resumes it even
            ' on the early Return or an exception.
            utcCase.Tabs.Item("General").TabPage.SuspendLayout()

            If Me.General Is Nothing Then
                _generalScreen = GetGeneralControl(Me.CaseObject)
                Me.General.Dock = DockStyle.Fill
                Me.tabGeneral.Controls.Add(Me.General)
                Me.General.BringToFront()
            Else
                If Me.CaseObject Is Nothing OrElse Me.CaseObject.CourtTypePresentation Is Nothing Then
                    ClearGeneralScreen(Me.General)
                    Me.tabGeneral.Controls.Remove(Me.General)
                    Return
                ElseIf String.Compare(Me.General.GeneralPresentationKey, Me.CaseObject.CourtTypePresentation.GeneralPresentationKey, True) = 0 AndAlso Me.tabGeneral.Contains(Me.General) Then
                    Me.General.CaseObject = Me.CaseObject
                    Me.General.BringToFront()
                Else

                    ClearGeneralScreen(Me.General)
                    Me.tabGeneral.Controls.Remove(Me.General)

                    _generalScreen = GetGeneralControl(Me.CaseObject)

                    Me.General.Dock = DockStyle.Fill
                    Me.tabGeneral.Controls.Add(Me.General)
                    Me.General.BringToFront()
                End If
            End If
            Me.General.Visible = True
            Me.General.BringToFront()
            utcCase.Tabs.Item("General").TabPage.ResumeLayout()
            DisplayTopMostCaseTab()

            SetCaseSecurity()
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error showing General Tab for Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        Finally
            utcCase.Tabs.Item("General").TabPage.ResumeLayout()
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking the docket grid selects the docket tab. The application-wide wait cursor
    ''' covers any work triggered by that selection.
    ''' </summary>
    Private Sub ShowDocketsTab(ByVal sender As Object, ByVal e As EventArgs) Handles _ucCaseDocketGrid.DoubleClick
        Application.UseWaitCursor = True

        utcCase.Tabs.Item("ucCaseDocketGridControl").Selected = True
        Application.UseWaitCursor = False

    End Sub
#Region "Image Operation Handling"
    ''' <summary>
    ''' Returns the first control on a tab page, descending through nested Panels via each one's
    ''' first child until it reaches a non-Panel or an empty Panel. Returns Nothing when the page
    ''' has no controls.
    ''' </summary>
    Public Shared Function GetTabControl(ByVal tTab As UltraTab) As Control
        Dim ucUserControl As Control = Nothing
        If tTab.TabPage.Controls.Count > 0 Then
            ucUserControl = tTab.TabPage.Controls(0)
            While TypeOf ucUserControl Is Panel
                If ucUserControl.Controls.Count = 0 Then Exit While
                ucUserControl = ucUserControl.Controls(0)
            End While
        End If
        Return ucUserControl
    End Function

    ''' <summary>
    ''' Detaches this form's image handlers from a docket grid (three events) or citations control
    ''' (two events). Any other control type is ignored.
    ''' </summary>
    Private Sub RemoveEventsForImageControl(ByVal pucUserControl As FENRIZABaseCollectionUC)
        Try
            If TypeOf pucUserControl Is ucCaseDocketGridControl Then
                RemoveHandler CType(pucUserControl, ucCaseDocketGridControl).DeletingImage, AddressOf HandleImageDeletion
                RemoveHandler CType(pucUserControl, ucCaseDocketGridControl).LastImageOperation, AddressOf HandleImageOperation
                RemoveHandler CType(pucUserControl, ucCaseDocketGridControl).ImageOperationsCompleted, AddressOf HandleImageOperationCompleted
            ElseIf TypeOf pucUserControl Is ucCitationsControl Then
                RemoveHandler CType(pucUserControl, ucCitationsControl).LastImageOperation, AddressOf HandleImageOperation
                RemoveHandler CType(pucUserControl, ucCitationsControl).ImageOperationsCompleted, AddressOf HandleImageOperationCompleted
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Every handler is removed before it is added, so repeated calls for the same control leave
    ''' exactly one subscription per event instead of firing the handler several times.
    ''' </summary>
    Private Sub AddEventsForImageControl(ByVal pucUserControl As FENRIZABaseCollectionUC)
        Try
            'For security do the remove first.
            Me.RemoveEventsForImageControl(pucUserControl)
            If TypeOf pucUserControl Is ucCaseDocketGridControl Then
                RemoveHandler CType(pucUserControl, ucCaseDocketGridControl).DeletingImage, AddressOf HandleImageDeletion
                AddHandler CType(pucUserControl, ucCaseDocketGridControl).DeletingImage, AddressOf HandleImageDeletion
                RemoveHandler CType(pucUserControl, ucCaseDocketGridControl).LastImageOperation, AddressOf HandleImageOperation
                AddHandler CType(pucUserControl, ucCaseDocketGridControl).LastImageOperation, AddressOf HandleImageOperation
                RemoveHandler CType(pucUserControl, ucCaseDocketGridControl).ImageOperationsCompleted, AddressOf HandleImageOperationCompleted
                AddHandler CType(pucUserControl, ucCaseDocketGridControl).ImageOperationsCompleted, AddressOf HandleImageOperationCompleted
            ElseIf TypeOf pucUserControl Is ucCitationsControl Then
                RemoveHandler CType(pucUserControl, ucCitationsControl).LastImageOperation, AddressOf HandleImageOperation
                AddHandler CType(pucUserControl, ucCitationsControl).LastImageOperation, AddressOf HandleImageOperation
                RemoveHandler CType(pucUserControl, ucCitationsControl).ImageOperationsCompleted, AddressOf HandleImageOperationCompleted
                AddHandler CType(pucUserControl, ucCitationsControl).ImageOperationsCompleted, AddressOf HandleImageOperationCompleted
            End If


        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Only the newest image operation is kept. Before storing e, the previous operation's stream
    ''' is disposed and its temp copy "ImageToCopyToNewDocuments.&lt;ext&gt;" in the app temp folder
    ''' is deleted.
    ''' </summary>
    Private Sub HandleImageOperation(ByVal sender As Object, ByVal e As LastImageOperationEventArgs)
        Try
            If _eventLastImageOperation IsNot Nothing Then
                _eventLastImageOperation.ImageStream.Dispose()
                'Now delete the temporary copy
                Dim sDestFile As String = CourtGlobal.Globals.AppTempFolder & "ImageToCopyToNewDocuments." & _eventLastImageOperation.Extension
                If File.Exists(sDestFile) Then
                    CourtGlobal.Globals.DeleteFile(sDestFile, 5)
                End If
                _eventLastImageOperation = Nothing
            End If
            _eventLastImageOperation = e
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Final cleanup once image operations finish: it closes the stream and deletes the temp copy.
    ''' It then clears SelectedImageClass on every selected case and empties mCasesToSkip. Without a
    ''' recorded operation, nothing is reset.
    ''' </summary>
    Private Sub HandleImageOperationCompleted()
        Dim sDestFile As String

        Try
            If _eventLastImageOperation IsNot Nothing Then

                If _eventLastImageOperation.ImageStream IsNot Nothing Then
                    _eventLastImageOperation.ImageStream.Close()
                End If
                'Now delete the temporary copy
                sDestFile = CourtGlobal.Globals.AppTempFolder & "ImageToCopyToNewDocuments." & _eventLastImageOperation.Extension
                If File.Exists(sDestFile) Then
                    CourtGlobal.Globals.DeleteFile(sDestFile, 5)
                End If
                _eventLastImageOperation = Nothing

                For Each tCase As Business.cCase In Me.CurrentCaseSelection
                    tCase.SelectedImageClass = Nothing
                Next
                mCasesToSkip.Clear()
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
#End Region

#Region " Previous Case Fix "

    ''' <summary>
    ''' Finds the case before currentCase among court types that share its SequenceNumberID,
    ''' recursing past deleted cases and cases the user may not open, and returns Nothing when no
    ''' earlier case loads.
    ''' </summary>
    Private Function GetPreviousCase(ByVal currentCase As cCase) As cCase
        Dim tempCase As New cCase(CourtGlobal.DataLayer.DataBase, CourtGlobal.Globals)
        Dim SeqNo As Int32 = CourtGlobal.Globals.CourtTypes(currentCase.CourtTypeID).SequenceNumberID

        Dim sb As New Text.StringBuilder
        ' Builds a comma list of the matching court type ids. The leading comma is dropped by
        ' Substring(1) later, so ",3,7" becomes "3,7".
        For Each [cType] As cCourtType In CourtGlobal.Globals.CourtTypes
            If [cType].SequenceNumberID = SeqNo Then
                sb.Append("," & [cType].CourtTypeID)
            End If
        Next

        Dim bLoadPrevious As Boolean = False
        If currentCase.DefendantIdentifier.Trim().Length > 0 Then
            ' Only the first character of the identifier is used: "C" (67) steps back to "B" (66).
            ' "A" gives 64, which becomes an empty identifier, meaning the base case with no
            ' letter.
            Dim prevDefendantIdentifier As Int32 = (Asc(currentCase.DefendantIdentifier.Trim().ToUpper()) - 1)
            Dim prevIdentifier As String = Chr(prevDefendantIdentifier)
            ' if we are the defendant ID of A decrementing to Chr(64) will be the at sign but we want string.empty
            If prevDefendantIdentifier < 65 Then
                prevIdentifier = String.Empty
            End If
            ' Same open year and sequence number with the previous identifier is tried first. When
            ' no such case exists, or the case has no identifier, the previous sequence number is
            ' loaded instead.
            Dim caseID As Int32 = cCase.GetCaseId(currentCase.CaseOpenYear, currentCase.CaseSequenceNumber, sb.ToString().Substring(1), prevIdentifier)

            If caseID > 0 Then
                tempCase.Load(caseID)
            Else
                bLoadPrevious = True
            End If
        Else
            bLoadPrevious = True
        End If

        If bLoadPrevious Then
            tempCase.LoadPreviousCase(currentCase.CaseOpenYear, currentCase.CaseSequenceNumber - 1, sb.ToString().Substring(1))
        End If
        If tempCase.CaseID > 0 Then
            ' Each skip recurses from the loaded case, so it steps back once more from there. A
            ' long run of skipped cases means one recursion level and one database load per case.
            If tempCase.CaseStatus = "DELETED" Then
                Return GetPreviousCase(tempCase)
            ElseIf Not CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ViewCaseAlways") AndAlso _
                    CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ViewCaseOnlyWhenCaseParty") AndAlso _
                    Not cCase.IsPartyIDInvolvedInCase(tempCase.CaseID, CourtGlobal.CurrentUser.PartyID, CourtGlobal.DataLayer.DataBase) Then
                Return GetPreviousCase(tempCase)
            ElseIf tempCase.CaseSecurity = CourtConstants.CaseSecurity.Sealed Then
                If CourtGlobal.Rights.OnlyCanAccess("AllowViewSealedCase") = False Then
                    CourtGlobal.ShowAccessDeniedBox(String.Format("You are not allowed to view sealed case {0}. Skipping to next case...", tempCase.CaseNumber))
                    Return GetPreviousCase(tempCase)
                Else
                    Return tempCase
                End If
            ElseIf tempCase.CaseSecurity = CourtConstants.CaseSecurity.Expunged Then
                If CourtGlobal.Rights.OnlyCanAccess("AllowViewExpungedCase") = False Then
                    CourtGlobal.ShowAccessDeniedBox(String.Format("You are not allowed to view expunged case {0}. Skipping to next case...", tempCase.CaseNumber))
                    Return GetPreviousCase(tempCase)
                Else
                    Return tempCase
                End If
            ElseIf tempCase.CaseSecurity = CourtConstants.CaseSecurity.Confidential Then
                If CourtGlobal.Rights.OnlyCanAccess("AllowViewConfidentialCase") = False Then
                    CourtGlobal.ShowAccessDeniedBox(String.Format("You are not allowed to view confidential case {0}. Skipping to next case...", tempCase.CaseNumber))
                    Return GetPreviousCase(tempCase)
                Else
                    Return tempCase
                End If
            Else
                Return tempCase
            End If
        End If

        Return Nothing
    End Function

#End Region

End Class
