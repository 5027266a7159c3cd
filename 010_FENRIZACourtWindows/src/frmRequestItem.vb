' A dialog that collects the party, destination location and priority for a request on one storage
' item. The constructor stores the item, and Load then fills the three combos. It preselects the
' current user, that user's default checkout location and priority 0, and shows the person and
' location pickers only when the item's type requires them. Callers read PartyID, ToLocation and
' Priority after the dialog returns OK.
Imports FENRIZA.Court.Business
Imports System.Text
Imports FENRIZALib

Public Class frmRequestItem

    Private _storageItem As cStorageItem = Nothing

    Public Sub New(pItem As cStorageItem)

        InitializeComponent()

        ' Assigned through the property so the description label is filled, which needs
        ' InitializeComponent to have created the controls first.
        StorageItem = pItem
    End Sub

    Public Property StorageItem() As cStorageItem
        Get
            Return _storageItem
        End Get
        Set(value As cStorageItem)
            _storageItem = value

            If _storageItem IsNot Nothing Then
                lblDescription.Text = _storageItem.StorageDescription
            End If
        End Set
    End Property

    Public ReadOnly Property PartyID As Integer
        Get
            ' Zero is returned when no person is selected.
            If cboPerson.SelectedValue Is Nothing Then Return 0
            Return CIntFromObj(cboPerson.SelectedValue)
        End Get
    End Property

    Public ReadOnly Property ToLocation As String
        Get
            If cboLocation.SelectedItem Is Nothing Then
                Return String.Empty
            End If

            Return cboLocation.SelectedItem.ToString
        End Get
    End Property

    Public ReadOnly Property Priority As Int16
        Get
            If cboPriority.SelectedItem Is Nothing Then Return 0
            ' The check is on SelectedItem but the value read is SelectedValue, the Int16 code
            ' stored by Load.
            Return CInt16FromObj(cboPriority.SelectedValue)
        End Get
    End Property

    Private Sub frmRequestItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim dataSource As New List(Of cComboItem)

        Dim comboItem As cComboItem = Nothing
        ' Only active locations that do not accept containers are offered, ordered by description,
        ' each carrying its StorageLocationID as the combo value.
        For Each loc As cStorageLocation In (From x In Globals.StorageLocations
                                             Where x.Active = True AndAlso x.AcceptsContainers = False
                                             Select x Order By x.Description).ToList
            comboItem = New cComboItem(loc.Description, loc.StorageLocationID)
            dataSource.Add(comboItem)
        Next loc

        With cboLocation
            .ValueMember = "Value"
            .DisplayMember = "Display"
            .DataSource = dataSource
        End With


        '===============================================
        'Set up the priority combo
        Dim dataSourcep As New List(Of cComboItem)

        ' Priorities come from the RequestPriority lookup sorted by Code, with each code converted
        ' to Int16 so the later CShort(0) preselection compares against values of the same type.
        Using lups As cLookups = Globals.Lookups.GetLookups("RequestPriority", "", "")
            lups.Sort("Code")
            For Each lup As cLookup In lups
                comboItem = New cComboItem(lup.Description, CInt16FromObj(lup.Code))
                dataSourcep.Add(comboItem)
            Next lup
        End Using

        With cboPriority
            .ValueMember = "Value"
            .DisplayMember = "Display"
            .DataSource = dataSourcep
        End With

        '==================================================

        'make up a SQL statement that gets the 
        'parties that have rights to checkout the item type
        LoadPartiesCombo()

        ' This must follow LoadPartiesCombo, because a value can only be selected once the combo
        ' has its data source.
        cboPerson.SelectedValue = CurrentUser.PartyID

        'get default checkout location
        Dim p As New cParty(Database, Globals)
        p.Load(CurrentUser.PartyID)

        ' The default location is applied only when the user's party loaded (ID above zero) and
        ' has a non-empty default; it is matched by description, and if no location matches, the
        ' location combo keeps its current selection.
        If p.PartyID > 0 AndAlso p.UserDefaultCheckoutLocation.Length > 0 Then
            Dim l As cStorageLocation = Globals.StorageLocations.GetCheckOutLocationByDescription(p.UserDefaultCheckoutLocation)
            If l IsNot Nothing Then
                cboLocation.SelectedValue = l.StorageLocationID
            End If
        End If

        cboPriority.SelectedValue = CShort(0)

        ' These flags only hide controls; hidden combos still hold the selections made above, so
        ' the properties still return those values.
        Dim bRequireToLocation As Boolean = StorageItem.StorageItemType.RequireToLocationToCheckOut
        Dim bRequireToParty As Boolean = StorageItem.StorageItemType.RequirePartyToCheckOut

        lblRequestor.Visible = bRequireToParty
        cboPerson.Visible = bRequireToParty
        lblReqLocation.Visible = bRequireToLocation
        cboLocation.Visible = bRequireToLocation

    End Sub
    Public Sub LoadPartiesCombo()
        ' With no item, or a type ID of zero or less, the combo is left exactly as it was.
        If StorageItem Is Nothing OrElse StorageItem.StorageItemTypeID <= 0 Then Return

        Dim c As cComboItem = Nothing
        ' An existing list is reused: its items are disposed and cleared before refilling, so
        ' calling this again does not duplicate entries.
        Dim dataSource As List(Of cComboItem) = TryCast(cboPerson.DataSource, List(Of cComboItem))

        If dataSource IsNot Nothing Then
            For i As Integer = 0 To dataSource.Count - 1
                dataSource(i).Dispose()
            Next i
            dataSource.Clear()
        End If

        If dataSource Is Nothing Then
            dataSource = New List(Of cComboItem)
        End If

        Dim parties As New cParties(Database, Globals)

        parties.Load(Me.PartySQL)
        parties.Sort("DisplayName")
        For Each party As cParty In parties
            ' The case-insensitive compare drops any party named administrator unless it is the
            ' current database user.
            If String.Compare(party.DisplayName, "administrator", True) <> 0 OrElse (Database.CurrentUser.PartyID = party.PartyID) Then
                c = New cComboItem(party.DisplayName, party.PartyID)
                dataSource.Add(c)
            End If
        Next party

        With cboPerson
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = dataSource
        End With
    End Sub
    ''' <summary>
    ''' Selects parties whose role either holds the access right named by the item's type or is the
    ''' Administrator role. The type ID is substituted for {0}, so type 7 gives StorageItemTypeID =
    ''' 7.
    ''' </summary>
    Private Function PartySQL() As String
        Dim innerSQL As String = String.Empty

        Dim sb As New StringBuilder
        sb.AppendLine("SELECT")
        sb.AppendLine("  p.*")
        sb.AppendLine("FROM tblParty p WITH (NOLOCK)")
        sb.AppendLine("WHERE p.UserRoleID IN")
        sb.AppendLine("(")
        sb.AppendLine("  SELECT")
        sb.AppendLine("    rol.RoleID")
        sb.AppendLine("  FROM tblRole rol WITH (NOLOCK)")
        sb.AppendLine("    LEFT OUTER JOIN tblRoleRight rr WITH (NOLOCK)")
        sb.AppendLine("      ON rol.RoleID = rr.RoleID")
        sb.AppendLine("    LEFT OUTER JOIN tblRight r WITH (NOLOCK)")
        sb.AppendLine("      ON rr.RightID = r.RightID")
        sb.AppendLine("  WHERE")
        sb.AppendLine("      r.RightName = (SELECT sit.ItemAccessRightName FROM tblStorageItemType sit WHERE StorageItemTypeID = {0})")
        sb.AppendLine("    OR")
        sb.AppendLine("      rol.RoleName = 'Administrator'")
        sb.AppendLine(")")

        Return String.Format(sb.ToString, StorageItem.StorageItemTypeID)

    End Function
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Person is checked before location, so a click shows at most one message, and the dialog
        ' stays open until both required choices are made.
        If cboPerson.SelectedValue Is Nothing AndAlso StorageItem.StorageItemType.RequirePartyToCheckOut Then
            MessageBox.Show("Please choose a request to person.", "No Person Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf cboLocation.SelectedValue Is Nothing AndAlso StorageItem.StorageItemType.RequireToLocationToCheckOut Then
            MessageBox.Show("Please choose a request to location.", "No Location Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Setting DialogResult closes the modal dialog and lets the caller read the selections.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

End Class
