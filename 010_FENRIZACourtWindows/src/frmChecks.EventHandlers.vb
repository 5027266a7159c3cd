' Event handlers and helpers for a form that searches, shows and manages checks. Search criteria
' are read from the controls in the criteria group box and turned into pipe-delimited entries in
' ListOfSearchFields. Predetermined queries go through an optional parameter dialog and then to
' Search. Clicks on check item controls in pnlCheckItems maintain a current item and a highlighted
' set, which drive the context menu, split and combine operations, and which approval and
' sequence-number tools are visible. The flags mbLoading, mbSettingDatePicker, mbSettingTextBox
' and mbControl suppress or change handler behaviour during loading, programmatic updates and
' Ctrl-clicks; after a split or combine, results are refreshed by rerunning _LastSql.
Imports System.ComponentModel
Imports CitationScanTransmitterInternal
Imports CourtConstants
Imports CourtControls
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Core
Imports FENRIZA.PTGCSLib
Imports DradaNo
Imports GalsaLix
Imports FENRIZALib
Imports FENRIZASharedRemoting
Imports Utility
Imports Infragistics.Win
Imports Infragistics.Win.Misc

Partial Public Class frmChecks
    Inherits DradaNo.FENRIZAForm

#Region "Private Variables"

#End Region

#Region "Controls"

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Rebuilds ListOfSearchFields from scratch, one entry per usable control, as
    ''' "field|value|rangeValue|table|type|searchTypeNumber". The field is the control name after
    ''' its three-character prefix, and the table and type come from the control's Tag, formatted
    ''' "table|type". Example: txtCheckAmount holding 100 with tag "T|decimal", and
    ''' txtCheckAmountRange holding 200, gives "CheckAmount|100|200|T|decimal|" followed by the
    ''' range search type's number.
    ''' </summary>
    Private Sub GetSearchInfo()
        ListOfSearchFields.Clear()

        Dim txt As TextBox
        Dim rangeTxt As TextBox
        Dim combo As ComboBox
        Dim rb As RadioButton

        Dim tmpField As String = String.Empty
        Dim tmpValue As String = String.Empty
        Dim tmpTable As String = String.Empty
        Dim tmpType As String = String.Empty
        Dim tmpRangeValue As String = String.Empty
        Dim tmpSearchType As SearchType = SearchType.none

        Dim tmpSearchTypeNumber As Integer = 0

        '--- Go through all the text boxes and add the search criteria
        '---     based on the tag property of the control
        For Each ctl As Control In ugbSearchCriteria.Controls
            If TypeOf ctl Is TextBox Then
                txt = CType(ctl, TextBox)
                ' Range textboxes are skipped here because they are read later as the second bound
                ' of their base field; empty textboxes add no criterion.
                If txt.Name.Contains("Range") OrElse txt.Text.Length <= 0 Then Continue For

                tmpField = txt.Name.Substring(3)
                tmpValue = txt.Text

                ' The Tag must contain at least "table|type"; if the Tag or its type part is
                ' missing, this line or the next one throws.
                Dim tmpInfo As String() = txt.Tag.ToString().Split("|".ToCharArray())
                tmpTable = tmpInfo(0)
                tmpType = tmpInfo(1)
            ElseIf TypeOf ctl Is ComboBox Then
                combo = CType(ctl, ComboBox)
                ' Comboboxes act as true/false filters, compared without regard to case. The
                ' match-mode combos paired with string fields hold text such as "contains", so
                ' they fall through to the Else branch and are skipped here.
                If String.Compare(combo.Text, "none", True) = 0 Then Continue For

                If String.Compare(combo.Text, "true", True) = 0 Then
                    tmpValue = "1"
                ElseIf String.Compare(combo.Text, "false", True) = 0 Then
                    tmpValue = "0"
                Else
                    Continue For
                End If
                tmpField = combo.Name.Substring(3)

                Dim tmpInfo As String() = combo.Tag.ToString().Split("|".ToCharArray())
                tmpTable = tmpInfo(0)
                tmpType = tmpInfo(1)
            ElseIf TypeOf ctl Is RadioButton Then
                rb = CType(ctl, RadioButton)
                tmpField = rb.Name.Substring(3)
                Dim tmpInfo As String() = rb.Tag.ToString().Split("|".ToCharArray())
                tmpTable = tmpInfo(0)
                tmpType = tmpInfo(1)
                ' Integer-typed radio buttons count only when checked. Every other radio button
                ' always adds an entry, with "1" when checked and "0" when not.
                If String.Compare(tmpType, "integer", StringComparison.OrdinalIgnoreCase) = 0 AndAlso rb.Checked = False Then
                    '--- don't include this one because we're trying to look
                    '--- for a specific ID in a many to many relationship
                    '--- where the rb represents a specific ID
                    rb = Nothing
                    Continue For
                Else
                    If rb.Checked = True Then
                        tmpValue = "1"
                    Else
                        tmpValue = "0"
                    End If
                End If
            Else
                Continue For
            End If

            ' The type part of the Tag chooses the search type; an unrecognized type gives none,
            ' and the entry is dropped below.
            Select Case tmpType
                Case "string"
                    ' The match mode for a string field comes from its companion combo named "cbo"
                    ' plus the field, e.g. txtCheckName pairs with cboCheckName; that combo must
                    ' exist and have a selected item.
                    tmpSearchType = GetSearchTypeFromComboBox(CType(ugbSearchCriteria.Controls("cbo" & tmpField), ComboBox))

                Case "integer", "decimal"
                    If TypeOf ctl Is TextBox Then
                        ' Numeric textboxes default to an equality search. A non-empty companion
                        ' "Range" textbox switches them to a range search, with that text as the
                        ' second bound.
                        rangeTxt = TryCast(ugbSearchCriteria.Controls("txt" & tmpField & "Range"), TextBox)
                        tmpRangeValue = String.Empty
                        tmpSearchType = Business.SearchType.numeric_equal
                        If rangeTxt IsNot Nothing Then
                            If rangeTxt.Text.Length > 0 Then
                                tmpRangeValue = rangeTxt.Text
                                tmpSearchType = Business.SearchType.range
                            Else
                                tmpSearchType = Business.SearchType.numeric_equal
                            End If
                        End If
                    ElseIf TypeOf ctl Is RadioButton Then
                        ' Only checked integer radio buttons reach this point, so they become
                        ' exists searches.
                        tmpSearchType = Business.SearchType.exists
                    End If

                Case "date"
                    ' Dates always use a between search. With no range text, the range equals the
                    ' value, so a single date D searches between D and D.
                    rangeTxt = TryCast(ugbSearchCriteria.Controls("txt" & tmpField & "Range"), TextBox)
                    If rangeTxt IsNot Nothing Then
                        If rangeTxt.Text.Length > 0 Then
                            tmpRangeValue = rangeTxt.Text
                        Else
                            tmpRangeValue = tmpValue
                        End If
                    Else
                        tmpRangeValue = tmpValue
                    End If
                    ' txt is reset to Nothing at the end of every pass, so it is only set here
                    ' when this pass handled a textbox; a parseable date is rewritten in short
                    ' date format.
                    If txt IsNot Nothing Then
                        Dim newDateValue As Date = Nothing
                        If Date.TryParse(txt.Text, newDateValue) Then
                            txt.Text = newDateValue.ToShortDateString
                        End If
                    End If
                    tmpSearchType = Business.SearchType.between_dates

                Case "boolean"
                    tmpSearchType = Business.SearchType.exists
                Case Else
                    tmpSearchType = Business.SearchType.none
            End Select

            rangeTxt = Nothing
            ' The search type is stored in the entry as its integer value.
            tmpSearchTypeNumber = CIntFromObj(tmpSearchType)
            If tmpSearchType <> Business.SearchType.none Then
                ListOfSearchFields.Add(String.Format("{0}|{1}|{2}|{3}|{4}|{5}", tmpField, tmpValue, tmpRangeValue, tmpTable, tmpType, tmpSearchTypeNumber.ToString))
            End If
            ' These resets stop a later pass from reusing a control from this one, e.g. the date
            ' branch reformatting an earlier textbox.
            txt = Nothing
            combo = Nothing
            rb = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Matches the selected item's text in lower case; "true" and "false" map to an equal search,
    ''' the same as "exact match". The combo must have a selected item, or this throws.
    ''' </summary>
    Private Function GetSearchTypeFromComboBox(ByVal pComboBox As ComboBox) As Business.SearchType
        Dim tmpValue As String = pComboBox.SelectedItem().ToString.ToLower
        Select Case tmpValue
            Case "contains"
                Return Business.SearchType.contains
            Case "starts with"
                Return Business.SearchType.starts_with
            Case "ends with"
                Return Business.SearchType.ends_with
            Case "exact match"
                Return Business.SearchType.equal
            Case "true", "false"
                Return Business.SearchType.equal
        End Select
    End Function

    ''' <summary>
    ''' Turns a field name, in any case, into its on-screen label; an unknown name returns a
    ''' placeholder message instead of throwing.
    ''' </summary>
    Private Function GetUISearchFieldName(ByVal pSearchField As String) As String
        Select Case pSearchField.ToLower
            Case "checknumber"
                Return "Check #"
            Case "checkid"
                Return "CheckID"
            Case "checkname"
                Return "Name"
            Case "checkamount"
                Return "Amount"
            Case Else
                Return "could not find ui field name"
        End Select
    End Function

    ''' <summary>
    ''' Runs the predetermined query picked in the combo, but not while the form is loading. If the
    ''' query has fields, frmSearch collects their values, and any result other than OK abandons the
    ''' search.
    ''' </summary>
    Private Sub cboPredetermined_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboPredetermined.SelectionChangeCommitted
        If mbLoading Then Exit Sub

        ' SelectedValue holds the QueryID because frmChecks_Load sets ValueMember to that column.
        Dim queryID As Integer = CIntFromString(cboPredetermined.SelectedValue.ToString())
        Dim Query As cQuery = Globals.Queries(queryID)
        If Query.QueryFields.Count() > 0 Then
            Using frm As New frmSearch(Query, False)
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        ' The query text, with the values entered in frmSearch substituted in, is passed to
        ' Search.
        Search(Query.GetQueryTextWithEvaluatedQueryFields)
        Query = Nothing
    End Sub

#End Region

#Region "Events"


    ''' <summary>
    ''' Copies the picked date into the textbox whose name swaps the picker's "dtp" prefix for
    ''' "txt", e.g. dtpCheckDateRange fills txtCheckDateRange. It does nothing while a picker is
    ''' being set in code, so a textbox-to-picker update does not bounce back.
    ''' </summary>
    Private Sub dtpPostDate_CloseUp(ByVal sender As Object, ByVal e As EventArgs) Handles dtpVoidDateRange.CloseUp, dtpCheckDateRange.CloseUp, dtpVoidDate.CloseUp, dtpCheckDate.CloseUp, dtpCreateDateRange.CloseUp, dtpCreateDate.CloseUp
        If mbLoading OrElse mbSettingDatePicker Then Exit Sub

        Dim TextBoxName As String = String.Format("txt{0}", CType(sender, DateTimePicker).Name.Substring(3))
        Dim txt As TextBox = CType(ugbSearchCriteria.Controls(TextBoxName), TextBox)
        If txt IsNot Nothing Then
            ' mbSettingTextBox marks this write as programmatic, so the textbox's own change
            ' handling can tell it apart from typing.
            mbSettingTextBox = True
            txt.Text = CType(sender, DateTimePicker).Text
            mbSettingTextBox = False
        End If
    End Sub

    Private Sub frmChecks_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' mbControl records that Ctrl is held down, which HandleHighLight uses to tell a
        ' multi-select click from a normal click.
        If e.KeyCode = Keys.ControlKey Then mbControl = True
    End Sub

    Private Sub frmChecks_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ControlKey Then mbControl = False
    End Sub

    Private Sub frmChecks_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' mbLoading suppresses cboPredetermined_SelectionChangeCommitted while its data source
            ' is bound below.
            mbLoading = True

            ' The export button is shown only when a query with this key and the Export type
            ' exists.
            If Globals.Queries.GetByQueryKeyQueryType("IFAS_AP_StartJob", "Export") IsNot Nothing Then
                btnIFASExport.Visible = True
            Else
                btnIFASExport.Visible = False
            End If


            ' Loads every query of type Checks.Predetermined; the combo shows each query's
            ' Description and returns its QueryID.
            Dim cQueryLoadText As String = "SELECT * FROM tblQuery where QueryType = 'Checks.Predetermined'"
            PreDeterminedQueries.Load(cQueryLoadText)
            With cboPredetermined
                .ValueMember = "QueryID"
                .DisplayMember = "Description"
                .DataSource = PreDeterminedQueries
                ' Clearing the selection means no query starts out selected; because mbLoading is
                ' still set, binding runs no query.
                If PreDeterminedQueries.Count > 0 Then .SelectedIndex = -1
            End With

            ClearSearchCriteria()
            pnlReprint.Visible = False

            ugbexCheckInfo.Expanded = False

            ' mbLoading is cleared before focusing, and cleared again in Finally so that an
            ' exception cannot leave the handlers suppressed.
            mbLoading = False

            txtCheckNumber.Focus()

            btnSequenceNumber.Visible = False

            ' The split menu item depends only on the SplitChecks right.
            mnuSplitCheck.Visible = CurrentUser.Rights.CanAccess("SplitChecks")

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Collects the highlighted checks and asks each whether it can be split. Each one that cannot
    ''' shows its own message and is left out; the rest go to frmSplitCheck. On OK, the splits are
    ''' applied and the results are refreshed by rerunning _LastSql.
    ''' </summary>
    Private Sub mnuSplitCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSplitCheck.Click

        Dim msg As String = String.Empty
        Dim ctrl As ucCheckItem = Nothing
        Dim toBeSplit As New List(Of cCheck)
        For Each ctl In pnlCheckItems.Controls
            ctrl = TryCast(ctl, ucCheckItem)
            If ctrl.Highlight AndAlso ctrl IsNot Nothing AndAlso ctrl.Check IsNot Nothing Then
                If Not ctrl.Check.IsSplitable(msg) Then
                    MessageBox.Show(msg, "Cannot Split Check", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Else
                    toBeSplit.Add(ctrl.Check)
                End If
            End If
        Next

        If toBeSplit.Count > 0 Then
            Using frm As New frmSplitCheck(toBeSplit)
                frm.StartPosition = FormStartPosition.CenterScreen
                If frm.ShowDialog() = DialogResult.OK Then
                    cCheck.SplitChecks(frm.SplitChecks)
                    FilterResults(_LastSql)
                End If
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Merges the highlighted checks into the current item's check. Each other highlighted check
    ''' must be combinable and match the current check's approval status. Failure messages are
    ''' gathered into one box: if some checks still qualify, the user can go on with just those; if
    ''' none qualify, the operation stops.
    ''' </summary>
    Private Sub mnuCombineChecks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCombineChecks.Click
        Try
            'make sure the check can be combined into a group of checks
            Dim msg As String = ""
            Dim postMsg As String = ""
            Dim isPostCombinable As Boolean = False
            Dim combineChecks As New List(Of ucCheckItem)
            Dim badChecks As New List(Of ucCheckItem)
            Dim combinebuilder As New Text.StringBuilder
            Dim ctrl As ucCheckItem = Nothing

            ' The target check itself must be combinable before any others are looked at.
            If Not _CurrentucCheckItem.Check.IsCombinable(msg) Then
                MessageBox.Show(msg, "Cannot Combine Check(s)", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            For Each ctl As Control In pnlCheckItems.Controls
                If TypeOf ctl Is ucCheckItem Then
                    ctrl = DirectCast(ctl, ucCheckItem)
                    ' The current item is left out by CheckID, so the target is never merged into
                    ' itself.
                    If ctrl.Highlight AndAlso ctrl.Check.CheckID <> _CurrentucCheckItem.Check.CheckID Then
                        Dim isCombinable As Boolean = ctrl.Check.IsCombinable(msg)
                        isPostCombinable = _CurrentucCheckItem.Check.IsMatchApprovalStatus(ctrl.Check, postMsg)

                        If Not isCombinable Then
                            combinebuilder.AppendLine(msg)
                            combinebuilder.AppendLine()
                        End If

                        If Not isPostCombinable Then
                            combinebuilder.AppendLine(postMsg)
                            combinebuilder.AppendLine()
                        End If

                        If isCombinable AndAlso isPostCombinable Then
                            combineChecks.Add(ctrl)
                        Else
                            badChecks.Add(ctrl)
                        End If
                    End If
                End If
            Next

            ' With no failures, combining goes ahead only if at least one other check qualified;
            ' the failure branch below may change this from the user's answer.
            Dim doCombine As Boolean = combineChecks.Count > 0
            If Not String.IsNullOrEmpty(combinebuilder.ToString) Then
                If combineChecks.Count > 0 Then
                    combinebuilder.AppendLine("Do you wish to combine all other remaining checks?")
                    doCombine = MessageBox.Show(combinebuilder.ToString, String.Format("Cannot Combine {0} Check(s)", badChecks.Count), MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes
                Else
                    combinebuilder.AppendLine("None of the checks selected can be combined.")
                    MessageBox.Show(combinebuilder.ToString, "Cannot Combine Check(s)", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            'now that we have a list of checks that can be combined...let's 
            'combine them!
            If doCombine Then
                Dim newmsg As New Text.StringBuilder
                ' Both counts include the target, e.g. two qualifying and one failing check give
                ' "3 out of 4".
                newmsg.AppendLine(String.Format("{0} out of {1} selected checks will be combined into one check made out to:", (combineChecks.Count + 1).ToString, (combineChecks.Count + badChecks.Count + 1).ToString))
                newmsg.AppendLine("")
                newmsg.AppendLine(_CurrentucCheckItem.Check.CheckName)
                newmsg.AppendLine(_CurrentucCheckItem.Check.DisplayAddress)
                newmsg.AppendLine("")
                newmsg.AppendLine("Do you wish to continue?")
                If MessageBox.Show(newmsg.ToString, "Combine Checks", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If

                ' Each qualifying check is merged into the target in panel order; the list is then
                ' refreshed by rerunning _LastSql.
                For Each item In combineChecks
                    _CurrentucCheckItem.Check.CombineCheckIntoThisCheck(item.Check)
                Next

                FilterResults(_LastSql)
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmVoidCheck for the current check, using the transaction of its first check detail,
    ''' so the check needs at least one detail. CheckModified is raised only when the dialog returns
    ''' OK.
    ''' </summary>
    Private Sub mnuModifyCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuModifyCheck.Click
        Dim tran As New cTransaction(Database, Globals)
        tran.Load(CType(_CurrentucCheckItem.Check.CheckDetails.Items(0), cBaseCheckDetail).TransactionID)
        Using frm As New frmVoidCheck(tran, _CurrentucCheckItem.Check)
            If frm.ShowDialog() = DialogResult.OK Then
                RaiseEvent CheckModified(frm.Check)
            End If
        End Using
    End Sub

#End Region

#Region "ucCheckItem Event Handlers"

    ''' <summary>
    ''' Shows the check options menu only when there is a current item and the clicked item is
    ''' highlighted. Combine is offered for more than one selected check, and Modify only for
    ''' exactly one.
    ''' </summary>
    Private Sub HandleContextMenuRequest(ByVal sender As ucCheckItem, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _CurrentucCheckItem IsNot Nothing Then
            If sender.Highlight Then
                Dim checksSelected = NumberChecksSelected()
                cmsCheckOptions.Items("mnuCombineChecks").Visible = checksSelected > 1
                cmsCheckOptions.Items("mnuModifyCheck").Visible = checksSelected = 1
                cmsCheckOptions.Show(_CurrentucCheckItem, e.Location)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the selected totals first, then makes the sender the current item and refreshes
    ''' the tools and approval lists for it.
    ''' </summary>
    Private Sub HandleCheckItemCheckedChanged(ByVal sender As ucCheckItem, ByVal e As EventArgs)
        CalculateSelectedTotalAmounts()

        Dim check As ucCheckItem = TryCast(sender, ucCheckItem)
        If check IsNot Nothing Then
            _CurrentucCheckItem = check
            UpdateToolVisibilityForCurrentCheck(check)
            SetupApprovalLevels()
            SetupApprovalStatuses()
        End If
    End Sub

    ''' <summary>
    ''' Makes the sender the current item and refreshes its tools and approval lists, without
    ''' recalculating totals.
    ''' </summary>
    Private Sub HandleCheckRowSelectionChanged(ByVal sender As ucCheckItem, ByVal e As EventArgs)
        Dim check As ucCheckItem = TryCast(sender, ucCheckItem)
        If check IsNot Nothing Then
            _CurrentucCheckItem = check
            UpdateToolVisibilityForCurrentCheck(check)
            SetupApprovalLevels()
            SetupApprovalStatuses()
        End If
    End Sub

    ''' <summary>
    ''' Approve and Disapprove are for accounts with a single approval level, and the print
    ''' approvals menu is for accounts with several levels when check print approvals are enabled.
    ''' bOtherConditionsMet is never changed from True here, so every Enabled assignment below sets
    ''' True.
    ''' </summary>
    Private Sub UpdateToolVisibilityForCurrentCheck(ByVal ucCheck As ucCheckItem)
        Dim bNeedsApproval As Boolean = False
        Dim bNeedsMultipleApprovals As Boolean = False
        Dim bOtherConditionsMet As Boolean = True

        'check to see if the check account ID for this check allows prints
        If Globals.CheckAccounts.Item(ucCheck.Check.CheckAccountID).RequirePrintApproval = True Then
            bNeedsApproval = True
        End If

        'check if this current check account has multiple approval levels
        If Business.cCheck.CheckAccountHasMultipleApprovalLevels(ucCheck.Check.CheckAccountID) Then
            bNeedsMultipleApprovals = True
        End If

        'Now that we know if this check needs approval and
        'if the check account of this check needs multiple
        'approval levels we can see what loadu buttons need
        'to be shown
        btnApprove.Visible = bNeedsApproval AndAlso CurrentUser.Rights.CanAccess("ApproveChecks") AndAlso bNeedsMultipleApprovals = False
        btnApprove.Enabled = bOtherConditionsMet

        btnDisapprove.Visible = bNeedsApproval AndAlso CurrentUser.Rights.CanAccess("DisapproveChecks") AndAlso bNeedsMultipleApprovals = False
        btnDisapprove.Enabled = bOtherConditionsMet

        mnuPrintApprovals.Visible = bNeedsApproval AndAlso CurrentUser.Rights.CanAccess("ApproveChecks") AndAlso bNeedsMultipleApprovals AndAlso Globals.Settings.EnableCheckPrintApprovals AndAlso bOtherConditionsMet
        mnuPrintApprovals.Enabled = bOtherConditionsMet

        ' The approval level and status combos follow the print approvals menu only when no
        ' approval level or status is currently set.
        If _CheckAccountApprovalLevelID <= 0 AndAlso _CheckAccountApprovalStatus = "" Then
            cbApprovalLevel.Visible = mnuPrintApprovals.Visible
            cbApprovalLevel.Enabled = mnuPrintApprovals.Enabled
            lblPendingApproval.Visible = cbApprovalLevel.Visible
            lblPendingApproval.Enabled = cbApprovalLevel.Enabled

            cbApprovalStatus.Visible = mnuPrintApprovals.Visible
            cbApprovalStatus.Enabled = mnuPrintApprovals.Enabled
            lblStatus.Visible = cbApprovalStatus.Visible
            lblStatus.Enabled = cbApprovalStatus.Enabled
        End If

        ' When check options are allowed on all accounts, selecting all accounts is enabled, and
        ' "all" is chosen, the approval combos are shown no matter what the check needs.
        If Globals.Settings.AllowCheckOptionsOnAllAccounts = True AndAlso Globals.Settings.EnableSelectAllCheckAccounts = True AndAlso String.Compare(cbCheckAccount.SelectedItem.ToString, "all", True) = 0 Then
            cbApprovalLevel.Visible = True
            cbApprovalLevel.Enabled = True
            lblPendingApproval.Visible = True
            lblPendingApproval.Enabled = True

            cbApprovalStatus.Visible = True
            cbApprovalStatus.Enabled = True
            lblStatus.Visible = True
            lblStatus.Enabled = True
        End If

        ' The sequence number button needs a positive account ID, the AssignStartingCheckNumber
        ' right, and an account sequence that requires a first sequence number.
        If ucCheck.Check.CheckAccountID > 0 Then
            btnSequenceNumber.Visible = bOtherConditionsMet AndAlso CurrentUser.Rights.CanAccess("AssignStartingCheckNumber") AndAlso Globals.SequenceNumbers.Item(Globals.CheckAccounts.Item(ucCheck.Check.CheckAccountID).SequenceID).RequireFirstSequence
        Else
            btnSequenceNumber.Visible = False
        End If

        'reset the count and total values
        lblCheckTotal.Text = _count.ToString
        lblTotalAmount.Text = Format(_total, "#####0.00")
    End Sub

    ''' <summary>
    ''' Sets the approval tools from the given flags and the user's rights. The buttons and menu are
    ''' only updated when CheckAccountID is non-zero or at least one tool is allowed. The approval
    ''' combos are always shown, and the sequence button depends on the right alone.
    ''' </summary>
    Private Sub EnableAllCheckTools(ByVal bNeedsApproval As Boolean, ByVal bNeedsMultipleApprovals As Boolean)
        Dim approve As Boolean = CurrentUser.Rights.CanAccess("ApproveChecks") AndAlso bNeedsApproval AndAlso bNeedsMultipleApprovals = False
        Dim disapprove As Boolean = CurrentUser.Rights.CanAccess("DisapproveChecks") AndAlso bNeedsApproval AndAlso bNeedsMultipleApprovals = False
        Dim mnuprint As Boolean = CurrentUser.Rights.CanAccess("ApproveChecks") AndAlso Globals.Settings.EnableCheckPrintApprovals AndAlso bNeedsMultipleApprovals AndAlso bNeedsApproval AndAlso Globals.Settings.EnableCheckPrintApprovals = True

        If CheckAccountID <> 0 OrElse approve Or disapprove OrElse mnuprint = True Then
            btnApprove.Visible = approve
            btnApprove.Enabled = approve
            btnDisapprove.Visible = disapprove
            btnDisapprove.Enabled = disapprove

            mnuPrintApprovals.Visible = mnuprint
            mnuPrintApprovals.Enabled = mnuprint
        End If

        cbApprovalLevel.Visible = True
        cbApprovalLevel.Enabled = True
        lblPendingApproval.Visible = True
        lblPendingApproval.Enabled = True

        cbApprovalStatus.Visible = True
        cbApprovalStatus.Enabled = True
        lblStatus.Visible = True
        lblStatus.Enabled = True

        btnSequenceNumber.Visible = CurrentUser.Rights.CanAccess("AssignStartingCheckNumber")
        btnSequenceNumber.Enabled = btnSequenceNumber.Visible
    End Sub

    Private Sub CalculateSelectedTotalAmounts()
        Dim selectedCount As Integer = 0
        Dim selectedTotal As Decimal = 0
        Dim count As Integer = 0
        Dim total As Decimal = 0

        ' Every control in pnlCheckItems is cast to ucCheckItem, so any other control type there
        ' would throw.
        For Each ctrl As ucCheckItem In pnlCheckItems.Controls
            If ctrl.Selected Then
                selectedCount += 1
                selectedTotal += ctrl.Check.CheckAmount
            Else
                count -= 1
                total += ctrl.Check.CheckAmount
            End If
        Next

        ' Only the selected count and total are displayed; the tallies for unselected checks stay
        ' in locals.
        lblCheckTotalSelected.Text = selectedCount.ToString
        lblTotalAmountSelected.Text = Format(selectedTotal, "#####0.00")
    End Sub

    ''' <summary>
    ''' Reacts only to left clicks. A normal click clears all highlights and makes the sender the
    ''' single current check. A Ctrl-click with nothing selected does the same without clearing. A
    ''' Ctrl-click with a selection toggles the sender only if both it and the current check can
    ''' print and share a check account; the current item is unchanged.
    ''' </summary>
    Private Sub HandleHighLight(ByVal sender As ucCheckItem, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If mbControl = False Then
                'make sure no other ucCheckItem is highlighted when clicking normally (ctrl not held down)
                UnHighLightAll()

                _CurrentucCheckItem = sender
                If _CurrentucCheckItem IsNot Nothing Then
                    _CurrentucCheckItem.Highlight = True
                    ' SetNextCheck runs whenever a new current item is highlighted; with no
                    ' sender, the next-check label is blanked instead.
                    SetNextCheck()
                Else
                    lblNextCheck.Text = ""
                End If
            Else
                If NumberChecksSelected() = 0 Then
                    _CurrentucCheckItem = sender
                    If _CurrentucCheckItem IsNot Nothing Then
                        _CurrentucCheckItem.Highlight = True
                        SetNextCheck()
                    Else
                        lblNextCheck.Text = ""
                    End If
                Else
                    'make sure the checks can be combined (based on their approval status)
                    If sender.Check.CanPrint AndAlso _CurrentucCheckItem.Check.CanPrint Then
                        If sender.Check.CheckAccountID = _CurrentucCheckItem.Check.CheckAccountID Then
                            sender.Highlight = Not sender.Highlight
                        Else
                            MessageBox.Show("These two checks cannot be selected together because they are drawn from different accounts.", "Cannot Combine", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        MessageBox.Show("These two checks cannot be selected together because one of them cannot be printed.", "Cannot Combine", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        End If
    End Sub

#End Region

End Class
