' Lets the user pick one open scan batch by narrowing first by batch type and then by queue type,
' with both lists limited to what the current user's rights allow. Choosing a batch type sets
' ScanBatchTypeID, whose setter refills the queue type list. Choosing a queue type clears the old
' data, builds a WHERE predicate from rights, puts it into the stored ScanBatchLoad and
' ScanBatchLoadDT queries, and fills the batch list from the resulting table. The whole chain
' first runs inside the constructor, because selecting index 0 of each list fires the next step.
' The caller reads SelectedScanBatchID after the form returns OK.
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports System.Text
Public Class frmBatchQueue
#Region "Class Variables"
    Private _LastSQL As String = String.Empty
    Private Property LastSQL() As String
        Get
            Return _LastSQL
        End Get
        Set(ByVal value As String)
            _LastSQL = value
        End Set
    End Property
    ''' <summary>
    ''' Text of the ScanBatchLoadDT query with the same predicate; its table supplies the rows shown
    ''' in cboBatch.
    ''' </summary>
    Private _LastSQLDT As String = String.Empty
    Private Property LastSQLDT() As String
        Get
            Return _LastSQLDT
        End Get
        Set(ByVal value As String)
            _LastSQLDT = value
        End Set
    End Property
    ''' <summary>
    ''' Rows from the last ScanBatchLoadDT run. LoadBatchesCB reads it, and ClearScanBatches
    ''' disposes it and sets it to Nothing.
    ''' </summary>
    Private _DT As DataTable = Nothing
    ''' <summary>
    ''' -1 means no batch type is chosen and 0 stands for "ALL"; any other value is a real
    ''' ScanBatchTypeID.
    ''' </summary>
    Private _ScanBatchTypeID As Integer = -1
    Private Property ScanBatchTypeID() As Integer
        Get
            Return _ScanBatchTypeID
        End Get
        Set(ByVal Value As Integer)
            ' The queue list is rebuilt only when the value really changes, so picking the same
            ' batch type again keeps the current queue selection.
            If _ScanBatchTypeID <> Value Then
                _ScanBatchTypeID = Value
                LoadQueueTypeComboBox()
            End If
        End Set
    End Property
    Private _QueueTypeKey As String = String.Empty
    Private Property QueueTypeKey() As String
        Get
            Return _QueueTypeKey
        End Get
        Set(ByVal value As String)
            _QueueTypeKey = value
        End Set
    End Property
    Private _ScanBatches As cScanBatches = Nothing
    Private ReadOnly Property ScanBatches() As cScanBatches
        Get
            Return _ScanBatches
        End Get
    End Property
#End Region

#Region "Properties"
    ''' <summary>
    ''' Returns 0 when nothing is selected, when the item is not a cComboItem, or when its Value
    ''' does not parse as an integer; otherwise it returns the batch ID held in the item's Value.
    ''' </summary>
    Public ReadOnly Property SelectedScanBatchID() As Integer
        Get
            Dim iRetVal As Integer

            If cboBatch.SelectedItem Is Nothing Then
                iRetVal = 0
            Else
                iRetVal = 0
                Dim cItem As cComboItem = TryCast(cboBatch.SelectedItem, cComboItem)
                If cItem IsNot Nothing Then
                    Integer.TryParse(StringFromObject(cItem.Value), iRetVal)
                End If
            End If

            Return iRetVal
        End Get
    End Property
#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetupDisplay()

    End Sub

    Public Sub New(ByVal scanBatchID As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetupDisplay()

        ' SetupDisplay has already filled cboBatch through the selection chain, so the requested
        ' ID can be matched against the item values. Any error is ignored and the default
        ' selection stays.
        Try
            ' The list holds combo items valued by batch ID, so the batch is picked by its value.
            cboBatch.SelectedValue = scanBatchID
        Catch
        End Try

    End Sub

#Region "Form Control and Display"

    Private WithEvents _OpenedBatch As cScanBatch = Nothing
    Private _OpenedBatchRowIndex As Integer = -1

    Private Sub SetupDisplay()

        LoadBatchTypeComboBox()

    End Sub

    Private Sub LoadBatchTypeComboBox()

        ' "ALL" always comes first, so a count of 1 afterwards means the user can reach no real
        ' batch type.
        cboBatchType.Items.Add("ALL")

        For Each stbt As cScanBatchType In Globals.ScanBatchTypes
            If Database.CurrentUser.Rights.CanAccess(stbt.RightName) Then
                cboBatchType.Items.Add(stbt.ScanBatchTypeCode)
            End If
        Next

        If cboBatchType.Items.Count = 1 Then
            If Globals.ScanBatchTypes.Count = 0 Then
                MessageBox.Show("No Batch Types have been set up in tblScanBatchType.", "No Batch Types", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                MessageBox.Show("You do not have access to any Batch Types.", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

            ' An empty list leaves the batch type unselected, so no queue or batch data is loaded.
            cboBatchType.Items.Clear()
        End If

        If cboBatchType.Items.Count > 0 Then
            ' Selecting index 0 ("ALL") fires cboBatchType_SelectedIndexChanged, which sets
            ' ScanBatchTypeID to 0 and so fills the queue list.
            cboBatchType.SelectedIndex = 0
        End If

    End Sub

    Private Sub LoadQueueTypeComboBox()

        If cboQueueType.IsDisposed OrElse cboQueueType.Disposing Then Exit Sub

        ' Clearing the selection before the items fires cboQueueType_SelectedIndexChanged with
        ' index -1. That clears the batch data and leaves cboBatch with nothing new to load.
        cboQueueType.SelectedIndex = -1
        cboQueueType.Items.Clear()

        Select Case ScanBatchTypeID
            ' For "ALL", the queue keys of every batch type in the batch type list are merged into
            ' one list. AddBatchTypeTocboQueueType skips keys that are already present, so a key
            ' shared by two types appears once.
            Case 0
                cboQueueType.Items.Add("ALL")

                For Each i As Object In cboBatchType.Items
                    Dim sBatchTypeCode As String = CStr(i)

                    If sBatchTypeCode <> "ALL" Then
                        'associate batches in each queue type of each batch type
                        AddBatchTypeTocboQueueType(Globals.ScanBatchTypes.GetByScanBatchTypeCode(sBatchTypeCode.ToString).ScanBatchTypeID)
                    End If
                Next

            Case Else

                AddBatchTypeTocboQueueType(ScanBatchTypeID)
        End Select

        If cboQueueType.Items.Count > 0 Then
            ' Selecting the first key, which is usually "ALL", fires
            ' cboQueueType_SelectedIndexChanged, so batches load at once for the new batch type.
            cboQueueType.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Adds "ALL" plus every queue key of one batch type that the user has rights to. A batch type
    ''' with no queue types adds nothing, not even "ALL".
    ''' </summary>
    Private Sub AddBatchTypeTocboQueueType(ByVal pScanBatchTypeID As Integer)

        Dim lQueueTypeList As New List(Of String)

        If Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes.Count > 0 Then
            lQueueTypeList.Add("ALL")
            ' The shared queue type collection is sorted by Sequence before it is walked, so keys
            ' are added in that order.
            Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes.Sort("Sequence ASC")
            For Each stbq As cScanBatchQueueType In Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes
                If Database.CurrentUser.Rights.CanAccess(stbq.RightName) Then
                    lQueueTypeList.Add(stbq.ScanBatchQueueTypeKey)
                End If
            Next

            ' Only "ALL" was collected, meaning no queue of this type is accessible, so the list
            ' is emptied and this type adds no keys.
            If lQueueTypeList.Count = 1 Then
                MessageBox.Show("You do not have access to any queues for Batch Type " _
                                        & Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchTypeDescription & ".", "Access Denied", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                lQueueTypeList.Clear()
            End If

            For Each s As String In lQueueTypeList
                If Not cboQueueType.Items.Contains(s) Then
                    cboQueueType.Items.Add(s)
                End If
            Next
            lQueueTypeList.Clear()
            lQueueTypeList = Nothing
        End If

    End Sub

    Private Sub LoadBatches()

        ' Nothing is queried until both a batch type (0 or more) and a queue key are chosen.
        If ScanBatchTypeID < 0 OrElse QueueTypeKey.Length = 0 Then Exit Sub

        Dim cQ As cQuery = Globals.Queries.GetQueryByKey("ScanBatchLoad")
        If cQ Is Nothing Then
            MessageBox.Show("The query 'ScanBatchLoad' has not been added to this database.", "Cannot Find Batches", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Dim cQDT As cQuery = Globals.Queries.GetQueryByKey("ScanBatchLoadDT")
        If cQDT Is Nothing Then
            MessageBox.Show("The query 'ScanBatchLoadDT' has not been added to this database.", "Cannot Find Batches", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Dim sSQL As String = cQ.QueryText
        Dim sSQLDT As String = cQDT.QueryText
        cQ = Nothing

        Dim sPredicate As String = GetPredicateByRights()
        ' If no sub-predicate was added, the builder holds only "WHERE" and a new line, and
        ' running that query would fail or return nothing. The user is told instead.
        If sPredicate = "WHERE" & Environment.NewLine Then
            Dim sb As New StringBuilder()
            sb.AppendFormat("The combination of BatchType {0} and QueueType {1} produces no results.{2}", If(ScanBatchTypeID = 0, "ALL", Globals.ScanBatchTypes(ScanBatchTypeID).ScanBatchTypeCode), QueueTypeKey, ControlChars.Lf)
            MessageBox.Show(sb.ToString, "No Results", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        LastSQL = sSQL.Replace("@Predicate", sPredicate)
        LastSQLDT = sSQLDT.Replace("@Predicate", sPredicate)
        ' The table and the batch collection come from the two queries with the same predicate, so
        ' they cover the same batches. The caller must have run ClearScanBatches first so that
        ' _ScanBatches exists.
        _DT = Database.GetDataSet(LastSQLDT, False).Tables(0)

        _ScanBatches.Load(_LastSQL)

    End Sub

    ''' <summary>
    ''' Resets the opened batch and disposes the previous collection and table. It then creates an
    ''' empty cScanBatches so that Load always has a target.
    ''' </summary>
    Private Sub ClearScanBatches()

        _OpenedBatch = Nothing
        _OpenedBatchRowIndex = -1

        If _ScanBatches IsNot Nothing Then
            If _OpenedBatch IsNot Nothing Then
                For Each scb As cScanBatch In _ScanBatches
                    If scb IsNot _OpenedBatch Then
                        scb.Dispose()
                    End If
                Next
                _ScanBatches.Clear()
            End If

            _ScanBatches.Dispose()
        End If

        _ScanBatches = New cScanBatches(Database, Globals)

        If _DT IsNot Nothing Then
            _DT.Dispose()
            _DT = Nothing
        End If

    End Sub

    Private Sub LoadBatches(ByVal pSQL As String, ByVal pSQLDT As String)

        ClearScanBatches()

        _DT = Database.GetDataSet(LastSQLDT, False).Tables(0)

        ScanBatches.Load(pSQL)

        LoadBatchesCB()

    End Sub

    ''' <summary>
    ''' Builds the WHERE clause from rights. With "ALL" batch types, each type that yields a
    ''' sub-predicate gives one bracketed line, joined by OR. For example, two usable types give
    ''' "WHERE", "    (p1)", "  OR", "    (p2)" on separate lines. A type that yields an empty
    ''' string adds nothing.
    ''' </summary>
    Private Function GetPredicateByRights() As String

        Dim sb As New StringBuilder
        sb.AppendLine("WHERE")

        Dim sPredicate As String = String.Empty

        If ScanBatchTypeID = 0 Then
            Dim intWhereCount As Integer = 0

            For Each i As Object In cboBatchType.Items
                If StringFromObject(i).Length > 0 AndAlso i.ToString <> "ALL" Then
                    sPredicate = GetSubPredicateForBatchTypeQueueType(Globals.ScanBatchTypes.GetByScanBatchTypeCode(i.ToString).ScanBatchTypeID, QueueTypeKey)
                    If sPredicate.Length > 0 Then
                        If intWhereCount > 0 Then
                            sb.AppendLine("  OR")
                        End If

                        sb.Append("    (")
                        sb.Append(sPredicate)
                        sb.AppendLine(")")

                        intWhereCount += 1
                    End If

                    sPredicate = String.Empty
                End If
            Next
        Else
            sPredicate = GetSubPredicateForBatchTypeQueueType(ScanBatchTypeID, QueueTypeKey)
            If sPredicate.Length > 0 Then
                sb.Append("    (")
                sb.Append(sPredicate)
                sb.AppendLine(")")
            End If
        End If

        Return sb.ToString

    End Function

    ''' <summary>
    ''' Returns a condition that uses the sbt and sbq aliases of the stored queries, or an empty
    ''' string when the user can reach no matching queue.
    ''' </summary>
    Private Function GetSubPredicateForBatchTypeQueueType(ByVal pScanBatchTypeID As Integer, ByVal pQueueTypeKey As String) As String

        Dim sb As New StringBuilder

        ' For "ALL", the IDs of the listed queue keys that pass QueueTypeExistsAndUserHasRights
        ' for this batch type are joined with commas. For example, IDs 3 and 5 for type 2 give
        ' "sbt.ScanBatchTypeID = 2 AND sbq.ScanBatchQueueTypeID IN (3,5)". Keys in the list that
        ' belong to other batch types are filtered out by that check.
        If pQueueTypeKey = "ALL" Then
            'collect batches from all queue types
            Dim queueTypeIDs As New StringBuilder()

            For Each i As Object In cboQueueType.Items
                If StringFromObject(i).Length > 0 AndAlso i.ToString <> "ALL" _
                            AndAlso Globals.ScanBatchTypes(pScanBatchTypeID).QueueTypeExistsAndUserHasRights(i.ToString) Then
                    queueTypeIDs.AppendFormat("{0}{1}", IIf(queueTypeIDs.Length = 0, "", ","), _
                                     Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes.GetByScanBatchQueueTypeKey(i.ToString).ScanBatchQueueTypeID)
                End If
            Next

            If queueTypeIDs.Length > 0 Then
                sb.AppendFormat("sbt.ScanBatchTypeID = {0} AND sbq.ScanBatchQueueTypeID IN ({1})", pScanBatchTypeID, queueTypeIDs.ToString)
            End If
        Else
            'collect batches from a specific queue type
            If Globals.ScanBatchTypes(pScanBatchTypeID).QueueTypeExistsAndUserHasRights(pQueueTypeKey) Then
                sb.AppendFormat("sbt.ScanBatchTypeID = {0} AND sbq.ScanBatchQueueTypeID = {1}", _
                                pScanBatchTypeID, Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchQueueTypes.GetByScanBatchQueueTypeKey(pQueueTypeKey).ScanBatchQueueTypeID)
            End If
        End If

        Return sb.ToString

    End Function

    ''' <summary>
    ''' Rebuilds cboBatch from _DT. The combo items from the previous data source are disposed
    ''' first, and nothing new is bound unless both the batch collection and the table exist.
    ''' </summary>
    Public Sub LoadBatchesCB()

        Dim lComboItems As List(Of cComboItem) = TryCast(cboBatch.DataSource, List(Of cComboItem))

        If lComboItems IsNot Nothing Then
            For Each y As cComboItem In lComboItems
                y.Dispose()
            Next
            lComboItems.Clear()
            lComboItems = Nothing
        End If

        If _ScanBatches IsNot Nothing _
           AndAlso _DT IsNot Nothing Then
            Dim lTempList As New List(Of cComboItem)
            Dim cItem As cComboItem = Nothing

            Dim lUseTableScanBatchTypeID As Boolean = True
            Dim pScanBatchID, pScanBatchTypeID, pScanBatchQueueTypeID As Integer
            pScanBatchQueueTypeID = 0
            pScanBatchTypeID = 0

            Dim sQueueTypeKey As String = String.Empty
            Dim sScanBatchTypeCode As String = String.Empty
            Dim sDisplay As String = String.Empty

            ' When the table has a ScanBatchTypeID column, the type is read directly and the queue
            ' is shown as UNKNOWN. Without that column, the type is found from the row's queue
            ' type through the global collections.
            lUseTableScanBatchTypeID = _DT.Columns.Contains("ScanBatchTypeID")

            For Each drow As DataRow In _DT.Rows
                ' Only rows whose CompleteDate converts to DateTime.MinValue are listed.
                If CDateFromObj(drow("CompleteDate")) = DateTime.MinValue Then

                    sDisplay = String.Empty

                    cItem = New cComboItem("", CIntFromObj(drow("ScanBatchID")))

                    If lUseTableScanBatchTypeID Then
                        pScanBatchTypeID = CIntFromObj(drow("ScanBatchTypeID"))
                        pScanBatchQueueTypeID = 0
                    Else
                        pScanBatchQueueTypeID = CIntFromObj(drow("ScanBatchQueueTypeID"))
                        Dim lQueueType As cScanBatchQueueType = _
                                 (From i As cScanBatchQueueType In Globals.ScanBatchQueueTypes Where i.ScanBatchQueueTypeID = pScanBatchQueueTypeID).FirstOrDefault()
                        If lQueueType IsNot Nothing AndAlso Globals.ScanBatchTypes.Contains(lQueueType.ScanBatchTypeID) Then
                            pScanBatchTypeID = (From i As cScanBatchType In Globals.ScanBatchTypes Where i.ScanBatchTypeID = lQueueType.ScanBatchTypeID).FirstOrDefault().ScanBatchTypeID
                        Else
                            pScanBatchTypeID = 0
                        End If
                    End If

                    ' Display text is "ID - type code in queue key queue". For example, batch 1042
                    ' with queue type 7, whose key is Q1 and whose type code is ABC, shows "1042 -
                    ' ABC in Q1 queue". A lookup that finds nothing gives UNKNOWN in that part.
                    sDisplay = cItem.Value.ToString

                    If pScanBatchTypeID > 0 Then
                        sDisplay &= " - " & Globals.ScanBatchTypes(pScanBatchTypeID).ScanBatchTypeCode
                    Else
                        sDisplay &= " - UNKNOWN"
                    End If

                    If pScanBatchQueueTypeID > 0 Then
                        sDisplay &= " in " & Globals.ScanBatchQueueTypes(pScanBatchQueueTypeID).ScanBatchQueueTypeKey & " queue"
                    Else
                        sDisplay &= " in UNKNOWN queue"
                    End If

                    cItem.Display = sDisplay
                    lTempList.Add(cItem)
                End If
            Next

            ' Items are ordered by their numeric ID, so 9 comes before 10. Binding a new list
            ' replaces the previous data source.
            Dim lWithDisplayOrderedByValue As List(Of cComboItem) = (From x In lTempList Order By CInt(x.Value)).ToList()

            With cboBatch
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = lWithDisplayOrderedByValue
                .DropDownWidth = 400
            End With

            If lWithDisplayOrderedByValue.Count > 0 Then
                cboBatch.SelectedIndex = 0
            End If

            lTempList.Clear()
            lTempList = Nothing
        End If

    End Sub

    Private Sub cboBatchType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBatchType.SelectedIndexChanged

        If cboBatchType.IsDisposed OrElse cboBatchType.Disposing Then Exit Sub

        If cboBatchType.SelectedItem Is Nothing Then
            ScanBatchTypeID = -1
        Else
            'Use id 0 for the "ALL" option so the filter takes any valid batch type
            If StringFromObject(cboBatchType.SelectedItem) = "ALL" Then
                ScanBatchTypeID = 0
            Else
                ScanBatchTypeID = Globals.ScanBatchTypes.GetByScanBatchTypeCode(StringFromObject(cboBatchType.SelectedItem)).ScanBatchTypeID
            End If
        End If

    End Sub

    Private Sub cboQueueType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQueueType.SelectedIndexChanged

        If cboQueueType.IsDisposed OrElse cboQueueType.Disposing Then Exit Sub

        ' Old batches and the table are discarded before every reload. If the index is -1,
        ' LoadBatchesCB then finds no table and leaves the list unbound.
        ClearScanBatches()

        If cboQueueType.SelectedIndex > -1 Then
            QueueTypeKey = StringFromObject(cboQueueType.SelectedItem)

            LoadBatches() 'get data for the Load

        End If
        LoadBatchesCB() 'put data into combo box

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Setting DialogResult closes a form shown with ShowDialog. The caller then reads
        ' SelectedScanBatchID.
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds a combo's items in key order through a SortedList. Every item must be a String, and
    ''' a repeated item text makes SortedList.Add throw ArgumentException.
    ''' </summary>
    Public Sub SortComboBox(ByVal cbo As ComboBox)
        Dim sl As New SortedList()

        For Each s As String In cbo.Items
            sl.Add(s, s)
        Next

        cbo.Items.Clear()

        For Each s As String In sl.Keys
            cbo.Items.Add(s)
        Next

    End Sub

End Class
