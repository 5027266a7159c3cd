' Lists the dashboard queries the current user holds rights to, runs each one through its own
' DashboardResult, and polls until all finish or time out. It then counts the users tracking each
' query and binds the results to the upper grid and chart. Selecting a grid row fills the
' groupings list and the lower detail grid, and selecting a grouping binds the lower chart.
' DashBoardResults and SelectedDashBoardResult are the state these handlers share. Both grids'
' layouts are stored as XML in user preferences under fixed keys.
Imports FENRIZA.Court.Business
Imports FENRIZA.Shared.Dapper
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinChart

Public Class ucDashboard

#Region "Class Level Variables"

    ''' <summary>
    ''' Built once by SetupDisplay while empty or Nothing, so RefreshData reuses the same query set
    ''' rather than rechecking rights.
    ''' </summary>
    Private _dashQueries As List(Of cQuery) = Nothing

    ''' <summary>
    ''' Pairs of user login and query id from GetUserResults; each pair adds one to the UserCount of
    ''' every matching dashboard result.
    ''' </summary>
    Private _userResults As List(Of FENRIZA.Court.Business.UserResult) = Nothing
    ''' <summary>
    ''' One entry per DashQueries item, in the same Description order; bound to ugDash and projected
    ''' into the upper chart. ClearDashboardResults disposes the entries before each rebuild.
    ''' </summary>
    Private _DashBoardResults As List(Of DashboardResult) = New List(Of DashboardResult)
    Private _SelectedDashBoardResult As DashboardResult = Nothing

    ''' <summary>
    ''' True only while SetLowerGridDataSource rebinds ugDetails, so column moves raised by the
    ''' rebind are not recorded as user changes.
    ''' </summary>
    Private _settingDataSource As Boolean = False
    ''' <summary>
    ''' Set when the user moves a ugDetails column; the next SetDetailGridAppearances saves the
    ''' layout before reloading it and then resets this flag.
    ''' </summary>
    Private _ugDetailsColumnChanged As Boolean = False
    ''' <summary>
    ''' When set, GetGridLayoutXML_Detail returns this stream instead of reading the preference;
    ''' DisposeDetailGridLayoutStream releases it and sets it back to Nothing.
    ''' </summary>
    Private _ugdetail_gridlayout As System.IO.MemoryStream

#End Region

#Region "Properties"

    Private Property DashQueries() As List(Of cQuery)
        Get
            Return _dashQueries
        End Get

        Set(ByVal Value As List(Of cQuery))
            _dashQueries = Value
        End Set
    End Property

    Private Property UserResults() As List(Of FENRIZA.Court.Business.UserResult)
        Get
            Return _userResults
        End Get
        Set(ByVal Value As List(Of FENRIZA.Court.Business.UserResult))
            _userResults = Value
        End Set
    End Property


    ''' <summary>
    ''' Builds a new list on every read, one ChartItem_Upper per dashboard result in list order; for
    ''' example, three results with case counts 5, 0 and 2 give three chart items with those counts.
    ''' </summary>
    Private ReadOnly Property UpperChartDataSource() As List(Of ChartItem_Upper)
        Get
            Dim lst As New List(Of ChartItem_Upper)

            For Each d As DashboardResult In DashBoardResults
                lst.Add(New ChartItem_Upper(d.Description, d.CaseCount, d.UserCount))
            Next d

            Return lst
        End Get
    End Property

    Private Property DashBoardResults() As List(Of DashboardResult)
        Get
            Return _DashBoardResults
        End Get
        Set(ByVal Value As List(Of DashboardResult))
            _DashBoardResults = Value
        End Set
    End Property


#End Region

#Region "Constructors"

    ''' <summary>
    ''' Setup runs at construction, so the queries start executing as soon as the control is
    ''' created.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
        Me.SetupDisplay()
    End Sub


#End Region


#Region "Public Methods"

    ''' <summary>
    ''' Re-Initializes the Dashboard Display
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshData()
        Me.SetupDisplay()
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Setups The Display
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupDisplay()
        Dim partyID As Long = CourtGlobal.CurrentUser.PartyID

        ' The filter needs a non-blank DashboardRightName and the user must hold that right; a
        ' query with a blank right name never appears on the dashboard.
        If Me.DashQueries Is Nothing OrElse Me.DashQueries.Count = 0 Then
            Dim queries As List(Of cQuery) = (From c In CourtGlobal.Globals.Queries Where c.DashboardRightName.Trim.Length > 0).ToList
            Dim tmpList As New List(Of cQuery)

            For Each q As cQuery In queries
                If CourtGlobal.CurrentUser.Rights.HasRight(q.DashboardRightName) = True Then
                    tmpList.Add(q)
                End If
            Next q

            queries.Clear()
            queries = Nothing

            ' Sorting by Description fixes the row order of ugDash and the order of the upper
            ' chart.
            Me.DashQueries = (From d In tmpList Order By d.Description).ToList
            tmpList.Clear()
            tmpList = Nothing

        End If


        ' The queries start before the user tracking rows are read, so that database read runs
        ' while the queries execute.
        Me.CreateDashboardResults()

        ' ToList materializes the query result, so the nested loop below does not enumerate the
        ' database reader again.
        Me.UserResults = GetUserResults.ToList

        'Wait for the background threads to start.. Perhaps we need more time...
        System.Threading.Thread.Sleep(200)

        ' Each distinct login and query pair increments UserCount on every result whose run query
        ' id matches; for example, two logins tracking query 7 give that result a UserCount of 2.
        For Each userres As FENRIZA.Court.Business.UserResult In Me.UserResults
            For Each dash As DashboardResult In Me.DashBoardResults
                If dash.GetRunqueryID() = userres.QueryID Then
                    dash.UserCount += 1
                    dash.AddUser(userres.UserLogin)
                End If
            Next dash
        Next userres

        ' Blocks until every result reports completion or times out, so the grid and chart bind to
        ' final counts and descriptions.
        Me.AsyncComplete()

        Me.ugDash.DataSource = Me.DashBoardResults

        ' The saved layout loads after binding, so it applies to the columns the bound list
        ' produced.
        SetGridSettingsAndAppearances()
        Me.SetUpperChartDataSource()

        ' AfterSelectChange reads ActiveRow, so row 0 is made active before it is added to
        ' Selected; the handler then fills the groupings list and the lower grid for that row.
        If Me.ugDash.Rows.Count > 0 Then
            Me.ugDash.Selected.Rows.Clear()
            Me.ugDash.ActiveRow = Nothing
            Me.ugDash.ActiveRow = Me.ugDash.Rows(0)
            Me.ugDash.Selected.Rows.Add(Me.ugDash.ActiveRow)
        End If

    End Sub


    Private Sub SetGridSettingsAndAppearances()
        ' Without a stored preference the default layout stays. Using disposes the stream once it
        ' has been loaded.
        Using fromgridstream As System.IO.MemoryStream = GetGridLayoutXML()
            If fromgridstream IsNot Nothing Then
                Me.ugDash.DisplayLayout.LoadFromXml(fromgridstream, PropertyCategories.All)
            End If
        End Using

        ' The button styling is applied after the saved layout loads, so a stored layout cannot
        ' replace it. Clicks on this column reach ugDash_ClickCellButton.
        Dim c As UltraGridColumn = ugDash.DisplayLayout.Bands(0).Columns("Execute_CaseList")

        c.Style = ColumnStyle.Button
        c.CellButtonAppearance.BackColor = Color.DarkGreen
        c.CellButtonAppearance.BackColor2 = Color.LightGreen
        c.CellButtonAppearance.BackGradientStyle = GradientStyle.ForwardDiagonal
        c.CellButtonAppearance.TextHAlign = HAlign.Center
        c.CellAppearance.BackColor = Color.DarkGreen
        c.CellAppearance.BackColor2 = Color.LightGreen
        c.CellAppearance.BackGradientStyle = GradientStyle.ForwardDiagonal
        c.CellAppearance.TextHAlign = HAlign.Center
    End Sub

    Private Sub SetDetailGridAppearances()
        ' Saving a moved layout first keeps the reload below from undoing the user's column order.
        ' The cached stream is dropped so the load reads the preference that was just saved.
        If _ugDetailsColumnChanged Then
            Me.DisposeDetailGridLayoutStream()
            Me.SaveGridLayout_ugDetails()
            _ugDetailsColumnChanged = False
        End If

        Dim ms As System.IO.MemoryStream = Me.GetGridLayoutXML_Detail
        ' A cached stream may already have been read to its end by an earlier load, so the
        ' position is rewound before loading again.
        If ms IsNot Nothing AndAlso ms.CanSeek Then
            ms.Position = 0
            Me.ugDetails.DisplayLayout.LoadFromXml(ms, PropertyCategories.All)
        End If
        ms = Nothing

        ' OpenCase and OpenDocket are styled only when rows exist; ugDetails_ClickCellButton
        ' handles clicks on both.
        If Me.ugDetails.Rows.Count > 0 Then
            Dim c As UltraGridColumn = Me.ugDetails.DisplayLayout.Bands(0).Columns("OpenCase")

            c.Style = ColumnStyle.Button
            c.CellButtonAppearance.BackColor = Color.DarkGreen
            c.CellButtonAppearance.BackColor2 = Color.LightGreen
            c.CellButtonAppearance.BackGradientStyle = GradientStyle.ForwardDiagonal
            c.CellButtonAppearance.TextHAlign = HAlign.Center
            c.CellAppearance.BackColor = Color.DarkGreen
            c.CellAppearance.BackColor2 = Color.LightGreen
            c.CellAppearance.BackGradientStyle = GradientStyle.ForwardDiagonal
            c.CellAppearance.TextHAlign = HAlign.Center

            Dim c2 As UltraGridColumn = Me.ugDetails.DisplayLayout.Bands(0).Columns("OpenDocket")

            c2.Style = ColumnStyle.Button
            c2.CellButtonAppearance.BackColor = Color.DarkGreen
            c2.CellButtonAppearance.BackColor2 = Color.LightGreen
            c2.CellButtonAppearance.BackGradientStyle = GradientStyle.ForwardDiagonal
            c2.CellButtonAppearance.TextHAlign = HAlign.Center
            c2.CellAppearance.BackColor = Color.DarkGreen
            c2.CellAppearance.BackColor2 = Color.LightGreen
            c2.CellAppearance.BackGradientStyle = GradientStyle.ForwardDiagonal
            c2.CellAppearance.TextHAlign = HAlign.Center
        End If
    End Sub

    ''' <summary>
    ''' Wait for all the queries to complete their execution...
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AsyncComplete()
        ' Polls every 250 ms for at most 80 passes, about 20 seconds. Each pass assumes completion
        ' and any unfinished result clears the flag. If a result finishes on pass 3, the loop
        ' exits after about 750 ms. On pass 80 every unfinished result gets the "(Failed To
        ' Execute) " prefix and its background thread is aborted. secondcount then reaches 81 and
        ' the loop ends.
        Dim completed As Boolean = False
        Dim secondcount As Integer = 1
        While completed = False AndAlso secondcount < 81
            completed = True

            For Each d As DashboardResult In Me.DashBoardResults
                If d.GetAsyncComplete() = False Then
                    completed = False
                    If secondcount = 80 Then
                        d.Description = "(Failed To Execute) " & d.Description
                        d.AbortBackgroundThread()
                    End If
                End If
            Next d

            System.Threading.Thread.Sleep(250)
            secondcount += 1
        End While
    End Sub

    ''' <summary>
    ''' Sets the Upper Chart's DataSource
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpperChartDataSource()
        ' Empties any list already bound before a fresh list from UpperChartDataSource is bound
        ' and drawn.
        Dim l As List(Of ChartItem_Upper) = TryCast(Me.uChartUpper.DataSource, List(Of ChartItem_Upper))
        If l IsNot Nothing Then
            l.Clear()
            l = Nothing
        End If

        Me.uChartUpper.Data.DataSource = Me.UpperChartDataSource
        Me.uChartUpper.Data.DataBind()
    End Sub


    Private Property SelectedDashBoardResult() As DashboardResult
        Get
            Return _SelectedDashBoardResult
        End Get
        Set(ByVal Value As DashboardResult)
            _SelectedDashBoardResult = Value
        End Set
    End Property

    ''' <summary>
    ''' Matches the key against Description and takes the first match. A blank or unknown key leaves
    ''' SelectedDashBoardResult as Nothing and gives an empty lower grid. Descriptions prefixed by
    ''' AsyncComplete still match, because the grid shows the changed text.
    ''' </summary>
    Private Sub SetGroupList(ByVal key As String)
        Me.ClearListViewItems()
        Me.ClearLowerChartDataSource()

        Dim selectedResult As DashboardResult = (From d In Me.DashBoardResults Where d.Description = key).FirstOrDefault

        Me.SelectedDashBoardResult = selectedResult

        If selectedResult IsNot Nothing Then
            Me.AddItemsToGroupList(selectedResult)
        End If

        If Me.SelectedDashBoardResult IsNot Nothing Then
            If Me.SelectedDashBoardResult.Groupings.Count > 0 Then
                'Select The First Item
                Me.ulvGroupings.SelectedItems.Clear()
                Me.ulvGroupings.ActiveItem = Nothing
                ' Item 0 exists because AddItemsToGroupList adds one item per grouping. Selecting
                ' it raises ItemSelectionChanged, which binds the lower chart.
                Me.ulvGroupings.ActiveItem = Me.ulvGroupings.Items(0)
                Me.ulvGroupings.SelectedItems.Add(Me.ulvGroupings.ActiveItem)

            End If
        End If

        Me.SetLowerGridDataSource(selectedResult)
    End Sub

    Private Sub SetLowerGridDataSource(ByVal dr As DashboardResult)
        Try
            ' Reset in Finally, so an exception while binding cannot leave column-move tracking
            ' switched off.
            _settingDataSource = True

            If dr IsNot Nothing Then
                Me.ugDetails.DataSource = dr.LowerGridItems
                Me.SetDetailGridAppearances()

                ' The totals panel is 40 high when a cost or time column applies and 0 otherwise.
                ' "C" formats the total as currency in the current culture.
                If dr.LowerGridItems.ShowCostColumn OrElse dr.LowerGridItems.ShowTimeColumn Then
                    Me.pnlTotals.Height = 40
                    Me.lblTotalCost.Text = dr.LowerGridItems.TotalCostToComplete.ToString("C")
                    Me.lblTotalTime.Text = dr.LowerGridItems.TotalTimeToCompleteString
                Else
                    Me.pnlTotals.Height = 0
                End If

                If dr.LowerGridItems.ShowOpenDocketColumn Then
                    Me.ugDetails.DisplayLayout.Bands(0).Columns("OpenDocket").Hidden = False
                Else
                    Me.ugDetails.DisplayLayout.Bands(0).Columns("OpenDocket").Hidden = True
                End If

                ' CaseDocketID stays hidden, but the docket button handler still reads it from the
                ' active row.
                Me.ugDetails.DisplayLayout.Bands(0).Columns("CaseDocketID").Hidden = True
            Else
                Me.ugDetails.DataSource = New GridItems_Lower

                Me.SetDetailGridAppearances()

            End If

        Finally
            _settingDataSource = False
        End Try
    End Sub

    ''' <summary>
    ''' Adds the Grouping List to the listview
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddItemsToGroupList(ByVal dr As DashboardResult)
        Me.ClearListViewItems()

        Dim li As Infragistics.Win.UltraWinListView.UltraListViewItem = Nothing

        ' Each grouping becomes one list item built from its Description. SetLowerChartDataSource
        ' later looks up the grouping by matching the selected item's key against that
        ' Description.
        For Each ci As ChartItems_Lower In dr.Groupings
            li = New Infragistics.Win.UltraWinListView.UltraListViewItem(ci.Description)
            li.Value = ci.Description

            Me.ulvGroupings.Items.Add(li)
        Next ci
    End Sub

    Private Sub ClearListViewItems()
        ' Each item's Tag is cleared and the item disposed before the collection is emptied.
        Dim e As Infragistics.Win.UltraWinListView.UltraListViewItemsCollection.UltraListViewItemEnumerator = Me.ulvGroupings.Items.GetEnumerator
        Dim lvi As Infragistics.Win.UltraWinListView.UltraListViewItem

        Do While e.MoveNext
            lvi = e.Current
            lvi.Tag = Nothing

            lvi.Dispose()
        Loop

        Me.ulvGroupings.Items.Clear()
    End Sub


    ''' <summary>
    ''' A key with no matching grouping leaves the lower chart as it is. A match is bound as the
    ''' chart's data source and drawn.
    ''' </summary>
    Private Sub SetLowerChartDataSource(ByVal groupKey As String)

        If Me.SelectedDashBoardResult IsNot Nothing Then
            If (From sdr In Me.SelectedDashBoardResult.Groupings Where sdr.Description = groupKey).FirstOrDefault IsNot Nothing Then
                Me.uChartLower.Data.DataSource = Nothing
                Me.uChartLower.Data.DataSource = (From sdr In Me.SelectedDashBoardResult.Groupings Where sdr.Description = groupKey).FirstOrDefault
                Me.uChartLower.Data.DataBind()
            End If
        End If
    End Sub

    Private Sub ClearLowerChartDataSource()
        Me.uChartLower.Data.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' The old results are disposed before the new ones are built. Each new result is started right
    ''' after it is added; index Count - 1 is that item.
    ''' </summary>
    Private Sub CreateDashboardResults()

        Me.ClearDashboardResults()

        For Each q As cQuery In Me.DashQueries
            Me.DashBoardResults.Add(New DashboardResult(q, CourtGlobal.Globals.Settings.DashboardGroupFields))
            Me.DashBoardResults(Me.DashBoardResults.Count - 1).RunQueryAsync()
        Next q

    End Sub

    Private Sub ClearDashboardResults()
        ' Iterates backwards so that RemoveAt never shifts an index not yet visited. An empty list
        ' skips the loop.
        For i As Integer = Me.DashBoardResults.Count - 1 To 0 Step -1
            Me.DashBoardResults.Item(i).Dispose()
            Me.DashBoardResults.RemoveAt(i)
        Next
    End Sub


    ''' <summary>
    ''' Clean Up
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DisposeMyStuff()
        ' Runs from the Disposed handler; it releases user results, dashboard results and the
        ' cached detail layout stream.
        If Me.UserResults IsNot Nothing Then
            Me.UserResults.Clear()
            Me.UserResults = Nothing
        End If

        Me.ClearDashboardResults()
        Me.DisposeDetailGridLayoutStream()
    End Sub


    Public Shared Function GetUserResults() As IEnumerable(Of FENRIZA.Court.Business.UserResult)
        Dim sql As String
        ' Reads distinct login and query id pairs from the tracker joined to tblParty, so a user
        ' counts once per query. Shared, and touches no instance state.
        sql = "SELECT DISTINCT p.UserLogin, pt.QueryID FROM tblCaseListPartyTracker pt WITH(NOLOCK) "
        sql &= "INNER JOIN tblParty p WITH(NOLOCK) ON pt.PartyID = p.PartyID "
        sql &= "ORDER BY QueryID,UserLogin  "

        Dim db As System.Data.IDbConnection = FENRIZA.Court.Business.CourtDataLayer.DataBaseShared.GetConnection()
        ' Dapper maps the UserLogin and QueryID columns to UserResult properties by name.
        Dim u As IEnumerable(Of FENRIZA.Court.Business.UserResult) = FENRIZA.Shared.Dapper.SqlMapper.Query(Of FENRIZA.Court.Business.UserResult)(db, sql, Nothing)

        Return u
    End Function

    Private Sub ugDash_AfterSelectChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles ugDash.AfterSelectChange
        ' With no active row an empty key is passed, which clears the groupings and binds an empty
        ' lower grid.
        If Me.ugDash.Selected IsNot Nothing Then
            If Me.ugDash.ActiveRow IsNot Nothing Then
                Dim d As String = FENRIZALib.Conversion.CStrFromObj(Me.ugDash.ActiveRow.GetCellValue("Description"))
                Me.SetGroupList(d)
            Else
                Me.SetGroupList("")
            End If

        End If


    End Sub


    ''' <summary>
    ''' Clicking any cell makes its row the only selected row, so AfterSelectChange follows and the
    ''' lower panels update.
    ''' </summary>
    Private Sub ugDash_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles ugDash.BeforeCellActivate
        If e.Cell IsNot Nothing Then
            Me.ugDash.Selected.Rows.Clear()
            Me.ugDash.Selected.Rows.Add(e.Cell.Row)
        End If
    End Sub


    ''' <summary>
    ''' The clicked column is not checked; any cell button runs the selected result's case list.
    ''' </summary>
    Private Sub ugDash_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugDash.ClickCellButton
        If Me.SelectedDashBoardResult IsNot Nothing Then
            Me.SelectedDashBoardResult.DisplayCaseListInMainForm()
        End If
    End Sub

    Private Sub uChartUpper_DataItemOver(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles uChartUpper.DataItemOver
    End Sub

    Private Sub ugDetails_AfterColPosChanged(sender As Object, e As AfterColPosChangedEventArgs) Handles ugDetails.AfterColPosChanged
        ' Moves raised while SetLowerGridDataSource rebinds are ignored.
        If Me._settingDataSource Then Exit Sub

        Me._ugDetailsColumnChanged = True
    End Sub

    Private Sub ugDetails_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugDetails.ClickCellButton
        If Me.SelectedDashBoardResult IsNot Nothing Then
            If Me.ugDetails.ActiveRow IsNot Nothing Then
                ' Keys compare without regard to case. A case number that is blank, or that gives
                ' a case id of zero or less, does nothing. For opendocket, a docket id of zero or
                ' less from the hidden CaseDocketID column shows a message instead.
                If String.Compare(e.Cell.Column.Key, "opencase", True) = 0 Then
                    Dim casenumber As String = FENRIZALib.Conversion.CStrFromObj(Me.ugDetails.DisplayLayout.ActiveRow.Cells("CaseNumber").Value)
                    If casenumber.Trim.Length > 0 Then
                        Dim CaseID As Integer = cCase.CaseIDByCaseNumber(casenumber)
                        If CaseID > 0 Then
                            Me.SelectedDashBoardResult.DisplayCaseInMainForm(CaseID)
                        End If
                    End If
                ElseIf String.Compare(e.Cell.Column.Key, "opendocket", True) = 0 Then
                    Dim casenumber As String = FENRIZALib.Conversion.CStrFromObj(Me.ugDetails.DisplayLayout.ActiveRow.Cells("CaseNumber").Value)
                    If casenumber.Trim.Length > 0 Then
                        Dim CaseID As Integer = cCase.CaseIDByCaseNumber(casenumber)
                        If CaseID > 0 Then
                            Dim DocketID As Integer = FENRIZALib.Conversion.CIntFromObj(Me.ugDetails.DisplayLayout.ActiveRow.Cells("CaseDocketID").Value)
                            If DocketID > 0 Then
                                Me.SelectedDashBoardResult.DisplayDocketInPopOutViewer(CaseID, DocketID)
                            Else
                                MessageBox.Show("No Docket is associated with this row.", "No Docket Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub ulvGroupings_ItemSelectionChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles ulvGroupings.ItemSelectionChanged
        If Me.ulvGroupings.SelectedItems IsNot Nothing Then

            If Me.ulvGroupings.SelectedItems.Count > 0 Then
                ' The first selected item's key names the grouping whose data the lower chart
                ' shows.
                Me.SetLowerChartDataSource(Me.ulvGroupings.SelectedItems(0).Key)
            End If
        End If
    End Sub


    Public ReadOnly Property GridLayoutKey() As String
        Get
            ' Gives "DashboardGrid|ugDash", the preference name for the upper grid's layout.
            Return String.Format("DashboardGrid|{0}", "ugDash")
        End Get
    End Property

    Private Function GetGridLayoutXML() As System.IO.MemoryStream
        Dim up As cUserPreference = CourtGlobal.Globals.UserPreferences.GetByElementName(Me.GridLayoutKey)

        If up IsNot Nothing Then
            ' The stored XML string becomes bytes in the system default encoding; Nothing means no
            ' layout was saved.
            Return New System.IO.MemoryStream(System.Text.Encoding.Default.GetBytes(up.ElementData))
        End If

        Return Nothing
    End Function

    Public ReadOnly Property GridLayoutKey_Detail() As String
        Get
            ' Gives "DashboardGrid|ugDetails", the preference name for the detail grid's layout.
            Return String.Format("DashboardGrid|{0}", "ugDetails")
        End Get
    End Property

    Private Function GetGridLayoutXML_Detail() As System.IO.MemoryStream
        If _ugdetail_gridlayout Is Nothing Then
            Dim up As cUserPreference = CourtGlobal.Globals.UserPreferences.GetByElementName(Me.GridLayoutKey_Detail)

            If up IsNot Nothing Then
                Return New System.IO.MemoryStream(System.Text.Encoding.Default.GetBytes(up.ElementData))
            End If

            Return Nothing
        Else
            Return _ugdetail_gridlayout
        End If
    End Function

    Private Sub DisposeDetailGridLayoutStream()
        If _ugdetail_gridlayout IsNot Nothing Then
            _ugdetail_gridlayout.Dispose()
            _ugdetail_gridlayout = Nothing
        End If
    End Sub

    Public Sub SaveGridLayout()
        Me.SaveGridLayout_ugDash()
        Me.SaveGridLayout_ugDetails()
    End Sub

    Public Sub SaveGridLayout_ugDash()
        ' Saves only when the grid has rows, so an empty grid leaves the stored layout unchanged.
        ' The layout is written as XML, rewound, read back as a string and stored in the
        ' preference, created if missing.
        If Me.ugDash.Rows.Count > 0 Then
            Dim xml As String = String.Empty

            Using ms As New System.IO.MemoryStream
                Me.ugDash.DisplayLayout.SaveAsXml(ms, PropertyCategories.All)

                ms.Seek(0, System.IO.SeekOrigin.Begin)
                Using sr As New System.IO.StreamReader(ms)
                    xml = sr.ReadToEnd()
                End Using

                Dim up As cUserPreference = CourtGlobal.Globals.UserPreferences.GetOrCreatePreference(Me.GridLayoutKey, String.Empty, GetType(String))

                up.ElementData = xml
                up.Save()
            End Using
        End If
    End Sub

    Public Sub SaveGridLayout_ugDetails()
        ' Same steps as SaveGridLayout_ugDash, stored under the detail grid's key;
        ' SetDetailGridAppearances also calls it after a column move.
        If Me.ugDetails.Rows.Count > 0 Then
            Dim xml As String = String.Empty

            Using ms As New System.IO.MemoryStream
                Me.ugDetails.DisplayLayout.SaveAsXml(ms, PropertyCategories.All)

                ms.Seek(0, System.IO.SeekOrigin.Begin)
                Using sr As New System.IO.StreamReader(ms)
                    xml = sr.ReadToEnd()
                End Using

                Dim up As cUserPreference = CourtGlobal.Globals.UserPreferences.GetOrCreatePreference(Me.GridLayoutKey_Detail, String.Empty, GetType(String))

                up.ElementData = xml
                up.Save()
            End Using
        End If
    End Sub


    ''' <summary>
    ''' Disposing the control releases the dashboard results and the cached layout stream through
    ''' DisposeMyStuff.
    ''' </summary>
    Private Sub ucDashboard_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.DisposeMyStuff()
    End Sub

#End Region


End Class
