' Lists a case's storage items in a C1FlexGrid, shows the selected item in a detail control
' created on first use, and runs tracking actions (add or delete a volume, quick check-out or
' check-in, request, delete request, transfer) from an Infragistics toolbar. Setting CaseObject
' attaches the case's child events through WithEvents and rebuilds the grid, and each data row
' carries its cStorageItem in UserData, which every action reads back from the current row.
' Property changes on a storage item or its checkouts refresh only the matching row, while
' removals, saves and permanent adds rebuild the whole grid. A change of grid selection pushes the
' row's item into the detail control and recomputes which toolbar buttons are enabled.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.ComponentModel

Public Class ucCaseTracking

    ''' <summary>
    ''' InitializeComponent has to run before CaseObject is assigned, because the setter calls
    ''' SetupDisplay, which reads fgItems and utmMain.
    ''' </summary>
    Public Sub New(ByVal pcase As cCase)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        Me.CaseObject = pcase

    End Sub


    ''' <summary>
    ''' Declared WithEvents, so assigning a different case through CaseObject moves the four
    ''' handlers below onto that case's child events.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing
    ''' <summary>
    ''' Grid column indexes. Column 0 is the fixed column, so RefreshRow writes Description to
    ''' column 1, CurrentLocation to column 2 and Created to column 3.
    ''' </summary>
    Private Enum eCol
        Fixed = 0
        Description
        CurrentLocation
        Created
    End Enum
    ''' <summary>
    ''' Left as Nothing until DetailControl is first read, which creates and docks it.
    ''' </summary>
    Private WithEvents _ucdetail As ucStorageDetail = Nothing

#Region "Listen and respond to new info."


    ''' <summary>
    ''' Only the property names listed cause a refresh. A checkout change is traced to its owning
    ''' storage item through ParentCollection.ParentItem, and a checkout whose parent is not a
    ''' cStorageItem is ignored.
    ''' </summary>
    Private Sub HandleStorageItemchanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _case.ChildChanged
        If TypeOf e.Item Is cStorageItem Then
            Select Case e.PropertyName
                Case "Location", "VolumeNumber", "Description"
                    RefreshRow(CType(e.Item, cStorageItem))
            End Select
        End If
        If TypeOf e.Item Is cItemCheckout Then
            ' something changed with the checkout
            '	This means we can access the parent
            Select Case e.PropertyName
                Case "CheckOutDate", "CheckInDate", "CheckInByPartyID", _
                        "CheckOutByPartyID", "ToLocation"
                    If TypeOf e.Item.ParentCollection.ParentItem Is cStorageItem Then
                        RefreshRow(CType(e.Item.ParentCollection.ParentItem, cStorageItem))
                    End If
            End Select
        End If


    End Sub
    ''' <summary>
    ''' Removing a storage item or a checkout rebuilds the whole grid rather than dropping one row,
    ''' so the selection returns to the first data row.
    ''' </summary>
    Private Sub HandleStorageItemRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _case.ChildRemoved
        If TypeOf e.ItemRemoved Is cStorageItem Then
            SetupDisplay()
        End If
        If TypeOf e.ItemRemoved Is cItemCheckout Then
            'This means the standard/request is gone/denied
            SetupDisplay()
        End If

    End Sub
    ''' <summary>
    ''' A newly saved item or checkout now has its permanent identity, so the grid is rebuilt to
    ''' include it.
    ''' </summary>
    Private Sub HandleStorageItemSavedNew(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _case.NewChildSaved

        If TypeOf e.ItemAdded Is cStorageItem Then
            SetupDisplay()
        End If
        If TypeOf e.ItemAdded Is cItemCheckout Then
            'This means the standard/request is now saved
            SetupDisplay()
        End If
    End Sub
    ''' <summary>
    ''' ChildAdded also fires for unsaved children. Only items whose ID is already above zero
    ''' trigger a rebuild, and unsaved ones are picked up later by HandleStorageItemSavedNew.
    ''' </summary>
    Private Sub HandleStorageItemAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _case.ChildAdded
        If TypeOf e.ItemAdded Is cStorageItem Then
            If e.ItemAdded.ID > 0 Then SetupDisplay()
        End If
        If TypeOf e.ItemAdded Is cItemCheckout Then
            ' this doesnt do anything unless it is a new permanent add. 
            If e.ItemAdded.ID > 0 Then SetupDisplay()
        End If
    End Sub

#End Region

#Region "Properties"


    ''' <summary>
    ''' The setter always rebuilds the grid, even when the same case is assigned again.
    ''' </summary>
    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            _case = value
            SetupDisplay()
        End Set
    End Property
    ''' <summary>
    ''' On the first read the control is created, docked to fill pnlDetail, given its persisted
    ''' settings under an empty key and brought to front. Every later read returns that same
    ''' instance.
    ''' </summary>
    Public ReadOnly Property DetailControl() As ucStorageDetail
        Get
            If _ucdetail Is Nothing Then
                _ucdetail = New ucStorageDetail
                _ucdetail.Dock = DockStyle.Fill
                Me.pnlDetail.Controls.Add(_ucdetail)
                PersistUI.PersistLoadControlData(_ucdetail, String.Empty)
                _ucdetail.BringToFront()
            End If
            Return _ucdetail
        End Get
    End Property

#End Region

#Region "Route events"
    ''' <summary>
    ''' Selections outside the data rows are ignored. For example, with one fixed row, r1 = 0 is the
    ''' header and r1 = Rows.Count is past the end. A row without a cStorageItem clears the detail
    ''' view.
    ''' </summary>
    Private Sub fgItems_AfterRowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgItems.AfterRowColChange
        If Me.fgItems.IsDisposed OrElse Me.fgItems.Disposing Then Exit Sub
        If e.NewRange.r1 < Me.fgItems.Rows.Fixed OrElse e.NewRange.r1 > Me.fgItems.Rows.Count - 1 Then Exit Sub
        'OK
        Dim td As cStorageItem = TryCast(Me.fgItems.Rows(e.NewRange.r1).UserData, cStorageItem)
        Me.DetailControl.DisplayObject = td
        SetButtonsEnabled()
    End Sub

#End Region

#Region "Setup Display"

    ''' <summary>
    ''' UserData is cleared first so the dropped rows no longer hold item references. Setting Count
    ''' to Rows.Fixed then keeps only the header rows.
    ''' </summary>
    Private Sub ClearFG()
        If Me.fgItems.IsDisposed OrElse Me.fgItems.Disposing Then Exit Sub
        For Each r As C1.Win.C1FlexGrid.Row In Me.fgItems.Rows
            r.UserData = Nothing
        Next
        Me.fgItems.Rows.Count = Me.fgItems.Rows.Fixed
    End Sub
    ''' <summary>
    ''' Appends one row per storage item in collection order and fills its cells through the index
    ''' overload of RefreshRow. It relies on ClearFG having run first, or rows would be duplicated.
    ''' </summary>
    Private Sub LoadGrid()
        If Me.fgItems.IsDisposed OrElse Me.fgItems.Disposing Then Exit Sub
        'create a new row
        Dim nrow As C1.Win.C1FlexGrid.Row = Nothing
        For Each si As cStorageItem In Me.CaseObject.StorageItems
            nrow = Me.fgItems.Rows.Add
            nrow.UserData = si
            'fill in the row starting with column 1
            RefreshRow(nrow.Index)
        Next

    End Sub

    ''' <summary>
    ''' Writes the item's values into an existing data row. Out-of-range indexes and rows without an
    ''' item are skipped. A CreateDate still at Date.MinValue shows as blank, and any later date
    ''' shows as a short date string.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If Me.fgItems.IsDisposed OrElse Me.fgItems.Disposing Then Exit Sub
        If index < Me.fgItems.Rows.Fixed OrElse index > Me.fgItems.Rows.Count - 1 Then Exit Sub
        'good
        Dim row As C1.Win.C1FlexGrid.Row = Me.fgItems.Rows(index)
        Dim si As cStorageItem = TryCast(row.UserData, cStorageItem)
        If si Is Nothing Then Exit Sub
        row(eCol.Description) = si.StorageDescription
        row(eCol.CurrentLocation) = si.CurrentLocation
        If si.CreateDate > Date.MinValue Then
            row(eCol.Created) = si.CreateDate.ToShortDateString
        Else
            row(eCol.Created) = ""
        End If
    End Sub
    ''' <summary>
    ''' Finds the item's row by reference with a linear scan over all rows and refreshes that row's
    ''' cells. If the detail control is showing the same item, it is set to Nothing and back so that
    ''' it receives a fresh assignment. Reading DetailControl here creates the control if it does
    ''' not exist yet.
    ''' </summary>
    Private Sub RefreshRow(ByVal pstorageItem As cStorageItem)
        If Me.fgItems.IsDisposed OrElse Me.fgItems.Disposing Then Exit Sub
        Dim row As C1.Win.C1FlexGrid.Row = Nothing
        For r As Integer = 0 To Me.fgItems.Rows.Count - 1
            row = Me.fgItems.Rows(r)
            If row.UserData Is pstorageItem Then
                RefreshRow(row.Index)
                If Me.DetailControl.DisplayObject Is pstorageItem Then
                    Me.DetailControl.DisplayObject = Nothing
                    Me.DetailControl.DisplayObject = pstorageItem
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Row is set to -1 before the first data row is selected, so that selecting Rows.Fixed is a
    ''' real change and raises AfterRowColChange, which updates the detail view and the buttons. An
    ''' empty grid raises no such event, so both are updated directly.
    ''' </summary>
    Private Sub SetupDisplay()
        ClearFG()
        LoadGrid()
        If Me.fgItems.IsDisposed OrElse Me.fgItems.Disposing Then Exit Sub
        Me.fgItems.Row = -1
        If Me.fgItems.Rows.Count > Me.fgItems.Rows.Fixed Then
            Me.fgItems.Row = Me.fgItems.Rows.Fixed
        Else
            Me.DetailControl.DisplayObject = Nothing
            SetButtonsEnabled()
        End If
    End Sub

#End Region

#Region "Click Events"

    ''' <summary>
    ''' Transfer first checks the item in under the transfer right and checks it back out only if
    ''' CheckIn returned True.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "addvolume"
                AddStorageItem()
            Case "deletevolume"
                DeleteStorageItem()
            Case "quickcheckout"
                Me.CheckOut()
            Case "quickcheckin"
                CheckIn()
            Case "QuickRequest"
                Request()
            Case "DeleteRequest"
                DeleteRequest()
            Case "Transfer"
                If CheckIn(True) Then
                    Me.CheckOut(True)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Finds the current user's open request on the selected item and deletes it. If the user has
    ''' no request on that item, the method does nothing and shows no message.
    ''' </summary>
    Private Sub DeleteRequest()
        If Me.fgItems.Row < Me.fgItems.Rows.Fixed OrElse Me.fgItems.Row > Me.fgItems.Rows.Count - 1 Then
            MessageBox.Show("Please select a storage item.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim td As cStorageItem = TryCast(Me.fgItems.Rows(Me.fgItems.Row).UserData, cStorageItem)
        If td Is Nothing Then
            MessageBox.Show("Please select a storage item.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not CourtGlobal.CheckRights(td, "Delete Request Storage Item", "DeleteRequestStorageItem") Then
            MessageBox.Show("You may not delete the request for this item.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim tc As cItemCheckout = td.ItemCheckouts.CurrentUserCurrentlyRequestedItemCheckout
        If tc Is Nothing Then Exit Sub
        tc.Delete(True)
    End Sub
    ''' <summary>
    ''' Opens frmRequestItem, and on OK records a request stamped with the database's current time.
    ''' The current user is the requester, and the party, location and priority come from the
    ''' dialog.
    ''' </summary>
    Private Sub Request()
        If Me.fgItems.Row < 0 Then
            MessageBox.Show("Please select a storage item.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim td As cStorageItem = TryCast(Me.fgItems.Rows(Me.fgItems.Row).UserData, cStorageItem)
        If td Is Nothing Then
            MessageBox.Show("Please select a storage item.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not CourtGlobal.CheckRights(td, "Request Storage Item", "RequestStorageItem") Then
            MessageBox.Show("You may not request this item.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Using dlg As New frmRequestItem(td)
            If dlg.ShowDialog() = DialogResult.OK Then
                td.MakeRequest(CourtGlobal.Database.GetCurrentDateTime, CourtGlobal.CurrentUser.PartyID, dlg.PartyID, dlg.ToLocation, dlg.Priority, String.Empty, True)
            End If
        End Using

    End Sub
    ''' <summary>
    ''' Returns False only when nothing is selected or the needed right is missing. A selected row
    ''' with no storage item still returns True without checking anything in. Transfer checks
    ''' TransferRightName, and a plain check-in checks CheckinRightName.
    ''' </summary>
    Private Function CheckIn(Optional ByVal transfer As Boolean = False) As Boolean
        If Me.fgItems.Row < Me.fgItems.Rows.Fixed OrElse Me.fgItems.Row > Me.fgItems.Rows.Count - 1 Then
            MessageBox.Show("Please select an item to " & If(transfer, "transfer.", "check in."), "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Dim td As cStorageItem = TryCast(Me.fgItems.Rows(Me.fgItems.Row).UserData, cStorageItem)
        If td IsNot Nothing Then
            If transfer Then
                If Not CourtGlobal.CurrentUser.Rights.CanAccess(td.StorageItemType.TransferRightName) Then
                    MessageBox.Show("You may not transfer this item.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Else
                If Not CourtGlobal.CurrentUser.Rights.CanAccess(td.StorageItemType.CheckinRightName) Then
                    MessageBox.Show("You may not check in at this item.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If

            td.Checkin(String.Empty, CourtGlobal.CurrentUser.PartyID, CourtGlobal.Database.GetCurrentDateTime, "", True)
        End If

        Return True


    End Function
    ''' <summary>
    ''' The new volume always uses the storage item type with application key "CASEFILE". A failed
    ''' rights check exits without a message from this method.
    ''' </summary>
    Private Sub AddStorageItem()
        If Me.CaseObject Is Nothing Then Exit Sub
        If Not CourtGlobal.CheckRights(Me.CaseObject.ToBaseItem, "Add Storage Item", "AddStorageItem") Then Exit Sub
        Me.CaseObject.StorageItems.AddAdditionalVolume(Me.CaseObject.CaseID, CType(CourtGlobal.Globals.StorageItemTypes.GetByApplicationKey("CASEFILE"), cBaseStorageItemType).StorageItemTypeID)
        SetupDisplay()
    End Sub
    ''' <summary>
    ''' The user confirms the delete before the rights check runs. The grid is rebuilt after the
    ''' delete.
    ''' </summary>
    Private Sub DeleteStorageItem()
        If Me.fgItems.Row < Me.fgItems.Rows.Fixed OrElse Me.fgItems.Row > Me.fgItems.Rows.Count - 1 Then
            MessageBox.Show("Please select an item to delete.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim td As cStorageItem = TryCast(Me.fgItems.Rows(Me.fgItems.Row).UserData, cStorageItem)
        If td Is Nothing Then Exit Sub
        If MessageBox.Show(String.Format("Are you sure you wish to delete {0}?", td.StorageDescription), _
                "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        'check if you can delete
        If Not CourtGlobal.CheckRights(td.ToBaseItem, "Delete Storage Item", "DeleteStorageItem") Then
            td = Nothing
            Exit Sub
        End If
        'since we are here, just delete it
        td.Delete(True)
        SetupDisplay()
    End Sub
    ''' <summary>
    ''' Quick check-out. The user needs the transfer or check-out right for the item's type, and
    ''' CanBeCheckedOutByUser must also hold. An item that is already checked out is refused before
    ''' any rights are checked.
    ''' </summary>
    Private Sub CheckOut(Optional ByVal transfer As Boolean = False)
        'QUICK CHECKOUT
        If Me.fgItems.Row < Me.fgItems.Rows.Fixed OrElse Me.fgItems.Row > Me.fgItems.Rows.Count - 1 Then
            MessageBox.Show("Please select an item to " & If(transfer, "transfer.", "check out."), "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'get ok item
        Dim td As cStorageItem = TryCast(Me.fgItems.Rows(Me.fgItems.Row).UserData, cStorageItem)
        If td Is Nothing Then Exit Sub
        If td.IsCheckedOut Then
            MessageBox.Show("This item is already checked out.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            td = Nothing
            Exit Sub
        End If
        If transfer Then
            If Not CourtGlobal.CurrentUser.Rights.CanAccess(td.StorageItemType.TransferRightName) OrElse Not td.CanBeCheckedOutByUser Then
                MessageBox.Show("You may not transfer this item.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                td = Nothing
                Exit Sub
            End If
        Else

            If Not CourtGlobal.CurrentUser.Rights.CanAccess(td.StorageItemType.CheckoutRightName) OrElse Not td.CanBeCheckedOutByUser Then
                MessageBox.Show("You may not check out this item.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                td = Nothing
                Exit Sub
            End If
        End If

        ' By default the item goes to the current user at that party's default checkout location,
        ' with no comment. For example, a non-empty default location skips the dialog entirely. An
        ' empty one opens frmCheckOutItem, which may change the party, location and comment, and
        ' cancelling it aborts.
        Dim lastPartyid As Integer = CourtGlobal.CurrentUser.PartyID
        Dim currentParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        currentParty.Load(CourtGlobal.CurrentUser.PartyID)
        Dim lastLocation As String = currentParty.UserDefaultCheckoutLocation
        Dim lastComment As String = String.Empty
        If lastLocation.Length = 0 Then
            'get the location and party from the dialog
            Using dlg As New frmCheckOutItem(td, CourtGlobal.CurrentUser.PartyID)
                If dlg.ShowDialog = DialogResult.OK Then
                    lastLocation = dlg.StorageLocation
                    lastPartyid = dlg.SelectedPartyID
                    lastComment = dlg.Comment
                Else
                    Exit Sub
                End If
            End Using
        End If
        ' Checked again because the item may have been checked out while the dialog was open.
        If td.IsCheckedOut Then Exit Sub
        ' A False result from Checkout is reported as the item having been taken by another user.
        If Not td.Checkout(String.Empty, lastLocation, lastPartyid, CourtGlobal.Database.GetCurrentDateTime, lastComment) Then
            MessageBox.Show("This item has been checked out by another user.", "Cannot Check Out Item", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Set to Nothing and back so the detail view receives a fresh assignment after the
        ' checkout.
        If Me.DetailControl.DisplayObject Is td Then
            Me.DetailControl.DisplayObject = Nothing
            Me.DetailControl.DisplayObject = td
        End If
    End Sub

#End Region

#Region "build the button add/delete enabled"

    ''' <summary>
    ''' Sets the initial button state when the control loads, before the user selects any row.
    ''' </summary>
    Private Sub ucCaseTracking_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetButtonsEnabled()
    End Sub
    ''' <summary>
    ''' The check-out and check-in buttons depend only on the CaseFileAccess right, not on the
    ''' selection. QuickRequest and DeleteRequest are opposites: when the user already has a request
    ''' on the selected item, QuickRequest is disabled and DeleteRequest is enabled. With no data
    ''' row or no item selected, both are disabled.
    ''' </summary>
    Private Sub SetButtonsEnabled()
        Me.utmMain.Tools("quickcheckout").SharedProps.Enabled = CourtGlobal.CurrentUser.Rights.CanAccess("CaseFileAccess")
        Me.utmMain.Tools("quickcheckin").SharedProps.Enabled = CourtGlobal.CurrentUser.Rights.CanAccess("CaseFileAccess")
        If Me.fgItems.Row < Me.fgItems.Rows.Fixed Then
            Me.utmMain.Tools("QuickRequest").SharedProps.Enabled = False
            Me.utmMain.Tools("DeleteRequest").SharedProps.Enabled = False
        Else
            Dim si As cStorageItem = TryCast(Me.fgItems.Rows(Me.fgItems.Row).UserData, cStorageItem)
            If si Is Nothing Then
                Me.utmMain.Tools("QuickRequest").SharedProps.Enabled = False
                Me.utmMain.Tools("DeleteRequest").SharedProps.Enabled = False
                Exit Sub
            End If
            'enable the request 
            Dim hasrequest As Boolean = si.ItemCheckouts.CurrentUserHasRequest
            Me.utmMain.Tools("QuickRequest").SharedProps.Enabled = Not hasrequest
            Me.utmMain.Tools("DeleteRequest").SharedProps.Enabled = hasrequest
        End If

    End Sub

#End Region




End Class
