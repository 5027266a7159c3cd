' Click handlers on a touch control that let the user set fields of the current ProcessAction
' through popups. The code-list fields (execute status, method, release options) share one flow:
' load a lookup type, keep active ICP-enabled entries sorted by display order then description,
' preselect the current code, show PopLookups, then store the single choice or clear the field and
' refresh the button. The reason handler appends descriptions instead of replacing them. Case
' events come from the parent case, parties come from the party search, and the three date buttons
' share one handler keyed by button name. Every handler returns at once when ProcessAction is
' Nothing.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.Court.DradaNo
Imports FENRIZA.Court.DradaNo.FENRIZAPanelMenuHelper
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

Partial Public Class ucProcessAction_Touch
    Inherits UserControl

#Region "Delcarations"

#End Region

#Region "Protected Subs"

    ''' <summary>
    ''' Lets the user pick one execute status code, preselecting the code already stored on the
    ''' process action.
    ''' </summary>
    Private Sub btnExecuteStatusCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExecuteStatusCode.Click

        If ProcessAction Is Nothing Then Exit Sub

        Dim lookupsAll As cLookups = CourtGlobals.Globals.Lookups.GetLookups("ExecuteStatus", "", "")
        Dim lookups As cLookups = Nothing


        ' Only active, ICP-enabled entries are offered, sorted by DisplayOrder and then
        ' Description, so two entries with equal order appear alphabetically.
        lookups = CreateLookups((From x As cLookup In lookupsAll Where x.Active = True AndAlso x.ICPEnabled = True Order By x.DisplayOrder, x.Description).Select(Function(y) y.ToBaseItem).ToList, "Code", "Description")

        ' The offered set is built from ToBaseItem results, so the full lookup set is released
        ' once the filter has run.
        lookupsAll.Dispose()
        lookupsAll = Nothing

        Dim lkp As cLookup = Nothing
        Dim selectedLookupList As New List(Of cLookup)()

        ' Matching trims both sides and ignores case, so a stored " ab " preselects the entry with
        ' code "AB"; an empty stored code preselects nothing.
        If ProcessAction.ExecuteStatusCode.Trim.Length > 0 Then
            If lookups.Where(Function(x) x.Code.Trim.ToLower = ProcessAction.ExecuteStatusCode.Trim.ToLower).FirstOrDefault IsNot Nothing Then
                selectedLookupList.Add(lookups.Where(Function(x) x.Code.Trim.ToLower = ProcessAction.ExecuteStatusCode.Trim.ToLower).FirstOrDefault)
            Else
                ' When the stored code is no longer active or ICP-enabled, the unfiltered lookups
                ' are searched so the current value still shows as selected in the popup.
                lkp = (From a As cLookup In CourtGlobals.Globals.Lookups.GetLookups("ExecuteStatus", "", "") Where a.Code.Trim.ToLower = ProcessAction.ExecuteStatusCode.Trim.ToLower).FirstOrDefault
                If lkp IsNot Nothing Then selectedLookupList.Add(lkp)
            End If
        End If

        selectedLookupList = PopLookups("Execute Status", lookups, selectedLookupList, False, False)
        ' Only exactly one selection is stored; an empty result clears the field to an empty
        ' string, so cancelling or deselecting erases the previous code.
        If selectedLookupList.Count = 1 Then
            ProcessAction.ExecuteStatusCode = selectedLookupList(0).Code
        Else
            ProcessAction.ExecuteStatusCode = ""
        End If

        ' The button text is refreshed before the lookups are disposed, from the value just
        ' written to ProcessAction.
        Populate_btnExecuteStatusCode()

        lookups.Dispose()
        lookups = Nothing
        selectedLookupList.Clear()
        ' Clears the button's selected state after the popup has closed.
        btnExecuteStatusCode.Selected = False


    End Sub

    ''' <summary>
    ''' Same flow as the execute status handler, applied to the ProcessActionMethod lookup type and
    ''' the Method field.
    ''' </summary>
    Private Sub btnMethod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMethod.Click

        If ProcessAction Is Nothing Then Exit Sub

        Dim lookupsAll As cLookups = CourtGlobals.Globals.Lookups.GetLookups("ProcessActionMethod", "", "")
        Dim lookups As cLookups = Nothing


        lookups = CreateLookups((From x As cLookup In lookupsAll Where x.Active = True AndAlso x.ICPEnabled = True Order By x.DisplayOrder, x.Description).Select(Function(y) y.ToBaseItem).ToList, "Code", "Description")

        lookupsAll.Dispose()
        lookupsAll = Nothing

        Dim lkp As cLookup = Nothing
        Dim selectedLookupList As New List(Of cLookup)()

        If ProcessAction.Method.Trim.Length > 0 Then
            If lookups.Where(Function(x) x.Code.Trim.ToLower = ProcessAction.Method.Trim.ToLower).FirstOrDefault IsNot Nothing Then
                selectedLookupList.Add(lookups.Where(Function(x) x.Code.Trim.ToLower = ProcessAction.Method.Trim.ToLower).FirstOrDefault)
            Else
                lkp = (From a As cLookup In CourtGlobals.Globals.Lookups.GetLookups("ProcessActionMethod", "", "") Where a.Code.Trim.ToLower = ProcessAction.Method.Trim.ToLower).FirstOrDefault
                If lkp IsNot Nothing Then selectedLookupList.Add(lkp)
            End If
        End If

        ' A result other than a single entry leaves Method empty.
        selectedLookupList = PopLookups("Process Action Method", lookups, selectedLookupList, False, False)
        If selectedLookupList.Count = 1 Then
            ProcessAction.Method = selectedLookupList(0).Code
        Else
            ProcessAction.Method = ""
        End If

        Populate_btnMethod()

        lookups.Dispose()
        lookups = Nothing
        selectedLookupList.Clear()


        btnMethod.Selected = False


    End Sub

    ''' <summary>
    ''' Same flow again, for the ReleaseOptions lookup type and field.
    ''' </summary>
    Private Sub btnReleaseOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReleaseOptions.Click

        If ProcessAction Is Nothing Then Exit Sub

        Dim lookupsAll As cLookups = CourtGlobals.Globals.Lookups.GetLookups("ReleaseOptions", "", "")
        Dim lookups As cLookups = Nothing


        lookups = CreateLookups((From x As cLookup In lookupsAll Where x.Active = True AndAlso x.ICPEnabled = True Order By x.DisplayOrder, x.Description).Select(Function(y) y.ToBaseItem).ToList, "Code", "Description")

        lookupsAll.Dispose()
        lookupsAll = Nothing

        Dim lkp As cLookup = Nothing
        Dim selectedLookupList As New List(Of cLookup)()

        If ProcessAction.ReleaseOptions.Trim.Length > 0 Then
            If lookups.Where(Function(x) x.Code.Trim.ToLower = ProcessAction.ReleaseOptions.Trim.ToLower).FirstOrDefault IsNot Nothing Then
                selectedLookupList.Add(lookups.Where(Function(x) x.Code.Trim.ToLower = ProcessAction.ReleaseOptions.Trim.ToLower).FirstOrDefault)
            Else
                lkp = (From a As cLookup In CourtGlobals.Globals.Lookups.GetLookups("ReleaseOptions", "", "") Where a.Code.Trim.ToLower = ProcessAction.ReleaseOptions.Trim.ToLower).FirstOrDefault
                If lkp IsNot Nothing Then selectedLookupList.Add(lkp)
            End If
        End If

        ' A result other than a single entry leaves ReleaseOptions empty.
        selectedLookupList = PopLookups("Release Options", lookups, selectedLookupList, False, False)
        If selectedLookupList.Count = 1 Then
            ProcessAction.ReleaseOptions = selectedLookupList(0).Code
        Else
            ProcessAction.ReleaseOptions = ""
        End If

        Populate_btnReleaseOptions()

        lookups.Dispose()
        lookups = Nothing
        selectedLookupList.Clear()

        btnReleaseOptions.Selected = False

    End Sub
    ''' <summary>
    ''' Appends the descriptions of the chosen reasons as text lines to ProcessActionReasonCode;
    ''' nothing is preselected, and this popup is called with True as its fourth argument.
    ''' </summary>
    Private Sub btnProcessActionReasonCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcessActionReasonCode.Click

        If ProcessAction Is Nothing Then Exit Sub


        Dim lookupsAll As cLookups = CourtGlobals.Globals.Lookups.GetLookups("ProcessActionReason", "", "")
        Dim lookups As cLookups = Nothing

        lookups = CreateLookups((From x As cLookup In lookupsAll Where x.Active = True AndAlso x.ICPEnabled = True Order By x.DisplayOrder, x.Description).Select(Function(y) y.ToBaseItem).ToList, "Code", "Description")

        lookupsAll.Dispose()
        lookupsAll = Nothing


        Dim lkp As cLookup = Nothing
        Dim selectedLookupList As New List(Of cLookup)()


        selectedLookupList = PopLookups("Process Action Reason", lookups, selectedLookupList, True, False)
        ' With existing text "A" and choices "B" and "C", the result is "A", CRLF, "B", CRLF, "C",
        ' CRLF. When nothing is chosen, the existing text is left unchanged.
        If selectedLookupList.Count > 0 Then
            Dim reasonCode As String = ProcessAction.ProcessActionReasonCode
            If reasonCode.Length > 0 Then
                reasonCode &= vbCrLf
            End If
            For Each li As cLookup In selectedLookupList
                reasonCode &= li.Description & vbCrLf
            Next
            ProcessAction.ProcessActionReasonCode = reasonCode
        End If


        lookups.Dispose()
        lookups = Nothing
        selectedLookupList.Clear()

    End Sub



    ''' <summary>
    ''' Lets the user link the process action to one of its parent case's events.
    ''' </summary>
    Private Sub btnCaseEventID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCaseEventID.Click

        If ProcessAction Is Nothing Then Exit Sub

        ' A case with no events shows a message and never opens the popup.
        If ProcessAction.ParentCase.CaseEvents.Count = 0 Then
            MessageBox.Show("This case has no case events.", "None Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim lookups As cLookups = Nothing
        ' Each entry's code is the CaseEventID and its text is the parent event description,
        ' ordered by the parent event's start time.
        lookups = CreateLookups((From x As cCaseEvent In ProcessAction.ParentCase.CaseEvents Order By x.ParentEvent.StartDateTime).Select(Function(y) y.ToBaseItem).ToList, "CaseEventID", "ParentEventDescription")

        Dim lkp As cLookup = Nothing
        Dim selectedLookupList As New List(Of cLookup)()


        ' Preselection needs a positive ID that is present in the case's own events; there is no
        ' fallback search as in the code-list handlers.
        If ProcessAction.CaseEventID > 0 Then
            If lookups.Where(Function(x) x.Code = ProcessAction.CaseEventID.ToString).FirstOrDefault IsNot Nothing Then
                selectedLookupList.Add(lookups.Where(Function(x) x.Code = ProcessAction.CaseEventID.ToString).FirstOrDefault)
            End If
        End If

        selectedLookupList = PopLookups("Case Events", lookups, selectedLookupList, False, True)
        ' The first returned entry wins, and its string code is converted back to an integer. An
        ' empty result resets CaseEventID to 0, which also fails the preselect test on the next
        ' click.
        If selectedLookupList.Count > 0 Then
            ProcessAction.CaseEventID = FENRIZALib.Conversion.CIntFromObj(selectedLookupList(0).Code)
        Else
            ProcessAction.CaseEventID = 0
        End If


        lookups.Dispose()
        lookups = Nothing
        selectedLookupList.Clear()
        Populate_btnCaseEventID()

    End Sub

    ''' <summary>
    ''' Sets the executing agency from the party search.
    ''' </summary>
    Private Sub btnExecuteAgencyPartyID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExecuteAgencyPartyID.Click

        If ProcessAction Is Nothing Then Exit Sub

        ' Starts at -1 so the value is stored only if the search leaves a positive ID in partyID;
        ' otherwise the existing agency is kept.
        Dim partyID As Integer = -1

        CourtGlobals.Globals.ShowSearchParty(partyID)

        If partyID > 0 Then
            ProcessAction.ExecuteAgencyPartyID = partyID
        End If

        ' Refreshes the display whether or not a party was chosen.
        Populate_ExecuteAgencyPartyID()

        btnExecuteAgencyPartyID.Selected = False

    End Sub

    ''' <summary>
    ''' Same as the agency handler, for the executing officer.
    ''' </summary>
    Private Sub btnExecuteOfficerPartyID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExecuteOfficerPartyID.Click

        If ProcessAction Is Nothing Then Exit Sub

        Dim partyID As Integer = -1

        CourtGlobals.Globals.ShowSearchParty(partyID)

        ' A non-positive ID leaves the current officer unchanged.
        If partyID > 0 Then
            ProcessAction.ExecuteOfficerPartyID = partyID
        End If

        Populate_btnExecuteOfficerPartyID()

        btnExecuteOfficerPartyID.Selected = False

    End Sub

    ''' <summary>
    ''' One handler serves three date buttons and tells them apart by control name, so renaming any
    ''' of these buttons silently stops it reading or writing its date.
    ''' </summary>
    Private Sub HandleDateChosen(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrderDate.Click, btnIssueDate.Click, btnExecuteStatusDate.Click

        Dim btn As GlassButton = TryCast(sender, GlassButton)
        If btn Is Nothing OrElse ProcessAction Is Nothing Then Exit Sub

        Dim dateValue As DateTime = DateTime.MinValue
        ' Drops the "btn" prefix, for example "btnIssueDate" gives "IssueDate". For the execute
        ' status button this yields "ExecuteStatusDate", even though the field written is
        ' ExecuteDate.
        Dim dateProperty As String = btn.Name.Substring(3)
        Dim disallowFutureDates As Boolean = False

        Select Case btn.Name
            Case "btnOrderDate"
                dateValue = ProcessAction.OrderDate
            Case "btnIssueDate"
                dateValue = ProcessAction.IssueDate
            Case "btnExecuteStatusDate"
                dateValue = ProcessAction.ExecuteDate
        End Select

        ' DateTime.MinValue is treated as unset, so the calendar opens on the current date and
        ' time instead.
        If dateValue = DateTime.MinValue Then dateValue = DateTime.Now


        Using showCal As New frmShowCalendar(dateValue, dateProperty)
            showCal.StartPosition = FormStartPosition.CenterScreen
            ' Only OK writes the chosen date back; closing the dialog any other way leaves the
            ' field as it was.
            If showCal.ShowDialog() = DialogResult.OK Then

                Select Case btn.Name
                    Case "btnOrderDate"
                        ProcessAction.OrderDate = showCal.SelectedDate
                    Case "btnIssueDate"
                        ProcessAction.IssueDate = showCal.SelectedDate
                    Case "btnExecuteStatusDate"
                        ProcessAction.ExecuteDate = showCal.SelectedDate
                End Select

            End If
        End Using

    End Sub

#End Region

End Class
