' Builds and configures the court docket list grid on the case information form. CreateCourtDocket
' picks a query from the selected event's type, falling back to the "CourtDocket_System" key, and
' fills in court type and event IDs. It loads the result into the binding source, restores the
' user's filter and column order, and opens and registers each listed case with
' CourtDocketManager. It then applies editable combo styles. The routing and final plea columns
' are found by name or by mapped field name, and the final plea combo list can later be narrowed
' per court type. _LoadingList stays true during the rebuild and is cleared again in Finally.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.CourtDataLayer
Imports System.Text
Imports FENRIZA.SharedRemoting
Imports FENRIZA.FENRIZALib
Imports C1.Win.C1FlexGrid
Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Makes the routing column an editable dropdown. The first column whose own name or
    ''' CourtDocketManager mapped field name equals "routing", ignoring case, is used. If there is
    ''' none, the grid is left unchanged.
    ''' </summary>
    Private Sub InitializeRoutingStyle()
        Dim found As Boolean = False
        Dim actualColName As String = String.Empty
        For Each c As Column In fgList.Cols
            If String.Compare(c.Name.ToLower(), "routing", True) = 0 OrElse String.Compare(CourtDocketManager.MappedFieldName(c.Name), "routing", True) = 0 Then
                found = True
                actualColName = c.Name
                Exit For
            End If
        Next
        If found Then
            Dim routingStyle As CellStyle = Nothing
            ' Grid styles outlive a rebind, so the style is built only on the first call and
            ' reused afterwards. Its combo list is therefore not rebuilt from the lookups on later
            ' dockets.
            If Not fgList.Styles.Contains("RoutingStyle") Then
                Dim comboBuilder As New System.Text.StringBuilder
                ' The list starts with a single-space item, and each active "CaseEventRouting"
                ' lookup is then appended after a pipe, ordered by DisplayOrder then Description.
                ' For example, "Clerk" with order 1 and "Judge" with order 2 give " |Clerk|Judge".
                comboBuilder.Append(" ")
                For Each look As cLookup In (From x As cLookup In Globals.Lookups Where x.LookupGroup = "CaseEventRouting" And x.Active Order By x.DisplayOrder, x.Description).ToList()
                    comboBuilder.AppendFormat("|{0}", look.Description)
                Next
                ' The new style is based on the grid's "Normal" style, so it keeps the normal look
                ' and only adds the string type and combo list.
                routingStyle = fgList.Styles.Add("RoutingStyle", "Normal")
                routingStyle.DataType = GetType(String)
                routingStyle.ComboList = comboBuilder.ToString
            Else
                routingStyle = fgList.Styles("RoutingStyle")
            End If
            fgList.Cols(actualColName).AllowEditing = True
            fgList.Cols(actualColName).Style = routingStyle
        End If
    End Sub
#Region "CourtFinalPleaStyle"

    ''' <summary>
    ''' Final plea editing needs both a court final plea column and a case charge ID column, each
    ''' matched by name or mapped field name. The loop exits once both have been seen. The column
    ''' names are kept in fields for later use, and CourtFinalPleaEditEnabled records whether the
    ''' pair was found.
    ''' </summary>
    Public Sub InitializeCourtFinalPleaStyle()
        Dim foundCourtFinalPlea As Boolean = False
        Dim foundCaseChargeID As Boolean = False

        For Each c As Column In fgList.Cols
            If String.Compare(c.Name.ToLower(), "courtfinalplea", True) = 0 OrElse String.Compare(CourtDocketManager.MappedFieldName(c.Name), "courtfinalplea", True) = 0 Then
                foundCourtFinalPlea = True
                CourtFinalPleaColumnName = c.Name
                If foundCaseChargeID Then Exit For
            End If
            If String.Compare(c.Name.ToLower(), "casechargeid", True) = 0 OrElse String.Compare(CourtDocketManager.MappedFieldName(c.Name), "casechargeid", True) = 0 Then
                foundCaseChargeID = True
                CaseChargeIDColumnNameForFinalPlea = c.Name
                If foundCourtFinalPlea Then Exit For
            End If
        Next

        ' If either column is missing, the flag is cleared. SetComboListForCourtFinalPleaStyle
        ' then does nothing, and the column keeps its default style.
        If foundCourtFinalPlea AndAlso foundCaseChargeID Then
            CourtFinalPleaEditEnabled = True
            Dim courtFinalPleaStyle As CellStyle = Nothing
            If Not fgList.Styles.Contains("CourtFinalPleaStyle") Then
                Dim comboBuilder As New System.Text.StringBuilder
                comboBuilder.Append(" ")
                For Each look As cLookup In (From x As cLookup In Globals.Lookups Where x.LookupGroup = "CourtFinalPlea" And x.Active Order By x.DisplayOrder, x.Description).ToList()
                    comboBuilder.AppendFormat("|{0}", look.Description)
                Next
                courtFinalPleaStyle = fgList.Styles.Add("CourtFinalPleaStyle", "Normal")
                courtFinalPleaStyle.DataType = GetType(String)
                courtFinalPleaStyle.ComboList = comboBuilder.ToString
            Else
                courtFinalPleaStyle = fgList.Styles("CourtFinalPleaStyle")
            End If
            fgList.Cols(CourtFinalPleaColumnName).AllowEditing = True
            fgList.Cols(CourtFinalPleaColumnName).Style = courtFinalPleaStyle
        Else
            CourtFinalPleaEditEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Replaces the final plea combo list with the active lookups of the "CourtFinalPlea" group for
    ''' the given court type code, in the same DisplayOrder and Description order with a leading
    ''' space item. The style belongs to the whole column, so the new list applies to every cell
    ''' that uses it until it is changed again.
    ''' </summary>
    Private Sub SetComboListForCourtFinalPleaStyle(courtTypeCode As String, rowindex As Integer)
        If CourtFinalPleaEditEnabled Then
            Dim courtLookupGroup = Globals.GetCourtTypeLookupGroupLookups("CourtFinalPlea", courtTypeCode)
            Dim courtFinalPleaStyle As CellStyle = fgList.Styles("CourtFinalPleaStyle")
            ' This check skips the update when the named style cannot be obtained from the grid.
            If courtFinalPleaStyle IsNot Nothing Then
                Dim comboBuilder As New System.Text.StringBuilder
                comboBuilder.Append(" ")
                For Each look As cLookup In (From x As cLookup In courtLookupGroup Where x.Active Order By x.DisplayOrder, x.Description).ToList()
                    comboBuilder.AppendFormat("|{0}", look.Description)
                Next
                courtFinalPleaStyle.ComboList = comboBuilder.ToString
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Saves each grid column's name and current index, but only when a dataset was already loaded.
    ''' On the first load it returns Nothing, so the reorder step after binding does nothing.
    ''' </summary>
    Private Function GetCourtDocketColumnOrderDictionary() As Dictionary(Of String, Integer)
        Dim retDict As Dictionary(Of String, Integer) = Nothing
        If CourtDocketManager.CurrentDataSet IsNot Nothing Then
            retDict = New Dictionary(Of String, Integer)
            For Each c As Column In fgList.Cols
                retDict.Add(c.Name, c.Index)
            Next
        End If
        Return retDict
    End Function

    ''' <summary>
    ''' Puts columns back at their saved indexes after a rebind has rebuilt them. Entries are
    ''' applied in dictionary order, and columns the new query lacks are skipped. For example, with
    ''' {Name:1, Date:2} saved and the new grid holding Date at 1 and Name at 2, moving Name to 1
    ''' pushes Date to 2, so Date needs no move.
    ''' </summary>
    Private Sub ReorderCourtDocketColumnsByDictionary(columnOrderDictionary As Dictionary(Of String, Integer))
        If columnOrderDictionary IsNot Nothing AndAlso columnOrderDictionary.Count > 0 Then
            For Each kvp In columnOrderDictionary
                If fgList.Cols.Contains(kvp.Key) Then
                    Dim col As Column = fgList.Cols(kvp.Key)
                    If col.Index <> kvp.Value Then
                        fgList.Cols.MoveRange(col.Index, 1, kvp.Value)
                    End If
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole docket list for the events currently held by CourtDocketManager. The
    ''' order matters: it snapshots the layout, chooses and runs the query, rebinds the grid,
    ''' restores the layout, registers the cases, then applies the column styles.
    ''' </summary>
    Private Sub CreateCourtDocket()
        Try
            _LoadingList = True

            ' The column order and filter are taken before the data source is cleared, because
            ' clearing and rebinding regenerates the columns and drops the filter definition.
            Dim columnOrderDictionary As Dictionary(Of String, Integer) = GetCourtDocketColumnOrderDictionary()
            c1_filterXML = fgList.FilterDefinition
            bsList.DataSource = Nothing

            _currentCourtTypeComboCourtTypeID = 0
            CloseCurrentListCases()
            ' The clerk buttons are usable only when an event is selected and the form is not
            ' read-only.
            btnPrimaryClerk.Enabled = CourtDocketManager.SelectedEvent IsNot Nothing AndAlso Me.ReadOnly = False
            btnSecondaryClerk.Enabled = CourtDocketManager.SelectedEvent IsNot Nothing AndAlso Me.ReadOnly = False

            If CourtDocketManager.SelectedEvent IsNot Nothing Then
                lblJudgeName.Text = String.Format("  Judge: {0}", CourtDocketManager.SelectedEvent.JudgeName)
                btnJudge.Text = String.Format("  Judge: {0}", CourtDocketManager.SelectedEvent.JudgeName)
                lblEventDate.Text = String.Format("Date: {0} {1}", CourtDocketManager.SelectedEvent.StartDateTime.ToShortDateString(), CourtDocketManager.SelectedEvent.StartDateTime.ToShortTimeString())
                lblEventType.Text = String.Format("Event Type: {0}", CourtDocketManager.SelectedEvent.EventType.EventTypeCode)
                btnPrimaryClerk.Text = CourtDocketManager.SelectedEvent.PrimaryClerkDisplayName
                btnSecondaryClerk.Text = CourtDocketManager.SelectedEvent.SecondaryClerkDisplayName
            End If
            SetOtherActiveProcessCases(Nothing)

            btnPleaForm.Enabled = True
            btnIndigentStatusForm.Enabled = True

            Dim listCount As Integer = 0
            Dim q As cQuery = Nothing
            Dim queryKey As String = String.Empty
            Dim queryText As String = String.Empty
            Dim sb As StringBuilder

            ' A non-empty CourtDocketListKey on the selected event's type chooses the query.
            ' Otherwise, or when no event or event type is present, the system docket query is
            ' used.
            If CourtDocketManager.SelectedEvent IsNot Nothing AndAlso CourtDocketManager.SelectedEvent.EventType IsNot Nothing AndAlso CourtDocketManager.SelectedEvent.EventType.CourtDocketListKey.Length > 0 Then
                queryKey = CourtDocketManager.SelectedEvent.EventType.CourtDocketListKey
            Else
                queryKey = "CourtDocket_System"
            End If
            q = Globals.Queries.GetQueryByKey(queryKey)
            ' If a custom key is not found, the user is told and the system key is tried once. If
            ' the system key itself was missing, no second lookup is made.
            If q Is Nothing Then
                sb = New StringBuilder
                If queryKey <> "CourtDocket_System" Then
                    sb.AppendFormat("Could not find the query with key = {0}.{1}", queryKey, ControlChars.Lf)
                    sb.AppendLine("The default CourtDocket Query will be used instead.")
                    MessageBox.Show(sb.ToString(), "Query Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    queryKey = "CourtDocket_System"
                    q = Globals.Queries.GetQueryByKey(queryKey)
                End If
            End If
            ' Exit Sub inside Try still runs Finally, so _LoadingList is reset even when no query
            ' is available.
            If q Is Nothing Then
                MessageBox.Show("The default Court Docket Query (CourtDocket_System) is not present in the database.", "Cannot Load Court Docket", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            CourtDocketManager.CourtDocketQuery = q
            ' Every list-action button is hidden before UpdateListActionTools runs with the chosen
            ' query, so none stays visible from a previous docket unless that call shows it again.
            SetVisibiltyInListActions("btnD6CasesInList", False)
            SetVisibiltyInListActions("btnD6CasesInList2", False)
            SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
            SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
            SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
            SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
            SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
            SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
            SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
            SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
            SetVisibiltyInListActions("btnCreatePaymentPlan", False)
            SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
            SetVisibiltyInListActions("btnSendAllToCollections", False)
            SetVisibiltyInListActions("btnSendAllToCollections2", False)
            SetVisibiltyInListActions("btnPostTransactionsInList", False)
            SetVisibiltyInListActions("btnPostTransactionsInList2", False)
            SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
            SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)

            SetVisibiltyInListActions("btnOpenTransaction", False)
            SetVisibiltyInListActions("btnOpenTransaction2", False)
            SetVisibiltyInListActions("btnReapplyToCase", False)
            SetVisibiltyInListActions("btnReapplyToCase2", False)
            SetVisibiltyInListActions("ImportPaymentAmount", False)
            SetVisibiltyInListActions("btnCompleteVORRequests", False)
            SetVisibiltyInListActions("btnCompleteVORRequests2", False)

            UpdateListActionTools(q)
            queryText = q.QueryText
            ' The placeholders are replaced as plain text with comma-delimited ID lists. For
            ' example, "EventID IN (@EventIDs)" for events 12 and 15 becomes "EventID IN (12,15)".
            queryText = queryText.Replace("@CourtTypeIDs", CourtGlobal.Globals.CourtTypes.GetCommaDelimitedListOfAccesibleCourtTypeIDs)
            queryText = queryText.Replace("@EventIDs", CourtDocketManager.GetCommaDelimitedListOfEventIDs)

            ' Only the first table of the returned dataset is counted and bound.
            CourtDocketManager.CurrentDataSet = DataBaseShared.GetDataSet(queryText, False)
            btnEditPresentTimes.Visible = CourtDocketManager.ShowEditTimesButton
            listCount = CourtDocketManager.CurrentDataSet.Tables(0).Rows.Count
            bsList.DataSource = CourtDocketManager.CurrentDataSet.Tables(0)
            ' The saved filter is reapplied after the new binding, then row numbers, filtering and
            ' the saved column order are restored.
            fgList.FilterDefinition = c1_filterXML
            SetRowNumbering()
            SetFiltering(True)
            ReorderCourtDocketColumnsByDictionary(columnOrderDictionary)


            SearchGridControl.fg = fgList

            fgList.AllowEditing = True
            ' CaseID and EventID are hidden without a Contains check, so the query result must
            ' include both. The other ID columns are hidden only when present.
            fgList.Cols("CaseID").Visible = False
            If fgList.Cols.Contains("CaseEventID") Then
                fgList.Cols("CaseEventID").Visible = False
            End If
            If fgList.Cols.Contains("EFileID") Then
                fgList.Cols("EfileID").Visible = False
            End If
            If fgList.Cols.Contains("CaseChargeID") Then
                fgList.Cols("CaseChargeID").Visible = False
            End If

            fgList.Cols("EventID").Visible = False
            fgList.ExtendLastCol = True

            If fgList.Cols.Contains("Remark") Then
                fgList.Cols("Remark").Visible = True
                fgList.Cols("Remark").AllowEditing = True
                ' The "|..." combo list makes the Remark cell text-editable and gives it an
                ' ellipsis button.
                fgList.Cols("Remark").ComboList = "|..."
            End If

            q = Nothing
            Dim c As cCase = Nothing
            Dim currentCaseEventID As Integer = 0
            Dim ce As cCaseEvent = Nothing

            ' For each row, the case is opened by CaseID and its case event is looked up; event ID
            ' 0 is used when the query has no CaseEventID column. The event, the case event when
            ' found, and the case are then registered with CourtDocketManager.
            For Each rw As DataRow In CType(bsList.DataSource, DataTable).Rows

                c = Globals.OpenGlobalCase(Convert.ToInt32(rw("CaseID")))
                currentCaseEventID = If(rw.Table.Columns.Contains("CaseEventID"), CIntFromObj(rw("CaseEventID")), 0)
                ce = c.CaseEvents.GetByCaseEventID(currentCaseEventID)
                CourtDocketManager.AddEvent(CIntFromObj(rw("EventID")), Database, Globals)
                If ce IsNot Nothing Then CourtDocketManager.AddCaseEevent(ce)
                CourtDocketManager.AddCase(c)
                ' mCurrentListCases is keyed by the CaseID string, so a case appearing on several
                ' rows is added and wired up only once. Removing each handler before adding it
                ' prevents double subscriptions.
                If Not mCurrentListCases.Contains(c.CaseID.ToString) Then
                    Me.mCurrentListCases.Add(c.CaseID.ToString, c)
                    RemoveHandler c.ChildChanged, AddressOf HandleChildChanged
                    AddHandler c.ChildChanged, AddressOf HandleChildChanged
                    RemoveHandler c.CaseEvents.NewChildSaved, AddressOf HandleNewChildSaved
                    AddHandler c.CaseEvents.NewChildSaved, AddressOf HandleNewChildSaved
                End If
                ' Builds a summary of "count - description" pairs, separated by commas, from each
                ' charge's final plea code found in the "CourtFinalPlea" lookups. For example,
                ' charges 1 and 2 with two known plea codes give "1 - <description>, 2 -
                ' <description>". An exception on one charge skips only that charge, and the row
                ' is written only if at least one pair was built.
                If fgList.Cols.Contains("Plea") Then
                    Dim sbPleas As New System.Text.StringBuilder
                    For Each cr As cCaseCharge In c.CaseCharges
                        If cr.CourtFinalPlea.Trim.Length > 0 Then
                            If Globals.Lookups.GetByCode(cr.CourtFinalPlea.ToString, "CourtFinalPlea") IsNot Nothing Then
                                Try
                                    If sbPleas.Length > 0 Then
                                        sbPleas.Append(", ")
                                        sbPleas.Append(cr.ChargeCount.ToString() + " - ")
                                        sbPleas.Append(CType(Globals.Lookups.GetByCode(cr.CourtFinalPlea.ToString, "CourtFinalPlea"), cLookup).Description)
                                    Else
                                        sbPleas.Append(cr.ChargeCount.ToString() + " - ")
                                        sbPleas.Append(CType(Globals.Lookups.GetByCode(cr.CourtFinalPlea.ToString, "CourtFinalPlea"), cLookup).Description)
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Next
                    If sbPleas.Length > 0 Then
                        rw("Plea") = sbPleas.ToString
                    End If
                End If
            Next
            ' The loading flag is cleared before the row selection below is made.
            _LoadingList = False
            If listCount = 0 Then
                ' The "no cases" warning is not shown when the event ID list is exactly "0".
                If CourtDocketManager.GetCommaDelimitedListOfEventIDs <> "0" Then
                    DisplayCourtException("No Cases Assigned", "There are no cases assigned to this event.", FENRIZA.Court.Business.CourtException.MessageType.Warning)
                End If
            Else
                ' Setting the row to -1 first makes the move to the first data row a real change,
                ' even if that row was already selected.
                fgList.Row = -1
                fgList.Row = fgList.Rows.Fixed
            End If
            pnlListGrid.Visible = True
            pnlListGrid.BringToFront()
            pnlListGrid.Refresh()
            Me.ViewMode = eViewMode.List
            ' The column styles are applied last, because the rebind regenerated the columns and
            ' these methods find them by name in the new set.
            InitializeTimeStyle()
            InitializeCheckInStyle()
            InitializeRoutingStyle()
            InitializeCourtFinalPleaStyle()
        Catch ex As Exception
            ShowError(ex, "")
            Exit Sub
        Finally
            _LoadingList = False
        End Try
    End Sub

End Class
