' Shows active officers in a tree with their availability ranges as child nodes, and draws the
' selected officer's ranges as locked all-day appointments in uciMain. The combo box filters the
' tree to one officer or to all of them. Picking an officer, from the combo or by clicking its
' node, sets SelectedOfficer, whose setter selects the matching node and replays the node-click
' handler to load the child ranges and refill the calendar. Toolbar buttons add and edit ranges
' through frmOfficerCalendarItem, or delete them with a direct SQL statement, and then rebuild the
' officer's range nodes. The _loading flag stays raised while the tree and combo are rebuilt, so
' their event handlers ignore the changes the rebuild causes.
Imports FENRIZA.Court.Business
Imports Infragistics.Win.UltraWinSchedule
Public Class ucOfficerCalendar
    ''' <summary>
    ''' Because the field is WithEvents, the PartyAvailabilityChanged handler follows whichever
    ''' officer is assigned here, and the previous officer is no longer listened to.
    ''' </summary>
    Private WithEvents _selectedOfficer As cParty = Nothing
    ''' <summary>
    ''' Lazily filled by the Officers property and kept for the life of the control.
    ''' </summary>
    Dim _officers As List(Of cParty) = Nothing
    ''' <summary>
    ''' True only inside LoadTreeView, so the click and combo handlers skip the events that adding
    ''' nodes or setting the combo DataSource can raise.
    ''' </summary>
    Dim _loading As Boolean = False

    Private Property SelectedOfficer() As cParty
        Get
            Return _selectedOfficer
        End Get
        Set(ByVal value As cParty)
            ' Acts only on a real change, which is what ends the loop when the click handler
            ' assigns the node's own officer back. Setting Nothing clears the tree selection but
            ' leaves the calendar as it is, so callers refresh it themselves.
            If value IsNot _selectedOfficer Then
                _selectedOfficer = value
                SelectOfficerNodeInTreeView()
            End If
        End Set
    End Property

    Private Sub _selectedOfficer_PartyAvailabilityChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _selectedOfficer.PartyAvailabilityChanged
        ' Redraws the calendar whenever the current officer's availability changes elsewhere.
        LoadCalendar()
    End Sub

    Private Sub SelectOfficerNodeInTreeView()
        '-- If no selected officer, clear selected node and return.
        If SelectedOfficer Is Nothing Then
            tvOfficer.SelectedNode = Nothing
            Exit Sub
        End If

        '-- Find and select same node in TreeView.
        For Each n As TreeNode In tvOfficer.Nodes
            If n.Tag Is SelectedOfficer Then
                tvOfficer.SelectedNode = n
                ' The click handler loads this node's ranges here: SelectedOfficer is already this
                ' node's Tag, so the setter's IsNot check stops any loop back into it.
                tvOfficer_NodeMouseClick(tvOfficer, New TreeNodeMouseClickEventArgs(n, MouseButtons.Left, 1, 1, 1))
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns 0 when nothing is selected or when the selected node's own Tag is a cParty. A
    ''' nonzero ID comes only from the parent of a selected node whose Tag is not a cParty.
    ''' </summary>
    Private Function GetSelectedOfficerNodeID() As Integer
        Dim partyID As Integer = 0
        Dim selNode As TreeNode = tvOfficer.SelectedNode
        If Not selNode Is Nothing Then
            Dim selOfficer As cParty = TryCast(selNode.Tag, cParty)
            If selOfficer Is Nothing Then
                '-- If no cParty, then node must be a FENRIZAPartyAvailability.
                '-- As such, the parent node of the selected node should have the cParty object.
                selOfficer = TryCast(selNode.Parent.Tag, cParty)
                If Not selOfficer Is Nothing Then
                    partyID = selOfficer.PartyID
                End If
            End If
        End If
        Return partyID
    End Function

    Private Sub LoadTreeView(ByVal officer As cParty)
        Try
            tvOfficer.SuspendLayout()
            _loading = True
            ' If no control or disposing, then exit sub.
            If tvOfficer Is Nothing OrElse tvOfficer.IsDisposed OrElse tvOfficer.Disposing Then Exit Sub
            ' The officer TreeNode objects are reused on every load, so they must be taken out of
            ' the tree before they can be added again.
            Clear_tvOfficer()

            FilterTreeView(officer)
            Dim filterComboItem As cComboItem = Nothing
            Dim comboList As List(Of cComboItem) = Nothing
            ' The combo is filled only on the first load, while it has no DataSource; later
            ' reloads keep its list and current item.
            Dim boundToFilterCombo As Boolean = (cboOfficer.DataSource Is Nothing)
            If boundToFilterCombo Then
                '-- Create a combo item for filtering all objects.
                filterComboItem = New cComboItem("all officers", 0)
                comboList = New List(Of cComboItem)
                comboList.Add(filterComboItem)
            End If

            Dim sText As String = String.Empty
            For i As Integer = 0 To Officers.Count - 1
                If Officers(i).VisibleInOfficerCalendar Then
                    tvOfficer.Nodes.Add(Officers(i).TreeNode)
                    If boundToFilterCombo Then
                        ' Label is the badge number, " - ", then the display name, e.g. badge 417
                        ' gives "417 - " followed by the name.
                        sText = Officers(i).BadgeNumber & " - " & Officers(i).DisplayName
                        filterComboItem = New cComboItem(sText, Officers(i).PartyID)
                        comboList.Add(filterComboItem)
                    End If
                End If
            Next
            If boundToFilterCombo Then
                With cboOfficer
                    .DisplayMember = "Display"
                    .ValueMember = "Value"
                    ' DataSource is set after the members so the combo binds with them. This can
                    ' raise SelectedIndexChanged, which _loading suppresses.
                    .DataSource = comboList
                End With
            End If
        Finally
            _loading = False
            tvOfficer.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Walks backwards so removing a node never shifts the indices still to be visited. Range
    ''' children come off first, so re-added officer nodes start empty until LoadNode fills them.
    ''' </summary>
    Private Sub Clear_tvOfficer()
        '-- Loop through the top level nodes.
        For i As Integer = tvOfficer.Nodes.Count - 1 To 0 Step -1
            '-- Loop through the second level nodes.
            For i1 As Integer = tvOfficer.Nodes(i).Nodes.Count - 1 To 0 Step -1
                '-- Remove the second level node.
                tvOfficer.Nodes(i).Nodes(i1).Remove()
            Next
            '-- Remove the top level node.
            tvOfficer.Nodes(i).Remove()
        Next
    End Sub

    Private Sub FilterTreeView(ByVal officer As cParty)
        Dim officerID As Integer = 0
        If Not officer Is Nothing Then
            officerID = officer.PartyID
        End If

        '-- If no officer filter, default all to visible.
        For Each theOfficer As cParty In Officers
            ' Example: filtering on PartyID 42 leaves only officer 42 visible, while Nothing (ID
            ' 0) makes every officer visible.
            theOfficer.VisibleInOfficerCalendar = (officerID = 0 OrElse theOfficer.PartyID = officerID)
        Next
    End Sub
    Private Sub LoadNode(ByVal parentNode As TreeNode)
        Try
            tvOfficer.SuspendLayout()

            ' Range nodes have no cParty Tag, so passing one just empties its children.
            Dim officer As cParty = TryCast(parentNode.Tag, cParty)
            '-- Remove all child nodes this parent.
            parentNode.Nodes.Clear()
            If Not officer Is Nothing Then
                '-- Add child nodes.
                parentNode.Nodes.AddRange(officer.DateRangeNodes.ToArray)
            End If

        Finally
            tvOfficer.ResumeLayout()
        End Try
    End Sub

    Private Sub LoadCalendar()
        ' Cleared first, so with no selected officer the calendar is left empty.
        uciMain.Appointments.Clear()

        If Not SelectedOfficer Is Nothing Then
            For Each currentDate As DateTime In SelectedOfficer.PartyAvailability.DateCol.Keys
                For Each range As FENRIZAPartyAvailability In SelectedOfficer.PartyAvailability.DateCol(currentDate)

                    ' The subject shows the times in 12-hour form, e.g. 08:00 to 17:30 reads
                    ' "08:00 AM - 05:30 PM" under an English culture.
                    Dim apptView As Appointment = uciMain.Appointments.Add(range.StartDateTime, range.EndDateTime, String.Format("{0} - {1}", range.StartDateTime.ToString("hh:mm tt"), range.EndDateTime.ToString("hh:mm tt")))
                    apptView.AllDayEvent = True
                    ' All-day and locked so the ranges are only shown here and are not reshaped
                    ' from the calendar; changes go through the tree and dialog.
                    apptView.Locked = True
                Next
            Next
        End If
    End Sub

    Private Sub tvOfficer_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvOfficer.NodeMouseClick
        If _loading Then Exit Sub

        ' Only officer nodes change the selection. Clicking the officer that is already selected
        ' reloads its ranges.
        If TypeOf (e.Node.Tag) Is cParty Then
            ' Ranges are reloaded before the officer is assigned, so the setter's tree selection
            ' finds the node already filled.
            LoadNode(e.Node)
            SelectedOfficer = TryCast(e.Node.Tag, cParty)

            LoadCalendar()
        End If
    End Sub

    Private Sub tvOfficer_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvOfficer.NodeMouseDoubleClick
        If _loading Then Exit Sub

        If TypeOf (e.Node.Tag) Is FENRIZAPartyAvailability Then
            EditRange(e.Node)
        End If
    End Sub
    Private Sub utmMain_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        Dim selectedOfficerNodes As New List(Of TreeNode)
        Dim firstSelectedNode As TreeNode = Nothing
        ' Officer nodes are checked before their own ranges, so firstSelectedNode is the first
        ' selected node in tree order. selectedOfficerNodes collects only range nodes.
        For Each officer As TreeNode In tvOfficer.Nodes
            If officer.IsSelected AndAlso firstSelectedNode Is Nothing Then
                firstSelectedNode = officer
            End If
            For Each Range As TreeNode In officer.Nodes
                If Range.IsSelected Then
                    If firstSelectedNode Is Nothing Then
                        firstSelectedNode = Range
                    End If
                    selectedOfficerNodes.Add(Range)
                End If
            Next
        Next

        Select Case e.ClickedItem.Name
            Case btnAdd.Name
                ' When nothing is selected but the filter leaves exactly one officer, that officer
                ' is used.
                If firstSelectedNode Is Nothing AndAlso tvOfficer.Nodes.Count = 1 Then
                    firstSelectedNode = tvOfficer.Nodes(0)
                End If
                If Not firstSelectedNode Is Nothing AndAlso TypeOf (firstSelectedNode.Tag) Is cParty Then
                    Dim officer As cParty = TryCast(firstSelectedNode.Tag, cParty)
                    ' The branch requires a cParty Tag, so this cast always yields Nothing and the
                    ' dialog gets no existing range.
                    Dim dateRange As FENRIZAPartyAvailability = TryCast(firstSelectedNode.Tag, FENRIZAPartyAvailability)
                    If Not officer Is Nothing OrElse Not dateRange Is Nothing Then
                        Using ofc As New frmOfficerCalendarItem
                            ofc.StartPosition = FormStartPosition.CenterScreen
                            ofc.Officer = officer
                            ofc.DateRange = dateRange
                            ofc.ShowDialog()
                        End Using
                    End If
                    ' The cached range nodes are rebuilt after the dialog closes, whatever it
                    ' returned, so any saved range appears.
                    officer.ResetDateRangeNodes()
                    firstSelectedNode.Nodes.Clear()
                    LoadNode(officer.TreeNode)
                Else
                    MessageBox.Show("Please select an officer.", "No Officer Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Case btnDelete.Name
                If selectedOfficerNodes.Count > 0 Then
                    ' The officer is taken from the first selected range's parent node.
                    Dim officer As cParty = TryCast(selectedOfficerNodes(0).Parent.Tag, cParty)
                    If MessageBox.Show("Are you sure you want to delete " & selectedOfficerNodes.Count.ToString & " ranges?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim availability As FENRIZAPartyAvailability = Nothing
                        Dim sqlDeleteRange As New Text.StringBuilder
                        For Each officerNode As TreeNode In selectedOfficerNodes
                            availability = TryCast(officerNode.Tag, FENRIZAPartyAvailability)
                            ' Only ranges with a positive PartyAvailabilityID are deleted; others
                            ' are skipped.
                            If Not availability Is Nothing AndAlso availability.PartyAvailabilityID > 0 AndAlso officerNode.IsSelected Then
                                ' Each ID after the first gets a leading comma, e.g. IDs 5 and 9
                                ' build " 5, 9", giving "IN ( 5, 9)".
                                sqlDeleteRange.AppendFormat("{0} {1}", If(sqlDeleteRange.Length = 0, "", ","), availability.PartyAvailabilityID)
                            End If
                        Next
                        If sqlDeleteRange.Length > 0 Then
                            Dim sqlString As String = "DELETE FROM tblPartyAvailability WHERE PartyAvailabilityID IN ({0})"
                            sqlString = String.Format(sqlString, sqlDeleteRange.ToString)
                            CourtGlobal.Globals.Database.ExecuteNonQuery(sqlString)
                        End If
                    End If
                    ' Runs whether or not the delete was confirmed. The tree is rebuilt unfiltered
                    ' and the selected officer is reselected, which reloads its ranges through the
                    ' click handler, and its node is expanded.
                    officer.ResetDateRangeNodes()
                    LoadTreeView(Nothing)
                    SelectOfficerNodeInTreeView()
                    If Not SelectedOfficer Is Nothing Then
                        LoadNode(SelectedOfficer.TreeNode)
                        SelectedOfficer.TreeNode.Expand()
                    End If
                Else
                    MessageBox.Show("Please select a date range(s).", "No Range(s) Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Case btnEdit.Name
                ' Edit needs a range node; an officer node alone shows the message instead.
                If Not firstSelectedNode Is Nothing AndAlso TypeOf (firstSelectedNode.Tag) Is FENRIZAPartyAvailability Then
                    EditRange(firstSelectedNode)
                Else
                    MessageBox.Show("Please select a date range.", "No Range Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Called for range nodes, where the officer comes from the parent node. A direct officer node
    ''' also works, and then the dialog gets no range.
    ''' </summary>
    Private Sub EditRange(ByVal selectednode As TreeNode)
        Dim officer As cParty = TryCast(selectednode.Tag, cParty)
        Dim dateRange As FENRIZAPartyAvailability = TryCast(selectednode.Tag, FENRIZAPartyAvailability)
        If officer Is Nothing Then
            officer = TryCast(selectednode.Parent.Tag, cParty)
        End If
        If Not officer Is Nothing OrElse Not dateRange Is Nothing Then
            Using ofc As New frmOfficerCalendarItem
                ofc.StartPosition = FormStartPosition.CenterScreen
                ofc.Officer = officer
                ofc.DateRange = dateRange
                ofc.ShowDialog()
            End Using
        End If

        If Not officer Is Nothing Then
            officer.ResetDateRangeNodes()
            ' The range nodes are rebuilt from the officer's reset cache on its own TreeNode.
            selectednode.Nodes.Clear()
            LoadNode(officer.TreeNode)
        End If
    End Sub

    Private Sub ucOfficerCalendar_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Assigning Nothing to the WithEvents field removes the PartyAvailabilityChanged handler
        ' from the last officer.
        _selectedOfficer = Nothing
        If Not _officers Is Nothing Then
            ' Clears only this control's list, which ToList built as a new list, not the global
            ' officer collection.
            _officers.Clear()
            _officers = Nothing
        End If

    End Sub

    Private Sub ucOfficerCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTreeView(Nothing)
    End Sub

    Private ReadOnly Property Officers() As List(Of cParty)
        Get
            If _officers Is Nothing Then
                ' Sorted by display name, then badge number. Officers added to the global list
                ' after the first read do not appear until the control is recreated.
                _officers = CourtGlobal.Globals.PartyOfficers_Active.OrderBy(Function(x) x.DisplayName).ThenBy(Function(y) y.BadgeNumber).Cast(Of cParty).ToList
            End If
            Return _officers
        End Get
    End Property

    Private Sub cboOfficer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOfficer.SelectedIndexChanged
        If _loading Then Exit Sub

        Dim filteredOfficer As cParty = Nothing
        Dim officerFilterItem As cComboItem = TryCast(cboOfficer.SelectedItem, cComboItem)
        If Not officerFilterItem Is Nothing Then
            ' Finds the officer whose PartyID equals the item's value. For the "all officers" item
            ' (0) this normally yields Nothing, which clears the filter.
            filteredOfficer = (From flo In Officers Where flo.PartyID = CType(officerFilterItem.Value, Integer)).FirstOrDefault
        Else
            filteredOfficer = Nothing
        End If

        ' The tree is filtered first so the setter can find and select the officer's node;
        ' LoadCalendar then covers the case where the selection did not change.
        LoadTreeView(filteredOfficer)
        SelectedOfficer = filteredOfficer
        LoadCalendar()
    End Sub

End Class
