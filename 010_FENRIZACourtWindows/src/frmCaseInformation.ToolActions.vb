' Implements the list and tool actions of the case information form. The four bulk actions share
' one pattern. After a Yes confirmation they walk the selected, visible rows of fgList. For each
' row they open the row's case through Globals.OpenGlobalCase, act on the email or notification
' named by the row, and close the case in a Finally. Failures are counted per row and reported in
' one summary box. The other handlers open modal dialogs on _case or the docket selection and
' refresh form state when the dialog returns OK, while UpdateListActionTools keeps two drop-down
' menus in step with a query's actions.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports FENRIZA.Collections
Imports FENRIZA.Utilities
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports FENRIZA.Controls
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Shared
Imports FENRIZA.Court.Base
Imports FENRIZA.Controls.Forms
Imports C1.Win.C1FlexGrid
Imports FENRIZALib.Conversion

Partial Public Class frmCaseInformation
  Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Send Pending Notifications/Emails Methods"
  ''' <summary>
  ''' Asks for confirmation, then sends the matched email for each selected, visible row; the loop
  ''' starts at index 1, so row 0 is never processed.
  ''' </summary>
  Private Sub SendPendingEmails()
    If MessageBox.Show("Send Pending Emails for selected rows?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
    ' The wait cursor plus DoEvents lets the cursor repaint before the loop blocks the UI thread,
    ' and disabling the grid stops the selection from changing while rows are walked.
    Application.UseWaitCursor = True
    Application.DoEvents()
    Me.fgList.Enabled = False
    ' Counts rows whose processing threw; any value above zero switches the summary to a warning,
    ' e.g. 5 selected rows with 2 throwing gives "2 row(s) failed".
    Dim failedRows As Integer = 0
    Try
      Dim tmpCase As cCase = Nothing
      Dim tmpCaseEmail As cCaseEmail = Nothing
      Dim drow As Row = Nothing
      For rCntr As Integer = 1 To fgList.Rows.Count - 1
        drow = fgList.Rows(rCntr)
        ' The CaseID column test runs for every row; if the grid has no such column, no row is
        ' processed and the summary still reports completion with no failures.
        If drow.Selected AndAlso drow.IsVisible AndAlso fgList.Cols.Contains("CaseID") Then
          ' The inner Try isolates each row, so one failing case increments failedRows and the
          ' loop moves on to the next row.
          Try
            ' Both are reset so that, if OpenGlobalCase throws, the Finally below does not close
            ' the previous row's case a second time.
            tmpCase = Nothing
            tmpCaseEmail = Nothing
            ' A CaseID that is not above zero leaves tmpCase as Nothing, so the row is skipped
            ' silently and not counted as a failure.
            If CIntFromObj(drow.Item("CaseID")) > 0 Then tmpCase = Globals.OpenGlobalCase(CIntFromObj(drow.Item("CaseID")))
            If tmpCase IsNot Nothing AndAlso tmpCase.CaseID > 0 Then
              ' Without a CaseEmailID column or with an ID not above zero, the case is opened and
              ' closed with nothing sent.
              If fgList.Cols.Contains("CaseEmailID") AndAlso CIntFromObj(drow.Item("CaseEmailID")) > 0 Then
                tmpCaseEmail = tmpCase.CaseEmails.GetByCaseEmailID(CIntFromObj(drow.Item("CaseEmailID")))
              End If
              If tmpCaseEmail IsNot Nothing Then
                ' If SendEmail throws, Dispose is not reached and the row is counted as failed.
                tmpCaseEmail.SendEmail()
                tmpCaseEmail.Dispose()
                tmpCaseEmail = Nothing
              End If
            End If
          Catch ex As Exception
            failedRows += 1
            LogMessage(ex.Message, ex, TraceEventType.Error, False)
          Finally
            ' Runs on success and failure alike, so every case opened with a positive ID is closed
            ' again before the next row.
            If tmpCase IsNot Nothing AndAlso tmpCase.CaseID > 0 Then Globals.CloseGlobalCase(tmpCase, False)
          End Try
        End If
      Next
    Catch ex As Exception
      LogMessage(ex.Message, ex, TraceEventType.Error, False)
    Finally
      ' Grid and cursor are restored in the Finally, so the summary box appears even after an
      ' outer error.
      Me.fgList.Enabled = True
      Application.UseWaitCursor = False
      Application.DoEvents()
      If failedRows > 0 Then
        MessageBox.Show(String.Format("List Action 'Send Pending Emails' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Else
        MessageBox.Show(String.Format("List Action 'Send Pending Emails' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Same confirmation, row loop and failure counting as SendPendingEmails, but keyed on the
  ''' CaseNotificationID column and the case's CaseNotifications collection.
  ''' </summary>
  Private Sub SendPendingNotifications()
    If MessageBox.Show("Send Pending Notifications for selected rows?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
    Application.UseWaitCursor = True
    Application.DoEvents()
    Me.fgList.Enabled = False
    Dim failedRows As Integer = 0
    Try
      Dim tmpCase As cCase = Nothing
      Dim tmpCaseNotification As cCaseNotification = Nothing
      Dim drow As Row = Nothing
      For rCntr As Integer = 1 To fgList.Rows.Count - 1
        drow = fgList.Rows(rCntr)
        If drow.Selected AndAlso drow.IsVisible AndAlso fgList.Cols.Contains("CaseID") Then
          Try
            tmpCase = Nothing
            tmpCaseNotification = Nothing
            If CIntFromObj(drow.Item("CaseID")) > 0 Then tmpCase = Globals.OpenGlobalCase(CIntFromObj(drow.Item("CaseID")))
            If tmpCase IsNot Nothing AndAlso tmpCase.CaseID > 0 Then
              If fgList.Cols.Contains("CaseNotificationID") AndAlso CIntFromObj(drow.Item("CaseNotificationID")) > 0 Then
                tmpCaseNotification = tmpCase.CaseNotifications.GetByCaseNotificationID(CIntFromObj(drow.Item("CaseNotificationID")))
              End If
              If tmpCaseNotification IsNot Nothing Then
                tmpCaseNotification.Dispose()
                tmpCaseNotification = Nothing
              End If
            End If
          Catch ex As Exception
            failedRows += 1
            LogMessage(ex.Message, ex, TraceEventType.Error, False)
          Finally
            ' Closes the row's case in every outcome, matching the email variant.
            If tmpCase IsNot Nothing AndAlso tmpCase.CaseID > 0 Then Globals.CloseGlobalCase(tmpCase, False)
          End Try
        End If
      Next
    Catch ex As Exception
      LogMessage(ex.Message, ex, TraceEventType.Error, False)
    Finally
      Me.fgList.Enabled = True
      Application.UseWaitCursor = False
      Application.DoEvents()
      If failedRows > 0 Then
        MessageBox.Show(String.Format("List Action 'Send Pending Notifications' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Else
        MessageBox.Show(String.Format("List Action 'Send Pending Notifications' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Same row loop as SendPendingEmails; each matched email is removed with Delete(True) instead of
  ''' being sent.
  ''' </summary>
  Private Sub CancelPendingEmails()
    If MessageBox.Show("Cancel Pending Emails for selected rows?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
    Application.UseWaitCursor = True
    Application.DoEvents()
    Me.fgList.Enabled = False
    Dim failedRows As Integer = 0
    Try
      Dim tmpCase As cCase = Nothing
      Dim tmpCaseEmail As cCaseEmail = Nothing
      Dim drow As Row = Nothing
      For rCntr As Integer = 1 To fgList.Rows.Count - 1
        drow = fgList.Rows(rCntr)
        If drow.Selected AndAlso drow.IsVisible AndAlso fgList.Cols.Contains("CaseID") Then
          Try
            tmpCase = Nothing
            tmpCaseEmail = Nothing
            If CIntFromObj(drow.Item("CaseID")) > 0 Then tmpCase = Globals.OpenGlobalCase(CIntFromObj(drow.Item("CaseID")))
            If tmpCase IsNot Nothing AndAlso tmpCase.CaseID > 0 Then
              If fgList.Cols.Contains("CaseEmailID") AndAlso CIntFromObj(drow.Item("CaseEmailID")) > 0 Then
                tmpCaseEmail = tmpCase.CaseEmails.GetByCaseEmailID(CIntFromObj(drow.Item("CaseEmailID")))
              End If
              If tmpCaseEmail IsNot Nothing Then
                ' If Delete throws, the email is not disposed and the row is counted as failed.
                tmpCaseEmail.Delete(True)
                tmpCaseEmail.Dispose()
                tmpCaseEmail = Nothing
              End If
            End If
          Catch ex As Exception
            failedRows += 1
            LogMessage(ex.Message, ex, TraceEventType.Error, False)
          Finally
            If tmpCase IsNot Nothing AndAlso tmpCase.CaseID > 0 Then Globals.CloseGlobalCase(tmpCase, False)
          End Try
        End If
      Next
    Catch ex As Exception
      LogMessage(ex.Message, ex, TraceEventType.Error, False)
    Finally
      Me.fgList.Enabled = True
      Application.UseWaitCursor = False
      Application.DoEvents()
      If failedRows > 0 Then
        MessageBox.Show(String.Format("List Action 'Cancel Pending Emails' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Else
        MessageBox.Show(String.Format("List Action 'Cancel Pending Emails' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Notification counterpart of CancelPendingEmails, keyed on CaseNotificationID.
  ''' </summary>
  Private Sub CancelPendingNotifications()
    If MessageBox.Show("Cancel Pending Notifications for selected rows?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
    Application.UseWaitCursor = True
    Application.DoEvents()
    Me.fgList.Enabled = False
    Dim failedRows As Integer = 0
    Try
      Dim tmpCase As cCase = Nothing
      Dim tmpCaseNotification As cCaseNotification = Nothing
      Dim drow As Row = Nothing
      For rCntr As Integer = 1 To fgList.Rows.Count - 1
        drow = fgList.Rows(rCntr)
        If drow.Selected AndAlso drow.IsVisible AndAlso fgList.Cols.Contains("CaseID") Then
          Try
            tmpCase = Nothing
            tmpCaseNotification = Nothing
            If CIntFromObj(drow.Item("CaseID")) > 0 Then tmpCase = Globals.OpenGlobalCase(CIntFromObj(drow.Item("CaseID")))
            If tmpCase IsNot Nothing AndAlso tmpCase.CaseID > 0 Then
              If fgList.Cols.Contains("CaseNotificationID") AndAlso CIntFromObj(drow.Item("CaseNotificationID")) > 0 Then
                tmpCaseNotification = tmpCase.CaseNotifications.GetByCaseNotificationID(CIntFromObj(drow.Item("CaseNotificationID")))
              End If
              If tmpCaseNotification IsNot Nothing Then
                ' If Delete throws, the notification is not disposed and the row is counted as
                ' failed.
                tmpCaseNotification.Delete(True)
                tmpCaseNotification.Dispose()
                tmpCaseNotification = Nothing
              End If
            End If
          Catch ex As Exception
            failedRows += 1
            LogMessage(ex.Message, ex, TraceEventType.Error, False)
          Finally
            If tmpCase IsNot Nothing AndAlso tmpCase.CaseID > 0 Then Globals.CloseGlobalCase(tmpCase, False)
          End Try
        End If
      Next
    Catch ex As Exception
      LogMessage(ex.Message, ex, TraceEventType.Error, False)
    Finally
      Me.fgList.Enabled = True
      Application.UseWaitCursor = False
      Application.DoEvents()
      If failedRows > 0 Then
        MessageBox.Show(String.Format("List Action 'Cancel Pending Notifications' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Else
        MessageBox.Show(String.Format("List Action 'Cancel Pending Notifications' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    End Try
  End Sub
#End Region

  ''' <summary>
  ''' Opens the re-open editor for the current case after two guards.
  ''' </summary>
  Private Sub ManageReopens()
    If _case Is Nothing Then
      System.Windows.Forms.MessageBox.Show("There is a problem with the case and the manage reopens could not be opened!", "Cannot Edit Re-Opens", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    ' Only an OPEN case with no re-open records is rejected; an OPEN case that already has
    ' re-opens, or any other status, reaches the editor. The status test is an exact,
    ' case-sensitive match.
    If _case.CaseStatus = "OPEN" AndAlso _case.CaseReopens.Count() = 0 Then
      System.Windows.Forms.MessageBox.Show("This case has not been closed, cannot edit re-open reasons.", "Cannot Edit Re-Opens", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Exit Sub
    End If
    ' The dialog result is ignored, so this form is not refreshed after editing.
    Using formReopenEdit As New frmEditReopens(_case)
      formReopenEdit.ShowDialog()
    End Using
  End Sub

  ''' <summary>
  ''' Hands the current case to Globals.SaveExternalImagesRequest; errors are logged rather than
  ''' shown.
  ''' </summary>
  Private Sub OtherImages()
    If _case Is Nothing Then Exit Sub
    Try
      Globals.SaveExternalImagesRequest(_case)
    Catch ex As Exception
      LogMessage(ex.Message, ex, TraceEventType.Error, False)
    End Try
  End Sub

  ''' <summary>
  ''' Modal forms shown with ShowDialog are not disposed on close, hence the explicit Dispose after
  ''' the dialog returns.
  ''' </summary>
  Private Sub ViewJailData()
    Dim jailReviewForm As New frmJail(_case)
    jailReviewForm.ShowDialog()
    jailReviewForm.Dispose()
  End Sub

  ''' <summary>
  ''' On OK, refreshes the check-in field for the grid's current row (fgList.Row) and the present
  ''' fields; Cancel leaves the displayed values as they were.
  ''' </summary>
  Private Sub DisplayPresentTimeEditor(ByVal ce As cCaseEvent)
    Using formPresentEdit As New frmEditPresentTimes(ce)
      Dim diagRes As DialogResult = formPresentEdit.ShowDialog()
      If diagRes = System.Windows.Forms.DialogResult.OK Then
        SetCheckinField(ce, fgList.Row)
        SetPresentFields(ce)
      End If
    End Using
  End Sub

#Region "Warrant List Dates"
  ''' <summary>
  ''' fromDate chooses which bound of the warrant list range is edited; the chosen date must keep
  ''' From on or before To.
  ''' </summary>
  Private Sub SelectWarrantDate(ByVal fromDate As Boolean, ByVal currentDate As DateTime)

    Dim formDate As String
    If fromDate Then
      formDate = "From"
    Else
      formDate = "To"
    End If


    Using formSelectDate As New frmGetDate(formDate, currentDate)
      ' The dialog is placed just below the utbList toolbar at a fixed horizontal offset in
      ' toolbar coordinates, converted to screen coordinates.
      Dim locX As Integer = 850
      Dim locY As Integer = utbList.Location.Y
      locY = locY + utbList.Height
      formSelectDate.StartPosition = FormStartPosition.Manual
      formSelectDate.Location = utbList.PointToScreen(New Point(locX, locY))
      Dim tmpMaxDate As DateTime = DateTime.MaxValue
      ' This string is parsed with the invariant culture's date format.
      DateTime.TryParse("12/31/9998", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, tmpMaxDate)
      formSelectDate.dtpDate.MaxDate = tmpMaxDate
      Dim diagRes As DialogResult = formSelectDate.ShowDialog()
      If diagRes = System.Windows.Forms.DialogResult.OK Then
        If fromDate Then
          ' Example: with To at 03/01, picking From 03/05 shows the invalid-date message and keeps
          ' the old From; equal dates are accepted.
          If _warrantListToDate < formSelectDate.SelectedDate Then
            ShowInvalidWarrantListDateMsg()
          Else
            _warrantListFromDate = formSelectDate.SelectedDate
            btnFromDate.Text = _warrantListFromDate.ToString("MM/dd/yyyy")
            ' The button caption and SQL text change only when the new bound is accepted.
            BuildNewSqlQueryText()
          End If
          ' DisplayLists runs whether or not the date was accepted.
          DisplayLists(True, False)
        Else
          If formSelectDate.SelectedDate < _warrantListFromDate Then
            ShowInvalidWarrantListDateMsg()
          Else
            _warrantListToDate = formSelectDate.SelectedDate
            btnToDate.Text = _warrantListToDate.ToString("MM/dd/yyyy")
            BuildNewSqlQueryText()
          End If
          DisplayLists(True, False)
        End If
      End If
    End Using
  End Sub

  ''' <summary>
  ''' Needs a docket manager with a selected case event ID above zero; the event is looked up in the
  ''' docket's selected case.
  ''' </summary>
  Private Sub EditCaseEventParticipants()
    If CourtDocketManager Is Nothing OrElse CourtDocketManager.SelectedCaseEventID <= 0 Then
      MessageBox.Show("Please select a Case Event before attempting to edit participants.", "No Case Event Selected!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If

    Dim ce As cCaseEvent = CourtDocketManager.SelectedCase.CaseEvents.GetByCaseEventID(CourtDocketManager.SelectedCaseEventID)
    ' An ID that is not found in the case's events returns silently.
    If ce Is Nothing Then Exit Sub

    Using form As New frmEditCaseEventCaseParties(ce, CourtDocketManager.SelectedCase.CaseParties)
      form.ShowDialog()
    End Using
  End Sub
#End Region

  ''' <summary>
  ''' Shows an override dialog for the case; only OK clears the form's read-only state.
  ''' </summary>
  Private Sub UnlockCase()
    Dim fo As frmOverride = Nothing
    Try
      fo = New frmOverride(_case.ToBaseItem(), "Unlock Read Only Case")
      Dim res As DialogResult = fo.ShowDialog
      If res = System.Windows.Forms.DialogResult.OK Then
        MyBase.ReadOnly = False
        ' Passes the new read-only value (False) to the case and hides the unlock button, so the
        ' unlock cannot be offered twice.
        _case.ReadOnlyOverride(MyBase.ReadOnly)
        btnUnlockCase.Visible = False
      End If
    Finally
      ' The override form is disposed even if ShowDialog throws.
      If fo IsNot Nothing Then fo.Dispose()
      fo = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Order matters: any required future court events are scheduled before the case is accepted,
  ''' then permissions, tabs and the main form's recent-case list are updated.
  ''' </summary>
  Private Sub AcceptPendingCase()
    If _case Is Nothing Then Exit Sub


    If _case.PendingCaseRequireFutureCourtEvent Then
      Dim nce As New cEvent(Globals.Database, Globals)
      ' The new event's start time is taken from Globals.Database rather than the local clock.
      nce.StartDateTime = Globals.Database.GetCurrentDateTime()
      Dim dlgSetEvent As New frmNextEvent2(nce)
      dlgSetEvent.CaseToScheduleEventFor = _case
      dlgSetEvent.DisplayMode = frmNextEvent2.eDisplayMode.SelectEvents
      Dim scheRes As DialogResult = dlgSetEvent.ShowDialog()
      ' Events with EventID not above zero are skipped, and CaseEvents is saved once after the
      ' loop; a cancelled dialog skips scheduling but the case is still accepted below.
      If scheRes = System.Windows.Forms.DialogResult.OK Then
        For Each evt As cEvent In dlgSetEvent.SelectedEvents
          If evt.EventID > 0 Then _case.ScheduleCaseEvent(evt)
        Next
        _case.CaseEvents.Save()
      End If
    End If

    _case.AcceptPendingCase()
    ' Tool permissions are recomputed after acceptance so the toolbar reflects the accepted case.
    SetToolPermissions()

    DisplayTopMostCaseTab()

    General.CaseObject = _case
    HandleToMainForm.AddMROCase(_case)
  End Sub

  ''' <summary>
  ''' Two steps: pick fees, then pick a target case; nothing happens if no fee is selected or the
  ''' search is cancelled.
  ''' </summary>
  Private Sub TransferFees()
    If _case Is Nothing Then Exit Sub

    Dim loFeeIDList As New List(Of Integer)
    Using dlg As New frmSelectCaseFee(_case.CaseFees)
      If dlg.ShowDialog() = DialogResult.OK Then
        For Each nSelFeeID As Integer In dlg.SelectedCaseFeeIDs
          loFeeIDList.Add(nSelFeeID)
        Next
      End If
    End Using

    If loFeeIDList.Count > 0 Then
      Using loDlg As New frmSearchCase(Nothing)
        ' Single selection, so exactly one target case is returned.
        loDlg.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Single
        If loDlg.ShowDialog = DialogResult.OK Then
          Dim loCase As cCase = Nothing
          Try
            loCase = loDlg.CaseFile
            If loCase IsNot Nothing AndAlso loCase.CaseID > 0 Then
              ' After the transfer, the fees grid is refreshed only if the panel's first control
              ' is a ucCaseFeesGrid.
              _case.TransferCaseFeesToNewCase(loCase, loFeeIDList)
              If pnlGridFeesControl.Controls.Count > 0 AndAlso TypeOf (pnlGridFeesControl.Controls.Item(0)) Is ucCaseFeesGrid Then
                CType(pnlGridFeesControl.Controls.Item(0), ucCaseFeesGrid).RefreshControl(_case)
              End If
            End If
          Finally
            ' The target case from the search dialog is closed in the Finally, whether or not the
            ' transfer succeeded.
            Globals.CloseGlobalCase(loCase, False)
          End Try
        End If
      End Using
    End If
  End Sub

  ''' <summary>
  ''' Requires the CreatePaymentPlan right, then passes the CaseID of the grid's rows to the payment
  ''' plan form.
  ''' </summary>
  Private Sub CreatePaymentPlan()
    If CurrentUser.Rights.CanAccess("CreatePaymentPlan") = False Then
      MessageBox.Show("You do not have permission to create payment plans.", "Insufficient Rights", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
      Exit Sub
    End If

    Dim ddCases As New List(Of Integer)
    ' Every row with index above zero is included, selected or not; Convert.ToInt32 throws on a
    ' DBNull or non-numeric CaseID.
    For Each drow As Row In fgList.Rows
      If drow.Index > 0 Then
        ddCases.Add(Convert.ToInt32(drow.Item("CaseID")))
      End If
    Next

    If ddCases.Count > 0 Then
      Using PaymentPlanForm As New frmManagePaymentPlan(ddCases)
        PaymentPlanForm.ShowDialog()
      End Using
    End If

  End Sub

  ''' <summary>
  ''' Syncs the two list-action menus with the query's actions in two passes: existing items are
  ''' shown or hidden, then missing ones are added.
  ''' </summary>
  Private Sub UpdateListActionTools(ByVal query As cQuery)

    If query Is Nothing Then Exit Sub
    'Build list of ListActions this case is a member of
    Dim listActionIDs As New Generic.List(Of Integer)(From x In query.QueryActions Select x.ID)
    Dim listCaseAction As cQueryAction = Nothing
    Dim blnFound As Boolean = False
    Dim subMan As ToolStripDropDownButton = Nothing
    ' Both menus get identical treatment; index 0 is mnuListActions and index 1 is
    ' mnuListActions2.
    For cntr As Integer = 0 To 1
      If cntr = 0 Then
        subMan = mnuListActions
      Else
        subMan = mnuListActions2
      End If
      'Remove any actions that are not applicable
      For Each menuAction As ToolStripMenuItem In subMan.DropDownItems
        blnFound = False
        ' Only items whose AccessibleName is "listaction" (any case) are managed; other menu items
        ' are left untouched.
        If CStrFromObj(menuAction.AccessibleName).ToLower = "listaction" Then
          For Each selectedActionID As Integer In listActionIDs
            ' An item matches when its Name equals the ActionKey of one of the query's actions,
            ' each looked up by ID.
            listCaseAction = query.QueryActions(selectedActionID)
            If listCaseAction.Action.ActionKey = menuAction.Name Then
              blnFound = True
              Exit For
            End If
          Next
          ' Hiding rather than removing lets an item reappear on a later call without being
          ' recreated.
          menuAction.Visible = blnFound
        End If
      Next
    Next


    'Add any new actions that apply to the case
    For Each actionID As Integer In listActionIDs
      listCaseAction = query.QueryActions(actionID)
      For cntr As Integer = 0 To 1
        If cntr = 0 Then
          subMan = mnuListActions
        Else
          subMan = mnuListActions2
        End If
        blnFound = False
        For Each menuAction As ToolStripMenuItem In subMan.DropDownItems
          ' A menu item counts as present only if it is a list-action item whose Name equals the
          ' action's key, so duplicates are not added.
          If CStrFromObj(menuAction.AccessibleName).ToLower = "listaction" AndAlso menuAction.Name = listCaseAction.Action.ActionKey Then
            blnFound = True
            Exit For
          End If
        Next
        ' The new item stores its cQueryAction's Action in Tag and is marked "listaction" so later
        ' calls treat it as managed.
        If blnFound = False AndAlso listCaseAction.Action IsNot Nothing Then
          'add the action
          Dim mi As New ToolStripMenuItem(listCaseAction.Action.Description)
          mi.Name = listCaseAction.Action.ActionKey
          mi.ForeColor = System.Drawing.Color.FromArgb(21, 66, 139)
          mi.AccessibleName = "listaction"
          mi.Tag = listCaseAction.Action
          subMan.DropDownItems.Add(mi)
        End If
      Next
    Next
    'remove one of the items from each menu if both are empty, otherwise the drop down won't show
    Dim mivRemove As ToolStripButton = Nothing
    ' The same temporary button is added to and removed from each menu in turn by its key, then
    ' disposed.
    If mnuListActions.DropDownItems.Count = 1 OrElse mnuListActions2.DropDownItems.Count = 1 Then
      mivRemove = New ToolStripButton("removemeplease")
      mivRemove.Name = "removemeplease"
      mnuListActions.DropDownItems.Add(mivRemove)
      mnuListActions.DropDownItems.RemoveByKey("removemeplease")
      mnuListActions2.DropDownItems.Add(mivRemove)
      mnuListActions2.DropDownItems.RemoveByKey("removemeplease")
      mivRemove.Dispose()
      mivRemove = Nothing
    End If
    ' Clears the ID list built from the query; nothing here is reused after the method returns.
    listActionIDs.Clear()
    listActionIDs = Nothing
    subMan = Nothing
  End Sub

End Class
