' Shows one storage object (a location, container, item, evidence item or group) in a user control
' and lists that item's checkout history in a flex grid. Assigning DisplayObject saves the object
' being replaced and then calls SetupDisplay. SetupDisplay rebuilds the cached typed references,
' the panels and the labels, then loads the grid. Each grid row keeps its cItemCheckout in
' UserData, so edits to the comment cell are written back to that checkout. The special-rights
' label is rebuilt on every display, after the rights dialog closes, and whenever the object
' raises RightsEdited.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.SUR
Imports FENRIZA.Court.BMD
Imports FENRIZA.Court.PriorityQueue


Public Class ucStorageDetail
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Declared WithEvents so RightsEdited is handled. SetupDisplay copies this same object into
    ''' the typed fields below, and at most one of _location, _container and _item is set at a time.
    ''' </summary>
    Private WithEvents _object As IStorage = Nothing
    Private _location As cStorageLocation = Nothing
    Private _container As cStorageContainer = Nothing
    Private _item As cStorageItem = Nothing
    Private _evidence As cEvidence = Nothing
    Private _case As cCase = Nothing
    Private _showCheckouts As Boolean = True
    ''' <summary>
    ''' The rights collection is refreshed before redrawing so the label shows the edited rights
    ''' rather than the cached ones.
    ''' </summary>
    Private Sub _object_RightsEdited(ByVal sender As Object, ByVal e As System.EventArgs) Handles _object.RightsEdited
        _object.SpecialCheckoutRights.Refresh()
        DisplaySpecialRights()
    End Sub
    ''' <summary>
    ''' The setter only shows or hides the grid and collapses the lower splitter panel. It does not
    ''' reload the checkout rows.
    ''' </summary>
    Public Property ShowCheckOuts() As Boolean
        Get
            Return _showCheckouts
        End Get
        Set(ByVal value As Boolean)
            _showCheckouts = value
            ugbCheckouts.Visible = value
            scMainHorizontal.Panel2Collapsed = (Not value)
        End Set
    End Property
    Public Property DisplayObject() As IStorage
        Get
            Return _object
        End Get
        Set(ByVal Value As IStorage)
            ' The outgoing object is saved only when a different instance is assigned. Assigning
            ' Nothing saves the current object, while reassigning the same instance skips the save
            ' but still rebuilds the display.
            If _object IsNot Value Then
                If _object IsNot Nothing Then
                    _object.SaveJustMe()
                End If
            End If
            _object = Value
            SetupDisplay()
            Me.ClassObject = _object
        End Set
    End Property
    Public ReadOnly Property StorageLocation() As cStorageLocation
        Get
            Return _location
        End Get
    End Property
    Public ReadOnly Property StorageContainer() As cStorageContainer
        Get
            Return _container
        End Get
    End Property
    Public ReadOnly Property StorageItem() As cStorageItem
        Get
            Return _item
        End Get
    End Property
    ''' <summary>
    ''' Goes through the property so the current object is saved before the display is cleared.
    ''' </summary>
    Public Sub ClearControl()
        DisplayObject = Nothing
    End Sub
    Private Sub SetupDisplay()
        ' Clearing every cached reference first stops references from the previous object from
        ' driving the panel visibility below.
        _location = Nothing
        _container = Nothing
        _item = Nothing
        _evidence = Nothing
        _case = Nothing
        If DisplayObject IsNot Nothing Then
            ugbStorage.Text = DisplayObject.StorageDescription
            ' HomePath uses "~~" as a separator, so "Building~~Room 2" is shown as "Building /
            ' Room 2".
            lblHomeLocation.Text = DisplayObject.HomePath.Replace("~~", " / ")
            Select Case DisplayObject.DisplayType
                Case enumStorageDisplayType.Location
                    _location = DisplayObject
                    _container = Nothing
                    _item = Nothing
                Case enumStorageDisplayType.Container
                    _container = DisplayObject
                    _location = Nothing
                    _item = Nothing
                ' Evidence and plain items share the item panel. The biohazard label is hidden
                ' first and shown only when the linked evidence is flagged. EvidenceID is checked
                ' before CaseID, so an item that has both is treated as evidence.
                Case enumStorageDisplayType.Evidence, enumStorageDisplayType.Item
                    _container = Nothing
                    _location = Nothing
                    _item = DisplayObject
                    lblBioHazard.Visible = False
                    If _item.EvidenceID > 0 Then
                        _evidence = _item.EvidenceObject
                        lblBioHazard.Visible = _evidence.Biohazard
                    ElseIf _item.CaseID > 0 Then
                        _case = _item.CaseObject
                        lblBioHazard.Visible = False
                    End If
                    lblBioHazard.Refresh()
                ' Groups are also held in _item. Whether the group panel or the item panel is
                ' shown is decided later from eGroupType, not from DisplayType.
                Case enumStorageDisplayType.Group
                    _container = Nothing
                    _location = Nothing
                    _item = DisplayObject
                    lblNumberMembers.Text = CStr(_item.StorageItemGroups.Count().ToString)
            End Select
            ' Runs for every non-null object, but rows are added only when _item is set, so
            ' locations and containers get an empty grid.
            LoadCheckouts()
        Else
            ugbStorage.Text = "No Object Selected"
            lblHomeLocation.Text = String.Empty
            ClearFG()
        End If
        ' Runs in both branches so the label is blanked when nothing is displayed.
        DisplaySpecialRights()

        pnlLocation.Visible = (_location IsNot Nothing)
        pnlContainer.Visible = (_container IsNot Nothing)
        If _item IsNot Nothing Then
            If _item.eGroupType = enumGroupType.Group Then
                pnlItem.Visible = False
                pnlGroup.Visible = True
            Else
                pnlItem.Visible = True
                pnlGroup.Visible = False
            End If
        Else
            pnlItem.Visible = False
            pnlGroup.Visible = False
        End If
    End Sub
#Region " CHECKOUT "
    ''' <summary>
    ''' The values 0 to 6 are used directly as grid column indexes, so their order has to follow the
    ''' grid's column layout.
    ''' </summary>
    Private Enum fgcol
        CheckoutDate
        CheckoutBy
        CheckoutTo
        CheckinDate
        CheckinBy
        ToLocation
        Comment
    End Enum
    ''' <summary>
    ''' Only the Comment column writes back, copying the cell text into the checkout stored in the
    ''' row's UserData.
    ''' </summary>
    Private Sub fgCheckout_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCheckout.AfterEdit
        If Bugoff() Then Exit Sub
        If IndexOutOfRange(e.Row) Then Exit Sub
        Dim checkOut As cItemCheckout = TryCast(fgCheckout.Rows(e.Row).UserData, cItemCheckout)
        If Not checkOut Is Nothing Then
            Select Case e.Col
                Case fgcol.Comment
                    checkOut.Comment = FENRIZALib.Conversion.StringFromObject(fgCheckout.Rows(e.Row).Item(fgcol.Comment))
            End Select
        End If
        checkOut = Nothing
    End Sub
    ''' <summary>
    ''' Cancelling every column except Comment makes the rest of the grid read-only.
    ''' </summary>
    Private Sub fgCheckout_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCheckout.BeforeEdit
        If Bugoff() Then Exit Sub
        If IndexOutOfRange(e.Row) Then Exit Sub
        Select Case e.Col
            Case fgcol.Comment
            Case Else
                e.Cancel = True
        End Select
    End Sub
    ''' <summary>
    ''' With no item, the grid and the lower panel are hidden. Otherwise they follow ShowCheckOuts,
    ''' and rows are reloaded only when the grid is visible.
    ''' </summary>
    Private Sub DisplayCheckOuts()
        If _item Is Nothing Then
            ugbCheckouts.Visible = False
            scMainHorizontal.Panel2Collapsed = True
        Else
            ugbCheckouts.Visible = ShowCheckOuts
            scMainHorizontal.Panel2Collapsed = (Not ShowCheckOuts)
            If Me.ShowCheckOuts = True Then
                LoadCheckouts()
            End If
        End If
    End Sub
    Private Sub LoadCheckouts()
        If Bugoff() Then Exit Sub

        ClearFG()
        If _item IsNot Nothing Then
            ' Pending requests are listed first, and within each group the newest checkout date
            ' comes first.
            _item.ItemCheckouts.Sort("RequestNotProcessed DESC,CheckOutDate DESC")
            Dim r As C1.Win.C1FlexGrid.Row = Nothing
            For Each checkOut As cItemCheckout In _item.ItemCheckouts
                r = fgCheckout.Rows.Add
                r.UserData = checkOut
                Me.RefreshRow(r.Index)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns True once the grid is disposed or disposing, so handlers that fire during teardown
    ''' do nothing.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return (fgCheckout.IsDisposed OrElse fgCheckout.Disposing)
    End Function
    ''' <summary>
    ''' Valid data rows run from Fixed to Count-1. For example, with Fixed=1 and Count=4, only rows
    ''' 1 to 3 pass.
    ''' </summary>
    Public Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return ((index < fgCheckout.Rows.Fixed) OrElse _
                (index > fgCheckout.Rows.Count - 1))
    End Function
    Private Sub ClearFG()
        If Bugoff() Then Exit Sub
        For Each r As C1.Win.C1FlexGrid.Row In fgCheckout.Rows
            r.UserData = Nothing
        Next
        ' Cutting the row count back to the fixed rows keeps the header. UserData is released
        ' first so no row keeps a checkout reference.
        fgCheckout.Rows.Count = fgCheckout.Rows.Fixed
    End Sub
    Private Sub RefreshRow(ByVal index As Integer)
        If Bugoff() Then Exit Sub
        If index < fgCheckout.Rows.Fixed OrElse _
           index > fgCheckout.Rows.Count Then Exit Sub

        Dim rRow As C1.Win.C1FlexGrid.Row = fgCheckout.Rows.Item(index)
        Dim checkout As cItemCheckout = Nothing
        checkout = TryCast(rRow.UserData, cItemCheckout)
        If checkout IsNot Nothing Then
            'checkOutDate
            If checkout.CheckOutDate > Date.MinValue Then
                ' The date is shown as month/day/year with a 12-hour time and AM/PM.
                rRow.Item(fgcol.CheckoutDate) = checkout.CheckOutDate.ToString("M/d/yyyy h:mm tt")
                rRow.Item(fgcol.CheckoutBy) = checkout.CheckOutBy_UserLogin
                rRow.Item(fgcol.CheckoutTo) = checkout.CheckOutTo_UserLogin
            ElseIf checkout.RequestNotProcessed = True Then
                rRow.Item(fgcol.CheckoutDate) = "REQUESTED"
                rRow.Item(fgcol.CheckoutBy) = String.Empty
                rRow.Item(fgcol.CheckoutTo) = checkout.RequestTo_UserLogin
            Else
                rRow.Item(fgcol.CheckoutDate) = String.Empty
                rRow.Item(fgcol.CheckoutBy) = String.Empty
            End If
            'checkInDate
            If checkout.CheckInDate > Date.MinValue Then
                rRow.Item(fgcol.CheckinDate) = checkout.CheckInDate.ToString("M/d/yyyy h:mm tt")
                rRow.Item(fgcol.CheckinBy) = checkout.CheckInBy_UserLogin
            Else
                rRow.Item(fgcol.CheckinDate) = String.Empty
                rRow.Item(fgcol.CheckinBy) = String.Empty
            End If
            rRow.Item(fgcol.ToLocation) = checkout.ToLocation
            rRow.Item(fgcol.Comment) = checkout.Comment
        End If
    End Sub
    Private Sub DisplaySpecialRights()
        If DisplayObject Is Nothing Then
            lblSpecialRights.Text = ""
        Else
            Dim sSB As New Text.StringBuilder
            For Each srRight As cStorageSpecialCheckoutRight In _object.SpecialCheckoutRights
                ' IIf puts a comma before every description except the first, so two rights A and
                ' B give "A,B" with no space. Each description is looked up by RightID in the
                ' global rights table.
                sSB.AppendFormat("{0}{1}", IIf(sSB.Length > 0, ",", ""), CourtGlobal.Globals.Rights(srRight.RightID).RightDescription)
            Next
            lblSpecialRights.Text = sSB.ToString
        End If
        ' The edit button follows the current user's access right, even when no object is
        ' displayed.
        btnEditSpecialRights.Visible = CourtGlobal.CurrentUser.Rights.CanAccess("EditSpecialRights")
    End Sub
    Private Sub btnEditSpecialRights_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditSpecialRights.Click
        ' The Using block disposes the dialog, and the label is rebuilt after it closes whatever
        ' the dialog's result.
        Using frmSpecialRights As New frmSpecialRights(DisplayObject)
            frmSpecialRights.ShowDialog()
            DisplaySpecialRights()
        End Using
    End Sub
#End Region
End Class
