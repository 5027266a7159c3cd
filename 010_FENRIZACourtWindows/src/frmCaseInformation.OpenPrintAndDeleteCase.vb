' Handles opening, stepping through, printing and deleting cases on the case information form.
' OpenCase takes a case ID or asks the user to pick one through a search dialog. It checks
' court-type and user access, releases the previously held global case and passes the new one to
' OpenCase2 for display and recent-case tracking. GetNextCase walks case numbers forward,
' recursively skipping deleted or inaccessible cases. PrintReport and ShowHidePrintMenuItems drive
' the query-based print menus, and DeleteCase confirms, deletes and refreshes whichever list or
' docket view the form is showing. Several of these methods read the shared _case field directly
' and expect it to be loaded.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.Text
Imports FENRIZA.DradaNo
Imports FENRIZA.Controls
Imports FENRIZA.eRecord
Imports C1.Win.C1FlexGrid
Imports CourtConstants

Partial Public Class frmCaseInformation
  Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Properties"

#End Region ' Properties

#Region "Form"

#Region "Globals"

  ''' <summary>
  ''' Opens the case with the given ID, or shows a single-select search dialog when the ID is 0. If
  ''' nothing ends up loaded, the form closes itself, so callers may find the form disposed
  ''' afterwards.
  ''' </summary>
  Public Sub OpenCase(Optional ByVal piCaseID As Integer = 0)
    ' Persists the currently shown case before another one replaces it; a case with ID 0 has never
    ' been stored and is not saved here.
    If _case IsNot Nothing AndAlso _case.CaseID > 0 Then
      _case.Save()
    End If
    ' Returns to the first tab so the newly opened case is not shown on a tab left over from the
    ' previous one.
    utcCase.Tabs(0).Selected = True
    If piCaseID = 0 Then
      Using frm As New frmSearchCase(Nothing)
        frm.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Single
        frm.SingleReturnOnClose = True
        If frm.ShowDialog() = DialogResult.OK Then
          If Not (frm.CaseFile Is Nothing) Then
            ' This first check is against the court/case type only; the per-case sealed and
            ' expunged check follows further down.
            If frm.CaseFile.CanAccess() = False Then
              MsgBox("Your role (" & CourtGlobal.Globals.Roles(CourtGlobal.CurrentUser.RoleID).RoleName & _
               ") does not have the rights to view this Court/Case type: " & CourtGlobal.Globals.CourtTypes.Item(frm.CaseFile.CourtTypeID).ToString(), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "View Court/Case Type Not Allowed")
              If _case Is Nothing Then
                Me.Close()
              End If
            Else
              ' Without a main form handle nothing is opened, and the form closes only when it
              ' holds no case.
              If CourtGlobal.HandleToMainForm IsNot Nothing Then
                ' When the chosen case is already open in a tab, this form does not load it again
                ' and only releases its own global case reference.
                If CourtGlobal.HandleToMainForm.DoesCaseTabExist(frm.CaseFile.ID, True) Then
                  CourtGlobal.Globals.CloseGlobalCase(_case, False)
                Else
                  ' The old case is released from the global cache before the new one is assigned,
                  ' so the form never holds two global references.
                  If _case IsNot Nothing Then
                    CourtGlobal.Globals.CloseGlobalCase(_case, False)
                  End If
                  Dim sMessage As String = String.Empty
                  ' The chosen case opens only when the user may access it.
                  If cCase.UserCanAccessCase(frm.CaseFile.CaseID, CourtGlobal.CurrentUser, CourtGlobal.Rights.CanAccess("AllowViewSealedCase"), CourtGlobal.Rights.CanAccess("AllowViewExpungedCase"), sMessage) Then
                    ' The search result object is used directly as the form's case instead of
                    ' being reopened through the global cache.
                    _case = frm.CaseFile

                    OpenCase2()
                  Else
                    CourtGlobal.ShowAccessDeniedBox(sMessage)
                    Me.Close()
                  End If
                End If
              ElseIf _case Is Nothing Then
                Me.Close()
              End If
            End If
          ElseIf _case Is Nothing Then
            Me.Close()
          End If

          ' The list toolbar is hidden in every outcome of a confirmed search, because the form
          ' now shows a single case.
          utbList.Visible = False
          pnl_utbList.Visible = False
        Else
          If _case Is Nothing Then
            Me.Close()
          End If
        End If
      End Using
    Else
      If CourtGlobal.HandleToMainForm IsNot Nothing Then
        ' Unlike the search path, an already open tab leaves this form unchanged and it stays
        ' open.
        If Not CourtGlobal.HandleToMainForm.DoesCaseTabExist(piCaseID, True) Then
          If _case IsNot Nothing Then
            CourtGlobal.Globals.CloseGlobalCase(_case, False)
          End If

          Dim sMessage As String = String.Empty
          If Not cCase.UserCanAccessCase(piCaseID, CourtGlobal.CurrentUser, CourtGlobal.Rights.OnlyCanAccess("AllowViewSealedCase"), CourtGlobal.Rights.OnlyCanAccess("AllowViewExpungedCase"), sMessage) Then
            CourtGlobal.ShowAccessDeniedBox(sMessage)
            Me.Close()
          Else
            ' The check below reads _case, so this relies on the CaseObject assignment filling
            ' _case; a missing ID leaves it Nothing and triggers the "does not exist" message.
            CaseObject = CourtGlobal.Globals.OpenGlobalCase(piCaseID)
            If _case IsNot Nothing Then
              OpenCase2()
            Else
              MessageBox.Show("CaseID# " & piCaseID & " does not exist!", "Case ID Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
              Me.Close()
            End If
          End If
        End If
      End If

      utbList.Visible = False
      pnl_utbList.Visible = False
    End If
  End Sub

  ''' <summary>
  ''' Order matters: the case is displayed first, then added to the main form's most-recently-opened
  ''' list, then recorded as an active case for the current user.
  ''' </summary>
  Private Sub OpenCase2()
    DisplayCase(_case, False)
    CourtGlobal.HandleToMainForm.AddMROCase(_case)
    _case.AddUserActiveCase()
  End Sub

#End Region ' Globals

#Region "Standard"

  ''' <summary>
  ''' Finds the case that follows currentCase in numbering, or returns Nothing when none is found.
  ''' With defendant extensions it first tries the next letter on the same year and sequence.
  ''' Otherwise, or when that letter does not exist, it loads the first case of the next sequence
  ''' number. Court types sharing the current type's sequence-number counter are searched together.
  ''' </summary>
  Private Function GetNextCase(currentCase As cCase) As cCase

    Dim nextCase As cCase = New cCase(CourtGlobal.DataLayer.DataBase, CourtGlobal.Globals)
    Dim sequenceNumberID As Integer = CourtGlobal.Globals.CourtTypes(currentCase.CourtTypeID).SequenceNumberID
    ' Builds a list such as ",3,7"; Substring(1) later strips the leading comma to give "3,7". The
    ' current court type always matches its own sequence ID, so the list is never empty.
    Dim CourtTypesAbbreviations As StringBuilder = New StringBuilder()
    For Each cCourtType As cCourtType In CourtGlobal.Globals.CourtTypes
      If cCourtType.SequenceNumberID = sequenceNumberID Then
        CourtTypesAbbreviations.Append(("," & cCourtType.CourtTypeID))
      End If
    Next
    Dim loadFirstCase As Boolean = False
    Dim defendantIdentifier As String = currentCase.DefendantIdentifier.Trim()
    If CourtGlobal.Globals.CourtTypes(currentCase.CourtTypeID).UseDefendantExtension Then
      ' Asc reads only the first character of the identifier. An empty identifier starts from "@"
      ' so that adding one yields "A". For example, identifier "A" gives 65 + 1 = 66, so case "B"
      ' is looked up next.
      Dim cA As Integer = -1
      If defendantIdentifier.Trim() = String.Empty Then
        cA = AscW("@"c)
      Else
        cA = Asc(defendantIdentifier.Trim().ToUpper())

      End If
      cA += 1
      ' GetCaseId returns a positive ID only when a case with that year, sequence, court type and
      ' extension letter exists. Any other value falls through to the next sequence number.
      Dim i As Integer = cCase.GetCaseId(currentCase.CaseOpenYear, currentCase.CaseSequenceNumber, CourtTypesAbbreviations.ToString().Substring(1), Chr(cA))
      If i > 0 Then
        nextCase.Load(i)
      Else
        loadFirstCase = True
      End If
    Else
      loadFirstCase = True
    End If
    If loadFirstCase Then

      ' Moves to sequence + 1 within the same open year, across all court types sharing the
      ' counter.
      nextCase.LoadFirstCase(currentCase.CaseOpenYear, currentCase.CaseSequenceNumber + 1, CourtTypesAbbreviations.ToString().Substring(1))
    End If
    ' A load that found nothing leaves CaseID at 0 or below, and the method returns Nothing.
    If nextCase.CaseID > 0 Then

      ' Each skip recurses from the skipped case, so runs of several unusable cases are passed
      ' over one by one until an allowed case or no case is found.
      If nextCase.CaseStatus = "DELETED" Then
        ' Skipping DELETED case
        Return GetNextCase(nextCase)

      ElseIf Not CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ViewCaseAlways") AndAlso
        CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ViewCaseOnlyWhenCaseParty") AndAlso
        Not cCase.IsPartyIDInvolvedInCase(nextCase.CaseID, CourtGlobal.CurrentUser.PartyID, CourtGlobal.DataLayer.DataBase) Then
        ' Users limited to cases where they are a party skip any case not linked to their party
        ' ID, without showing a message.
        Return GetNextCase(nextCase)
      ElseIf nextCase.CaseSecurity = CaseSecurity.Sealed Then
        ' Sealed, expunged and confidential cases each need their own right. A denied user is told
        ' which case number was skipped before the search moves on.
        If Not CourtGlobal.Rights.OnlyCanAccess("AllowViewSealedCase") Then

          Dim deniedMessage As String = String.Format("You are not allowed to view sealed case {0}. Skipping to next case...", nextCase.CaseNumber)
          CourtGlobal.ShowAccessDeniedBox(deniedMessage)
          Return GetNextCase(nextCase)
        Else
          Return nextCase
        End If
      ElseIf nextCase.CaseSecurity = CaseSecurity.Expunged Then


        If Not CourtGlobal.Rights.OnlyCanAccess("AllowViewExpungedCase") Then
          Dim deniedMessage As String = String.Format("You are not allowed to view expunged case {0}. Skipping to next case...", nextCase.CaseNumber)
          CourtGlobal.ShowAccessDeniedBox(deniedMessage)
          Return GetNextCase(nextCase)
        Else
          Return nextCase
        End If


      ElseIf nextCase.CaseSecurity = CaseSecurity.Confidential Then
        If Not CourtGlobal.Rights.OnlyCanAccess("AllowViewConfidentialCase") Then
          CourtGlobal.ShowAccessDeniedBox(String.Format("You are not allowed to view confidential case {0}. Skipping to next case...", nextCase.CaseNumber))

          Return GetNextCase(nextCase)
        Else
          Return nextCase
        End If


      End If
      ' Cases with no special security, or with a security value not handled above, are returned
      ' as they are.
      Return nextCase

    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' Shows the case's flag text on both labels, prefixed with "Citation" for municipal systems, the
  ''' configured label text when set, or "TCATS" otherwise. Both labels stay hidden when the case
  ''' has no flags.
  ''' </summary>
  Private Sub UpdateTCATSFlags()
    If _case.TCATSFlags() = String.Empty Then
      lblTCATSFlags.Text = String.Empty
      lblTCATSFlags2.Text = String.Empty
    ElseIf CourtGlobal.Globals.Settings.MuniSystem Then
      lblTCATSFlags.Text = "Citation Flags:  " & _case.TCATSFlags()
      lblTCATSFlags2.Text = "Citation Flags:  " & _case.TCATSFlags()
    Else
      Dim sTCATSFlags As String = String.Empty
      If Not String.IsNullOrEmpty(CourtGlobal.Globals.Settings.LabelTextTCATS) Then
        sTCATSFlags = String.Format("{0} Flags:  {1}", CourtGlobal.Globals.Settings.LabelTextTCATS, _case.TCATSFlags())
      Else
        sTCATSFlags = String.Format("TCATS Flags:  {0}", _case.TCATSFlags())
      End If
      lblTCATSFlags.Text = sTCATSFlags
      lblTCATSFlags2.Text = sTCATSFlags
    End If
    lblTCATSFlags.Visible = (_case.TCATSFlags() <> String.Empty)
    lblTCATSFlags2.Visible = (_case.TCATSFlags() <> String.Empty)
  End Sub

#End Region ' Standard

#Region "Controls"

  ''' <summary>
  ''' Builds the docket grid control on first use and refreshes it on later calls. A changed docket
  ''' collection triggers a full grid refresh; otherwise only an edit row is added.
  ''' </summary>
  Public Sub LoadDocketGrid()
    ' The control is found by its fixed name, so this name must match the one assigned below or a
    ' second control would be created on each call.
    If Not pnlDocketGrid.Controls.ContainsKey("ucCaseDocketGridControl") Then
      Dim ctrl As New ucCaseDocketGridControl(_case)
      ctrl.Name = "ucCaseDocketGridControl"
      ctrl.Dock = DockStyle.Fill
      ctrl.Location = New Point(pnlDocketGrid.Padding.Left, pnlDocketGrid.Padding.Top)
      ctrl.Size = New Size(pnlDocketGrid.Width - (pnlDocketGrid.Padding.Left + pnlDocketGrid.Padding.Right), pnlDocketGrid.Height - (0 - (pnlDocketGrid.Padding.Top + pnlDocketGrid.Padding.Bottom)))
      ctrl.PerformLayout()
      pnlDocketGrid.Controls.Add(ctrl)
      ctrl.BringToFront()
      Me.ReplaceTextInControls(ctrl)
    Else
      If _case.CaseDockets.CollectionChanged Then
        ' Controls(0) is the docket control because BringToFront moved it to index 0 of the
        ' panel's control collection when it was added.
        CType(pnlDocketGrid.Controls(0), ucCaseDocketGridControl).CaseDocketGridControl.Refresh()
      Else
        CType(pnlDocketGrid.Controls(0), ucCaseDocketGridControl).CaseDocketGridControl.AddEditRow()
      End If
    End If
  End Sub

#End Region ' Controls

  ''' <summary>
  ''' Shows the codefendant dialog, whose add and view options follow the user's rights on this
  ''' case. If a new codefendant case is requested, it is created from either this case or its child
  ''' case, and the General tab is redrawn if it is showing.
  ''' </summary>
  Public Sub ViewAddCodefendants()
    Using frmAddCodefendant As New frmAddCodefendant(_case)
      frmAddCodefendant.TheCodefendants.AddCodefendantVisible = _case.CanAdd
      frmAddCodefendant.TheCodefendants.ViewCaseVisible = _case.CanAccess
      frmAddCodefendant.ShowDialog()
      ' Defaults to this case; it is replaced below only when the user may change court and case
      ' types on child cases and a "PARENT CASE" relation exists.
      Dim relatedCaseId As Integer = _case.ID

      If CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ChangeCourtTypeAndCaseTypeOnChildCase") Then

        Using xRelatedCases As cRelatedCases = New cRelatedCases(CourtGlobal.Globals.Database, CourtGlobal.Globals)
          xRelatedCases.Load(String.Format("SELECT * FROM tblRelatedCase WHERE ParentCaseID = {0}", _case.ID))
          ' Takes the first related-case row where this case is the parent and the relation is
          ' "PARENT CASE", and uses its child case ID.
          Dim xParentRelatedCase As cRelatedCase = xRelatedCases.Where(Function(x) x.Relation = "PARENT CASE").FirstOrDefault
          If xParentRelatedCase IsNot Nothing Then
            relatedCaseId = xParentRelatedCase.ChildCaseID
          End If
        End Using

      End If

      If frmAddCodefendant.AddNewRequested Then
        'get child case || parent case
        CourtGlobal.HandleToMainForm.AddNewCase(relatedCaseId, False, 0)
      End If
      ' Only the General tab is redrawn, since it displays the codefendant information that may
      ' have just changed.
      If utcCase.SelectedTab IsNot Nothing AndAlso utcCase.SelectedTab.Key = "General" Then
        DisplayCaseInformationTab()
      End If
    End Using

  End Sub

  ''' <summary>
  ''' Saves only a stored case (non-zero ID) on a form that is not read-only. When the role lacks
  ''' update rights nothing is saved, and the warning appears only if showMessage is true.
  ''' </summary>
  Private Sub SaveCase(Optional ByVal showMessage As Boolean = True)
    If _case IsNot Nothing Then
      If [ReadOnly] = False Then
        If _case.CaseID <> 0 Then
          If _case.CanUpdate() = False Then
            If showMessage Then
              MsgBox("Your role (" & CourtGlobal.Globals.Roles(CourtGlobal.CurrentUser.RoleID).RoleName & ") does not have the right to Update/Save this Court Type ." & _case.CourtTypeCode, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Save Court Type Not Allowed")
            End If
          Else
            _case.Save()
          End If
        End If
      End If
    End If
  End Sub

#End Region ' Form

#Region "Shortcuts"

  ''' <summary>
  ''' Prints the query with the given ID. "CaseEvents" queries print each selected grid row's case
  ''' event. Other queries print the docket's selected event, or its first event when none is
  ''' selected. Queries with a document template are routed to the Word form once, after all rows
  ''' are collected.
  ''' </summary>
  Public Sub PrintReport(ByVal piQueryID As Integer)
    Dim query As cQuery
    query = CourtGlobal.Globals.Queries(piQueryID)
    Dim baseItems As New List(Of FENRIZABaseClassItem)
    Dim Kase As cCase = Nothing
    ' With a Word template, base items build up across all selected rows instead of being printed
    ' and cleared per row.
    Dim __WORDTEMPLATE As Boolean = (query.DocumentTemplateID > 0)
    ' The original text is kept because the Case Else branch may rewrite QueryText, and it is
    ' restored before returning.
    Dim strQueryText As String = query.QueryText

    Select Case query.ProgramControl
      Case "CaseEvents"
        Dim rowCaseID As Integer = 0
        Dim case_event As cCaseEvent = Nothing
        Dim lst_qs As List(Of cQuerySaveHeader) = New List(Of cQuerySaveHeader)
        Dim qs As cQuerySaveHeader = Nothing
        Dim c_case As New cCases(CourtGlobal.Globals.Database, CourtGlobal.Globals)
        ' Set for the duration of printing and always reset in the Finally block, even when a row
        ' fails.
        CourtGlobal.Globals.PreserveUserEnteredValues = True

        Try
          For Each row As Row In fgList.Rows
            qs = Nothing
            case_event = Nothing
            If row.Selected Then

              ' Rows whose CaseID or CaseEventID does not parse to a usable value are skipped
              ' without printing.
              If Integer.TryParse(Convert.ToString(row("CaseID")), rowCaseID) Then
                If rowCaseID > 0 Then
                  Kase = CourtGlobal.Globals.OpenGlobalCase(rowCaseID)
                  Dim caseEventID As Integer = 0
                  Dim event_detail As cEvent = Nothing
                  If Integer.TryParse(Convert.ToString(row("CaseEventID")), caseEventID) Then
                    case_event = Kase.CaseEvents(caseEventID)
                    event_detail = case_event.ParentEvent
                  End If
                  If case_event IsNot Nothing AndAlso case_event.CaseEventID > 0 Then
                    baseItems.Add(case_event.ToBaseItem())

                    If __WORDTEMPLATE = False Then
                      qs = Printing.Print(query, baseItems.ToArray, Kase, event_detail, Nothing, "", 1, False, query.Printer.ToLower() = "form", False, Nothing)
                    End If
                    If qs IsNot Nothing Then
                      ' Only screen output or printouts that need a signature are kept for the
                      ' report viewer. All others are disposed straight away, since they are
                      ' finished once printed.
                      If String.Equals(query.Printer, "Screen", StringComparison.CurrentCultureIgnoreCase) OrElse qs.QuerySaves.RequiresSignature Then
                        lst_qs.Add(qs)
                        If c_case.Contains(Kase) = False Then
                          c_case.Add(Kase)
                        End If

                      Else
                        qs.Dispose()
                        qs = Nothing
                      End If
                    End If

                  End If
                End If
              End If
            End If
            ' Clearing after each row makes each non-template printout contain only that row's
            ' event.
            If __WORDTEMPLATE = False Then
              baseItems.Clear()

            End If
          Next
        Finally
          CourtGlobal.Globals.PreserveUserEnteredValues = False
        End Try

        ' All kept printouts are shown together in one report viewer, along with the distinct
        ' cases they came from.
        If lst_qs.Count > 0 Then
          Using frm As New frmReport(lst_qs.ToArray(), c_case)
            frm.ShowDialog()
            frm.Dispose()
          End Using
          lst_qs = Nothing
        End If
        If qs IsNot Nothing Then
          qs.Dispose()
        End If
        qs = Nothing
        c_case.Dispose()
        c_case = Nothing
      Case Else
        ' Replaces the @EventIDs placeholder with the docket's comma-delimited event IDs. The
        ' restore at the end keeps this replacement out of later runs of the same query.
        If query.QueryText.Contains("@EventIDs") Then
          query.QueryText = query.QueryText.Replace("@EventIDs", CourtDocketManager.GetCommaDelimitedListOfEventIDs)
        End If

        Dim event_ As cEvent = Nothing


        ' Falls back to the first docket event, so a docket with no events at all would have
        ' nothing to print from.
        event_ = CourtDocketManager.SelectedEvent
        If event_ Is Nothing Then
          event_ = CourtDocketManager.AllEvents(0)
        End If
        baseItems.Add(event_.ToBaseItem())
        CourtGlobal.Globals.PreserveUserEnteredValues = True
        Try
          If __WORDTEMPLATE = False Then
            Printing.Print(query, baseItems.ToArray, Kase, Nothing, Nothing, "", 1, True, query.Printer.ToLower() = "form", False, Nothing)
          End If
        Finally
          CourtGlobal.Globals.PreserveUserEnteredValues = False
        End Try

    End Select

    If __WORDTEMPLATE Then
      frmWordForm.HandleWordQuery(query, baseItems.ToArray(), Nothing, Nothing)
    End If
    ' Restores the query text that may have been rewritten in the Case Else branch.
    query.QueryText = strQueryText

    query = Nothing
  End Sub

  ''' <summary>
  ''' Recursively shows or hides print menu entries. An entry named like "x_y_N" maps to query ID N.
  ''' It is visible only for a "case" query with no court-type restriction or with a restriction
  ''' matching the current case's court type. The parent menu is hidden when every child was hidden.
  ''' </summary>
  Private Sub ShowHidePrintMenuItems(ByRef mnu As ToolStripDropDownItem)
    Dim iCount As Integer = 0
    Dim query As cQuery = Nothing
    For Each toolStrip As ToolStripItem In mnu.DropDownItems
      Try
        ' Submenus are processed first. An item that also carries a query number then has its own
        ' visibility set below, which overrides the result.
        If TypeOf toolStrip Is ToolStripDropDownItem Then ShowHidePrintMenuItems(CType(toolStrip, ToolStripDropDownItem))

        Dim sNameParts() As String = toolStrip.Name.Split("_".ToCharArray)
        If sNameParts.Length >= 3 Then
          ' A non-numeric third name part throws here; the Catch logs it and leaves that item as
          ' it was.
          Dim menuNumber As Integer = Convert.ToInt32(sNameParts(2))
          If CourtGlobal.Globals.Queries.Contains(menuNumber) Then
            query = CourtGlobal.Globals.Queries(menuNumber)
          Else
            query = Nothing
          End If

          ' Detail mode and both List branches apply the same court-type rule, so a change to the
          ' rule must be made in all three places.
          Select Case Me.ViewMode
            Case eViewMode.Detail
              If query IsNot Nothing AndAlso String.Compare(query.ProgramControl, "case", True) = 0 Then
                If query.CourtTypeQueries.Count > 0 Then

                  Dim el As Boolean = False

                  For Each cq As cCourtTypeQuery In query.CourtTypeQueries
                    If _case.CourtTypeID = cq.CourtTypeID Then

                      toolStrip.Visible = True

                      el = True
                      Exit For
                    End If
                  Next


                  If el = False Then
                    toolStrip.Visible = False

                    iCount += 1
                  End If
                Else

                  toolStrip.Visible = True
                End If
              Else
                toolStrip.Visible = False

                iCount += 1

              End If
            Case eViewMode.List
              If Me.OpenMode = eOpenMode.CourtDocket Then
                If query IsNot Nothing AndAlso String.Compare(query.ProgramControl, "case", True) = 0 Then
                  If query.CourtTypeQueries.Count > 0 Then

                    Dim el As Boolean = False

                    For Each cq As cCourtTypeQuery In query.CourtTypeQueries
                      If _case.CourtTypeID = cq.CourtTypeID Then

                        toolStrip.Visible = True

                        el = True
                        Exit For
                      End If
                    Next


                    If el = False Then
                      toolStrip.Visible = False

                      iCount += 1
                    End If
                  Else

                    toolStrip.Visible = True
                  End If
                Else
                  toolStrip.Visible = False

                  iCount += 1
                End If
              ElseIf query IsNot Nothing AndAlso String.Compare(query.ProgramControl, "case", True) = 0 Then
                If query.CourtTypeQueries.Count > 0 Then

                  Dim el As Boolean = False

                  For Each cq As cCourtTypeQuery In query.CourtTypeQueries
                    If _case.CourtTypeID = cq.CourtTypeID Then

                      toolStrip.Visible = True
                      el = True
                      Exit For
                    End If
                  Next


                  If el = False Then
                    toolStrip.Visible = False

                    iCount += 1
                  End If
                Else

                  toolStrip.Visible = True
                End If
              Else
                toolStrip.Visible = False

                iCount += 1
              End If

          End Select

        End If

      Catch ex As Exception
        CourtGlobal.LogMessage("Issue Show/Hide Print Menu Items for tool """ & toolStrip.Name & """: " & ex.Message, ex, System.Diagnostics.TraceEventType.Warning, False)
      End Try

    Next

    ' For example, with three children all hidden, iCount equals 3 and the menu is hidden. Items
    ' without a query number never add to iCount, so they keep their parent visible.
    mnu.Visible = Not (iCount = mnu.DropDownItems.Count)

  End Sub

#Region "Case"

#Region "ClearCaseToReUseCaseNumber1Scenario"

  Private Sub ClearCaseToReUseCaseNumber()

  End Sub

#End Region '#Clear

  ''' <summary>
  ''' Deletes the current case after a rights check and a confirmation, then refreshes the view.
  ''' Pending and e-filing-pending cases need only a Yes/No answer; every other status requires the
  ''' override dialog to return OK.
  ''' </summary>
  Private Sub DeleteCase()
    If CourtGlobal.Rights.CanAccess("DeleteCase") = False Then
      CourtGlobal.ShowAccessDeniedBox("You are not allowed to delete a case")
      Exit Sub
    End If

    Dim iActivateOverride As Boolean = False
    Select Case _case.CaseStatus
      Case "PEND", "EFILEP"

        If MessageBox.Show("Are you sure you want to delete this pending case?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
          iActivateOverride = True
        Else
          Exit Sub
        End If


      Case Else

        Dim dsDeleteCase As FENRIZABaseClassItem


        dsDeleteCase = _case.ToBaseItem()

        Using frm2 As New frmOverride(dsDeleteCase, "Delete Case")
          If frm2.ShowDialog() = DialogResult.OK Then
            iActivateOverride = True
          End If
        End Using

    End Select

    If iActivateOverride Then

      Dim l_Invalid As System.Text.StringBuilder
      ' DeleteCase returns a list of blocking problems; an empty builder means the case was
      ' deleted.
      l_Invalid = _case.DeleteCase()
      If l_Invalid.Length > 0 Then
        Dim sb As New StringBuilder
        sb.AppendLine("This case cannot be deleted.")
        sb.AppendLine(l_Invalid.ToString())
        sb.AppendLine("Please correct these problems.")
        MessageBox.Show(sb.ToString(), "Cannot Delete Case", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Else
        Dim frm As frmMain = TryCast(Me.MdiParent, frmMain)
        If frm IsNot Nothing Then
          frm.RepopulateMostRecentlyOpenedCasesList()
        End If

        ' In detail mode there is nothing left to show, so the form closes. Other modes rebuild
        ' the docket or list in place.
        If Me.OpenMode = eOpenMode.Detail Then
          Me.Close()
        Else
          Dim li_row As Integer
          ' The grid row is remembered before the rebuild so the cursor can be put back near where
          ' it was.
          li_row = fgList.Row
          If OpenMode = eOpenMode.CourtDocket Then
            If CourtDocketManager.HasEvents Then
              CreateCourtDocket()
            Else
              OpenCourtDocket()
            End If
          ElseIf OpenMode = eOpenMode.List Then
            DisplayLists(True, False)
          End If
          fgList.Row = -1
          ' Keeps the old row when it is still in range; otherwise the cursor moves to the last
          ' data row. For example, if row 5 was deleted and only data rows up to 4 remain, row 4
          ' is selected. Nothing is selected when only fixed rows are left.
          If li_row >= fgList.Rows.Fixed AndAlso li_row <= fgList.Rows.Count - 1 Then
            fgList.Row = li_row
          Else
            If fgList.Rows.Count > fgList.Rows.Fixed Then
              fgList.Row = fgList.Rows.Count - 1
            End If
          End If
        End If
      End If
    End If
  End Sub

#End Region '#Case


#End Region ' Shortcuts


End Class
