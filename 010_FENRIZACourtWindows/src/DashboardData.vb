' Runs one dashboard query against its source database, either on a BackgroundWorker or
' synchronously, and condenses the first result table into a case count, per-column value tallies
' and grid rows for display. DashboardResult is built from a cQuery and fills a DataSet in
' StartWork or Runquery. SetProperties then either clears the summaries or rebuilds them through
' CreateGroupings. Callers poll GetAsyncComplete, whose flag sits behind a reader-writer lock, to
' learn when either path has finished. ChartItems_Lower and ChartItem_Lower hold value tallies per
' grouped column, GridItem_Lower holds one row of case details, and ChartItem_Upper pairs a
' description with case and user totals.
Imports System.ComponentModel
Imports System.Threading
Imports CourtConstants
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

''' <summary>
''' Only CaseCount, UserCount and Users raise PropertyChanged; the groupings, grid items, day
''' counters and Description change without notification, so bound views must re-read them after
''' completion.
''' </summary>
Public Class DashboardResult
    Implements INotifyPropertyChanged
    Implements IDisposable

#Region "Fields"
    ''' <summary>
    ''' Besides the constructor, this is rewritten with a "Failed To Execute " prefix when a run
    ''' fails, so a failed result can be recognised by its text.
    ''' </summary>
    Private _Description As String = String.Empty 'cBaseQuery.Description
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property

    '********************************************************
    Private _DashQueryID As Integer = 0
    Private Property DashQueryID() As Integer 'cBaseQuery.ID
        Get
            Return _DashQueryID
        End Get
        Set(value As Integer)
            _DashQueryID = value
        End Set
    End Property

    '******************************************************
    Private _RunQueryID As Integer = 0
    ''' <summary>
    ''' Taken from cQuery.QueryID rather than cQuery.ID; this is the value handed to the main form's
    ''' list and returned by GetRunqueryID.
    ''' </summary>
    Private Property RunQueryID() As Integer 'cBaseQuery.QueryID
        Get
            Return _RunQueryID
        End Get
        Set(value As Integer)
            _RunQueryID = value
        End Set
    End Property

    '********************************************************
    Private _QueryText As String = String.Empty ' cBaseQuery.QueryText
    ''' <summary>
    ''' Holds the query's text with dashboard defaults applied, and it is executed as plain command
    ''' text with no parameters.
    ''' </summary>
    Private Property QueryText() As String
        Get
            Return _QueryText
        End Get
        Set(value As String)
            _QueryText = value
        End Set
    End Property

    '*******************************************************
    Private _ConnectionString As String = String.Empty 'connection string of src database
    Private Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(value As String)
            _ConnectionString = value
        End Set
    End Property

    '***********************************************************
    Private _GroupFields As String = String.Empty
    ''' <summary>
    ''' A comma-separated list of column names; CreateGroupings lowercases and trims each entry
    ''' before matching it against the result columns.
    ''' </summary>
    Private Property GroupFields() As String
        Get
            Return _GroupFields
        End Get
        Set(value As String)
            _GroupFields = value
        End Set
    End Property

    '**********************************************************
    Private _asyncComplete As Boolean = False
    ''' <summary>
    ''' Guarded by Lock because StartWork sets it on the worker thread while the UI thread polls it
    ''' through GetAsyncComplete.
    ''' </summary>
    Private Property AsyncComplete() As Boolean
        Get
            Try
                Lock.EnterReadLock()
                Return _asyncComplete
            Finally
                Lock.ExitReadLock()
            End Try
        End Get
        Set(value As Boolean)
            Try
                Lock.EnterWriteLock()
                _asyncComplete = value
            Finally
                Lock.ExitWriteLock()
            End Try
        End Set
    End Property

    '******************************************************
    Private _lock As Threading.ReaderWriterLockSlim = Nothing
    ''' <summary>
    ''' Built on first access with recursion allowed, so a thread already holding the lock can take
    ''' it again without an exception.
    ''' </summary>
    Private ReadOnly Property Lock() As ReaderWriterLockSlim
        Get
            If _lock Is Nothing Then
                _lock = New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)
            End If

            Return _lock
        End Get
    End Property


    '***************************************************
    Private _caseCount As Integer = 0
    ''' <summary>
    ''' Set to the first table's row count, or 0 when there is no table or no rows.
    ''' </summary>
    Public Property CaseCount() As Integer
        Get
            Return _caseCount
        End Get
        Set(value As Integer)
            _caseCount = value
            RaisePropertyChanged("CaseCount")
        End Set
    End Property

    '**************************************************
    Private _userCount As Integer = 0

    Public Property UserCount() As Integer
        Get
            Return _userCount
        End Get
        Set(value As Integer)
            _userCount = value
            RaisePropertyChanged("UserCount")
        End Set
    End Property

    '************************************************
    Private _userText As String = String.Empty

    ''' <summary>
    ''' Built up through AddUser as a comma-joined list.
    ''' </summary>
    Public Property Users() As String
        Get
            Return _userText
        End Get
        Set(value As String)
            _userText = value
            RaisePropertyChanged("Users")
        End Set
    End Property


    '*********************************************
    Private _data As DataSet = Nothing
    ''' <summary>
    ''' data results from runing querytext
    ''' </summary>
    ''' <value>DataSet</value>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Private Property Data() As DataSet
        Get
            Return _data
        End Get
        Set(value As DataSet)
            _data = value
        End Set
    End Property

    '***********************************************************************
    Private Sub RaisePropertyChanged(ByVal theProperty As String)
        ' Sender is this instance and the argument carries the property name exactly as passed, so
        ' names must match the property names for bindings to refresh.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(theProperty))
    End Sub

    '***********************************************************************
    Private _Groupings As New List(Of ChartItems_Lower)
    ''' <summary>
    ''' Holds one ChartItems_Lower per result column named in GroupFields, emptied and rebuilt on
    ''' every successful run.
    ''' </summary>
    Public Property Groupings() As List(Of ChartItems_Lower)
        Get
            Return _Groupings
        End Get
        Set(value As List(Of ChartItems_Lower))
            _Groupings = value
        End Set
    End Property


    ''' <summary>
    ''' Receives one entry per result row whose casenumber column produced a non-empty value.
    ''' </summary>
    Private _LowerGridItems As New GridItems_Lower
    ''' <summary>
    ''' case summary when running query not from the dashboard
    ''' </summary>
    Public Property LowerGridItems() As GridItems_Lower
        Get
            Return _LowerGridItems
        End Get
        Set(value As GridItems_Lower)
            _LowerGridItems = value
        End Set
    End Property

    ''' <summary>
    ''' These counters are cleared by ClearGroupings, so every run of the query starts the
    ''' totals from zero.
    ''' </summary>
    Private _oneday As Integer = 0
    Private _twoday As Integer = 0
    Private _threeday As Integer = 0
    Private _gresterthree As Integer = 0
    ''' <summary>
    ''' gets the number of cases that have been pending 1 day In a queue
    ''' </summary>
    Public ReadOnly Property OneDayInQ() As Integer
        Get
            Return _oneday
        End Get
    End Property

    Public ReadOnly Property TwoDaysInQ() As Integer
        Get
            Return _twoday
        End Get
    End Property
    Public ReadOnly Property ThreeDaysInQ() As Integer
        Get
            Return _threeday
        End Get
    End Property

    ''' <summary>
    ''' Besides values above 3, this also counts negative day values, because the bucketing in
    ''' CreateGroupings sends anything outside 0 to 3 to its last branch.
    ''' </summary>
    Public ReadOnly Property Greater3DaysInQ() As Integer
        Get
            Return _gresterthree
        End Get
    End Property

    Private _showDaysInFields As Boolean = False
    ''' <summary>
    ''' Becomes true once any row has a casedocketid column, and ClearGroupings does not reset it,
    ''' so it stays true for the rest of the object's life.
    ''' </summary>
    Public Function ShowDaysInQ() As Boolean
        Return _showDaysInFields
    End Function


    Private _text As String = "Run List"
    Public Property Execute_CaseList() As String
        Get
            Return _text
        End Get
        Set(value As String)
            _text = value
        End Set
    End Property

#End Region

#Region "Methods"
    '************************************************
    Private _bg As BackgroundWorker = Nothing

    ''' <summary>
    ''' Copies everything a run needs from the query up front so later runs need no further access
    ''' to the cQuery; the DataSet stays empty until RunQueryAsync or Runquery.
    ''' </summary>
    Public Sub New(ByVal query As cQuery, ByVal grpFields As String)
        Me.Description = query.Description
        Me.DashQueryID = query.ID
        Me.RunQueryID = query.QueryID
        Me.QueryText = query.QueryTextWithDasboardDefaults
        Me.ConnectionString = query._DB.GetConnectionStringFull
        Me.GroupFields = grpFields

        '*** data will come later
    End Sub

    Public Sub DisplayCaseListInMainForm()
        ' Passes the run query ID, not the dashboard ID, to the main form.
        CourtGlobal.HandleToMainForm.OpenList(Me.RunQueryID, False)
    End Sub
    Public Sub DisplayCaseInMainForm(ByVal caseid As Integer)
        CourtGlobal.HandleToMainForm.OpenSingleCase(caseid)
    End Sub

    ''' <summary>
    ''' Opens the case through the global case store, shows the docket's first document in a modal
    ''' viewer, and hands the case back even when the viewer throws.
    ''' </summary>
    Public Sub DisplayDocketInPopOutViewer(ByVal caseid As Integer, ByVal docketID As Integer)
        Dim theCase As cCase = Nothing
        Try
            theCase = CourtGlobal.Globals.OpenGlobalCase(caseid)
            ' Cases that fail to open or come back with CaseID 0 or less are skipped, and so are
            ' dockets the case does not contain; nothing is shown in those cases.
            If theCase IsNot Nothing AndAlso theCase.CaseID > 0 Then
                If theCase.CaseDockets.Contains(docketID) Then
                    Using img As New frmModalImageViewer("CaseDocket " & docketID.ToString, theCase.CaseDockets(docketID).Documents(0))
                        img.ShowDialog()
                    End Using
                End If
            End If
        Finally
            ' Runs for every case that was returned, including ones skipped by the checks above,
            ' so each open is paired with a close.
            If theCase IsNot Nothing Then CourtGlobal.Globals.CloseGlobalCase(theCase, False)
        End Try
    End Sub


    Public Function GetAsyncComplete() As Boolean
        Return AsyncComplete
    End Function


    ''' <summary>
    ''' The worker runs StartWork off the UI thread; completion is reported only through
    ''' AsyncComplete, which callers poll.
    ''' </summary>
    Public Sub RunQueryAsync()
        Try
            _bg = New BackgroundWorker
            _bg.WorkerSupportsCancellation = True
            AddHandler _bg.RunWorkerCompleted, AddressOf HandleWorkComplete
            AddHandler _bg.DoWork, AddressOf StartWork
            _bg.RunWorkerAsync()
        Catch
            ' Only failures while creating or starting the worker land here; errors inside
            ' StartWork are handled there.
            Description = "Failed To Execute " & Description
            AsyncComplete = True
        End Try
    End Sub

    ''' <summary>
    ''' Blocking counterpart of StartWork; connection and fill errors are not caught here, so they
    ''' reach the caller and AsyncComplete is left unchanged.
    ''' </summary>
    Public Sub Runquery()
        If _data Is Nothing Then
            _data = New DataSet
        End If
        ' Clearing keeps existing tables and only drops their rows, so the next Fill writes into
        ' the same DataSet object.
        _data.Clear()
        Using conn As New SqlClient.SqlConnection(ConnectionString)
            conn.Open()
            Using cmd As New SqlClient.SqlCommand(QueryText, conn)
                cmd.CommandText = QueryText
                cmd.CommandType = CommandType.Text
                Using adapter As New SqlClient.SqlDataAdapter(cmd)
                    adapter.Fill(_data)
                End Using
            End Using
            conn.Close()
        End Using
        ' Summaries are rebuilt before the flag is raised, so a poller that sees completion also
        ' sees the new counts.
        SetProperties()
        AsyncComplete = True
    End Sub

    ''' <summary>
    ''' Only requests cancellation; any exception is swallowed, and clearing the field lets a later
    ''' RunQueryAsync create a new worker.
    ''' </summary>
    Public Sub AbortBackgroundThread()
        Try
            If _bg IsNot Nothing Then
                _bg.CancelAsync()
                _bg.Dispose()
                _bg = Nothing
            End If
        Catch
        End Try
    End Sub

    Private Sub HandleWorkComplete(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim bw As BackgroundWorker

        bw = TryCast(sender, BackgroundWorker)
        If bw IsNot Nothing Then
            ' Detaching both handlers releases the worker's references to this instance before the
            ' worker is disposed.
            RemoveHandler bw.RunWorkerCompleted, AddressOf HandleWorkComplete
            RemoveHandler bw.DoWork, AddressOf StartWork
        End If

        bw.Dispose()

    End Sub

    ''' <summary>
    ''' Worker-thread body that repeats Runquery's fill but catches failures.
    ''' </summary>
    Private Sub StartWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If _data Is Nothing Then
            _data = New DataSet
        End If
        _data.Clear()
        ' A failed query gets the failure prefix here, on the worker thread, because callers poll
        ' on the thread that runs the completion handler.
        Try
            Using conn As New SqlClient.SqlConnection(ConnectionString)
                conn.Open()
                Using cmd As New SqlClient.SqlCommand(QueryText, conn)
                    cmd.CommandText = QueryText
                    cmd.CommandType = CommandType.Text
                    Using adapter As New SqlClient.SqlDataAdapter(cmd)
                        adapter.Fill(_data)
                    End Using
                End Using
                conn.Close()
            End Using
        Catch
            Description = "Failed To Execute " & Description
            AsyncComplete = True
            ' Returning here skips SetProperties, so CaseCount, Groupings and grid rows keep
            ' whatever an earlier run left, even though the DataSet rows were already cleared.
            Return
        End Try
        SetProperties()
        AsyncComplete = True
    End Sub

    Public Function GetRunqueryID() As Integer
        Return Me.RunQueryID
    End Function

    Public Sub AddUser(ByVal user As String)
        ' With Users empty, AddUser("a") gives "a"; a later AddUser("b") gives "a,b". No duplicate
        ' check is made.
        Users = String.Format("{0}{1}{2}", Users, If(Users.Length > 0, ",", ""), user)
    End Sub


    Private Sub SetProperties()
        ' Three empty cases: no DataSet, no tables, or a first table with no rows. Each one zeros
        ' the count and empties all summaries.
        If Data Is Nothing OrElse Data.Tables.Count = 0 OrElse Data.Tables(0).Rows.Count = 0 Then
            CaseCount = 0
            ClearGroupings()
            Exit Sub
        End If
        CaseCount = Data.Tables(0).Rows.Count
        CreateGroupings()
        Exit Sub
    End Sub


    Private Sub CreateGroupings()
        ClearGroupings()
        ' For example, "CaseType, DivisionCode" splits into "casetype" and " divisioncode", then
        ' the loop trims each entry so a lowercased column name can match.
        Dim Grps() As String = GroupFields.ToLower.Split(",".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
        For n As Integer = 0 To Grps.Length - 1
            Grps(n) = Grps(n).ToLower.Trim
        Next

        Dim fd As String = String.Empty
        Dim cn As String = String.Empty
        Dim ct As String = String.Empty
        Dim cr As String = String.Empty
        Dim nm As String = String.Empty
        Dim div As String = String.Empty
        Dim costAmount As Decimal = Decimal.Zero
        ' Assigning Nothing to an Integer gives 0.
        Dim time As Integer = Nothing
        Dim daysInQ As Integer = 0
        Dim docketid As Integer = 0

        If _data IsNot Nothing Then

            If _data IsNot Nothing AndAlso Data.Tables(0) IsNot Nothing AndAlso _data.Tables(0).Rows.Count > 0 Then
                ' First pass: one empty grouping per matching column, keyed by the column name as
                ' it appears in the table. The existence check prevents a second entry for the
                ' same name.
                For Each col As DataColumn In _data.Tables(0).Columns
                    fd = col.ColumnName
                    If Grps.Contains(fd.ToLower) Then
                        If Groupings.Where(Function(x As ChartItems_Lower) As Boolean
                                               Return x.Description = fd
                                           End Function).FirstOrDefault Is Nothing Then
                            Groupings.Add(New ChartItems_Lower(fd))
                        End If
                    End If
                Next

                ' Second pass: each row both adds to the value tallies and collects grid fields,
                ' one column at a time.
                For Each row As DataRow In _data.Tables(0).Rows
                    For Each col As DataColumn In _data.Tables(0).Columns
                        fd = col.ColumnName
                        If Grps.Contains(fd.ToLower) Then
                            ' Looks in the column's grouping for an item whose Description equals
                            ' the cell's string form. A new value starts at count 1 and repeats
                            ' are incremented, so rows CR, CR, CV give CR:2 and CV:1.
                            If Groupings.Where(Function(x As ChartItems_Lower) As Boolean
                                                   Return x.Description = fd
                                               End Function).FirstOrDefault.Where(Function(x As ChartItem_Lower) As Boolean
                                                                                      Return x.Description = CStrFromObj(row.Item(fd))
                                                                                  End Function).FirstOrDefault Is Nothing Then
                                Groupings.Where(Function(x As ChartItems_Lower) As Boolean
                                                    Return x.Description = fd
                                                End Function).FirstOrDefault.Add(New ChartItem_Lower(CStrFromObj(row.Item(fd)), 1))
                            Else
                                '****upgrade count
                                With Groupings.Where(Function(x As ChartItems_Lower) As Boolean
                                                         Return x.Description = fd
                                                     End Function).FirstOrDefault.Where(Function(x As ChartItem_Lower) As Boolean
                                                                                            Return x.Description = CStrFromObj(row.Item(fd))
                                                                                        End Function).FirstOrDefault
                                    .Count += 1
                                End With
                            End If
                        End If

                        '** since this is run on demmand, I need to populate in the grid
                        '*********************************************************************
                        Select Case True
                            ' Select Case True runs the first branch whose case-insensitive name
                            ' comparison is true; Continue For then moves on to the next column.
                            Case String.Compare(fd, "casenumber", True) = 0
                                cn = CStrFromObj(row.Item(fd))
                                Continue For
                            Case String.Compare(fd, "casetype", True) = 0
                                ct = CStrFromObj(row.Item(fd))
                                Continue For
                            Case String.Compare(fd, "createdate", True) = 0
                                ' Stored as text in month/day/year form, so the grid shows a fixed
                                ' format whatever the culture.
                                cr = CDateFromObj(row.Item(fd)).ToString("MM/dd/yyyy")
                                Continue For
                            Case String.Compare(fd, "firstdefendant", True) = 0
                                nm = CStrFromObj(row.Item(fd))
                                Continue For
                            Case String.Compare(fd, "divisioncode", True) = 0
                                div = CStrFromObj(row.Item(fd))
                                Continue For
                            Case String.Compare(fd, "costamount", True) = 0
                                costAmount = CDecFromObj(row.Item(fd))
                                Continue For
                            Case String.Compare(fd, "timetocomplete", True) = 0
                                time = CIntFromObj(row.Item(fd))
                                Continue For
                            Case String.Compare(fd, "days in queue", True) = 0
                                daysInQ = CIntFromObj(row.Item(fd))
                                '******************************************
                                Continue For
                            ' Bucketing happens when this column is reached and uses the daysInQ
                            ' read so far. The "days in queue" column must come earlier in the
                            ' column order for a row's own value to be used. For example, 0 or 1
                            ' counts as one day, 2 as two, 3 as three, and 5 or -1 go to the last
                            ' bucket.
                            Case String.Compare(fd, "casedocketid", True) = 0
                                docketid = CIntFromObj(row.Item(fd))
                                '**** must be dashboard that gets here
                                _showDaysInFields = True
                                If daysInQ >= 0 AndAlso daysInQ <= 1 Then
                                    _oneday += 1
                                ElseIf daysInQ = 2 Then
                                    _twoday += 1
                                ElseIf daysInQ = 3 Then
                                    _threeday += 1
                                Else
                                    _gresterthree += 1
                                End If

                                Continue For
                        End Select

                    Next
                    ' Rows with no case number add no grid entry but still count toward tallies
                    ' and day buckets.
                    If cn.Length > 0 Then
                        LowerGridItems.Add(New GridItem_Lower(cn, ct, cr, nm, div, costAmount, time, docketid))
                    End If
                    ' Resets the per-row fields so one row's values cannot appear in the next
                    ' row's grid entry; daysInQ is not among them.
                    cn = String.Empty
                    ct = String.Empty
                    cr = String.Empty
                    nm = String.Empty
                    div = String.Empty
                    costAmount = Decimal.Zero
                    time = Nothing
                    docketid = Nothing

                Next
            End If
        End If

        ' Shrinks and releases the local array once the groupings are built.
        If Grps IsNot Nothing Then Array.Resize(Grps, 0) : Grps = Nothing
    End Sub


    ''' <summary>
    ''' Shared by SetProperties, CreateGroupings and Dispose, so every path that rebuilds or tears
    ''' down the summaries starts from empty lists and zero counters.
    ''' </summary>
    Private Sub ClearGroupings()
        Groupings.Clear()
        LowerGridItems.Clear()
        _oneday = 0
        _twoday = 0
        _threeday = 0
        _gresterthree = 0
    End Sub

#End Region

#Region "Interface"


    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


#End Region

#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' disposedValue makes repeated Dispose calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                If _data IsNot Nothing Then
                    _data.Dispose()
                    _data = Nothing
                End If
            End If
            ClearGroupings()
            ' After disposal Groupings is Nothing, so any code still bound to it must stop reading
            ' it.
            Groupings = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class

''' <summary>
''' Plain holder pairing a description with a case total and a user total.
''' </summary>
Public Class ChartItem_Upper
    Private _Description As String = "not set"
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property

    Private _Cases As Integer = 0
    Public Property Cases() As Integer
        Get
            Return _Cases
        End Get
        Set(value As Integer)
            _Cases = value
        End Set
    End Property

    Private _Users As Integer = 0
    Public Property Users() As Integer
        Get
            Return _Users
        End Get
        Set(value As Integer)
            _Users = value
        End Set
    End Property

    Public Sub New(ByVal desc As String, ByVal cnumber As Integer, ByVal unumber As Integer)
        Description = desc
        Cases = cnumber
        Users = unumber
    End Sub
End Class


''' <summary>
''' One distinct value of a grouped column and the number of rows that had it.
''' </summary>
Public Class ChartItem_Lower
    Private _Description As String = "not set"
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property

    Private _Count As Integer = 0
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(value As Integer)
            _Count = value
        End Set
    End Property


    Public Sub New(ByVal desc As String, ByVal cnumber As Integer)
        Description = desc
        Count = cnumber

    End Sub
End Class

''' <summary>
''' All value tallies for one grouped column, with Description holding the column name that
''' CreateGroupings uses to find it.
''' </summary>
Public Class ChartItems_Lower
    Inherits List(Of ChartItem_Lower)

    Private _Description As String = String.Empty
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property


    Public Sub New(ByVal key As String)
        Description = key
    End Sub

    ''' <summary>
    ''' Returns the column name, so list controls that display the object show the grouping's name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Description
    End Function

End Class

''' <summary>
''' One case row for the lower grid, carrying the fields collected in CreateGroupings plus the
''' docket ID that DisplayDocketInPopOutViewer takes.
''' </summary>
Public Class GridItem_Lower
    Private _CaseNumber As String = String.Empty
    Public Property CaseNumber() As String
        Get
            Return _CaseNumber
        End Get
        Set(value As String)
            _CaseNumber = value
        End Set
    End Property

    Private _CaseType As String = String.Empty
    Public Property CaseType() As String
        Get
            Return _CaseType
        End Get
        Set(value As String)
            _CaseType = value
        End Set
    End Property


    Private _Created As String = String.Empty
    Public Property Created() As String
        Get
            Return _Created
        End Get
        Set(value As String)
            _Created = value
        End Set
    End Property

    Private _Name As String = String.Empty
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property

    Private _Division As String = String.Empty
    Public Property Division() As String
        Get
            Return _Division
        End Get
        Set(value As String)
            _Division = value
        End Set
    End Property


    '**************************************************
    Private _Cost As Decimal = Decimal.Zero
    Public Property Cost() As Decimal
        Get
            Return _Cost
        End Get
        Set(value As Decimal)
            _Cost = value
        End Set
    End Property

    '**************************************************
    Private _TimeToComplete As Integer = 0
    Public Property TimeToComplete() As Integer
        Get
            Return _TimeToComplete
        End Get
        Set(value As Integer)
            _TimeToComplete = value
        End Set
    End Property

    Private _openCase As String = "Open Case"
    ''' <summary>
    ''' Fixed label text, the same for every row, offered as a display column next to the case data.
    ''' </summary>
    Public ReadOnly Property OpenCase() As String
        Get
            Return _openCase
        End Get
    End Property

    Private _openDocket As String = "Open Docket"
    Public ReadOnly Property OpenDocket() As String
        Get
            Return _openDocket
        End Get
    End Property

    Private _CaseDocketID As Integer = 0
    Public Property CaseDocketID() As Integer
        Get
            Return _CaseDocketID
        End Get
        Set(value As Integer)
            _CaseDocketID = value
        End Set
    End Property

    ''' <summary>
    ''' Takes the creation date as text that is already formatted, and a docket ID that is 0 when
    ''' the row had no casedocketid column.
    ''' </summary>
    Public Sub New(ByVal cn As String, ByVal ct As String, ByVal create As String, ByVal nm As String, ByVal div As String, ByVal costAmount As Decimal, ByVal time As Integer, ByVal docketid As Integer)
        CaseNumber = cn
        CaseType = ct
        Created = create
        Name = nm
        Division = div
        Cost = costAmount
        TimeToComplete = time
        CaseDocketID = docketid
    End Sub


End Class
