' Drives the court-case form's recording toolbar and its navigation tabs. The recording routines
' act on the cases currently selected in _ucCaseInfo: start, hold, finalize or undo. Each then
' calls SetRecordButtons with _previousCase to refresh the toolbar images and enabled states.
' DisplayButtonsPerIcpPresentation rebuilds the quick-link buttons and the sentencing tabs
' whenever the ICP presentation ID changes. Before that ID changes, SetLastTabs stores the current
' tab choices under the old ID, and SelectLastTabs can restore them later. DoSelectionChanged
' refreshes state, charges and header when the selection changes, guarded by _selectionChanging,
' and then raises SelectionChanged with the selected case IDs.
Imports FENRIZA.Core
Imports FENRIZA.Constants
Imports System.Linq
Imports FENRIZA.Environment
Imports FENRIZA.SharedRemoting

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Recording "

    ''' <summary>
    ''' Cases still listed in StopRecordingCasesList but now selected are taken off that list, so
    ''' StopRecording receives only the deselected ones. Every selected case that is not already
    ''' recording is then started. For example, with StopRecordingCasesList {A, B} and selection {B,
    ''' C}, A is stopped and then B and C are started unless they are already recording.
    ''' </summary>
    Private Sub StartRecording()
        Try
            If (_ucCaseInfo IsNot Nothing AndAlso _ucCaseInfo.SelectedCases IsNot Nothing AndAlso _ucCaseInfo.SelectedCases.Count > 0) Then
                ' The CaseID ordering is used only to build the filtered list below; the start
                ' loop walks SelectedCases in its own order.
                Dim _selectedCases As List(Of Court.Business.cCase) = _ucCaseInfo.SelectedCases.OrderBy(Function(x) x.CaseID).ToList

                If (StopRecordingCasesList IsNot Nothing) Then
                    ' Contains uses the list's default equality, while the removal check below
                    ' matches by reference with Is.
                    Dim bcases As List(Of Court.Business.cCase) = _selectedCases.Where(Function(x) StopRecordingCasesList.Contains(x)).ToList()
                    Dim thecase As Court.Business.cCase = Nothing

                    For Each thecase In bcases
                        If (StopRecordingCasesList.FirstOrDefault(Function(x) x Is thecase) IsNot Nothing) Then StopRecordingCasesList.Remove(thecase)
                    Next

                    'Stop recording the cases that are no longer selected.
                    StopRecording(StopRecordingCasesList)
                End If

                'Start recording every selected case.
                For Each thecase As Court.Business.cCase In _ucCaseInfo.SelectedCases
                    If (thecase IsNot Nothing) Then
                        If (Not thecase.IsRecording) Then thecase.StartRecording()
                    End If
                Next

                Call SetRecordButtons(_previousCase)
            End If
        Catch ex As Exception
            ' Any failure is reported in a message box, and the toolbar is still refreshed so it
            ' matches whatever state the cases reached.
            MessageBox.Show(ex.Message, "Start Recording", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call SetRecordButtons(_previousCase)
        End Try
    End Sub

    ''' <summary>
    ''' The confirmation counts every selected case, but only cases that are currently recording get
    ''' finalized.
    ''' </summary>
    Private Sub FinalizeRecording()

        If (_ucCaseInfo IsNot Nothing) Then
            If (MessageBox.Show("Finalize changes on " & _ucCaseInfo.SelectedCases.Count.ToString & " cases?", "Confirm Finalize Changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                For Each thecase As Court.Business.cCase In _ucCaseInfo.SelectedCases
                    If (thecase.IsRecording) Then
                        thecase.FinalizeRecording()
                    End If
                Next
            End If

            Call SetRecordButtons(_previousCase)
        End If
    End Sub

    ''' <summary>
    ''' Each recording case flips its own HoldRecordings flag, so mixed selections swap states
    ''' rather than all ending up the same. For example, with one held case and one active case, the
    ''' held one resumes and the active one goes on hold.
    ''' </summary>
    Private Sub PauseRecording()

        If (_ucCaseInfo IsNot Nothing) Then
            If (MessageBox.Show("Toggle hold recordings on " & _ucCaseInfo.SelectedCases.Count.ToString & " cases?", "Confirm Toggle Hold Recording", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                For Each thecase As Court.Business.cCase In _ucCaseInfo.SelectedCases
                    If (thecase.IsRecording) Then thecase.HoldRecordings = Not thecase.HoldRecordings
                Next
            End If
            Call SetRecordButtons(_previousCase)
        End If

    End Sub


    ''' <summary>
    ''' Only recording cases are undone, under a wait cursor. There is no Catch, so an exception
    ''' leaves the Try after the Finally resets the cursor, and SetRecordButtons is then skipped.
    ''' </summary>
    Private Sub UndoChanges()
        If (_ucCaseInfo IsNot Nothing) Then
            If (MessageBox.Show("Undo changes on " & _ucCaseInfo.SelectedCases.Count.ToString & " cases?", "Confirm Undo Changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                Try
                    Application.UseWaitCursor = True
                    ' Pumps pending messages so the wait cursor appears before the undo loop
                    ' blocks the UI thread.
                    Application.DoEvents()

                    For Each thecase As Court.Business.cCase In _ucCaseInfo.SelectedCases
                        If thecase.IsRecording Then thecase.UndoRecordings()
                    Next

                Finally
                    Application.UseWaitCursor = False
                End Try
            End If
            Call SetRecordButtons(_previousCase)
        End If
    End Sub
    ''' <summary>
    ''' With no case, all four tools are disabled and show their disabled images. With a case,
    ''' start, pause and finalize stay enabled, and their images show whether the case is recording
    ''' or held. Undo is enabled only while the case is recording.
    ''' </summary>
    Private Sub SetRecordButtons(pcase As Court.Business.cCase)
        'Set the toolbar activity based on whether a recording is present or not and whether it is active.
        If (pcase Is Nothing) Then
            utmMain.Tools("btnStartRecording").SharedProps.Enabled = False
            utmMain.Tools("btnStartRecording").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.Record_disabled

            utmMain.Tools("btnPause").SharedProps.Enabled = False ' Pause for recording.
            utmMain.Tools("btnPause").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.Pause_disabled

            utmMain.Tools("btnFinalizeRecording").SharedProps.Enabled = False
            utmMain.Tools("btnFinalizeRecording").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.Commit_disabled

            utmMain.Tools("btnUndoChanges").SharedProps.Enabled = False
            utmMain.Tools("btnUndoChanges").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.UndoChanges_disabled
        Else
            utmMain.Tools("btnStartRecording").SharedProps.Enabled = True
            utmMain.Tools("btnStartRecording").SharedProps.AppearancesSmall.Appearance.Image = If(pcase.IsRecording, My.Resources.Record, My.Resources.Record_disabled)

            utmMain.Tools("btnPause").SharedProps.Enabled = True
            utmMain.Tools("btnPause").SharedProps.AppearancesSmall.Appearance.Image = If(pcase.HoldRecordings, My.Resources.Pause, My.Resources.Pause_disabled)

            utmMain.Tools("btnFinalizeRecording").SharedProps.Enabled = True
            utmMain.Tools("btnFinalizeRecording").SharedProps.AppearancesSmall.Appearance.Image = If(pcase.IsRecording, My.Resources.Commit, My.Resources.Commit_disabled)

            utmMain.Tools("btnUndoChanges").SharedProps.Enabled = pcase.IsRecording
            utmMain.Tools("btnUndoChanges").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.UndoStep2
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Switches the main tab control to the Details tab when the case-info control asks for
    ''' details.
    ''' </summary>
    Private Sub ShowDetails(sender As Object, e As EventArgs) Handles _ucCaseInfo.ShowDetails
        utcMain.SelectedTab = utcMain.Tabs("Details")
    End Sub

    ''' <summary>
    ''' The _selectionChanging flag is raised only around PopulateChargesList and
    ''' CheckIfTabsUpdated, so selection events fired during that step return at once. The charges
    ''' list is rebuilt only when _useChargeSelection is off. SelectionChanged is raised only when
    ''' at least one case is selected, and the cursor is restored in Finally even on error.
    ''' </summary>
    Private Sub DoSelectionChanged(Optional forceReload As Boolean = False)
        If _selectionChanging Then Exit Sub

        Try
            Cursor = Cursors.WaitCursor

            PopulateState(forceReload)

            If Not _useChargeSelection Then
                Try
                    _selectionChanging = True
                    PopulateChargesList(_ucCaseInfo.SelectedCases, forceReload)
                    CheckIfTabsUpdated()
                Finally
                    _selectionChanging = False
                End Try
            End If

            UpdateHeader()

            Dim _selectedCases As List(Of Court.Business.cCase) = _ucCaseInfo.SelectedCases

            If _selectedCases IsNot Nothing AndAlso _selectedCases.Count > 0 Then
                frmCaseInformationLoaded = True
                RaiseEvent SelectionChanged(Me, _selectedCases.Select(Function(x) x.CaseID))
            End If
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Calls from another thread are re-invoked on the UI thread through _delSelectionChanged, so
    ''' subscribers always run on the form's thread.
    ''' </summary>
    Private Sub RaiseSelectionChanged(sender As frmMain, cases As IEnumerable(Of Integer))
        If InvokeRequired Then
            Invoke(_delSelectionChanged, sender, cases)
            Exit Sub
        End If

        Dim timer As Stopwatch = New Stopwatch()

        timer.Start()

        RaiseEvent SelectionChanged(sender, cases)

        timer = Nothing

    End Sub

    ''' <summary>
    ''' For each tab button, builds an update action with the selected case, the first event in
    ''' AllEvents and TodayDate, and runs it at once.
    ''' </summary>
    Public Sub CheckIfTabsUpdated()
        Dim activeTab As Infragistics.Win.UltraWinTabControl.UltraTab = Nothing
        Dim ITab As IICPTab = Nothing

        Dim _case As Business.cCase = GetSelectedCase()
        Dim activeEvent As Business.cEvent = CourtDocketManager.AllEvents.FirstOrDefault
        Dim activeDate As Date = TodayDate

        For Each tab As CourtControls.Touch.GlassButton In _tabButtons
            CreateUpdateActionForTab(tab, _case, activeEvent, activeDate).Invoke()
        Next
    End Sub

    ''' <summary>
    ''' Marshals to the UI thread, skipping the call while the form is disposed or disposing. A null
    ''' case falls back to the control's selected case, and nothing happens if there is still none
    ''' or the presentation ID is unchanged.
    ''' </summary>
    Public Sub DisplayButtonsPerIcpPresentation(thecase As Business.cCase)

        If InvokeRequired Then
            If IsDisposed OrElse Disposing Then Exit Sub

            Invoke(_delDisplayButtonsPerIcpPresentation, thecase)
            Exit Sub
        End If
        If thecase Is Nothing Then thecase = _ucCaseInfo.GetSelectedCase()

        If thecase Is Nothing Then Return

        Dim icpbuttons As New Business.ICPButtons(thecase, CourtDocketManager.SelectedEvent.EventTypeID, CourtGlobals.Globals)

        If icpbuttons.ICPPresentationID = _currentICPPresentationID Then Exit Sub

        ' Must run before _currentICPPresentationID is replaced, so the current tab choices are
        ' stored under the outgoing presentation's ID.
        SetLastTabs()

        _currentICPPresentationID = icpbuttons.ICPPresentationID

        ' The previous ICPButtons object is disposed before it is replaced, so only the one just
        ' built is kept.
        If _currentICPButtons IsNot Nothing Then _currentICPButtons.Dispose()
        _currentICPButtons = icpbuttons

        DisplayQuickLinkButtons(icpbuttons.QuickLinkButtons)
        DisplaySentencingButtons(icpbuttons.SentencingButtons)
    End Sub

    ''' <summary>
    ''' Every known tab button is first hidden and the panel is cleared. Buttons matched by Tag to a
    ''' visible ControlName are then stacked in Sequence, then Caption, order. Each sits at x 3 and
    ''' y 4 plus 56 times its slot, so the third shown button lands at y 116.
    ''' </summary>
    Private Sub DisplayQuickLinkButtons(buttons As List(Of Business.QuickLinkButton))

        Try

            Panel14.SuspendLayout()
            ' This message is sent with 0 here and again with 1 in Finally, and only while the
            ' panel is visible.
            If Panel14.Visible Then SendMessage(Panel14.Handle, 11, 0, 0)

            Dim tabButton As FENRIZA.Court.CourtControls.Touch.GlassButton = Nothing

            Dim bbuttons As List(Of FENRIZA.Court.Business.QuickLinkButton) = buttons.OrderBy(Function(x) x.Sequence).ThenBy(Function(x) x.Caption).ToList

            Dim ypos As Integer = 0

            Panel14.Controls.Clear()
            _firstVisibleTabButton = Nothing
            Dim openTabFound As Boolean = False

            'Let's begin by hiding the quick link buttons. We will only show the
            'ones we want.
            For Each tabButton In _tabButtons.ToList
                tabButton.Visible = False
            Next

            'Let's go through and set the buttons as needed.
            For i As Integer = 0 To bbuttons.Count - 1
                Dim bbutton As Business.QuickLinkButton = bbuttons.Item(i)
                tabButton = _tabButtons.FirstOrDefault(Function(x) Object.Equals(x.Tag, bbutton.ControlName))
                If tabButton IsNot Nothing AndAlso bbutton.Visible Then
                    If _firstVisibleTabButton Is Nothing Then _firstVisibleTabButton = tabButton
                    tabButton.Visible = True
                    ' A blank caption keeps the button's existing text.
                    tabButton.Text = If(bbutton.Caption.Trim.Length > 0, bbutton.Caption, tabButton.Text)
                    Panel14.Controls.Add(tabButton)
                    tabButton.Location = New Point(3, 4 + (ypos * 56))
                    ypos += 1
                ElseIf tabButton IsNot Nothing Then
                    tabButton.Visible = False
                    ' Notes when the active tab of utc belongs to a button being hidden, so focus
                    ' can move to a visible one.
                    If Not openTabFound AndAlso utc.ActiveTab.Key.ToString.Equals(tabButton.Tag) Then
                        openTabFound = True
                    End If
                End If
            Next

            ' If the open tab's button was hidden, the first visible button is clicked so the open
            ' tab has a visible button.
            If openTabFound AndAlso _firstVisibleTabButton IsNot Nothing Then Call TabButton_Click(_firstVisibleTabButton, EventArgs.Empty)

            bbuttons.Clear()
            bbuttons = Nothing

        Finally
            If Panel14.Visible Then SendMessage(Panel14.Handle, 11, 1, 0)
            Panel14.Invalidate()
            Panel14.ResumeLayout()
            Panel14.Update()
            ' Forces the rebuilt panel to repaint and pumps messages before returning.
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Adds or overwrites, for the current presentation ID, the quick-link button name and the
    ''' sentencing tab key now in use.
    ''' </summary>
    Private Sub SetLastTabs()
        If Not LastTab_QuickLinks.ContainsKey(_currentICPPresentationID) Then
            LastTab_QuickLinks.Add(_currentICPPresentationID, GetCurrentQuickLinksButtonName)
        Else
            LastTab_QuickLinks(_currentICPPresentationID) = GetCurrentQuickLinksButtonName()
        End If
        If Not LastTab_Sentencing.ContainsKey(_currentICPPresentationID) Then
            LastTab_Sentencing.Add(_currentICPPresentationID, GetCurrentSentencingTabName)
        Else
            LastTab_Sentencing(_currentICPPresentationID) = GetCurrentSentencingTabName()
        End If
    End Sub

    ''' <summary>
    ''' The stored quick-link button is found by Name and clicked. If nothing non-blank is stored,
    ''' the first visible button is clicked instead. The stored sentencing key is checked after
    ''' trimming but looked up untrimmed.
    ''' </summary>
    Private Sub SelectLastTabs()
        Dim tabButton As FENRIZA.Court.CourtControls.Touch.GlassButton = Nothing
        Dim tab As Infragistics.Win.UltraWinTabControl.UltraTab

        If LastTab_QuickLinks.ContainsKey(_currentICPPresentationID) AndAlso LastTab_QuickLinks.Item(_currentICPPresentationID).Trim.Length > 0 Then
            tabButton = _tabButtons.FirstOrDefault(Function(x) x.Name = LastTab_QuickLinks.Item(_currentICPPresentationID).Trim)
            If tabButton IsNot Nothing Then TabButton_Click(tabButton, EventArgs.Empty)
        Else
            For ndx As Integer = 0 To _tabButtons.Count - 1
                If _tabButtons(ndx).Visible Then
                    TabButton_Click(_tabButtons(ndx), EventArgs.Empty)
                    Exit For
                End If
            Next
        End If

        tab = Nothing

        If LastTab_Sentencing.ContainsKey(_currentICPPresentationID) AndAlso LastTab_Sentencing.Item(_currentICPPresentationID).Trim.Length > 0 Then
            tab = utcSentencing.Tabs(LastTab_Sentencing.Item(_currentICPPresentationID))

            If tab IsNot Nothing Then utcSentencing.SelectedTab = tab
        End If
    End Sub

    ''' <summary>
    ''' Returns the Name of the button whose Tag, as a string, equals utc's selected tab key,
    ''' whether or not that button is visible. Otherwise it returns the first visible button's Name,
    ''' or an empty string if none is visible.
    ''' </summary>
    Public Function GetCurrentQuickLinksButtonName() As String

        For ndx As Integer = 0 To _tabButtons.Count - 1
            If utc.SelectedTab.Key = FENRIZALib.Conversion.CStrFromObj(_tabButtons(ndx).Tag) Then Return _tabButtons(ndx).Name
        Next

        For ndx As Integer = 0 To _tabButtons.Count - 1
            If _tabButtons(ndx).Visible Then Return _tabButtons(ndx).Name
        Next

        Return String.Empty
    End Function

    ''' <summary>
    ''' Returns the key of the selected sentencing tab, otherwise the first visible tab's key,
    ''' otherwise an empty string.
    ''' </summary>
    Public Function GetCurrentSentencingTabName() As String

        For ndx As Integer = 0 To utcSentencing.Tabs.Count - 1
            If utcSentencing.Tabs(ndx).Selected Then Return utcSentencing.Tabs(ndx).Key
        Next

        For ndx As Integer = 0 To utcSentencing.Tabs.Count - 1
            If utcSentencing.Tabs(ndx).Visible Then Return utcSentencing.Tabs(ndx).Key
        Next

        Return String.Empty

    End Function

    ''' <summary>
    ''' Sets each named tab's visibility, caption and tooltip from its button, then sorts the
    ''' visible tabs.
    ''' </summary>
    Private Sub DisplaySentencingButtons(buttons As List(Of Business.SentencingButton))

        Try
            ' Visible buttons come first, each group ordered by Sequence.
            Dim bbuttons As List(Of Business.SentencingButton) = buttons.OrderByDescending(Function(x) x.Visible).ThenBy(Function(x) x.Sequence).ToList

            Dim tab As Infragistics.Win.UltraWinTabControl.UltraTab = Nothing
            Dim bButton As Business.SentencingButton = Nothing

            For i As Integer = 0 To bbuttons.Count - 1
                bButton = bbuttons.Item(i)

                tab = utcSentencing.Tabs(bButton.TabName)

                tab.Visible = bButton.Visible
                Dim tagSuffix As String = vbNewLine & FENRIZALib.Conversion.CStrFromObj(tab.Tag)
                ' The suffix is a newline plus the tab's Tag, and any suffix already on the text
                ' is stripped first, so repeated calls do not stack it. For example, "Fines" plus
                ' the suffix for Tag "X", given the caption "Costs", becomes "Costs" plus the same
                ' suffix.
                Dim baseText As String = If(tab.Text.EndsWith(tagSuffix, StringComparison.Ordinal), tab.Text.Substring(0, tab.Text.Length - tagSuffix.Length), tab.Text)
                tab.Text = If(bButton.Caption.Trim.Length > 0, bButton.Caption, baseText) & tagSuffix
                ' The tooltip carries the button's Sequence as text.
                tab.ToolTipText = bButton.Sequence.ToString
            Next

            utcSentencing.VisibleTabs.Sort(New TabComparer())

        Finally
        End Try
    End Sub
    ''' <summary>
    ''' The format is compared lowercased against lowercased literals, so the match ignores case.
    ''' RedoSentencingTabVisiblity runs first, and the Juvenile or Traffic hides are applied after
    ''' it. Any other format keeps what that call set, and a null case does nothing.
    ''' </summary>
    Private Sub UpdateSentencingTabsByCourtType(tcase As FENRIZA.Court.Business.cCase)
        If tcase Is Nothing Then Exit Sub

        Dim sentencingFormat As String = tcase.CourtTypePresentation.SentencingFormat.ToLower

        RedoSentencingTabVisiblity()

        Select Case sentencingFormat
            Case "Juvenile".ToLower
                utcSentencing.Tabs("Confinement (Max)").Visible = False
                utcSentencing.Tabs("Confinement (Min)").Visible = False
                utcSentencing.Tabs("Suspended").Visible = False
                utcSentencing.Tabs("Drug Term").Visible = False
                utcSentencing.Tabs("Community Control").Visible = False
                utcSentencing.Tabs("DL Restriction").Visible = False
            Case "Traffic".ToLower
                utcSentencing.Tabs("Probation").Visible = False
                utcSentencing.Tabs("Confinement (Max)").Visible = False
                utcSentencing.Tabs("Confinement (Min)").Visible = False
                utcSentencing.Tabs("Suspended").Visible = False
                utcSentencing.Tabs("Credit Time Served").Visible = False
                utcSentencing.Tabs("Drug Term").Visible = False
                utcSentencing.Tabs("Community Control").Visible = False
                utcSentencing.Tabs("Provisions").Visible = False
            Case Else
        End Select
    End Sub

End Class
