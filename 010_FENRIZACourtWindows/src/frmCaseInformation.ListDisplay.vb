' Builds and shows the form's case list view. DisplayLists picks a query, either by ListQueryID or
' through a tree dialog, and passes it to DoSearch. DoSearch runs the query, asking for input
' through a search dialog when field values are still unset, and it registers the returned cases.
' DisplayLists then drops rows the user may not access and hands the table to BindSource, which
' binds the fgList grid, hides helper columns and writes the list caption. Results and query state
' persist between runs in mCurrentListCases, _dt, _query and _QueryValues, and a refresh reuses
' the _QueryValues saved by an earlier search. SwitchView toggles between this list and the
' single-case detail tabs.
Imports System.Collections.Specialized
Imports System.Data.Common
Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports CourtConstants.CourtConst
Imports CourtGlobal._Enums
Imports CourtGlobal.Globals
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZALib
Imports FENRIZALib.Conversion
Imports System.Configuration
Imports Infragistics.Win
Imports Infragistics.Documents.Excel
Imports FENRIZA.Court.Utility
Imports CourtDataLayer
Imports FENRIZASharedRemoting
Imports C1.C1Excel
Imports System.ComponentModel.DataAnnotations
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports FENRIZA.Court.MessageQueue.MessageProcessing
Imports System.ServiceProcess


Partial Public Class frmCaseInformation
    Inherits DradaNo.FENRIZAForm

    ''' <summary>
    ''' Runs or reruns the current list and shows it in the grid. pbRefresh reloads the field values
    ''' from the last search, so no input dialog appears, and closes the cases opened by the
    ''' previous list. CalledAfterListAction lets a query opt out of rerunning after a list action
    ''' through RefreshAfterListAction. Errors go to ShowError. The wait cursor and the saved grid
    ''' filter are always restored in Finally.
    ''' </summary>
    Public Sub DisplayLists(Optional ByVal pbRefresh As Boolean = False, Optional CalledAfterListAction As Boolean = False)
        Dim l_DT As DataTable
        Dim decAmount As Decimal
        Dim currentRunQuery As cQuery = Nothing

        Dim allowedViewTable As DataTable
        Dim noAccessDetail As String

        Try
            'For now we'll save the filter before populating the grid and reapply the filter after the datasource has been 
            'updated.  Until the datasource is fully populated the column headers are blank so if a col header has a filter
            'applied to it at this stage we get an error.  We'll consider setting the col header to something on drawing
            'until the datasource is updated, or disabling filters on the header row the data arrives and than reapplying
            'the filters.  Probably will need to perform this action on all col header if we are not able to differentiate
            'which header has a filter applied to it.

            c1_filterXML = fgList.FilterDefinition

            ' A ListQueryID of 0 selects the court docket, but only when the docket manager has
            ' events. Otherwise the code falls through and the user is asked to pick a list.
            If ListQueryID = 0 Then
                'This is for the CourtDocket
                If CourtDocketManager.HasEvents Then
                    CreateCourtDocket()
                    Exit Sub
                End If
            End If

            currentRunQuery = Nothing
            ' A known ID is resolved from the global query collection. If that lookup or the ID
            ' gives nothing, the user picks from the tree dialog, and cancelling it returns
            ' Nothing and ends the run.
            If ListQueryID > 0 Then currentRunQuery = Globals.Queries(ListQueryID)
            If currentRunQuery Is Nothing Then currentRunQuery = _
                  CType(ShowListTree(), cQuery)

            If currentRunQuery Is Nothing OrElse _
                (CalledAfterListAction AndAlso Not currentRunQuery.RefreshAfterListAction) Then Exit Sub

            If pbRefresh Then
                ' _QueryValues is set by DoSearch when the search dialog is confirmed, so a
                ' refresh repeats the same parameters.
                currentRunQuery.LoadQueryFieldValues(_QueryValues)
                CloseCurrentListCases()
            End If

            ' A pending warrant query text is applied only once, because the flag is cleared right
            ' after.
            If _changedWarrantListQuery Then
                currentRunQuery.QueryText = _newWarrantQueryText
                _changedWarrantListQuery = False
            End If

            l_DT = DoSearch(currentRunQuery)
            Application.UseWaitCursor = True
            Application.DoEvents()

            'sets column headers for TCATS prevalidation
            If String.Compare(currentRunQuery.QueryKey, "TCATSPreValidate2", True) = 0 Then
                l_DT = cQuery.GetTCATSPreValidateDataTable(l_DT)
            End If

            'sets correct column heads for OBTS prevalidate query.
            If String.Compare(currentRunQuery.QueryKey, "OBTSPreValidate", True) = 0 Then
                l_DT = cQuery.GetOBTSErrorsDataTable(l_DT)
            End If

            ' Access filtering applies only when the result has a CaseID column and at least one
            ' row. Clone copies the structure without rows, and ImportRow copies only the rows
            ' CanAccessCase allows. For example, with 3 rows where only case 12 is denied, 2 rows
            ' remain.
            If l_DT IsNot Nothing AndAlso (l_DT.Columns.Contains("CaseID") And l_DT.Rows.Count > 0) Then
                allowedViewTable = l_DT.Clone()
                noAccessDetail = String.Empty

                For Each rowFromResult As DataRow In l_DT.Rows
                    If Me.CanAccessCase(CIntFromObj(rowFromResult("CaseID")), noAccessDetail) Then
                        allowedViewTable.ImportRow(rowFromResult)
                    End If
                Next
                l_DT = allowedViewTable

                allowedViewTable.Dispose()

            End If

            decAmount = 0
            ' For the PostTransactionsInList program control, PaymentAmount is summed over the
            ' rows that passed filtering, so rows of 25.00 and 10.50 pass 35.50 to
            ' SetToolVisibilityForQueryProgramControl. Other lists pass 0.
            If l_DT IsNot Nothing AndAlso String.Compare(currentRunQuery.ProgramControl, "PostTransactionsInList", True) = 0 _
            AndAlso l_DT.Columns.Contains("PaymentAmount") Then
                For Each tmpRow As DataRow In l_DT.Rows
                    decAmount += CDecFromObj(tmpRow("PaymentAmount"))
                Next
            End If
            mnuRemoveFromTCATS2.Visible = False

            lblTCATSFlags2.Visible = False
            SetToolVisibilityForQueryProgramControl(currentRunQuery.ProgramControl, decAmount)
            UpdateListActionTools(currentRunQuery)

            ' _dt and _query are updated before the Nothing check, so after a cancelled search or
            ' an empty result _dt holds Nothing while the toolbar state still reflects the query.
            _dt = l_DT 'set this to the datatable results available in this form to reference if needed for later
            'assign copy of running query to module level item
            currentRunQuery.CopyTo(_query, Nothing)
            If l_DT Is Nothing Then
                'no records returned.  Exit
                Exit Sub
            End If
            ' Filtering is enabled only after binding, because before then the column headers are
            ' empty. This is why the filter XML saved at the start is reapplied in Finally and not
            ' here.
            BindSource(l_DT, currentRunQuery)
            SetFiltering(True)
            SearchGridControl.fg = Me.fgList

            btnDetails.Visible = l_DT.Columns.Contains("CaseID") AndAlso l_DT.Rows.Count > 0
            ' Field values are cleared once the table is built; the caption in BindSource has
            ' already read them.
            currentRunQuery.ClearQueryFieldValues(False) 'clear any field values that may have been used in running the query

            ' Editing the source table needs both the UpdateTableName and UpdateTableID columns in
            ' the grid.
            btnEditSourceTable.Visible = fgList.Cols.Contains("UpdateTableName") AndAlso _
              fgList.Cols.Contains("UpdateTableID")

            pnlListGrid.BringToFront()
            ' Only the WarrantsMaster list shows the execute-status and date-range controls. Every
            ' other list hides them, so they do not carry over from an earlier warrant list.
            If String.Compare(currentRunQuery.QueryKey, "WarrantsMaster", True) = 0 Then
                SetItemsForWarrantsMasterList()
            Else
                cboExecuteStatus.Visible = False
                btnFromDate.Visible = False
                btnToDate.Visible = False
                lblExecuteStatus.Visible = False
                lblFrom.Visible = False
                lblTo.Visible = False
            End If


        Catch ex As Exception
            ShowError(ex, "")
        Finally
            Application.UseWaitCursor = False
            fgList.FilterDefinition = c1_filterXML
        End Try
    End Sub

    ''' <summary>
    ''' Fills the execute-status combo and the date buttons only during initial loading, so later
    ''' warrant list runs keep the user's choices and only show the controls again. Index 0 is the
    ''' added "ALL" entry, followed by the descriptions of active ExecuteStatus lookups in lookup
    ''' order.
    ''' </summary>
    Private Sub SetItemsForWarrantsMasterList()
        Dim warrListItems As cLookups
        Dim warrListItem As cLookup

        If _isInitialLoading Then
            warrListItems = Globals.Lookups.GetLookups("ExecuteStatus", "", "")
            cboExecuteStatus.Items.Add("ALL")

            For Each warrListItem In warrListItems
                If warrListItem.Active Then
                    cboExecuteStatus.Items.Add(warrListItem.Description)
                End If
            Next
            cboExecuteStatus.SelectedIndex = 0
            ' The dates are written as month/day/year text on the buttons.
            btnFromDate.Text = _warrantListFromDate.ToString("MM/dd/yyyy")
            btnToDate.Text = _warrantListToDate.ToString("MM/dd/yyyy")
        End If

        btnFromDate.Visible = True
        btnToDate.Visible = True
        cboExecuteStatus.Visible = True
        lblExecuteStatus.Visible = True
        lblFrom.Visible = True
        lblTo.Visible = True
    End Sub

    ''' <summary>
    ''' Returns the dictionary DoSearch fills, keyed by the CaseID string, itself rather than a
    ''' copy, so callers see later additions.
    ''' </summary>
    Public ReadOnly Property CurrentListCases() As ListDictionary
        Get
            Return mCurrentListCases
        End Get
    End Property

    Public Property CurrentWarrantStatusID() As Integer
        Get
            Return _currWarrantStatusID
        End Get
        Set(ByVal Value As Integer)
            _currWarrantStatusID = Value
        End Set
    End Property

    ''' <summary>
    ''' Shows the CaseList queries grouped by QueryGroup and returns the chosen item. It returns
    ''' Nothing on cancel or on error. The wait cursor is switched off so the dialog can be used,
    ''' and it is switched back on only when a selection is made. Both the query subset and the
    ''' dialog are disposed by the Using blocks.
    ''' </summary>
    Private Shared Function ShowListTree() As FENRIZABaseClassItem
        Dim selectedItem As FENRIZABaseClassItem = Nothing

        Try
            Using pcQueries As cQueries = Globals.Queries.GetByQueryType("CaseList")

                Using dlgTree As New frmTreeViewSelect(pcQueries, "QueryGroup", "Description")
                    dlgTree.Text = "List Selection"
                    Application.UseWaitCursor = False

                    If dlgTree.ShowDialog() = DialogResult.OK Then
                        Application.UseWaitCursor = True

                        'a selection was made.  send the query id for retrieval
                        selectedItem = dlgTree.Selection
                    End If
                End Using
            End Using
        Catch ex As Exception
            ShowError(ex, "")
        End Try

        Return selectedItem
    End Function

    'returns a datatable containing the query results
    Private Function DoSearch(ByVal pcQuery As cQuery) As DataTable
        Dim l_DT As DataTable

        Try
            l_DT = Nothing

            If String.Compare(pcQuery.QueryKey, "customcaselist", True) = 0 Then
                _isCustom = True
                Dim queryString As String = String.Empty
                'build the list of selected records to replace the @CaseIDs parm
                queryString = pcQuery.QueryText.ToUpper.Replace("@CASEIDS", GetCustomListOfCaseIDs())
                Using COM As DbCommand = Globals.Database.GetCommand(queryString)
                    l_DT = Globals.Database.ExecuteDataSet(COM).Tables(0)
                End Using
                btnList.Visible = False
                btnAddCaseToList.Visible = True
                btnAddCaseToList.Visible = True
                btnRemoveCase.Visible = True
                btnRemoveCase2.Visible = True
            Else
                btnList.Visible = True
                If String.Equals(pcQuery.ProgramControl, "PostTransactionsInList", StringComparison.CurrentCultureIgnoreCase) Then
                    btnAddCaseToList.Visible = True
                    btnAddCaseToList.Visible = True
                    btnRemoveCase.Visible = True
                    btnRemoveCase2.Visible = True
                Else
                    btnAddCaseToList.Visible = False
                    btnAddCaseToList.Visible = False
                    btnRemoveCase.Visible = False
                    btnRemoveCase2.Visible = False
                End If
                ' The dialog is shown only when the query needs input and some of its field values
                ' are still unset. On Cancel, l_DT stays Nothing and _listCancelled is set.
                If pcQuery.RequireUserInput AndAlso pcQuery.NumberFieldValuesNotSet > 0 Then
                    Using dlgSearch As frmSearch = New frmSearch(pcQuery.QueryID, False, True)
                        If dlgSearch.ShowDialog() = DialogResult.OK Then
                            _QueryValues = pcQuery.QueryFieldValues()
                            l_DT = dlgSearch.SearchResult.Tables(0)
                        Else
                            'no records to list
                            _listCancelled = True
                        End If
                    End Using
                Else
                    l_DT = pcQuery.RunQuery(Nothing, Nothing).Tables(0)
                End If
            End If

            If l_DT Is Nothing Then
                Return l_DT
            End If

            ' Results without a CaseID column are returned untouched, so they skip case
            ' registration and the later access filtering in DisplayLists.
            If Not l_DT.Columns.Contains("CaseID") Then
                Return l_DT
            End If

            If l_DT Is Nothing = False Then
                Dim removeRow As New List(Of Integer)
                Dim pCase As cCase = Nothing
                Dim i As Integer = 0
                For Each l_DR As DataRow In l_DT.Rows
                    Dim lCaseID As Integer = CIntFromObj(l_DR("CaseID"))
                    pCase = Nothing

                    ' A case already referenced globally is reused rather than opened again. The
                    ' ChildChanged handler is removed from each accessible case before it is
                    ' stored.
                    If Globals.CaseIsReferenced(lCaseID) Then
                        pCase = Globals.GetGlobalCase(lCaseID)
                    Else
                        pCase = Globals.OpenGlobalCase(lCaseID)
                    End If
                    Dim noAccessDetail As String = String.Empty
                    If pCase IsNot Nothing AndAlso Not CheckForNoCaseAccess(pCase) AndAlso Me.CanAccessCase(pCase.CaseID, noAccessDetail) Then 'not null
                        'convert setting to "pcase" opposed to gbl cases within property once de-registered from listener channel due to type conversion issues
                        RemoveHandler pCase.ChildChanged, AddressOf HandleChildChanged
                        ' A case appearing in several rows is added to the dictionary only once,
                        ' under its CaseID string.
                        If Not mCurrentListCases.Contains(pCase.CaseID.ToString) Then
                            mCurrentListCases.Add(pCase.CaseID.ToString, pCase)
                        End If
                    Else
                        ' Only rows whose case was opened but failed an access check are marked.
                        ' Rows whose case could not be opened stay in the table.
                        If pCase IsNot Nothing Then removeRow.Add(i)
                    End If
                    i += 1
                Next

                ' Removal runs from the last index down, so earlier removals do not shift the
                ' indexes still to be checked. For example, with marks at rows 1 and 3, row 3 goes
                ' first and row 1 is still at index 1.
                For i = l_DT.Rows.Count - 1 To 0 Step -1
                    If removeRow.Contains(i) Then l_DT.Rows.RemoveAt(i)
                Next
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try

        'if the results are custom we need to sort them by caseid and put them back in the same
        'order they were added.  This sort is to prioritize the order they were originally selected
        If _isCustom Then
            l_DT = SortCustomList(l_DT)
        End If


        Return l_DT
    End Function

    ''' <summary>
    ''' Rebuilds the result in the order of _selectedCaseIds. A Sort column holds each case's
    ''' position in that list, and the default view sorts on it. Only the first row matching each
    ''' selected ID is kept, and rows whose CaseID is not in the list are dropped. For example,
    ''' selected IDs 40, 7 with result rows 7, 40 give rows 40 (Sort 0) and 7 (Sort 1).
    ''' </summary>
    Private Function SortCustomList(result As DataTable) As DataTable
        Dim tempTable As DataTable
        Dim caseId As Integer

        ' Copy followed by Rows.Clear keeps the columns with no rows before the Sort column is
        ' added.
        tempTable = result.Copy
        tempTable.Rows.Clear()
        tempTable.Columns.Add("Sort", GetType(Integer))

        For i As Integer = 0 To _selectedCaseIds.Count - 1

            caseId = _selectedCaseIds.Item(i)
            For Each l_DR As DataRow In result.Rows
                If Convert.ToInt32(l_DR("CaseID")) = caseId Then
                    tempTable.ImportRow(l_DR)
                    tempTable.Rows(tempTable.Rows.Count - 1).Item("Sort") = i
                    Exit For
                End If
            Next
        Next

        tempTable.DefaultView.Sort = "Sort"

        Return tempTable
    End Function

    ''' <summary>
    ''' Writes running numbers into column 0, starting at grid row 1. With one fixed header row, the
    ''' first data row gets 1. Nothing is written when the grid is being disposed or has no data
    ''' rows.
    ''' </summary>
    Private Sub SetRowNumbering()
        If Not FgList.IsDisposed AndAlso Not FgList.Disposing AndAlso _
            FgList.Rows.Count > FgList.Rows.Fixed Then

            For i As Integer = 1 To FgList.Rows.Count - 1
                FgList.Rows(i).Item(0) = i
            Next
        End If
    End Sub

    ''' <summary>
    ''' Grid-level filtering is always turned on. The argument only decides whether each column
    ''' filters by value or not at all.
    ''' </summary>
    Private Sub SetFiltering(Optional ByVal allow As Boolean = True)
        Dim col As C1.Win.C1FlexGrid.Column

        fgList.AllowFiltering = True
        For Each col In fgList.Cols
            If allow Then
                col.AllowFiltering = AllowFiltering.ByValue
            Else
                col.AllowFiltering = AllowFiltering.None
            End If

        Next

    End Sub

    ''' <summary>
    ''' Binds the table to the list's binding source and switches the form into list mode.
    ''' _LoadingList stays True while the grid is populated and is reset in Finally even after an
    ''' error.
    ''' </summary>
    Public Sub BindSource(ByVal pDT As DataTable, ByVal pcQuery As cQuery)
        Dim sb As StringBuilder
        Dim bFirst As Boolean
        Dim Col As C1.Win.C1FlexGrid.Column

        Try
            _LoadingList = True
            bsList.DataSource = pDT

            SetRowNumbering()

            ViewMode = eViewMode.List
            utcCase.Visible = False
            utcCase.SendToBack()
            pnlListGrid.Visible = True
            pnlListGrid.BringToFront()
            sb = New StringBuilder
            If _isCustom = False Then
                sb.Append("Selected List: ")
                sb.Append(pcQuery.Description)
                sb.Append(":  ")
                bFirst = True
                ' The caption lists each query field as name = value and skips subreport fields.
                ' The bFirst flag puts commas between the fields only. Datetime fields show a
                ' short date, so a list with CourtID 5 reads "Selected List: <description>:
                ' CourtID = 5".
                For Each pcField As cQueryField In pcQuery.QueryFields
                    With pcField
                        If String.Compare(.FieldName, "subreport", True) <> 0 Then
                            If Not bFirst Then sb.Append(", ")
                            sb.Append(.FieldName & " = " & IIf(String.Compare(.FieldType, "datetime", True) <> 0, _
                                                                       StringFromObject(.FieldValue), CDateFromObj(.FieldValue).ToShortDateString).ToString)
                            bFirst = False
                        End If
                    End With
                Next
            Else
                sb.Append("Custom List From Case Search")
            End If
            pcQuery.ClearQueryFieldValues(False)
            lblListName.Text = sb.ToString

            If fgList.Rows.Count > fgList.Rows.Fixed Then
                fgList.Row = fgList.Rows.Fixed
            End If

            ' These columns are needed by other actions, such as case lookup, source-table editing
            ' and custom ordering, but are hidden from view.
            If fgList.Cols.Contains("CaseID") Then
                fgList.Cols("CaseID").Visible = False
            End If

            If fgList.Cols.Contains("UpdateTableName") Then
                fgList.Cols("UpdateTableName").Visible = False
            End If

            If fgList.Cols.Contains("UpdateFieldName") Then
                fgList.Cols("UpdateFieldName").Visible = False
            End If
            If fgList.Cols.Contains("UpdateTableID") Then
                fgList.Cols("UpdateTableID").Visible = False
            End If

            If fgList.Cols.Contains("Sort") Then
                fgList.Cols("Sort").Visible = False
            End If

            If fgList.Cols.Contains("ErrorLocation") Then
                fgList.Cols("ErrorLocation").Visible = False
            End If

            If fgList.Cols.Contains("AmountOutstanding") Then
                fgList.Cols("AmountOutstanding").Format = "0.00"
            End If

            If fgList.Cols.Contains("ExportFileName") Then
                fgList.Cols("ExportFileName").Visible = False
            End If

            If pcQuery.ProgramControl.ToLower = "citationedit" AndAlso Not _doRefresh Then
                CitationVerification.BringToFront()
            End If

            ' A CaseDocketID column turns on the image viewer panel. Without it the splitter is
            ' hidden and collapsed to 0.
            If fgList.Cols.Contains("CaseDocketID") Then
                ShowImageViewer = True
                splImageControl.Visible = True
                pnlHolder.Visible = True
                fgList.Cols("CaseDocketID").Visible = False
            Else
                ShowImageViewer = False
                splImageControl.Visible = False
                pnlHolder.Visible = False
                splImageControl.SplitPosition = 0
            End If

            For Each col In fgList.Cols
                Dim tmpCaption As String
                Dim reg As String
                tmpCaption = col.Caption
                ' The pattern matches captions of the form table.column made only of letters, such
                ' as "tblCase.Status". Such a column becomes "Case Status", because the
                ' case-sensitive Replace removes only a lowercase "tbl", and it is hidden.
                reg = "^(?<TableNameSuffix>[a-zA-Z]+)\.(?<Column>[a-zA-Z]+)"

                ' The task Complete column is tested first, so it becomes editable and is not
                ' hidden by the table.column rule.
                If col.Name.ToLower.Equals("tblcasetask.complete") Then

                    'Added the following line to allow the checkboxes in Tasklists to be checked without being set as the current row in grid clicks
                    fgList.AllowEditing = True
                    col.Caption = "Complete"
                    col.AllowEditing = True
                ElseIf Regex.IsMatch(tmpCaption, reg) Then
                    col.Caption = tmpCaption.Replace("tbl", "").Replace(".", " ")
                    col.Visible = False
                End If

            Next


            fgList.Focus()
            utbMainToolbar.Visible = False
            pnl_utbMainToolbar.Visible = False

            _LoadingList = False
            ' The row is cleared and set again after _LoadingList is reset, so moving to the first
            ' data row counts as a real change and is no longer treated as part of loading.
            If fgList.Rows.Count > fgList.Rows.Fixed Then
                fgList.Row = -1
                fgList.Row = fgList.Rows.Fixed
            End If

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            _LoadingList = False
        End Try
    End Sub

    ''' <summary>
    ''' Toggles between the list grid and the case detail tabs. Nothing happens when the grid holds
    ''' exactly one row, which is only its fixed header. In SingleCase open mode, only the print
    ''' menu is updated.
    ''' </summary>
    Private Sub SwitchView(Optional ByVal pLocationCode As String = "")
        If fgList.Rows.Count <> 1 Then
            ' With OpenMode SingleCase, only the print menu is updated and the view does not switch.
            If OpenMode = eOpenMode.SingleCase Then
                HandleToMainForm.UpdatePrintMenu(eViewMode.Detail, eOpenMode.SingleCase)
                Exit Sub
            End If

            Try
                Select Case ViewMode
                    Case eViewMode.Detail

                        ' Leaving the detail view saves a loaded case and clears its active-user
                        ' mark before the list is shown. A new case with CaseID 0 is not saved.
                        If Not (_case Is Nothing) AndAlso _case.CaseID > 0 Then
                            _case.Save()

                            _case.ClearUserActiveCase()
                        End If
                        utbMainToolbar.Visible = False
                        pnl_utbMainToolbar.Visible = False
                        utcCase.SendToBack()
                        pnlListGrid.BringToFront()
                        If ShowImageViewer Then
                            If flyoutForm Is Nothing Then
                                splImageControl.Visible = True
                                pnlHolder.Visible = True

                            End If
                        Else
                            splImageControl.Visible = False
                            pnlHolder.Visible = False
                            splImageControl.SplitPosition = 0
                        End If
                        ViewMode = eViewMode.List
                        fgList.Focus()
                        CurrentCaseSelection = New List(Of cCase)
                        pnl_bnList2.Visible = True
                        pnlGridSearch.Visible = True

                        splGrids.Visible = True

                    Case eViewMode.List


                        If ShowImageViewer Then
                            pnlHolder.Visible = False
                            splImageControl.Visible = False
                            splImageControl.SplitPosition = 0
                        Else
                            pnlHolder.Visible = False
                            splImageControl.Visible = False
                            splImageControl.SplitPosition = 0
                        End If

                        ' Entering detail creates a case when none is loaded and otherwise reloads
                        ' the current one from the database. It then marks the case as active for
                        ' the user.
                        If _case Is Nothing Then
                            _case = New cCase(Database, Globals)
                        Else
                            _case.Load(_case.CaseID)
                        End If

                        _case.AddUserActiveCase()

                        utbMainToolbar.Visible = True
                        pnl_utbMainToolbar.Visible = True

                        If utcCase.SelectedTab Is Nothing Then
                            utcCase.SelectedTab = utcCase.Tabs(0)
                        End If

                        ' Painting and layout of the selected tab are frozen while the case loads.
                        ' Finally always unfreezes and resumes layout, including when
                        ' LoadCaseFrombsList cancels the display and the sub exits early.
                        If Not utcCase.SelectedTab Is Nothing Then
                            FreezePainting(utcCase.SelectedTab.TabPage, True)
                            utcCase.SelectedTab.TabPage.SuspendLayout()
                        End If

                        LoadCaseFrombsList(pLocationCode)
                        If _cancelDisplay = True Then
                            Exit Sub
                        End If

                        pnlListGrid.SendToBack()
                        utcCase.BringToFront()
                        If Not utcCase.SelectedTab Is Nothing Then
                            FreezePainting(utcCase.SelectedTab.TabPage, False)
                        End If
                        ViewMode = eViewMode.Detail
                        ' Focus moves to the tab's first control only when no location code was
                        ' passed; a location code leaves focus to the case loader.
                        If Not utcCase.SelectedTab Is Nothing AndAlso
                              utcCase.SelectedTab.TabPage.Controls.Count > 0 AndAlso pLocationCode.Length = 0 Then
                            utcCase.SelectedTab.TabPage.Controls.Item(0).Focus()
                        End If
                        pnl_bnList2.Visible = True
                        pnlGridSearch.Visible = False


                        splGrids.Visible = False
                End Select

                HandleToMainForm.UpdatePrintMenu(ViewMode, OpenMode)
            Catch ex As Exception
                ShowError(ex, "")
            Finally
                If Not utcCase.SelectedTab Is Nothing Then
                    FreezePainting(utcCase.SelectedTab.TabPage, False)
                    utcCase.SelectedTab.TabPage.ResumeLayout()
                End If
                ' _cancelDisplay is reset on every path through Finally, so one cancelled load
                ' does not block the next switch.
                _cancelDisplay = False
            End Try
        End If
    End Sub

End Class
