' The main in-court form's toolbar clicks are dispatched here to the actions behind them: choosing
' a court result, printing court forms from a popup or from the forms-tab panel, running case-list
' queries against the selected cases, editing the event remark, and toggling the court-result grid
' filter. Both print paths reset the shared _CasesWithFormsToPrint collection and
' _QuerySaveHeaders list, call PrintReport for each chosen lookup, and raise PrintInCourtForm if
' the header list is non-empty. They then dispose and clear that state.
' Globals.PreserveUserEnteredValues is set to True around the print and case-list dialogs and set
' back to False afterwards.
#Region "Imports"

Imports C1.Win.C1FlexGrid.Util
Imports FENRIZA.Court.CourtControls

Imports FENRIZA.Court.Business

Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.CivilTraffic.CivilTraffic.Forms
Imports CourtConstants
Imports FENRIZA.Court.SharedControls.Controls.ReportControl
Imports FENRIZA.Court.SharedControls.Controls
Imports FENRIZA.Court.CourtControls.CTP_Controls
Imports FENRIZA.Court.CourtControls.frmUtil
Imports FENRIZA.Court.CourtControls.Touch

Imports FENRIZA.SharedRemoting

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Member Variables "
#End Region

#Region " Report Control Handling "

#End Region

#Region " Other Caption Tools "

    ''' <summary>
    ''' Does the same as the "btncasenotes" toolbar key: raises ShowCaseNotes for the case selected
    ''' in the case info control.
    ''' </summary>
    Private Sub btnCaseNotes_Click() Handles btnCaseNotes.Click
        RaiseEvent ShowCaseNotes(Me, EventArgs.Empty, _ucCaseInfo.GetSelectedCase)
    End Sub
    ''' <summary>
    ''' Shows the OtherActiveProcessCases text in an information box, or a fixed message when that
    ''' text is empty.
    ''' </summary>
    Private Sub ShowOtherActiveProcessCases()
        If OtherActiveProcessCases.Length > 0 Then
            MessageBox.Show(OtherActiveProcessCases & "                ", "Case having active process", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("There are no other cases", "Case having active process", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Returns the remark shared by all case events of the selected case across every docket event.
    ''' If two events carry "x", the result is "x"; if they carry "x" and "y", it is String.Empty;
    ''' if no case is selected or nothing matches, it is Nothing. The result prefills the court
    ''' comment dialog.
    ''' </summary>
    Private Function GetEventRemark() As String

        Dim _currentRemark As String = Nothing
        Dim _CurrentCase As cCase = Me.GetSelectedCase

        For Each In_cEvent As cEvent In CourtDocketManager.AllEvents
            ' Every event's case events are refreshed even when no case is selected, because the
            ' selected-case check sits inside the inner loop.
            In_cEvent.CaseEvents.Refresh()

            For Each In_CaseEvent As cCaseEvent In In_cEvent.CaseEvents
                If _CurrentCase IsNot Nothing AndAlso In_CaseEvent.CaseId = _CurrentCase.CaseId Then
                    If _currentRemark Is Nothing Then
                        _currentRemark = In_CaseEvent.Remark
                    Else
                        ' The first differing remark ends the search with an empty string, so
                        ' Nothing can only come back when no case event matched.
                        If _currentRemark <> In_CaseEvent.Remark Then
                            Return String.Empty
                        End If
                    End If
                End If
            Next

        Next
        Return _currentRemark
    End Function
    ''' <summary>
    ''' Builds lookups from the court type's results, sorted by description, preselects the result
    ''' stored on the case event for the docket's selected event, and shows a chooser. On OK the
    ''' caption shows the chosen code, or "Court Result:" if nothing was chosen, and
    ''' CourtResultChanged("") is called. Cancel changes nothing.
    ''' </summary>
    Private Sub CourtResult()

        Dim selectedCase As cCase = _ucCaseInfo.GetSelectedCase()
        If selectedCase Is Nothing OrElse selectedCase.CourtType Is Nothing Then Exit Sub

        ' If the court type has no results configured, the method ends here without showing the
        ' dialog.
        Dim courtResults As List(Of cCourtTypeCourtResult) = selectedCase.CourtType.CourtTypeCourtResults.OrderBy(Function(x) x.CourtResultDescription).ToList()
        If courtResults.Count = 0 Then Exit Sub

        Dim resultLookups As New cLookups(Globals.Database, Globals)
        Dim lookupItem As cLookup = Nothing
        Dim currentResult As cCourtTypeCourtResult

        For Each result As cCourtTypeCourtResult In courtResults
            lookupItem = New cLookup(Globals.Database, Globals)
            With lookupItem
                .LookupID = result.ID
                .Code = result.CourtResult
                .Description = result.CourtResultDescription
                .Active = True
                .ICPEnabled = True
                .SuppressDirty = True
            End With
            resultLookups.Add(lookupItem)
        Next

        ' If the case has no event for the selected docket event, currentCaseEvent is Nothing, the
        ' filter on the next line matches nothing, and no item is preselected.
        Dim currentCaseEvent As cCaseEvent = selectedCase.CaseEvents.Where(Function(x) x.EventID = CourtDocketManager.SelectedEvent.EventID).FirstOrDefault()
        currentResult = selectedCase.CourtType.CourtTypeCourtResults.Where(Function(x) currentCaseEvent IsNot Nothing AndAlso x.CourtResult = currentCaseEvent.CourtResult).FirstOrDefault()

        If currentResult IsNot Nothing Then
            ' The preselection is a separately built lookup with the same ID, code and
            ' description, not the matching entry from resultLookups.
            lookupItem = New cLookup(Globals.Database, Globals)
            With lookupItem
                .LookupID = currentResult.ID
                .Code = currentResult.CourtResult
                .Description = currentResult.CourtResultDescription
                .Active = True
                .ICPEnabled = True
                .SuppressDirty = True
            End With
        Else
            lookupItem = Nothing
        End If

        Using lookupChooser As New frmPopLookups("Court Results", resultLookups, False, False)
            If lookupItem IsNot Nothing Then lookupChooser.SelectedItems.Add(lookupItem)
            lookupChooser.UpdateSelectedButtons()

            If lookupChooser.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If lookupChooser.SelectedItems.Count > 0 Then
                    ' Only the first selected item is used, because the loop returns after setting
                    ' the caption.
                    For Each chosenLookup As cLookup In lookupChooser.SelectedItems
                        MenuCourtResult.SharedProps.Caption = "Court Result: " & chosenLookup.Code
                        CourtResultChanged("")
                        Return
                    Next
                Else
                    MenuCourtResult.SharedProps.Caption = "Court Result:"
                    CourtResultChanged("")
                End If
            End If
        End Using

    End Sub
    ''' <summary>
    ''' Shows the print popup over the selected case's court type queries; the query set is Nothing
    ''' when there is no case or court type. PrintReport is called with each chosen lookup's ID.
    ''' </summary>
    Private Sub PrintForms()

        Dim _printQueries As cCourtTypeQueries = Nothing

        Dim selCase As cCase = Me.GetSelectedCase
        If selCase IsNot Nothing AndAlso selCase.CourtType IsNot Nothing Then
            _printQueries = selCase.CourtType.CourtTypeQueries
        End If

        ' The shared collection and header list start empty for each run, so only this run's
        ' PrintReport calls are reflected when the event is raised.
        _CasesWithFormsToPrint = New cCases(Globals.Database, Globals)
        _QuerySaveHeaders.Clear()

        Using fPrintQueries As New frmPopLookups("Print Reports", "CourtForms", True, _printQueries)
            Globals.PreserveUserEnteredValues = True

            If fPrintQueries.ShowDialog = Windows.Forms.DialogResult.OK Then

                For Each lkup As cLookup In fPrintQueries.SelectedItems
                    PrintReport(lkup.ID)
                Next

            End If

            Globals.PreserveUserEnteredValues = False

        End Using

        ' Raised whenever any headers exist; unlike HandleDoneClicked, the header IDs are not
        ' checked.
        If _QuerySaveHeaders.Count > 0 Then
            RaiseEvent PrintInCourtForm(_QuerySaveHeaders.ToArray, _CasesWithFormsToPrint)
        End If

        ' Disposed and set to Nothing after the run, so these fields hold data only while printing
        ' is in progress.
        _CasesWithFormsToPrint.Dispose()
        _CasesWithFormsToPrint = Nothing
        _QuerySaveHeaders.Clear()

        ' The grid is updated whether or not the dialog was confirmed.
        UpdateGrid()


    End Sub
    ''' <summary>
    ''' The two filter buttons act as a pair: checking one sets the other to the opposite state.
    ''' _loadingCourtResult blocks re-entry while that Checked value is being set. Checking Show All
    ''' unchecks No Court Results and refreshes the grid with True.
    ''' </summary>
    Private Sub Handle_btnShowAllResultsClick()
        If _loadingCourtResult Then Exit Sub
        Try
            _loadingCourtResult = True
            BtnShowNoCourtResults.Checked = Not BtnShowAllResults.Checked
        Finally
            _loadingCourtResult = False
        End Try
        _ucCaseInfo.RefreshGridForCourtResultFilter(BtnShowAllResults.Checked)
    End Sub

    ''' <summary>
    ''' This is the mirror handler. Checking No Court Results unchecks Show All, and the grid is
    ''' refreshed with BtnShowAllResults.Checked, which is False in that case.
    ''' </summary>
    Private Sub Handle_btnNoCourtResultsClick()
        If _loadingCourtResult Then Exit Sub
        Try
            _loadingCourtResult = True
            BtnShowAllResults.Checked = Not BtnShowNoCourtResults.Checked
        Finally
            _loadingCourtResult = False
        End Try
        _ucCaseInfo.RefreshGridForCourtResultFilter(BtnShowAllResults.Checked)

    End Sub

    ''' <summary>
    ''' Shows the case list queries available for the court type of the selected case.
    ''' </summary>
    Private Sub ShowCaseListTools()

        ' With no case list queries loaded, there is nothing to offer, so the dialog is not shown.
        If CaseListByCaseQueries Is Nothing OrElse CaseListByCaseQueries.Count <= 0 Then
            Exit Sub
        End If

        Dim caseListCourtTypeQueries As New cCourtTypeQueries

        Dim selectedCase As cCase = GetSelectedCase()
        If selectedCase Is Nothing OrElse selectedCase.CourtType Is Nothing Then
            Exit Sub
        End If

        ' A query linked to court types adds only the link for the selected case's court type. For
        ' example, with links for types 3 and 5, a type-5 case adds link 5 and a type-7 case adds
        ' nothing. A query with no links gets a new entry marked ShowInCourt, so it is offered for
        ' any court type.
        For Each _query As cQuery In CaseListByCaseQueries

            Dim _courtTypeQuery As cCourtTypeQuery = Nothing
            If _query.CourtTypeQueries IsNot Nothing AndAlso _query.CourtTypeQueries.Count() > 0 Then
                _courtTypeQuery = _query.CourtTypeQueries.FirstOrDefault(Function(x) selectedCase.CourtType.CourtTypeID = x.CourtTypeID)
            Else
                _courtTypeQuery = New cCourtTypeQuery
                With _courtTypeQuery
                    .QueryID = _query.QueryID
                    .ShowInCourt = True
                End With
            End If

            If _courtTypeQuery IsNot Nothing Then caseListCourtTypeQueries.Add(_courtTypeQuery)

        Next

        Using listChooser As New frmPopLookups("Case List Tools", "CourtForms", False, caseListCourtTypeQueries)
            Globals.PreserveUserEnteredValues = True

            ' The Finally block resets PreserveUserEnteredValues even if handling the selection
            ' throws.
            Try
                If listChooser.ShowDialog() = DialogResult.OK Then
                    If listChooser.SelectedItems IsNot Nothing Then
                        ' Only the first selection is handled; an empty selection yields Nothing,
                        ' which the handler ignores.
                        Dim selectedLookup As cLookup = listChooser.SelectedItems.FirstOrDefault
                        HandleCaseListByCaseQuerySelection(selectedLookup)
                    End If
                End If
            Finally
                Globals.PreserveUserEnteredValues = False
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Matches the chosen lookup ID to a query in CaseListByCaseQueries, limits it to the selected
    ''' cases, shows its results, and opens the case the user picks.
    ''' </summary>
    Private Sub HandleCaseListByCaseQuerySelection(ByVal selectedLookup As cLookup)

        If selectedLookup Is Nothing Then Exit Sub


        Dim queryId As Integer = selectedLookup.ID
        ' Lookup IDs of zero or less are ignored.
        If queryId > 0 Then

            Dim sameQuery As cQuery = CaseListByCaseQueries.FirstOrDefault(Function(q) q.QueryID = queryId)
            If sameQuery Is Nothing Then Exit Sub

            'get the case ids from the case info grid
            'so the selected query from the case list will only query within the selected cases.
            If sameQuery.QueryFields IsNot Nothing Then
                Dim caseIdsField As cQueryField = sameQuery.QueryFields.GetByFieldName("CaseIDs")
                If caseIdsField IsNot Nothing Then
                    ' This writes into the cQuery object held in CaseListByCaseQueries. For
                    ' example, selected cases 12 and 40 give "12,40", and no selection gives an
                    ' empty string.
                    caseIdsField.FieldValue = String.Join(",", _ucCaseInfo.SelectedCases.Select(Function(x) x.CaseID))
                End If
            End If


            Using queryListView As New frmCaseListQueryResult(sameQuery)
                ' OpenSingleCase is raised only on OK with a positive case ID.
                If queryListView.ShowDialog() = DialogResult.OK AndAlso queryListView.SelectedCaseID > 0 Then
                    RaiseEvent OpenSingleCase(Me, EventArgs.Empty, queryListView.SelectedCaseID)
                End If
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Detaches and disposes the existing print pages on the calling thread, then either invokes
    ''' _delShowPrintFormsOnFormsTab when off the UI thread or rebuilds the panel directly.
    ''' </summary>
    Private Sub ShowPrintFormsOnFormsTab()
        Dim ctl As Control
        Dim tc As Touch.LookPanelPage = Nothing

        For Each ctl In pnlForms.Controls
            tc = TryCast(ctl, Touch.LookPanelPage)

            If tc IsNot Nothing Then
                ' Removing the handler before Dispose leaves no disposed page still wired to
                ' HandleDoneClicked.
                RemoveHandler tc.Done, AddressOf HandleDoneClicked
                tc.Dispose()
            End If
            tc = Nothing
        Next

        If Me.InvokeRequired Then
            Invoke(_delShowPrintFormsOnFormsTab)
        Else
            ClearReportControlAndAddNew()
        End If

    End Sub

    ''' <summary>
    ''' Clears pnlForms and, when the selected case has a court type, adds a docked print page that
    ''' lists that court type's queries and is wired to HandleDoneClicked. Otherwise the panel stays
    ''' empty.
    ''' </summary>
    Private Sub ClearReportControlAndAddNew()
        Dim currentCase As cCase = GetSelectedCase()

        Me.pnlForms.Controls.Clear()


        If currentCase IsNot Nothing AndAlso currentCase.CourtType IsNot Nothing Then

            Dim _ucPrintForms As Touch.LookPanelPage = New Touch.LookPanelPage("Print Reports", "CourtForms", True, currentCase.CourtType.CourtTypeQueries)
            Dim _newFont As Font = New Font("Microsoft Sans Serif", 9.0!, System.Drawing.GraphicsUnit.Point)
            _ucPrintForms.Font = _newFont
            AddHandler _ucPrintForms.Done, AddressOf HandleDoneClicked
            _ucPrintForms.Location = New System.Drawing.Point(0, 0)
            _ucPrintForms.Dock = DockStyle.Fill
            _ucPrintForms.BackColor = Color.Gainsboro
            pnlForms.Controls.Add(_ucPrintForms)
        End If
    End Sub

    ''' <summary>
    ''' Prints the reports chosen on the forms-tab page that raised Done. The sender must be a
    ''' LookPanelPage, or nothing happens.
    ''' </summary>
    Private Sub HandleDoneClicked(sender As Object, e As EventArgs)
        Dim pnlForms As Touch.LookPanelPage = TryCast(sender, Touch.LookPanelPage)
        If pnlForms IsNot Nothing Then
            Try
                Windows.Forms.Application.UseWaitCursor = True
                ' DoEvents lets the wait cursor appear before printing starts.
                Windows.Forms.Application.DoEvents()
                _CasesWithFormsToPrint = New cCases(Globals.Database, Globals)
                _QuerySaveHeaders.Clear()
                Globals.PreserveUserEnteredValues = True

                For Each lkup As cLookup In pnlForms.SelectedItems
                    ' Each report is printed in its own Try, so a failure shows a message and
                    ' printing continues with the next report.
                    Try
                        PrintReport(lkup.ID)
                    Catch ex As Exception
                        Dim cex As New CourtException("Error Printing Reports", CourtException.ExceptionType.Object, CourtException.ResponseType.Show)
                        Globals.ShowCourtException("Error Printing Reports", CourtException.MessageType.fYI, cex)
                    End Try
                Next

                pnlForms.DeselectAll()
                Globals.PreserveUserEnteredValues = False
                ' This is stricter than PrintForms: the event is raised only when every collected
                ' header has a positive ID.
                If _QuerySaveHeaders.Count > 0 AndAlso _QuerySaveHeaders.All(Function(x) x.QuerySaveHeaderID > 0) Then
                    RaiseEvent PrintInCourtForm(_QuerySaveHeaders.ToArray, _CasesWithFormsToPrint)
                End If
            Finally
                ' Runs in Finally, so the shared print state, the page selection and the wait
                ' cursor are reset even if printing throws.
                _CasesWithFormsToPrint.Dispose()
                _CasesWithFormsToPrint = Nothing
                _QuerySaveHeaders.Clear()
                pnlForms.SelectedItems.Clear()
                Windows.Forms.Application.UseWaitCursor = False
            End Try
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Dispatches toolbar clicks, first by tool category and then by tool key.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.SharedProps.Category.ToLower
            Case "report"
                ' A "report" tool, matched case-insensitively, prints the report whose ID is the
                ' third underscore-separated part of its key. For example, a key of the form
                ' a_b_42 calls PrintReport(42); keys with fewer parts or a non-numeric third part
                ' throw.
                Dim toms() As String = e.Tool.Key.Split("_"c)
                PrintReport(CInt(toms(2)))
                Return
        End Select

        ' Key matching is case-sensitive, so these keys must match the tool keys exactly.
        Select Case e.Tool.Key
            Case MenuApplySentencing.Key
                ApplySentencing()
            Case "Apply Template"
                ApplyTemplate(True)
            Case "Court Result"
                CourtResult()
            Case "Print Form"
                PrintForms()
            Case MenuDefAtty.Key
                ChangeDefendingAttorney()
            Case "Next"
                _ucCaseInfo.fgCaseInfoToNextVisibleRow()
            Case "Previous"
                _ucCaseInfo.fgCaseInfoToPreviousVisibleRow()
            Case "Court Comment"
                Using frmCourtComment As New frmCourtComment
                    ' Prefilled with the shared remark, or with empty text when the selected
                    ' case's events disagree.
                    frmCourtComment.CourtCommentTextBox.Text = GetEventRemark()
                    If frmCourtComment.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim _eventId As Integer = CourtDocketManager.SelectedEvent.EventId
                        ' On OK, the text becomes the remark of every case event for the selected
                        ' docket event across all selected cases.
                        _ucCaseInfo.SelectedCases.SelectMany(Function(cse) cse.CaseEvents.Where(Function(ce) ce.EventID = _eventId)).ToList.ForEach(Sub(cas)
                                                                                                                                                      cas.Remark = frmCourtComment.CourtCommentTextBox.Text
                                                                                                                                                  End Sub)
                    End If

                End Using
            Case "btnaddcasetodocket"
                RaiseEvent AddCaseToDocket(Me, EventArgs.Empty)
            Case "btnremovecasefromdocket"
                RaiseEvent RemoveCaseFromDocket(Me, EventArgs.Empty)
            Case "btnrefresh"
                RefreshDocket()
            Case "btncasehistory"
                RaiseEvent ShowCaseHistory(Me, EventArgs.Empty, _ucCaseInfo.GetSelectedCase)
            Case "btncasenotes"
                RaiseEvent ShowCaseNotes(Me, EventArgs.Empty, _ucCaseInfo.GetSelectedCase)
            Case "btnStartRecording"
                StartRecording()
            Case "btnFinalizeRecording"
                FinalizeRecording()
            Case "btnUndoChanges"
                ' After undo, the controls are reloaded and the state repopulated before the
                ' record buttons are set for the current case.
                UndoChanges()
                ForceReloadControls()
                PopulateState(True)
                SetRecordButtons(GetSelectedCase())

            Case "btnPause"
                PauseRecording()
            Case "lblActiveProcess"
                ShowOtherActiveProcessCases()
            Case "btnCaseList"
                ShowCaseListTools()
            Case "btnShowAllResults"
                Handle_btnShowAllResultsClick()
            Case "btnNoCourtResults"
                Handle_btnNoCourtResultsClick()
            ' The two pending-document keys raise the same event and differ only in the finalize
            ' status they pass.
            Case "btnPendingDocuments"
                RaiseEvent ShowPendingDocuments(Me, EventArgs.Empty, enumFinalizeStatus.Pending)
            Case "btnShowWaitingFinalize"
                RaiseEvent ShowPendingDocuments(Me, EventArgs.Empty, enumFinalizeStatus.Finalized)
        End Select

    End Sub
End Class
