' Lists storage items, such as evidence or case files, in a grid and applies one chosen action to
' the selected rows: check in, check out, transfer, set home location, request or group. Items
' arrive through typed or scanned input, case and docket dialogs, group search, court-type search
' and configurable query buttons, and each path feeds AddRow. Opened cases are cached in
' _globalCases and _globalCaseIDs, and shown items are tracked in _globalStorageItemIDS until
' ClearControl closes and empties them. Changing the action reselects eligible rows. Moving to
' another row saves the previous item and shows the new item's detail and group members.
Imports CourtDataLayer.Business
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports System.Text.RegularExpressions
Imports Infragistics.Win.UltraWinToolbars

Public Class ucCheckOutItem
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region "Constants"

    ''' <summary>
    ''' Chooses which input box SearchForItems reads and how a "///id" phrase is turned into search
    ''' text; for the EVIDENCE type it also chooses between a label search and a case-number search.
    ''' </summary>
    Private Enum SearchType
        CaseNumber = 0
        EvidenceLabel = 1
    End Enum

#End Region

#Region "Enums"

    ''' <summary>
    ''' Controls the type of Action performed during batch processing
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum enumActionMode As Integer
        ''' <summary>
        ''' radbutton_CheckedChanged parses these names from each radio button's Tag text, so a Tag
        ''' must spell a member name exactly; None makes ValidateProcess reject processing.
        ''' </summary>
        None = 0
        CheckIN = 1
        CheckOUT = 2
        Transfer = 3
        SetHome = 4
        Request = 5
        ''' <summary>
        ''' Written in brackets so the name is read as an ordinary identifier rather than a keyword.
        ''' </summary>
        [Group] = 6
    End Enum

    ''' <summary>
    ''' Controls which items the control displays
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum enumDisplayMode As Integer
        ''' <summary>
        ''' Maintenance shows whatever the searches add; MyCheckOuts fills the grid with the current
        ''' user's checkouts and filters them again when the item type changes, instead of clearing
        ''' the grid.
        ''' </summary>
        Maintenance = 0
        MyCheckOuts = 1
    End Enum

#End Region


#Region "Members"

    ''' <summary>
    ''' Set once by the constructor before Load runs, because Load and the StorageItemTypeID setter
    ''' both branch on it.
    ''' </summary>
    Private _displayMode As enumDisplayMode = enumDisplayMode.Maintenance
    ''' <summary>
    ''' Zero means no type is selected; StorageItemType then returns Nothing, and LoadPartiesCombo
    ''' and ValidateProcess treat it as unset.
    ''' </summary>
    Private _storageItemTypeID As Integer = 0
    Private _actionMode As enumActionMode = enumActionMode.None
    ''' <summary>
    ''' These four flags cache what the current item type allows (set in
    ''' SetControlVisibilityPerType), so SetControlVisibilityPerAction can combine them with the
    ''' chosen action without looking up the type again.
    ''' </summary>
    Private _locationVisible As Boolean = True
    Private _personVisible As Boolean = True
    Private _homeVisible As Boolean = True
    Private _transfervisible As Boolean = True
    ''' <summary>
    ''' Maps a case id to its opened case object; ids of zero or below are stored with a Nothing
    ''' value by AddCasesAndStorageItems, and ClearControl closes every entry through
    ''' _globalCaseIDs.
    ''' </summary>
    Private _globalCases As New Dictionary(Of Integer, cCase) 'holds all cases loaded for this control (for faster perf/loading)
    ''' <summary>
    ''' Holds the same keys as _globalCases in insertion order; every place that adds to one adds to
    ''' the other, because ClearControl walks this list to close cases.
    ''' </summary>
    Private _globalCaseIDs As New List(Of Integer) 'List of cases that have been added to the grid
    ''' <summary>
    ''' Ids of items already put in the grid by case loading or group display;
    ''' AddCasesAndStorageItems skips ids found here, and GroupItems removes a member's id so that a
    ''' later search can list it again.
    ''' </summary>
    Private _globalStorageItemIDS As New List(Of Integer)    'List of storageitems that have been added to the grid
    ''' <summary>
    ''' Created lazily by DetailControl; WithEvents lets handlers attach to its events.
    ''' </summary>
    Private WithEvents _ucDetail As ucStorageDetail = Nothing
    ''' <summary>
    ''' The item on the grid's current row; the CurrentItem setter saves it when another object
    ''' replaces it.
    ''' </summary>
    Private WithEvents _currentItem As cStorageItem = Nothing
    Private _containerID As Integer = 0

    ''' <summary>
    ''' Stored with every " / " replaced by "~~" (see btnHomeLoc_Click); ValidateProcess turns "~~"
    ''' back into " / " for the confirmation text.
    ''' </summary>
    Private _selectedStoragePath As String = String.Empty
    ''' <summary>
    ''' Zero means no home container has been chosen, and ValidateProcess then refuses the SetHome
    ''' action.
    ''' </summary>
    Private _selectedStorageContainerID As Integer = 0

    'storage item ids of the current user's checkouts
    Private MyEvidenceStorageItemIDs As New List(Of Integer)
    ''' <summary>
    ''' Both lists are filled only in MyCheckOuts mode and are kept apart by the type's application
    ''' key, so LoadMyCheckouts can show only the ids that match the selected type.
    ''' </summary>
    Private MyCaseFileStorageItemIDs As New List(Of Integer)
    ''' <summary>
    ''' False until LoadMyCheckouts has run once; after that, calls filter the cached cases again
    ''' instead of querying the database.
    ''' </summary>
    Private _mycheckoutsfound As Boolean = False

    Private _lastSuggestName As String = String.Empty
    ''' <summary>
    ''' Set by SearchByCourtDocket to the text of the last selected event, and used by GroupItems to
    ''' prefill the group name.
    ''' </summary>
    Private LastCourtDocketDescription As String = String.Empty

    ''' <summary>
    ''' True only while ClearControl runs, so LoadPartiesCombo does nothing during a clear.
    ''' </summary>
    Private _clearing As Boolean = False
    ''' <summary>
    ''' The type id the person combos were last filled for; LoadPartiesCombo returns early when it
    ''' matches, so the party list is not rebuilt for the same type.
    ''' </summary>
    Private PartiesSetForStorageItemTypeId As Integer = 0
    ''' <summary>
    ''' Each DataTable here is disposed and the list emptied when the control is disposed.
    ''' </summary>
    Private PartiesCollection As New SortedList(Of Integer, DataTable)
    ''' <summary>
    ''' While true, fgItems_AfterRowColChange ignores row changes, so adding many rows does not save
    ''' and reload the current item once per row.
    ''' </summary>
    Private _loadingGrid As Boolean = False
#End Region


    ''' <summary>
    ''' The display mode is set after InitializeComponent and before Load fires, because Load reads
    ''' it to decide whether to load the user's checkouts.
    ''' </summary>
    Public Sub New(ByVal peDisplayMode As enumDisplayMode)
        InitializeComponent()
        Me.DisplayMode = peDisplayMode
    End Sub

#Region "Local Properties"

    Private Property LastSuggestName() As String
        Get
            Return _lastSuggestName
        End Get
        Set(ByVal value As String)
            _lastSuggestName = value
        End Set
    End Property


    Private Property ContainerID() As Integer
        Get
            Return _containerID
        End Get
        Set(ByVal value As Integer)
            _containerID = value
        End Set
    End Property

    Private Property StorageItemTypeID() As Integer
        Get
            Return _storageItemTypeID
        End Get
        Set(ByVal value As Integer)
            ' Visibility and the party list are rebuilt only when the id actually changes, but the
            ' reload or clear below runs on every assignment, so selecting the same type again
            ' still empties the grid in Maintenance mode.
            Dim lbFirePropertyChanged As Boolean = (value <> _storageItemTypeID)
            _storageItemTypeID = value
            If lbFirePropertyChanged Then
                SetControlVisibilityPerType()
                LoadPartiesCombo()
            End If
            ' In MyCheckOuts mode the grid is filled again from the cached checkouts for the new
            ' type; otherwise everything loaded so far is released.
            If DisplayMode = enumDisplayMode.MyCheckOuts Then
                LoadMyCheckouts()
            Else
                Me.ClearControl()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Looked up from the global type list on every access, so it always reflects the current
    ''' _storageItemTypeID.
    ''' </summary>
    Private ReadOnly Property StorageItemType() As cStorageItemType
        Get
            If _storageItemTypeID > 0 Then
                Return CourtGlobal.Globals.StorageItemTypes.GetByStorageItemTypeID(_storageItemTypeID)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private Property DisplayMode() As enumDisplayMode
        Get
            Return _displayMode
        End Get
        Set(ByVal value As enumDisplayMode)
            _displayMode = value
        End Set
    End Property

    Private Property ActionMode() As enumActionMode
        Get
            Return _actionMode
        End Get
        Set(ByVal value As enumActionMode)
            ' Order matters: controls are shown or hidden for the action first, and then every
            ' grid row is reselected under the new action's rules.
            _actionMode = value
            SetControlVisibilityPerAction()
            SelectRows()
        End Set
    End Property

    ''' <summary>
    ''' Built on first use and docked into pnlDetail; ClearControl and the CurrentItem setter both
    ''' go through this property, so either one can create it.
    ''' </summary>
    Private ReadOnly Property DetailControl() As ucStorageDetail
        Get
            If _ucDetail Is Nothing Then
                _ucDetail = New ucStorageDetail
                _ucDetail.Dock = DockStyle.Fill
                Me.pnlDetail.Controls.Add(_ucDetail)
                _ucDetail.BringToFront()
            End If
            Return _ucDetail
        End Get
    End Property

    Private Property CurrentItem() As cStorageItem
        Get
            Return _currentItem
        End Get
        Set(ByVal value As cStorageItem)
            ' The outgoing item is saved only when a different object is assigned, including
            ' Nothing; assigning the same object again saves nothing but still refreshes the
            ' detail view and the group grid.
            If _currentItem IsNot value Then
                If _currentItem IsNot Nothing Then
                    _currentItem.Save()
                End If
            End If

            _currentItem = value
            ' The detail control is rebound to the new item, and the group panel is rebuilt for
            ' it.
            Me.DetailControl.DisplayObject = _currentItem
            DisplayGroupItems()
        End Set
    End Property

#End Region

#Region "Control Level Events"

    Private Sub cboStorageItemType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStorageItemType.SelectedIndexChanged
        ' A Nothing selection, for example while Load resets SelectedIndex to -1, assigns 0, which
        ' clears the grid through the StorageItemTypeID setter.
        If Me.cboStorageItemType.SelectedValue IsNot Nothing Then
            Me.StorageItemTypeID = FENRIZALib.Conversion.CIntFromObj(DirectCast(Me.cboStorageItemType.SelectedItem, cComboItem).Value)
        Else
            Me.StorageItemTypeID = 0
        End If
    End Sub

    Public Sub ClearControl()
        Try
            ' _clearing is reset in Finally, so a failure while closing cases cannot leave
            ' LoadPartiesCombo blocked.
            _clearing = True
            For lnIndex As Integer = 0 To _globalCaseIDs.Count - 1
                ' Each cached case is closed by walking the id list, whose entries match the
                ' dictionary keys one for one.
                CourtGlobal.Globals.CloseGlobalCase(_globalCases(_globalCaseIDs(lnIndex)), False)
            Next

            _globalCases.Clear()
            _globalCaseIDs.Clear()

            Me.MyEvidenceStorageItemIDs.Clear()
            Me.MyCaseFileStorageItemIDs.Clear()
            _mycheckoutsfound = False

            _globalStorageItemIDS.Clear()
            ' The detail control is cleared, which creates it first if it does not exist yet.
            Me.DetailControl.ClearControl()
            _selectedStoragePath = String.Empty
            _selectedStorageContainerID = 0
            Me.lblHomeLoc.Text = "No Location Selected"
            ' Removes all data rows from the grid and drops their item references.
            ClearfgItems()

        Finally
            _clearing = False
        End Try
    End Sub

    Private Sub ucCheckOutItem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the control first so the cached cases are closed, then disposes every cached
        ' party table, reading each key before indexing because the entries are visited by
        ' position.
        ClearControl()
        If PartiesCollection IsNot Nothing Then
            Dim lnPartiesIndex As Integer = 0
            For liIndex As Integer = PartiesCollection.Count - 1 To 0 Step -1
                lnPartiesIndex = PartiesCollection.ElementAt(liIndex).Key
                PartiesCollection(lnPartiesIndex).Dispose()
                PartiesCollection(lnPartiesIndex) = Nothing
            Next

            PartiesCollection.Clear()
        End If

    End Sub

    Private Sub ucCheckOutItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim lnKey = e.KeyCode
    End Sub

    Private Sub ucCheckOutItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim lsAccessRights As String

        ' The court-type search tool is shown only when its query is configured; SearchByCourtType
        ' looks up the same query key and type again when it is clicked.
        Dim StorageItemTypeSearchQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("ItemManagementSearchByCourtType", "TrackingManagement")
        Me.utmMain.Tools("SearchByCourtType").SharedProps.Visible = (StorageItemTypeSearchQuery IsNot Nothing)

        Dim leItems As New List(Of cComboItem)
        Dim leItem As cComboItem = Nothing
        For Each lStorageItemType In CourtGlobal.Globals.StorageItemTypes
            lsAccessRights = lStorageItemType.ItemAccessRightName
            ' Only item types whose access right the user holds are offered, so the combo can be
            ' empty and SelectType then reports that access is denied.
            If CourtGlobal.CurrentUser.Rights.CanAccess(lsAccessRights) Then
                leItem = New cComboItem(lStorageItemType.Description, lStorageItemType.StorageItemTypeID)
                leItems.Add(leItem)
            End If
        Next

        With Me.cboStorageItemType
            .ValueMember = "Value"
            .DisplayMember = "Display"
            .DataSource = leItems
        End With
        ' Resetting to -1 and then selecting 0 raises SelectedIndexChanged, so the
        ' StorageItemTypeID setter runs for the first type even if binding had already picked
        ' index 0.
        Me.cboStorageItemType.SelectedIndex = -1
        If Me.cboStorageItemType.Items.Count > 0 Then
            Me.cboStorageItemType.SelectedIndex = 0
        End If
        ' Starts with no action, which hides the request panel and the home-location controls.
        ActionMode = enumActionMode.None

        Dim leItems1 As New List(Of cComboItem)
        With CourtGlobal.Globals
            ' Only active locations that take no containers are listed, ordered by description.
            For Each lStorageLocation In (From x In .StorageLocations Where x.Active AndAlso Not x.AcceptsContainers Order By x.Description).ToList
                If Not lStorageLocation.AcceptsContainers Then
                    leItem = New cComboItem(lStorageLocation.Description, lStorageLocation.StorageLocationID)
                    leItems1.Add(leItem)
                End If
            Next
        End With

        ' Both location combos bind the same list object, so under one BindingContext they share a
        ' position and a choice in one also shows in the other.
        With Me.cboLocation
            .ValueMember = "Value"
            .DisplayMember = "Display"
            .DataSource = leItems1
        End With
        With Me.cboLocationRequest
            .ValueMember = "Value"
            .DisplayMember = "Display"
            .DataSource = leItems1
        End With

        'Fill Priority
        Dim leItems2 As New List(Of cComboItem)
        ' Priorities are sorted by code and stored as Int16 values, which RequestItems reads back
        ' with the same conversion.
        Using lLookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("RequestPriority", "", "")
            lLookups.Sort("Code")
            For Each lLookup In lLookups
                leItem = New cComboItem(lLookup.Description, FENRIZALib.Conversion.CInt16FromObj(lLookup.Code))
                leItems2.Add(leItem)
            Next
        End Using
        With Me.cboPriority
            .ValueMember = "Value"
            .DisplayMember = "Display"
            .DataSource = leItems2
        End With

        Me.pnlRequestBase.Visible = False

        ' In MyCheckOuts mode the field is set directly to the CASEFILE type, bypassing the
        ' property setter, and the user's checkouts are loaded at once.
        If DisplayMode = enumDisplayMode.MyCheckOuts Then
            _storageItemTypeID = CourtGlobal.Globals.StorageItemTypes.GetByApplicationKey("CASEFILE").StorageItemTypeID

            LoadMyCheckouts()
        End If

        ' Checking this radio button raises radbutton_CheckedChanged, which switches the action to
        ' Request, shows the request panel and selects every row.
        Me.radRequest.Checked = True

        'populate popup menu
        PopulatePopupMenu()

    End Sub

    Public Sub LoadPartiesCombo()
        ' Returns when no type is selected, when a clear is running, or when the combos were
        ' already filled for this type.
        If StorageItemTypeID = 0 OrElse _clearing _
        OrElse PartiesSetForStorageItemTypeId = StorageItemTypeID Then Return

        ' The type is recorded before the party requirement is checked, so a type that needs no
        ' party is not checked again and the combos keep their earlier lists.
        PartiesSetForStorageItemTypeId = StorageItemTypeID

        If Not CourtGlobal.Globals.StorageItemTypes(StorageItemTypeID).RequirePartyToCheckOut Then Return

        Dim partyItem As cComboItem = Nothing

        'Setup action person dropdown. 
        Dim personDataSource As List(Of cComboItem) = TryCast(Me.cboPerson.DataSource, List(Of cComboItem))
        ' The old combo items are disposed and the list emptied, and the same list object is
        ' filled again later, so both combos reuse their existing lists.
        If personDataSource IsNot Nothing Then
            For liIndex As Integer = 0 To personDataSource.Count - 1
                personDataSource(liIndex).Dispose()
            Next
            personDataSource.Clear()
        End If

        Me.cboPerson.DataSource = Nothing
        If personDataSource Is Nothing Then
            personDataSource = New List(Of cComboItem)
        End If

        Dim requestPersonItem As cComboItem = Nothing
        Dim requestPersonDataSource As List(Of cComboItem) = TryCast(Me.cboPersonRequest.DataSource, List(Of cComboItem))
        If requestPersonDataSource IsNot Nothing Then
            For liIndex As Integer = 0 To requestPersonDataSource.Count - 1
                requestPersonDataSource(liIndex).Dispose()
            Next
            requestPersonDataSource.Clear()
        End If

        Me.cboPersonRequest.DataSource = Nothing
        If requestPersonDataSource Is Nothing Then
            requestPersonDataSource = New List(Of cComboItem)
        End If

        Dim dummyParty As New cParties(CourtGlobal.Database, CourtGlobal.Globals)
        ' The party table for this type supplies the DisplayName and PartyID columns used below.
        Dim partyDataSet As DataTable = CourtGlobal.Globals.PartyDropDownDataset(StorageItemTypeID)

        Dim displayname As String = String.Empty
        Dim partyid As Integer = 0

        For Each lrow As DataRow In partyDataSet.Rows
            displayname = FENRIZALib.Conversion.CStrFromObj(lrow.Item("DisplayName"))
            partyid = FENRIZALib.Conversion.CIntFromObj(lrow.Item("PartyID"))

            'if displayname is administrator then determine if the user actually logged in as administrator. If so, display given name <administrator> otherwise
            'don't display the adminstrator name because that is confusing.
            If String.Compare(displayname, "administrator", True) <> 0 OrElse CourtGlobal.Database.CurrentUser.PartyID = partyid Then
                ' Each combo gets its own cComboItem, because both lists are disposed item by item
                ' on the next reload. An entry named "administrator" (any case) is added only when
                ' it is the current user's own party.
                partyItem = New cComboItem(displayname, partyid)
                requestPersonItem = New cComboItem(displayname, partyid)
                personDataSource.Add(partyItem)
                requestPersonDataSource.Add(requestPersonItem)

            End If

        Next

        partyDataSet = Nothing

        ' DataSource is assigned after DisplayMember and ValueMember, so the combo binds with the
        ' right members in place.
        With Me.cboPerson
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = personDataSource
        End With

        With Me.cboPersonRequest
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = requestPersonDataSource
        End With
    End Sub

    Public Sub SelectType()
        ' Going through -1 before 0 forces a SelectedIndexChanged event even when index 0 is
        ' already selected, so the first type is reloaded.
        If Me.cboStorageItemType.Items.Count > 0 Then
            Me.cboStorageItemType.SelectedIndex = -1
            Me.cboStorageItemType.SelectedIndex = 0
        Else
            MessageBox.Show("You do not presently have access to any storage item types.", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Load Cases checked out by the current user
    ''' </summary>
    ''' <param name="forcerefresh">Causes query rerun</param>
    ''' <remarks>forcerefresh was added because the query is cached in cBaseFactoryCollection which means there is no way to load newly checked out items</remarks>
    Private Sub LoadMyCheckouts(Optional ByVal forcerefresh As Boolean = False)
        Try
            ' On the first call, or when forced, the user's checkouts are queried twice, with the
            ' last argument False and then True. Each call hands back a case-to-items dictionary
            ' and fills myItemList with the case ids, and AddCasesAndStorageItems adds the rows
            ' and records the ids in MyEvidenceStorageItemIDs or MyCaseFileStorageItemIDs.
            If Not _mycheckoutsfound OrElse forcerefresh Then

                Dim sql As New StringBuilder
                Dim myItemList As New List(Of Integer)
                Dim allCheckouts = cStorageItems.GetUserCheckouts(CourtGlobal.Database.CurrentUser.PartyID, myItemList, False)
                AddCasesAndStorageItems(myItemList, allCheckouts)

                ' Both collections are emptied so the second query starts from empty lists.
                myItemList.Clear()
                allCheckouts.Clear()

                allCheckouts = cStorageItems.GetUserCheckouts(CourtGlobal.Database.CurrentUser.PartyID, myItemList, True)
                AddCasesAndStorageItems(myItemList, allCheckouts)

            Else
                ' Later calls rebuild the grid from the cases already cached, adding only items
                ' whose ids are in the list that matches the selected type's application key.
                ClearfgItems()

                Dim itemlist As List(Of Integer) = Nothing

                ' Any application key other than EVIDENCE or CASEFILE leaves itemlist as Nothing,
                ' so the grid stays empty.
                If StorageItemType IsNot Nothing Then
                    Select Case StorageItemType.ApplicationKey
                        Case "EVIDENCE"
                            itemlist = MyEvidenceStorageItemIDs
                        Case "CASEFILE"
                            itemlist = MyCaseFileStorageItemIDs
                    End Select
                End If


                If itemlist IsNot Nothing Then
                    For lnIndex As Integer = 0 To _globalCaseIDs.Count - 1
                        For Each myitem In _globalCases.Item(_globalCaseIDs.Item(lnIndex)).StorageItems
                            If itemlist.Contains(myitem.StorageItemId) Then
                                Me.AddRow(myitem)
                            End If
                        Next
                    Next
                End If

            End If
        Finally
            ' Set in Finally, so even a failed first load makes later calls use the cached path.
            _mycheckoutsfound = True
        End Try

    End Sub

    Private Sub SetControlVisibilityPerAction()
        ' Each case joins the type flags with the action: for example Transfer shows the location
        ' combo only when the type both requires a location and allows transfer. Case Else, which
        ' covers None and Group, only hides the request panel and the home controls and leaves the
        ' other controls as the type set them.
        Select Case ActionMode
            Case enumActionMode.CheckIN
                Me.pnlRequestBase.Visible = False
                Me.pnlInfoBase.Visible = True
                Me.lblLocation.Visible = False
                Me.cboLocation.Visible = False
                Me.lblPerson.Visible = False
                Me.cboPerson.Visible = False
                Me.btnHomeLoc.Visible = False
                Me.lblHomeLoc.Visible = False
                Me.Label4.Visible = True
                Me.txtComment.Visible = True
            Case enumActionMode.CheckOUT
                Me.pnlRequestBase.Visible = False
                Me.pnlInfoBase.Visible = True
                Me.lblLocation.Visible = _locationVisible
                Me.cboLocation.Visible = _locationVisible
                Me.lblPerson.Visible = _personVisible
                Me.cboPerson.Visible = _personVisible
                Me.btnHomeLoc.Visible = False
                Me.lblHomeLoc.Visible = False
                Me.Label4.Visible = True
                Me.txtComment.Visible = True
            Case enumActionMode.Transfer
                Me.pnlRequestBase.Visible = False
                Me.pnlInfoBase.Visible = True
                Me.lblLocation.Visible = _locationVisible AndAlso _transfervisible
                Me.cboLocation.Visible = _locationVisible AndAlso _transfervisible
                Me.lblPerson.Visible = _personVisible AndAlso _transfervisible
                Me.cboPerson.Visible = _personVisible AndAlso _transfervisible
                Me.btnHomeLoc.Visible = False
                Me.lblHomeLoc.Visible = False
                Me.Label4.Visible = True
                Me.txtComment.Visible = True
            Case enumActionMode.SetHome
                Me.pnlRequestBase.Visible = False
                Me.pnlInfoBase.Visible = True
                Me.btnHomeLoc.Visible = _homeVisible
                Me.lblHomeLoc.Visible = _homeVisible
                Me.lblLocation.Visible = False
                Me.cboLocation.Visible = False
                Me.lblPerson.Visible = False
                Me.cboPerson.Visible = False
                Me.Label4.Visible = False
                Me.txtComment.Visible = False
            Case enumActionMode.Request
                Me.pnlRequestBase.Visible = True
                Me.pnlInfoBase.Visible = False
                Me.lblLocationRequest.Visible = _locationVisible
                Me.cboLocationRequest.Visible = _locationVisible
                Me.lblPersonRequest.Visible = _personVisible
                Me.cboPersonRequest.Visible = _personVisible
                Me.Label4.Visible = True
                Me.txtComment.Visible = True
            Case Else
                Me.pnlRequestBase.Visible = False
                Me.pnlInfoBase.Visible = True
                Me.btnHomeLoc.Visible = False
                Me.lblHomeLoc.Visible = False
        End Select
    End Sub

    Private Sub SelectRows()
        ' Every row is passed on, including fixed header rows; SelectRow skips those by checking
        ' the index range.
        For Each leRow As Row In fgItems.Rows
            Me.SelectRow(leRow.Index)
        Next
    End Sub

    ''' <summary>
    ''' Preselects a row by the action's rule: CheckIN and Transfer pick checked-out items, CheckOUT
    ''' picks items that are in and that the user may check out, SetHome picks non-group items with
    ''' a blank Location, Group picks ungrouped items that are in, and Request picks every row. Rows
    ''' without a cStorageItem are deselected.
    ''' </summary>
    Private Sub SelectRow(ByVal rowindex As Integer)
        Dim leItem As cStorageItem = Nothing
        Dim leRow As Row = Nothing
        If rowindex >= Me.fgItems.Rows.Fixed AndAlso rowindex <= Me.fgItems.Rows.Count - 1 Then
            leRow = Me.fgItems.Rows(rowindex)
            leItem = TryCast(leRow.UserData, cStorageItem)
            If leItem IsNot Nothing Then

                Select Case ActionMode
                    Case enumActionMode.CheckIN
                        If leItem.IsCheckedOut Then
                            leRow.Selected = True
                        Else
                            leRow.Selected = False
                        End If
                    Case enumActionMode.CheckOUT
                        If Not leItem.IsCheckedOut AndAlso leItem.CanBeCheckedOutByUser Then 'Makes sure the user has the rights to checkout the item 
                            leRow.Selected = True
                        Else
                            leRow.Selected = False
                        End If
                    Case enumActionMode.Transfer
                        If leItem.IsCheckedOut Then
                            leRow.Selected = True
                        Else
                            leRow.Selected = False
                        End If
                    Case enumActionMode.SetHome
                        ' Example: an item whose Location is "   " trims to length 0 and is
                        ' selected unless it is itself a group.
                        If leItem.Location.Trim.Length = 0 AndAlso leItem.eGroupType <> enumGroupType.Group Then
                            leRow.Selected = True
                        Else
                            leRow.Selected = False
                        End If
                    Case enumActionMode.Group
                        If (leItem.eGroupType = enumGroupType.NotInGroup AndAlso Not leItem.IsCheckedOut) Then
                            leRow.Selected = True
                        Else
                            leRow.Selected = False
                        End If
                    Case enumActionMode.Request
                        leRow.Selected = True
                    Case Else
                        leRow.Selected = False
                End Select
            Else
                leRow.Selected = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the type's requirements into the visibility flags and shows the controls to match; the
    ''' evidence-label box appears only when the application key is EVIDENCE, compared without
    ''' regard to case. With no type, the flags turn false but the radio buttons keep their current
    ''' visibility.
    ''' </summary>
    Private Sub SetControlVisibilityPerType()
        Dim leType As cStorageItemType = Me.StorageItemType
        If leType IsNot Nothing Then

            Me._locationVisible = leType.RequireToLocationToCheckOut
            Me.lblLocation.Visible = _locationVisible
            Me.cboLocation.Visible = _locationVisible
            Me._personVisible = leType.RequirePartyToCheckOut
            Me.lblPerson.Visible = _personVisible
            Me.cboPerson.Visible = _personVisible

            ' Setting a home location is offered only to users who hold the type's item
            ' maintenance right.
            Me._homeVisible = CourtGlobal.CurrentUser.Rights.CanAccess(leType.ItemMaintenanceRightName)
            Me.radSetHome.Visible = _homeVisible
            Me.btnHomeLoc.Visible = _homeVisible
            Me._transfervisible = leType.AllowTransfer
            Me.radTransfer.Visible = _transfervisible
            Me.radCheckIN.Visible = True
            Me.radCheckOUT.Visible = True

            Me.lblEvidenceLabel.Visible = (String.Compare(leType.ApplicationKey, "EVIDENCE", True) = 0)
            Me.txtEvidenceLabel.Visible = Me.lblEvidenceLabel.Visible
        Else
            Me._locationVisible = False
            Me._personVisible = False
            Me._homeVisible = False
            Me.lblEvidenceLabel.Visible = False
            Me.txtEvidenceLabel.Visible = False
        End If
    End Sub


    Public Sub HandleKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' The event arguments are not inspected, so the caller decides which keys lead here.
        ' Comparing True with Focused runs the search for whichever input box has focus, and
        ' nothing happens when neither has it.
        Dim lbAccepted As Boolean = True


        If lbAccepted = Me.txtCaseNumberInput.Focused Then
            SearchForItems(SearchType.CaseNumber)
        ElseIf lbAccepted = Me.txtEvidenceLabel.Focused Then
            SearchForItems(SearchType.EvidenceLabel)
        End If
    End Sub

    ''' <summary>
    ''' Works in three steps: each comma-separated phrase is resolved into plain search text, the
    ''' results go either to the type's swipe query or to a search by case or label, and then both
    ''' input boxes are cleared and focus returns to the box that was used.
    ''' </summary>
    Private Sub SearchForItems(pSearchType As SearchType)
        Dim fgCount = Me.fgItems.Rows.Count - Me.fgItems.Rows.Fixed

        Dim SearchString As String = String.Empty
        Dim storageItemId As Integer = 0
        Dim resultlist As New List(Of String)
        Dim caseNumberFieldString As String = String.Empty
        Dim sb2 As New StringBuilder

        If pSearchType = SearchType.CaseNumber Then
            SearchString = Me.txtCaseNumberInput.Text
        Else
            SearchString = Me.txtEvidenceLabel.Text
        End If

        'split the input value on comma's.
        'individual input can for instance hold:
        '- a specific id: ///123, in which case we put the 123 in the result list (if the id exist)
        'Individual input can also hold:
        '- "scanned or typed text" which includes "///" . So for instance:
        'Evidence label card typed: for instance Evid0001, in which case we just put the text in the list.
        'Swipe card used: In which case the '///' and the number next to it represent the id of the storage item (for instance ///113)
        For Each lsSearchPhrase As String In SearchString.Split(CChar(","))

            ' A phrase such as "///113" carries a storage item id; the text after the prefix is
            ' converted, and a result of zero or less is reported as unparsable.
            If lsSearchPhrase.StartsWith("///") Then
                'see if we can get an id out of this string
                storageItemId = FENRIZALib.Conversion.CIntFromObj(lsSearchPhrase.Replace("///", ""))

                If storageItemId > 0 Then
                    Dim item As cStorageItem = New cStorageItem(CourtGlobal.Database, CourtGlobal.Globals)
                    item.Load(storageItemId)

                    ' Load leaves ID at zero when no item was found, which is reported below and
                    ' does not stop the other phrases.
                    If item.ID > 0 Then 'could be false because item does not belong to storageitemtype or has been deleted

                        Select Case pSearchType

                            'in swipe mode. Expected to recognize the id via case number:
                            Case SearchType.CaseNumber

                                ' In case-number mode, a type whose swipe format mentions
                                ' "casenumber" (any case) swaps the id for the item's case number;
                                ' otherwise the id's text is searched as typed.
                                If item.StorageItemType.SwipeFormat.ToLower().Contains("casenumber") Then
                                    resultlist.Add(cCase.CaseNumberFromCaseID(item.CaseID))

                                Else
                                    resultlist.Add(storageItemId.ToString())

                                End If

                            ' In evidence-label mode a scanned id always resolves to its item's
                            ' case number.
                            Case SearchType.EvidenceLabel

                                caseNumberFieldString = item.EvidenceID.ToString()
                                resultlist.Add(cCase.CaseNumberFromCaseID(item.CaseID))

                        End Select
                    Else
                        ' Problems are gathered and shown together after the loop, so one bad
                        ' phrase does not stop the others.
                        sb2.AppendFormat("The objectID '{0}' does not exist in tblStorageItem.{1}", storageItemId.ToString(), ControlChars.Lf)
                    End If

                    item.Dispose()
                Else
                    sb2.AppendFormat("Could not parse the text from the label.{0}", ControlChars.Lf)
                End If

            Else


                ' Phrases without the prefix pass through unchanged, including any spaces; blank
                ' phrases are skipped later by the Trim check.
                resultlist.Add(lsSearchPhrase)

            End If

        Next

        If Len(sb2.ToString()) > 0 Then
            sb2.Insert(0, String.Format("Some labels/text could not be searched:{0}", ControlChars.Lf))
            MessageBox.Show(sb2.ToString(), "Parsing Problems", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The resolved phrases are joined again and split below. For example "///113, E01" in the
        ' label box becomes the case number of item 113's case, then " E01".
        SearchString = Join(resultlist.ToArray(), ",")

        If SearchString Is Nothing Then
            SearchString = String.Empty
        End If

        ' When nothing resolved, the method returns before the input boxes are cleared, so the
        ' typed text stays in place.
        If SearchString.Length = 0 Then
            Return
        End If

        Dim lsaValues() As String = Nothing

        lsaValues = SearchString.Split(CChar(","))
        Dim sql As String = String.Empty
        Dim llCases As New List(Of Integer)
        Dim lcolStorageItems As New Dictionary(Of Integer, List(Of Integer)) 'a dictionary with caseid as index value with a list of storageitem ids that can associate them to the case query to load the item


        Dim llCaseID As Integer = 0
        Dim llStorageItemId As Integer = 0
        Dim llCSCFCourtTypeID As Integer = 0 'add court type
        Dim ldatTable As DataTable = Nothing ' is retrieved from database
        Dim lbAccesType As Boolean = True
        ' Court type ids the user may access, with spaces removed and split into strings; rows are
        ' matched against them by string comparison.
        Dim labCouttypeIDs() As String = Split(CourtGlobal.Globals.CourtTypes.GetCommaDelimitedListOfAccesibleCourtTypeIDs().Replace(" ", String.Empty), ",")
        Dim lbFoundUnauthorizedCourtType As Boolean = False
        Dim loDeniedCourtTypes As New List(Of String)

        ' When the type's swipe query key names a loaded query, every phrase goes to that query as
        ' a case number, and any court-type filter is applied in the query text instead of row by
        ' row below.
        If Me.StorageItemType.SwipeQueryKey.Length > 0 AndAlso (From x As cQuery In CourtGlobal.Globals.Queries Where x.QueryKey = Me.StorageItemType.SwipeQueryKey).FirstOrDefault IsNot Nothing Then
            'Perform query specific to the StorageItemType
            Me.AddStorageItemsFromCases(, , , lsaValues.ToList)
        Else

            'perform normal search
            For Each ls As String In lsaValues

                If Len(ls.Trim) = 0 Then
                    Continue For
                End If

                ' For EVIDENCE, a label search collects item ids under the case key -1;
                ' AddCasesAndStorageItems then finds no case for that key and loads each item by
                ' its id.
                If Me.StorageItemType.ApplicationKey = "EVIDENCE" Then
                    If pSearchType = SearchType.EvidenceLabel Then
                        sql = Me.StorageItemType.GetSearchSQL("tblStorageItem", ls, False, False)
                        ldatTable = CourtGlobal.Database.GetDataSet(sql, False).Tables(0)

                        For lnRowIndex As Integer = 0 To ldatTable.Rows.Count - 1
                            llStorageItemId = FENRIZALib.Conversion.CIntFromObj(ldatTable.Rows(lnRowIndex).Item("StorageItemID"))
                            llCaseID = -1
                            If Not lcolStorageItems.ContainsKey(llCaseID) Then
                                lcolStorageItems.Add(llCaseID, New List(Of Integer))
                                llCases.Add(llCaseID)
                            End If

                            If Not lcolStorageItems.Item(llCaseID).Contains(llStorageItemId) Then
                                lcolStorageItems.Item(llCaseID).Add(llStorageItemId)
                            End If
                        Next

                    Else
                        ' A case-number search for EVIDENCE resolves only the case id with an
                        ' empty item list, and AddCasesAndStorageItems then lists every evidence
                        ' item of that case.
                        llCaseID = FENRIZA.Court.Business.cCase.CaseIDByCaseNumber(ls)

                        If Not lcolStorageItems.ContainsKey(llCaseID) Then
                            lcolStorageItems.Add(llCaseID, New List(Of Integer))
                            llCases.Add(llCaseID)
                        End If

                    End If
                Else
                    ' Other types run the type's search SQL, whose rows must supply CaseID,
                    ' StorageItemID and CSCFCourtTypeID; the items are grouped by case id.
                    sql = Me.StorageItemType.GetSearchSQL("tblStorageItem", ls, True, True)
                    ldatTable = CourtGlobal.Database.GetDataSet(sql, False).Tables(0)


                    For lnRowIndex As Integer = 0 To ldatTable.Rows.Count - 1
                        lbAccesType = True
                        llCaseID = FENRIZALib.Conversion.CIntFromObj(ldatTable.Rows(lnRowIndex).Item("CaseID"))
                        llStorageItemId = FENRIZALib.Conversion.CIntFromObj(ldatTable.Rows(lnRowIndex).Item("StorageItemID"))

                        'unauthorized court type cases check
                        llCSCFCourtTypeID = FENRIZALib.Conversion.CIntFromObj(ldatTable.Rows(lnRowIndex).Item("CSCFCourtTypeID"))

                        ' The court-type check applies only when the type asks for it and the row
                        ' has a positive court type. For example, with accessible ids "1","3" and
                        ' a row court type of 2, IndexOf returns -1, so the row is skipped and its
                        ' court type name is recorded once for the message.
                        If Me.StorageItemType.CheckCourtTypeAccess AndAlso llCSCFCourtTypeID > 0 AndAlso Array.IndexOf(labCouttypeIDs, llCSCFCourtTypeID.ToString) < 0 Then
                            'deliberately skip this case - the user does not have access to its court type
                            lbAccesType = False
                            lbFoundUnauthorizedCourtType = True

                            If Not loDeniedCourtTypes.Contains(CourtGlobal.Globals.CourtTypes.GetByCourtTypeID(llCSCFCourtTypeID).CourtType) Then
                                loDeniedCourtTypes.Add(CourtGlobal.Globals.CourtTypes.GetByCourtTypeID(llCSCFCourtTypeID).CourtType)
                            End If
                        End If


                        If lbAccesType Then
                            ' llCases and lcolStorageItems are filled together, so every case id
                            ' in the list has a key in the dictionary, which
                            ' AddCasesAndStorageItems relies on.
                            If Not lcolStorageItems.ContainsKey(llCaseID) Then
                                lcolStorageItems.Add(llCaseID, New List(Of Integer))
                                llCases.Add(llCaseID)
                            End If

                            If Not lcolStorageItems.Item(llCaseID).Contains(llStorageItemId) Then
                                lcolStorageItems.Item(llCaseID).Add(llStorageItemId)
                            End If
                        End If

                        'end court type specific code
                    Next

                End If
            Next


            ' All gathered cases go in one batch, so the grid-loading flag covers the whole load
            ' and the current row is set only once at the end.
            AddCasesAndStorageItems(llCases, lcolStorageItems)

            ' The warning names each court type whose results were left out, separated by commas.
            If lbFoundUnauthorizedCourtType Then

                Dim sbCourtTypeDetected As New StringBuilder
                sbCourtTypeDetected.AppendLine("Some or all of the results of this search have been suppressed.")
                sbCourtTypeDetected.AppendFormat("You do not have access to {0} courttype(s).", Join(loDeniedCourtTypes.ToArray, ","))

                MessageBox.Show(sbCourtTypeDetected.ToString(), "Some Results Suppressed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                sbCourtTypeDetected = Nothing

            End If


        End If

        ' Both boxes are cleared and focus goes back to the box that was searched, ready for the
        ' next scan.
        With Me.txtCaseNumberInput
            .Text = String.Empty
        End With


        With Me.txtEvidenceLabel
            .Text = String.Empty
        End With

        If pSearchType = SearchType.CaseNumber Then
            Me.txtCaseNumberInput.Focus()
        Else
            Me.txtEvidenceLabel.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Runs a configured query by id with no parameters and reads only its StorageItemID column;
    ''' the case number and court type are left empty, so RefreshRow falls back to each item's case
    ''' object for those columns.
    ''' </summary>
    Private Sub GetSearchResultsFromDynamicQuery(queryid As Integer)
        Dim query = CourtGlobal.Globals.Queries.FirstOrDefault(Function(x) x.QueryID = queryid)
        If query IsNot Nothing Then
            Dim result As StorageItemCourtTypeSearchResult = Nothing
            Dim col As New List(Of StorageItemCourtTypeSearchResult)

            Using [set] = query.RunQuery(Nothing, Nothing)
                Dim table As DataTable = Nothing
                ' A query with no tables, or an empty table, yields an empty list, and
                ' LoadGridFromSearchResult then loads nothing.
                If [set].Tables.Count > 0 Then
                    table = [set].Tables(0)

                    For i = 0 To table.Rows.Count - 1
                        result = New StorageItemCourtTypeSearchResult
                        result.StorageItemID = FENRIZALib.Conversion.CIntFromObj(table.Rows(i)("StorageItemID"))
                        result.CaseNumber = ""
                        result.CourtType = ""
                        col.Add(result)
                    Next
                End If
            End Using
            LoadGridFromSearchResult(col)
        End If

    End Sub

    ''' <summary>
    ''' Loads all the listed items with one IN query, then adds them in the order of the results,
    ''' copying in the case number and court type text. For example, ids 5 and 9 produce "IN (5,9)".
    ''' Ids that did not load are skipped.
    ''' </summary>
    Private Sub LoadGridFromSearchResult(ByVal col As IEnumerable(Of StorageItemCourtTypeSearchResult))
        Dim llStorageItemId As New List(Of Integer)   'a list caseIDs that have been added to the global case list 
        Dim lcolStorageItems As New Dictionary(Of Integer, List(Of Integer)) 'a dictionary with caseid as index value with a list of storageitem ids that can associate them to the case query to load the item

        Dim lcolItems As New cStorageItems(CourtGlobal.Database, CourtGlobal.Globals)

        Dim inClause As String = ","
        Dim ids As String = String.Join(inClause, col.Select(Function(x) x.StorageItemID.ToString()).ToArray)
        If ids.Length > 0 Then
            ' No query runs when the list is empty, which would otherwise produce an empty IN
            ' list.
            lcolItems.Load("SELECT * FROM tblStorageItem WHERE StorageItemID IN (" & ids & ")")
        End If
        Try
            _loadingGrid = True
            Dim item As cStorageItem = Nothing
            For Each si In col
                If lcolItems.Contains(si.StorageItemID) Then
                    item = lcolItems.Item(si.StorageItemID)
                    item.CaseNumber = si.CaseNumber
                    item.CourtType = si.CourtType
                    ' Rows are added without the duplicate check and without moving the current
                    ' row, so an item already shown gets a second row, and these items are not
                    ' recorded in _globalStorageItemIDS.
                    AddRow(item, False)
                End If
            Next
        Finally
            _loadingGrid = False
        End Try
        col = Nothing

        lcolItems.Clear()
        lcolItems.Dispose()
    End Sub

    ''' <summary>
    ''' Opens each listed case once, then adds its items by application key. EVIDENCE walks every
    ''' item of every evidence record in the case (in MyCheckOuts only the ids listed for that
    ''' case), or loads items by id when the case could not be opened; CASEFILE takes the listed ids
    ''' from the case. Every case id passed in must be a key of the dictionary.
    ''' </summary>
    Private Sub AddCasesAndStorageItems(ByVal plistCaseID As List(Of Integer), ByVal pcolCaseID_StorageItems As Dictionary(Of Integer, List(Of Integer)))

        Dim llStorageItemId As Integer = 0
        Dim item As cStorageItem = Nothing

        Try
            _loadingGrid = True
            For lnIndex As Integer = 0 To plistCaseID.Count - 1
                If Not _globalCases.ContainsKey(plistCaseID(lnIndex)) Then
                    ' Only positive ids are opened; other ids, such as the -1 label bucket, are
                    ' cached as Nothing so their items are loaded one by one.
                    If plistCaseID(lnIndex) > 0 Then
                        _globalCases.Add(plistCaseID(lnIndex), CourtGlobal.Globals.OpenGlobalCase(plistCaseID(lnIndex)))
                    Else
                        _globalCases.Add(plistCaseID(lnIndex), Nothing)
                    End If
                    _globalCaseIDs.Add(plistCaseID(lnIndex))
                End If

                Select Case Me.StorageItemType.ApplicationKey
                    Case "EVIDENCE"
                        If _globalCases(plistCaseID(lnIndex)) IsNot Nothing Then
                            For Each EC As cCaseEvidence In _globalCases(plistCaseID(lnIndex)).CaseEvidences
                                If EC.Evidence IsNot Nothing Then
                                    For i = 0 To EC.Evidence.StorageItems.Count() - 1
                                        item = EC.Evidence.StorageItems.Items(i)
                                        ' An item is added once per control lifetime, tracked by
                                        ' _globalStorageItemIDS; in MyCheckOuts mode it must also
                                        ' be among the ids listed for this case.
                                        If Not _globalStorageItemIDS.Contains(item.StorageItemID) AndAlso (Me.DisplayMode <> enumDisplayMode.MyCheckOuts OrElse pcolCaseID_StorageItems(plistCaseID(lnIndex)).Contains(item.StorageItemID)) Then
                                            _globalStorageItemIDS.Add(item.StorageItemID)

                                            If Me.DisplayMode = enumDisplayMode.MyCheckOuts Then
                                                If Not Me.MyEvidenceStorageItemIDs.Contains(item.StorageItemID) Then
                                                    MyEvidenceStorageItemIDs.Add(item.StorageItemID)
                                                    AddRow(item)
                                                End If
                                            Else
                                                AddRow(item)
                                            End If
                                        End If
                                    Next
                                End If
                            Next

                        Else 'the case could not be loaded: load the storage items by their ids

                            For lnClrIndex As Integer = 0 To pcolCaseID_StorageItems.Item(plistCaseID(lnIndex)).Count - 1
                                item = New cStorageItem(CourtGlobal.Database, CourtGlobal.Globals)
                                item.Load(pcolCaseID_StorageItems.Item(plistCaseID(lnIndex)).Item(lnClrIndex))

                                If Not _globalStorageItemIDS.Contains(item.StorageItemID) Then
                                    _globalStorageItemIDS.Add(item.StorageItemID)

                                    If Me.DisplayMode = enumDisplayMode.MyCheckOuts Then
                                        If Not Me.MyEvidenceStorageItemIDs.Contains(item.StorageItemID) Then
                                            MyEvidenceStorageItemIDs.Add(item.StorageItemID)
                                            AddRow(item)
                                        End If
                                    Else
                                        ' Loaded-by-id items in Maintenance mode skip the grid
                                        ' duplicate scan, since _globalStorageItemIDS has already
                                        ' filtered them.
                                        Me.AddRow(item, False)
                                    End If
                                Else
                                    ' The extra copy of an item that is already shown is disposed,
                                    ' because no row holds it.
                                    item.Dispose()
                                End If
                            Next

                        End If
                    Case "CASEFILE"
                        For lnClrIndex As Integer = 0 To pcolCaseID_StorageItems.Item(plistCaseID(lnIndex)).Count - 1
                            llStorageItemId = pcolCaseID_StorageItems.Item(plistCaseID(lnIndex)).Item(lnClrIndex)

                            If Not _globalStorageItemIDS.Contains(llStorageItemId) Then
                                _globalStorageItemIDS.Add(llStorageItemId)

                                If Me.DisplayMode = enumDisplayMode.MyCheckOuts Then
                                    If Not Me.MyCaseFileStorageItemIDs.Contains(llStorageItemId) Then
                                        MyCaseFileStorageItemIDs.Add(llStorageItemId)
                                    End If
                                End If

                                ' A new id is added without scanning the grid; an id seen before
                                ' goes through AddRow's duplicate scan, so it is not added twice.
                                ' Both need a positive case id whose case object holds the item.
                                Me.AddRow(_globalCases(plistCaseID(lnIndex)).StorageItems.Item(llStorageItemId), False)
                            Else
                                Me.AddRow(_globalCases(plistCaseID(lnIndex)).StorageItems.Item(llStorageItemId))
                            End If


                        Next

                End Select

            Next
        Finally
            _loadingGrid = False
            ' Runs after _loadingGrid is reset, so moving to the first data row raises
            ' AfterRowColChange once and shows that item; an empty grid sets the row to -1.
            If Not Me.fgItems.IsDisposed AndAlso Not Me.fgItems.Disposing Then
                If Me.fgItems.Rows.Count > Me.fgItems.Rows.Fixed Then
                    Me.fgItems.Row = Me.fgItems.Rows.Fixed
                Else
                    Me.fgItems.Row = -1
                End If
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Ignored while the grid is being filled; otherwise the row's item becomes CurrentItem, which
    ''' saves the previous item and refreshes the detail and group views.
    ''' </summary>
    Private Sub fgItems_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgItems.AfterRowColChange
        If _loadingGrid Then Exit Sub

        If Not Me.fgItems.IsDisposed AndAlso Not Me.fgItems.Disposing Then
            Dim item As cStorageItem = Nothing
            ' With no current row, CurrentItem becomes Nothing, which collapses the group panel.
            If Me.fgItems.Row > -1 Then
                item = TryCast(Me.fgItems.Rows(e.NewRange.r1).UserData, cStorageItem)
            End If
            CurrentItem = item
            item = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Appends a row for the item, preselects it under the current action and fills its cells. With
    ''' DoGridCheck the grid is first scanned so an item already shown by StorageItemID is not added
    ''' again, and the new row becomes the current row.
    ''' </summary>
    Private Sub AddRow(ByVal pStorageItem As cStorageItem, Optional ByVal DoGridCheck As Boolean = True)

        If Not Me.fgItems.IsDisposed AndAlso Not Me.fgItems.Disposing Then
            Dim lbMustAdd = False

            If DoGridCheck Then
                Dim storagedetailitem As cStorageItem = Nothing
                Dim lnFirstValue As Integer = Me.fgItems.Rows.Fixed

                ' lbMustAdd turns True when a match is found; for example, with item 42 already on
                ' a row, no row is added for 42.
                For lnIndex = lnFirstValue To Me.fgItems.Rows.Count - 1
                    storagedetailitem = TryCast(Me.fgItems.Rows(lnIndex).UserData, cStorageItem)

                    If storagedetailitem IsNot Nothing AndAlso storagedetailitem.StorageItemID = pStorageItem.StorageItemID Then
                        lbMustAdd = True
                    End If
                Next
            End If

            If Not lbMustAdd Then
                Dim lRow As Row = Me.fgItems.Rows.Add
                lRow.UserData = pStorageItem
                SelectRow(lRow.Index)
                RefreshRow(lRow.Index)
                ' Making the row current raises AfterRowColChange, which loads it as CurrentItem
                ' unless a bulk load is running.
                If DoGridCheck Then
                    Me.fgItems.Row = lRow.Index
                End If
                lRow = Nothing
            End If
        End If
    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        If Not Me.fgItems.IsDisposed AndAlso Not Me.fgItems.Disposing Then
            If index >= Me.fgItems.Rows.Fixed AndAlso index <= Me.fgItems.Rows.Count - 1 Then
                With Me.fgItems
                    Dim lRow As Row = .Rows(index)
                    Dim item As cStorageItem = TryCast(lRow.UserData, cStorageItem)


                    If item IsNot Nothing Then
                        ' The case number and court type text set by search results wins;
                        ' otherwise they come from the item's case object, and otherwise they are
                        ' blank.
                        If item.CaseNumber.Length > 0 Then
                            lRow.Item(fgCol.CaseNumber) = item.CaseNumber
                        ElseIf item.CaseObject IsNot Nothing Then
                            lRow.Item(fgCol.CaseNumber) = item.CaseObject.CaseNumber
                        Else
                            lRow.Item(fgCol.CaseNumber) = String.Empty
                        End If

                        If item.CourtType.Length > 0 Then
                            lRow.Item(fgCol.CourtType) = item.CourtType
                        ElseIf item.CaseObject IsNot Nothing Then
                            lRow.Item(fgCol.CourtType) = item.CaseObject.CourtType.CourtType
                        Else
                            lRow.Item(fgCol.CourtType) = String.Empty
                        End If
                        lRow.Item(fgCol.Description) = item.StorageDescription
                        lRow.Item(fgCol.CurrentLocation) = item.CurrentLocation
                        lRow.Item(fgCol.GroupType) = [Enum].GetName(GetType(enumGroupType), item.eGroupType)
                        lRow.Item(fgCol.GroupName) = item.GroupName
                    End If

                    ' Repaints the row's cells from column 1 to 5 and calls Update so the change
                    ' appears before the next row is processed.
                    .Invalidate(lRow.Index, 1, lRow.Index, 5)
                    .Update()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Values 0 to 5 are used directly as fgItems column indexes, so their order must follow the
    ''' grid's column layout.
    ''' </summary>
    Private Enum fgCol
        CourtType
        CaseNumber
        Description
        CurrentLocation
        GroupType
        GroupName
    End Enum

    ''' <summary>
    ''' Drops every row's item reference, header rows included, and then cuts the grid back to its
    ''' fixed rows; the items themselves are not disposed here.
    ''' </summary>
    Private Sub ClearfgItems()
        If Not Me.fgItems.IsDisposed AndAlso Not Me.fgItems.Disposing Then
            For Each lrow As Row In Me.fgItems.Rows
                lrow.UserData = Nothing
            Next
            Me.fgItems.Rows.Count = Me.fgItems.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Fills a group-grid row using literal columns 0 to 4 (case number, description, location,
    ''' group type, group name); these positions differ from fgCol.
    ''' </summary>
    Private Sub RefreshRowGroup(ByVal index As Integer)
        If Not Me.fgGroup.IsDisposed AndAlso Not Me.fgGroup.Disposing Then
            If index >= Me.fgGroup.Rows.Fixed AndAlso index <= Me.fgGroup.Rows.Count - 1 Then
                With Me.fgGroup
                    Dim lRow As Row = .Rows(index)
                    Dim item As cStorageItem = TryCast(lRow.UserData, cStorageItem)


                    If item IsNot Nothing Then
                        If item.CaseObject IsNot Nothing Then
                            lRow.Item(0) = item.CaseObject.CaseNumber
                        Else
                            lRow.Item(0) = String.Empty
                        End If
                        lRow.Item(1) = item.StorageDescription
                        lRow.Item(2) = item.CurrentLocation
                        lRow.Item(3) = [Enum].GetName(GetType(enumGroupType), item.eGroupType)
                        lRow.Item(4) = item.GroupName
                    End If

                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collapses the group panel when no item is current. Otherwise it collects the unique member
    ''' ids of the current item's group entries, adds rows for members not yet in fgGroup by opening
    ''' their cases, and then shows only rows whose item is a member, so rows from earlier
    ''' selections stay but are hidden.
    ''' </summary>
    Private Sub DisplayGroupItems()
        If Not Me.fgGroup.IsDisposed AndAlso Not Me.fgGroup.Disposing Then
            If CurrentItem Is Nothing Then
                Me.scGroup.Panel2Collapsed = True
            Else
                Me.scGroup.Panel2Collapsed = False

                Dim laMemberItemIDs As New List(Of Integer)

                For Each lgroupItem As cStorageItemGroup In CurrentItem.StorageItemGroups
                    If Not laMemberItemIDs.Contains(lgroupItem.MemberStorageItemID) Then
                        laMemberItemIDs.Add(lgroupItem.MemberStorageItemID)
                    End If
                Next

                If laMemberItemIDs.Count > 0 Then
                    Dim lrow As Row = Nothing
                    Dim litem As cStorageItem = Nothing
                    Dim lbFoundGroupItem As Boolean = False
                    Dim laInGridMemberItemIDs As New List(Of Integer)

                    For lnIndex = laMemberItemIDs.Count - 1 To 0 Step -1
                        lbFoundGroupItem = False

                        For Each lrow In Me.fgGroup.Rows
                            litem = TryCast(lrow.UserData, cStorageItem)
                            If litem IsNot Nothing AndAlso litem.StorageItemID = laMemberItemIDs.Item(lnIndex) Then
                                lbFoundGroupItem = True
                                Exit For
                            End If
                        Next

                        ' laInGridMemberItemIDs gathers the member ids that have no fgGroup row
                        ' yet.
                        If Not lbFoundGroupItem AndAlso Not laInGridMemberItemIDs.Contains(laMemberItemIDs.Item(lnIndex)) Then
                            laInGridMemberItemIDs.Add(laMemberItemIDs.Item(lnIndex))
                        End If
                    Next
                    litem = Nothing

                    Dim llCaseID As Integer = 0
                    lrow = Nothing

                    For Each lnStorageItemID As Integer In laInGridMemberItemIDs
                        llCaseID = cStorageItem.CaseIDFromStorageItemID(lnStorageItemID)
                        ' Members whose case id is zero or below are left out of the group grid.
                        If llCaseID > 0 Then
                            lrow = Me.fgGroup.Rows.Add
                            ' The case is cached in both _globalCaseIDs and _globalCases, so
                            ' ClearControl later closes it too.
                            If Not _globalCaseIDs.Contains(llCaseID) Then
                                _globalCaseIDs.Add(llCaseID)
                                _globalCases.Add(llCaseID, CourtGlobal.Globals.OpenGlobalCase(llCaseID))
                            End If
                            If Not _globalStorageItemIDS.Contains(lnStorageItemID) Then
                                _globalStorageItemIDS.Add(lnStorageItemID)
                            End If
                            lrow.UserData = _globalCases.Item(llCaseID).StorageItems.Item(lnStorageItemID)
                            Me.RefreshRowGroup(lrow.Index)
                        End If
                    Next

                    lrow = Nothing

                End If

                Dim gLitem As cStorageItem = Nothing
                For lnIndex As Integer = Me.fgGroup.Rows.Fixed To Me.fgGroup.Rows.Count - 1
                    gLitem = TryCast(Me.fgGroup.Rows(lnIndex).UserData, cStorageItem)
                    ' Rows are hidden instead of removed, so selecting the same group again does
                    ' not reload its members.
                    Me.fgGroup.Rows(lnIndex).Visible = gLitem IsNot Nothing AndAlso laMemberItemIDs.Contains(gLitem.StorageItemID)
                Next


                gLitem = Nothing
            End If
        End If
    End Sub

#End Region

#Region "User Button Clicks"

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Me.ClearControl()
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ' Nothing runs unless validation passes and the user confirms.
        If Me.ValidateProcess Then
            Select Case ActionMode
                Case enumActionMode.CheckIN
                    Me.CheckInItems()
                Case enumActionMode.CheckOUT
                    Me.CheckOutItems()
                Case enumActionMode.Transfer
                    ' Transfer checks the items in first, keeping any group, and then checks them
                    ' out to the new person and location.
                    Me.CheckInItems(False) 'Don't destroy group. Will destroy group in checkout call
                    Me.CheckOutItems()
                Case enumActionMode.SetHome
                    Me.SetHomeLocations()
                Case enumActionMode.Request
                    Me.RequestItems()
                Case enumActionMode.Group
                    Me.GroupItems()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Counts the selected rows, then builds a list of problems for the action. A missing right
    ''' shows its own message and returns False at once. When there are no problems the user
    ''' confirms with a line such as "Check out 3 item(s) to &lt;person&gt; at &lt;location&gt;?",
    ''' and only a Yes returns True.
    ''' </summary>
    Private Function ValidateProcess() As Boolean

        Dim lsMessage As New StringBuilder
        Dim lnSelectedCount As Integer = 0
        For Each lRow As Row In Me.fgItems.Rows
            If lRow.Selected Then
                lnSelectedCount += 1
            End If
        Next
        If lnSelectedCount <= 0 Then
            lsMessage.AppendLine("Please select at least 1 item upon which to perform this action.")
        End If
        If Me.StorageItemTypeID <= 0 Then
            lsMessage.AppendLine("Please select a storage item type.")
        End If

        Dim sAction As String = String.Empty
        Dim sLocSpecial As String = String.Empty

        Select Case Me.ActionMode
            Case enumActionMode.CheckIN
                If Not CourtGlobal.CurrentUser.Rights.CanAccess(Me.StorageItemType.CheckinRightName) Then
                    MessageBox.Show("You may not check in this(these) item(s)", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Exit Function returns the default False.
                    Exit Function
                Else
                    sAction = "Check in"
                    sLocSpecial = "to home location"
                End If
            ' Transfer uses the same location and person combos as check out, but needs the type's
            ' transfer right instead of its checkout right.
            Case enumActionMode.CheckOUT, enumActionMode.Transfer
                Dim lsAccessRightName As String = String.Empty
                If ActionMode = enumActionMode.CheckOUT Then
                    sAction = "Check out"
                    lsAccessRightName = Me.StorageItemType.CheckoutRightName
                Else
                    sAction = "Transfer"
                    lsAccessRightName = Me.StorageItemType.TransferRightName
                End If

                If Not CourtGlobal.CurrentUser.Rights.CanAccess(lsAccessRightName) Then
                    MessageBox.Show(String.Format("You may not {0} this(these) item(s)", sAction.ToLower), "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If


                If Me.cboLocation.SelectedValue Is Nothing Then
                    lsMessage.AppendLine("Please select a location.")
                End If
                If Me.StorageItemType.RequirePartyToCheckOut Then
                    If Me.cboPerson.SelectedValue Is Nothing Then
                        lsMessage.AppendLine("Please select a person to check out item(s).")
                    End If
                    ' The target text is built only when no problem has been recorded so far,
                    ' because the combo items it reads may be missing.
                    If lsMessage.Length = 0 Then
                        sLocSpecial = String.Format("to {0} at {1}", DirectCast(Me.cboPerson.SelectedItem, cComboItem).Display, DirectCast(Me.cboLocation.SelectedItem, cComboItem).Display)
                    End If
                ElseIf lsMessage.Length = 0 Then
                    sLocSpecial = String.Format("to {0}", DirectCast(Me.cboLocation.SelectedItem, cComboItem).Display)
                End If

            Case enumActionMode.SetHome
                If Not CourtGlobal.CurrentUser.Rights.CanAccess(Me.StorageItemType.SetHomeLocRightName) Then
                    MessageBox.Show("You may not set home locations for this(these) item(s)", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else
                    ' The stored path has " / " turned back from "~~" for display; the message
                    ' reads "Set home location to <path> for N item(s)".
                    sAction = "Set home location to " & Me._selectedStoragePath.Replace("~~", " / ") & " for "
                    If Me._selectedStorageContainerID <= 0 Then
                        lsMessage.AppendLine("Please select a home location")
                    End If
                End If
            Case enumActionMode.Request
                sAction = "Request"

            Case enumActionMode.None ' 0
                lsMessage.AppendLine("Please select an action to perform.")

            ' Group has no further checks here; GroupItems itself skips rows that cannot join a
            ' group.
            Case enumActionMode.Group
                sAction = "Group"
                sLocSpecial = ""
        End Select
        If lsMessage.Length > 0 Then
            lsMessage.Insert(0, String.Format("Please correct the following problem(s) and retry.{0}", ControlChars.Lf))
            MessageBox.Show(lsMessage.ToString, "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            ' The prompt is built from the action, the selected count and the target text; for a
            ' request the target text is empty, so it reads "Request 2 item(s) ?".
            If MessageBox.Show(String.Format("{0} {1} item(s) {2}?", sAction, lnSelectedCount, sLocSpecial), "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

#End Region

#Region "Action Item Functions"
    ''' <summary>
    ''' Used to bring up form to prompt for group name
    ''' </summary>
    ''' <remarks>
    ''' After a group name has been entered, create a storage item for the
    ''' group and make the selected items members of it.
    ''' </remarks>
    Private Sub GroupItems()
        ' Asks for a group name, prefilled with the last docket description. Then it creates and
        ' saves the group item, makes each selected row that is not checked out and is not a group
        ' into a saved member, moves those rows from fgItems to fgGroup, gives the group the
        ' combined special checkout rights of its members, and adds the group as the new current
        ' row.
        Using lForm As frmCreateGroup = New frmCreateGroup(LastSuggestName)
            lForm.StartPosition = FormStartPosition.CenterScreen
            lForm.txtGroupName.Text = LastCourtDocketDescription
            If lForm.ShowDialog = DialogResult.OK Then
                Dim litem As cStorageItem = New cStorageItem(CourtGlobal.Database, CourtGlobal.Globals)
                litem.GroupName = lForm.txtGroupName.Text.Trim
                litem.Description = litem.GroupName
                litem.eGroupType = enumGroupType.Group
                litem.StorageItemTypeID = StorageItemTypeID
                ' Saved before members are created, so the group has a StorageItemID for the
                ' member records to point to.
                litem.Save()

                Dim storagedetailitem As cStorageItem = Nothing

                Dim lRow As Row = Nothing
                Dim llNewLocation As New List(Of Integer)

                ' Rows are walked from the bottom up, so removing a row does not shift rows that
                ' have not been visited yet.
                For lnIndex = Me.fgItems.Rows.Count - 1 To 0 Step -1
                    lRow = Me.fgItems.Rows(lnIndex)
                    If lRow.Selected Then
                        storagedetailitem = TryCast(lRow.UserData, cStorageItem)
                        If storagedetailitem IsNot Nothing AndAlso Not storagedetailitem.IsCheckedOut AndAlso storagedetailitem.eGroupType <> enumGroupType.Group Then
                            Dim lMember = litem.StorageItemGroups.CreateNew
                            lMember.StorageItemID = litem.StorageItemID
                            lMember.MemberStorageItemID = storagedetailitem.StorageItemID
                            lMember.MemberDescription = storagedetailitem.Description

                            lMember.SetMemberStorageItem(storagedetailitem)
                            ' The member record is saved before the item is marked as a
                            ' GroupMember and saved with the group name.
                            lMember.Save()
                            With storagedetailitem
                                .eGroupType = enumGroupType.GroupMember
                                .GroupName = litem.GroupName
                                .Save()
                                For Each llRight As cStorageSpecialCheckoutRight In .SpecialCheckoutRights
                                    ' Rights are gathered without duplicates across all members,
                                    ' so the group receives each right once.
                                    If Not llNewLocation.Contains(llRight.RightID) Then
                                        llNewLocation.Add(llRight.RightID)
                                    End If
                                Next
                            End With

                            ' Dropping the id lets a later case search list the item again even
                            ' though its row moves to the group grid.
                            _globalStorageItemIDS.Remove(storagedetailitem.StorageItemID)

                            Dim lGroupRow As Row = Me.fgGroup.Rows.Add
                            'reload information
                            For lnColIndex As Integer = 0 To Me.fgGroup.Cols.Count - 1
                                ' Copies the cells column by column up to fgGroup's column count;
                                ' RefreshRowGroup then writes columns 0 to 4 from the item itself.
                                lGroupRow.Item(lnColIndex) = lRow.Item(lnColIndex)
                            Next
                            lGroupRow.UserData = lRow.UserData

                            RefreshRowGroup(lGroupRow.Index)
                            Me.fgItems.Rows.Remove(lRow.Index)
                        End If
                    End If
                Next

                'add the members' special checkout rights to the group
                For Each llRightID As Integer In llNewLocation
                    Dim llRight As cStorageSpecialCheckoutRight
                    llRight = litem.SpecialCheckoutRights.CreateNew
                    llRight.StorageType = 3
                    llRight.StorageID = litem.StorageItemID
                    llRight.RightID = llRightID
                Next

                ' The rights are only created inside the loop and are stored by this single save.
                litem.SpecialCheckoutRights.Save()


                storagedetailitem = Nothing
                lRow = Me.fgItems.Rows.Add
                lRow.UserData = litem
                RefreshRow(lRow.Index)
                ' The selection is cleared and the row set to -1 first, so setting the new index
                ' always raises AfterRowColChange and shows the group.
                Me.fgItems.Selection.Clear(ClearFlags.All)
                Me.fgItems.Row = -1
                Me.fgItems.Row = lRow.Index

                litem = Nothing

                lRow = Nothing
            End If

        End Using


    End Sub

    ''' <summary>
    ''' Checks in Storage Item
    ''' </summary>
    ''' <param name="pDestroyGroup">If True, the group item (group description) will be deleted.</param>
    ''' <remarks></remarks>
    Private Sub CheckInItems(Optional ByVal pDestroyGroup As Boolean = True)
        ' One database timestamp is used for every row, and the current user is recorded as the
        ' person checking in. A group row is removed from the grid only when pDestroyGroup is
        ' True; with False, as in Transfer, the group stays for CheckOutItems.
        Dim ld As DateTime = CourtGlobal.Database.GetCurrentDateTime()
        Dim llPersonID As Integer = CourtGlobal.CurrentUser.PartyID
        Dim laDeleteRows As New List(Of Integer)
        Dim leItem As cStorageItem = Nothing
        For Each lRow As Row In Me.fgItems.Rows
            If lRow.Selected Then
                leItem = TryCast(lRow.UserData, cStorageItem)
                If leItem IsNot Nothing Then
                    If leItem.eGroupType = enumGroupType.Group Then
                        If pDestroyGroup Then
                            laDeleteRows.Add(lRow.Index)
                        End If
                    End If
                    leItem.Checkin(String.Empty, llPersonID, ld, txtComment.Text, pDestroyGroup)
                    RefreshRow(lRow.Index)
                    ' The detail view is reset to Nothing and rebound so it shows the new state,
                    ' unless the check-in reports the item as deleted.
                    If Me.DetailControl.DisplayObject Is leItem AndAlso Not leItem.IsDeleted Then
                        Me.DetailControl.DisplayObject = Nothing
                        Me.DetailControl.DisplayObject = leItem
                    End If

                    ' Checked-in items leave the user's checkout lists, so the reload below no
                    ' longer shows them.
                    If Me.DisplayMode = enumDisplayMode.MyCheckOuts Then
                        If Me.MyEvidenceStorageItemIDs.Contains(leItem.StorageItemID) Then
                            Me.MyEvidenceStorageItemIDs.Remove(leItem.StorageItemID)
                        End If
                        If Me.MyCaseFileStorageItemIDs.Contains(leItem.StorageItemID) Then
                            Me.MyCaseFileStorageItemIDs.Remove(leItem.StorageItemID)
                        End If
                    End If

                End If
            End If
        Next


        If laDeleteRows.Count > 0 Then
            ' Rows are removed from the highest index down, so the stored indexes of the remaining
            ' rows stay valid.
            For lnIndex As Integer = laDeleteRows.Count - 1 To 0 Step -1
                Me.fgItems.Rows.Remove(laDeleteRows(lnIndex))
            Next
        End If

        Me.txtComment.Text = String.Empty


        ' The reload is left out during Transfer because CheckOutItems reloads after it.
        If Me.DisplayMode = enumDisplayMode.MyCheckOuts AndAlso ActionMode <> enumActionMode.Transfer Then
            Me.LoadMyCheckouts()
        End If
    End Sub

    Private Sub CheckOutItems()
        ' Needs the checkout right even when called for a Transfer, which ValidateProcess checked
        ' only against the transfer right.
        If Not CourtGlobal.CurrentUser.Rights.CanAccess(Me.StorageItemType.CheckoutRightName) Then
            MessageBox.Show("You may not check out this item(s)", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ld As DateTime = CourtGlobal.Database.GetCurrentDateTime()
        Dim llPersonID As Integer = 0
        ' The person id stays 0 when the type needs no party; the location is passed as the
        ' display text of the chosen combo item.
        If Me.StorageItemType.RequirePartyToCheckOut Then
            llPersonID = FENRIZALib.Conversion.CIntFromObj(DirectCast(Me.cboPerson.SelectedItem, cComboItem).Value)
        End If
        Dim llLocationID As String = DirectCast(Me.cboLocation.SelectedItem, cComboItem).Display
        Dim lsComment As String = Me.txtComment.Text.Trim
        Dim lsErrorMessages As New StringBuilder
        Dim leItem As cStorageItem = Nothing
        For Each lRow As Row In Me.fgItems.Rows
            If lRow.Selected Then
                leItem = TryCast(lRow.UserData, cStorageItem)
                If leItem IsNot Nothing Then
                    ' Each item is checked separately, failures are collected, and the row and the
                    ' detail view are refreshed whether or not the checkout worked.
                    If Not leItem.CanBeCheckedOutByUser Then
                        lsErrorMessages.AppendFormat("Could not check out item {0} (insufficient rights).{1}", leItem.Description, ControlChars.Lf)
                    ElseIf Not leItem.Checkout(String.Empty, llLocationID, llPersonID, ld, lsComment) Then
                        lsErrorMessages.AppendFormat("Could not check out item {0}.{1}", leItem.Description, ControlChars.Lf)
                    End If
                    RefreshRow(lRow.Index)
                    If Me.DetailControl.DisplayObject Is leItem Then
                        Me.DetailControl.DisplayObject = Nothing
                        Me.DetailControl.DisplayObject = leItem
                    End If

                    ' In MyCheckOuts mode, when the chosen person is the current user, the item's
                    ' id joins the list for its application key so the reload below keeps it.
                    If Me.DisplayMode = enumDisplayMode.MyCheckOuts AndAlso Me.cboPerson.SelectedItem IsNot Nothing AndAlso FENRIZALib.Conversion.CIntFromObj(DirectCast(Me.cboPerson.SelectedItem, cComboItem).Value) = CourtGlobal.Database.CurrentUser.PartyID Then

                        Select Case leItem.StorageItemType.ApplicationKey
                            Case "EVIDENCE"
                                If Not Me.MyEvidenceStorageItemIDs.Contains(leItem.StorageItemID) Then
                                    Me.MyEvidenceStorageItemIDs.Add(leItem.StorageItemID)
                                End If

                            Case "CASEFILE"
                                If Not Me.MyCaseFileStorageItemIDs.Contains(leItem.StorageItemID) Then
                                    Me.MyCaseFileStorageItemIDs.Add(leItem.StorageItemID)
                                End If

                        End Select

                    End If
                End If
            End If
        Next

        If DisplayMode = enumDisplayMode.MyCheckOuts Then
            Me.LoadMyCheckouts()
        End If

        If lsErrorMessages.Length > 0 Then
            lsErrorMessages.Insert(0, "Some item(s) could not be checked out." & ControlChars.Lf)
            MessageBox.Show(lsErrorMessages.ToString, "Failed Checkout(s)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.txtComment.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Applies the chosen container and its "~~"-joined path to every selected row that is not a
    ''' group, then refreshes the row and the detail view.
    ''' </summary>
    Private Sub SetHomeLocations()
        Dim leItem As cStorageItem = Nothing
        For Each lRow As Row In Me.fgItems.Rows
            If lRow.Selected Then
                leItem = TryCast(lRow.UserData, cStorageItem)
                If leItem IsNot Nothing AndAlso leItem.eGroupType <> enumGroupType.Group Then
                    leItem.SetHomeLocation(_selectedStorageContainerID, _selectedStoragePath)
                    RefreshRow(lRow.Index)
                    If Me.DetailControl.DisplayObject Is leItem Then
                        Me.DetailControl.DisplayObject = Nothing
                        Me.DetailControl.DisplayObject = leItem
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The requester is always the current user. The destination person and location are filled
    ''' only when the type requires them, otherwise they stay 0 and empty, and the location is the
    ''' selected combo item turned into a string. Requests share one database timestamp, priority
    ''' and comment.
    ''' </summary>
    Private Sub RequestItems()
        Dim ld As DateTime = CourtGlobal.Database.GetCurrentDateTime()
        Dim llPersonID As Integer = CourtGlobal.Database.CurrentUser.PartyID
        Dim llDestinationPersonID As Integer
        If Me.StorageItemType.RequirePartyToCheckOut Then
            llDestinationPersonID = FENRIZALib.Conversion.CIntFromObj(Me.cboPersonRequest.SelectedValue)
        End If
        Dim llDestinationLocationID As String = String.Empty
        If Me.StorageItemType.RequireToLocationToCheckOut Then
            llDestinationLocationID = FENRIZALib.Conversion.StringFromObject(Me.cboLocationRequest.SelectedItem)
        End If
        Dim liPriority As Int16 = FENRIZALib.Conversion.CInt16FromObj(Me.cboPriority.SelectedValue)
        Dim lsComment As String = Me.txtRequestComment.Text.Trim

        Dim leItem As cStorageItem = Nothing

        For Each lRow As Row In Me.fgItems.Rows
            If lRow.Selected Then
                leItem = TryCast(lRow.UserData, cStorageItem)
                If leItem IsNot Nothing Then
                    ' A group member stops the whole loop; requests made for earlier rows in the
                    ' pass remain.
                    If leItem.eGroupType = enumGroupType.GroupMember Then
                        MessageBox.Show("You cannot request an item inside a group.", "Invalid Request", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    leItem.MakeRequest(ld, llPersonID, llDestinationPersonID, llDestinationLocationID, liPriority, lsComment, True)
                End If
            End If
        Next
    End Sub

#End Region

#Region "Page Element Event Handlers"
    Private Sub radbutton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radCheckOUT.CheckedChanged, radCheckIN.CheckedChanged, radTransfer.CheckedChanged, radSetHome.CheckedChanged, radRequest.CheckedChanged, radGroup.CheckedChanged
        Dim lRB As RadioButton = TryCast(sender, RadioButton)
        ' Switching buttons raises the event for the one being cleared as well; only the newly
        ' checked button changes the action.
        If lRB IsNot Nothing AndAlso lRB.Checked Then
            Me.ActionMode = CType([Enum].Parse(GetType(enumActionMode), lRB.Tag.ToString), enumActionMode)
        End If
    End Sub

    Private Sub btnHomeLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeLoc.Click
        Using lfrm As New frmSelectContainer
            If lfrm.ShowDialog() = DialogResult.OK Then
                _selectedStorageContainerID = lfrm.SelectedContainer.StorageContainerID
                ' Example: HomePath "A / B" and Description "C" give "A / B / C", stored as
                ' "A~~B~~C", while the label shows "C -- A / B".
                _selectedStoragePath = String.Format("{0} / {1}", lfrm.SelectedContainer.HomePath, lfrm.SelectedContainer.Description).Replace(" / ", "~~")

                Me.lblHomeLoc.Text = String.Format("{0} -- {1}", lfrm.SelectedContainer.Description, lfrm.SelectedContainer.HomePath)

            End If
        End Using
    End Sub

#End Region

#Region "Handle Tool Menu"


    Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        'see if we can tick on the dynamic category
        If e.Tool.SharedProps.Category = "dynamic" Then
            GetSearchResultsFromDynamicQuery(FENRIZALib.Conversion.CIntFromObj(e.Tool.SharedProps.RootTool.Tag))
            Exit Sub
        End If
        'Call proper procedure for tool

        Select Case e.Tool.Key

            Case "SearchByCase"

                SearchByCase()

            Case "SearchByGroup"

                SearchGroups()

            Case "SearchByCourtDocket"

                SearchByCourtDocket()

            Case "SearchByCourtType"

                SearchByCourtType()

            Case "PrintGrid"

                Me.PrintfgItems()

        End Select

    End Sub

    Private Sub SearchByCourtType()

        ' The query is looked up again on each click; its @COURTTYPEPHRASE is filled before the
        ' search screen runs it.
        Dim StorageItemTypeSearchQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("ItemManagementSearchByCourtType", "TrackingManagement")
        Dim loCol As IEnumerable(Of StorageItemCourtTypeSearchResult) = Nothing

        If StorageItemTypeSearchQuery IsNot Nothing Then 'as long as this is true we know that the screen exists
            'open search screen, results will be loaded into the grid
            If StorageItemType IsNot Nothing AndAlso StorageItemType.CheckCourtTypeAccess Then

                Dim courtTypeIDPhrase As New StringBuilder
                ' The list starts with "0" so the IN clause stays valid when the user holds no
                ' court type right; for example, rights to types 2 and 5 give "IN (0,2,5)".
                courtTypeIDPhrase.Append("0")
                For Each CT As cCourtType In CourtGlobal.Globals.CourtTypes
                    If CourtGlobal.Database.CurrentUser.Rights.CanAccess(CT.GetRightName) Then
                        courtTypeIDPhrase.Append("," & CT.CourtTypeID.ToString)
                    End If
                Next
                StorageItemTypeSearchQuery.AddTextReplacement(New cQueryReplace("@COURTTYPEPHRASE", String.Format("AND c.CourtTypeID IN ({0}) ", courtTypeIDPhrase.ToString), False))
                courtTypeIDPhrase = Nothing

            Else
                StorageItemTypeSearchQuery.AddTextReplacement(New cQueryReplace("@COURTTYPEPHRASE", String.Empty, True))
            End If

            Using lSearchScreen As New frmSearch(StorageItemTypeSearchQuery, False)
                If lSearchScreen.ShowDialog() = DialogResult.OK Then
                    Try
                        ' The search screen's final query text yields case numbers, court types
                        ' and item ids, and any error is reported instead of raised.
                        loCol = cStorageItem.GetCaseNumbersFromStorageItemQuery(lSearchScreen.QueryText)
                        LoadGridFromSearchResult(loCol)
                    Catch ex As Exception
                        CourtGlobal.ShowError(ex, "Failed to load Case Numbers from Query ItemManagementSearchByCourtType")
                    End Try

                End If

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Opens the case search with multiple selection; cases opened from inside the dialog are added
    ''' at once through its OpenCases event. On OK the chosen case ids become case numbers that pass
    ''' through SearchForItems, as a case-number search when that box is visible and as a label
    ''' search otherwise.
    ''' </summary>
    Private Sub SearchByCase()

        'Open special Lookup screen for cases

        Using f As New frmSearchCase(Nothing)
            f.SearchMode = frmSearchCase.eSearchMode.Standard
            f.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended

            AddHandler f.OpenCases, AddressOf AddStorageItemsFromCases

            If f.ShowDialog = DialogResult.OK Then

                Dim strCaseNumber As String = String.Empty
                Dim tmpCaseNumberList As New List(Of String)

                'Replace all selected caseIDs with CaseNumbers
                For Each CaseID As Integer In f.SelectedCases
                    strCaseNumber = cCase.CaseNumberFromCaseID(CaseID)
                    If strCaseNumber.Length > 0 Then
                        tmpCaseNumberList.Add(strCaseNumber)
                    End If
                Next
                ' Put the case numbers in the case number textbox separated by commas
                ' so the SearchForItems method will take over and handle it correctly

                Me.txtCaseNumberInput.Text = String.Join(",", tmpCaseNumberList.ToArray())
                SearchForItems(If(Me.txtCaseNumberInput.Visible, SearchType.CaseNumber, SearchType.EvidenceLabel))
            End If
            ' A case the dialog opened is closed afterwards, and the handler is detached before
            ' the dialog is disposed.
            If f.CaseFile IsNot Nothing Then
                CourtGlobal.Globals.CloseGlobalCase(f.CaseFile, False)
            End If
            RemoveHandler f.OpenCases, AddressOf AddStorageItemsFromCases
        End Using
    End Sub

    Private Sub PrintfgItems()
        CourtGlobal.PrintFlexGrid(Me.fgItems, "Storage Items", False, True)
    End Sub


    ''' <summary>
    ''' Copies the dialog's collection into a list for the main overload.
    ''' </summary>
    Private Sub AddStorageItemsFromCases(col As System.Collections.ObjectModel.Collection(Of Integer))
        Dim CaseIDList As New List(Of Integer)
        For Each item In col
            CaseIDList.Add(item)
        Next

        AddStorageItemsFromCases(CaseIDList)

    End Sub

    ''' <summary>
    ''' Builds the placeholder text for a search query and loads the resulting items. Case ids are
    ''' de-duplicated and skipped when already loaded, for example {7,7,0,12} with 12 loaded gives
    ''' "7". Event ids are de-duplicated, and case numbers have each single quote doubled.
    ''' </summary>
    Private Sub AddStorageItemsFromCases(Optional ByVal plistCaseIDs As List(Of Integer) = Nothing, Optional ByVal plistEventIDs As List(Of Integer) = Nothing, Optional ByVal courtType As String = "", Optional ByVal plistCaseNumbers As List(Of String) = Nothing)
        'Create query text
        Dim sbCaseIDs As New StringBuilder
        If plistCaseIDs IsNot Nothing Then
            Dim listCaseIDsInSB As New List(Of Integer)
            For Each itm In plistCaseIDs
                If itm > 0 AndAlso Not listCaseIDsInSB.Contains(itm) AndAlso Not _globalCaseIDs.Contains(itm) Then 'don't add it if the case is already there!!!
                    sbCaseIDs.AppendFormat("{0}{1}", If(sbCaseIDs.Length > 0, ",", "").ToString, itm)
                    listCaseIDsInSB.Add(itm)
                End If
            Next
            listCaseIDsInSB = Nothing
            ' When every given case id is already loaded there is nothing to add; an empty list
            ' still goes on, so event or case-number searches run.
            If sbCaseIDs.Length = 0 AndAlso plistCaseIDs.Count > 0 Then Return
        End If

        Dim sbEventIDs As New StringBuilder
        If plistEventIDs IsNot Nothing Then
            Dim listEventIDsInSb As New List(Of Integer)
            For Each itm In plistEventIDs
                If itm > 0 AndAlso Not listEventIDsInSb.Contains(itm) Then
                    sbEventIDs.AppendFormat("{0}{1}", If(sbEventIDs.Length > 0, ",", "").ToString, itm)
                    listEventIDsInSb.Add(itm)
                End If
            Next
            listEventIDsInSb = Nothing
        End If

        Dim sbCaseNumbers As New StringBuilder
        If plistCaseNumbers IsNot Nothing Then
            For Each itm In plistCaseNumbers
                sbCaseNumbers.AppendFormat("{0}{1}", If(sbCaseNumbers.Length > 0, ",", "").ToString, If(itm Is Nothing, itm, itm.Replace("'", "''")))
            Next
        End If

        Dim CaseNumberSearchQueryKey As String = "ItemManagement_Search"
        'If the list CaseNumbers is present then we will build a new query at run time in order to use the caseable queryengine functionality
        'to provide a list of storageitems based on the casenumbers provided
        If sbCaseNumbers.Length > 0 Then
            ' Case numbers switch the search to the type's swipe query, so SearchForItems' swipe
            ' path and this method use the same query.
            CaseNumberSearchQueryKey = StorageItemType.SwipeQueryKey
        End If

        Dim CaseNumberSearchQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType(CaseNumberSearchQueryKey, "TrackingManagement")
        Dim loCol As IEnumerable(Of StorageItemCourtTypeSearchResult) = Nothing

        If CaseNumberSearchQuery IsNot Nothing Then

            ' The query object is shared through the globals, so replacements from an earlier
            ' search are removed before new ones are added.
            CaseNumberSearchQuery.ClearQueryReplaces()

            'case id phrase
            If sbCaseIDs.Length > 0 Then
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@CASEIDPHRASE", String.Format("AND c.CaseID IN ({0}) ", sbCaseIDs.ToString), False))
            Else
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@CASEIDPHRASE", String.Empty, True))
            End If

            'event id phrase
            If sbEventIDs.Length > 0 Then
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@EVENTJOIN", "INNER JOIN tblCaseEvent ce WITH (NOLOCK) ON c.CaseID = ce.CaseID", False))
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@EVENTIDPHRASE", String.Format("AND ce.EventID IN ({0}) ", sbEventIDs.ToString), False))
            Else
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@EVENTJOIN", String.Empty, True))
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@EVENTIDPHRASE", String.Empty, True))
            End If

            'court type phrase
            If courtType.Length > 0 Then
                Dim lsCourtType As String = courtType.Replace("'", "''")
                ' When the court type is 'ALL', the CASE makes the column equal to itself, so
                ' every court type matches.
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@COURTTYPESEARCHYPHRASE", String.Format("AND ct.CourtType = (CASE WHEN '{0}' = 'ALL' THEN ct.CourtType ELSE '{1}' END)", lsCourtType, lsCourtType), False))
            Else
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@COURTTYPESEARCHYPHRASE", String.Empty, True))
            End If

            'added court type condition
            If StorageItemType IsNot Nothing AndAlso StorageItemType.CheckCourtTypeAccess Then

                Dim courtTypeIDPhrase As New StringBuilder
                courtTypeIDPhrase.Append("0")
                For Each CT As cCourtType In CourtGlobal.Globals.CourtTypes
                    If CourtGlobal.Database.CurrentUser.Rights.CanAccess(CT.GetRightName) Then
                        courtTypeIDPhrase.Append("," & CT.CourtTypeID.ToString)
                    End If
                Next
                ' Same leading-"0" list as in SearchByCourtType, limiting results to court types
                ' the user may access.
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@COURTTYPEPHRASE", String.Format("AND c.CourtTypeID IN ({0}) ", courtTypeIDPhrase.ToString), False))
                courtTypeIDPhrase = Nothing
            Else
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@COURTTYPEPHRASE", String.Empty, True))
            End If

            'case number search text
            'Front end should have permitted the list of case numbers to be passed only if the queryengine will be used to search for the items
            If sbCaseNumbers.Length > 0 Then
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@CASENUMBERPHRASE", sbCaseNumbers.ToString(), False))
            Else
                CaseNumberSearchQuery.AddTextReplacement(New cQueryReplace("@CASENUMBERPHRASE", String.Empty, True))
            End If

            loCol = cStorageItem.GetCaseNumbersFromStorageItemQuery(CaseNumberSearchQuery.QueryText)
            LoadGridFromSearchResult(loCol)
            loCol = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Handler for the case dialog's OpenCases event; it passes the event's case ids to the
    ''' Collection overload.
    ''' </summary>
    Private Sub AddStorageItemsFromCases(sender As Object, e As CaseSearchEventArgs)

        AddStorageItemsFromCases(e.CaseIDs)

    End Sub

    ''' <summary>
    ''' Opens the next-event dialog starting at the database's current time; the chosen event ids
    ''' are de-duplicated and their cases' items loaded through the event-id phrase. The text of the
    ''' last positive event in the selection becomes the default group name.
    ''' </summary>
    Public Sub SearchByCourtDocket()
        Dim leItem As New cEvent(CourtGlobal.Database, CourtGlobal.Globals)
        leItem.StartDateTime = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime

        Using lfrm As New frmNextEvent2(leItem)
            If lfrm.ShowDialog() = DialogResult.OK Then


                Dim sbEventIDs As New StringBuilder
                Dim listEvents As List(Of Integer) = New List(Of Integer)

                For Each itm In lfrm.SelectedEvents
                    If itm.EventID > 0 Then
                        LastCourtDocketDescription = itm.ToString
                        If Not listEvents.Contains(itm.EventID) Then
                            listEvents.Add(itm.EventID)
                        End If
                    End If
                Next
                AddStorageItemsFromCases(, listEvents)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Loads the chosen group as its own row unless a row already holds that id, then makes it
    ''' current; setting the row to -1 first forces AfterRowColChange to fire.
    ''' </summary>
    Public Sub SearchGroups()
        Dim lGroupID As Integer = 0
        Using lfrm As New frmSearchGroup
            If lfrm.ShowDialog = DialogResult.OK Then
                lGroupID = lfrm.SelectedGroupID
            End If
        End Using
        If lGroupID > 0 AndAlso Not FGContainsID(lGroupID) Then
            Dim litem As New cStorageItem(CourtGlobal.Database, CourtGlobal.Globals)
            litem.Load(lGroupID)
            Dim lRow As Row = Me.fgItems.Rows.Add
            lRow.UserData = litem
            RefreshRow(lRow.Index)
            Me.fgItems.Row = -1
            Me.fgItems.Row = lRow.Index
        End If
    End Sub
    ''' <summary>
    ''' Scans every grid row, header rows included, for an item with the given id and stops at the
    ''' first match.
    ''' </summary>
    Private Function FGContainsID(ByVal pstorageItemID As Integer) As Boolean
        Dim lfound As Boolean = False
        Dim litem As cStorageItem = Nothing
        For Each row As Row In Me.fgItems.Rows
            litem = TryCast(row.UserData, cStorageItem)
            If litem IsNot Nothing AndAlso litem.StorageItemId = pstorageItemID Then
                lfound = True
                Exit For
            End If
        Next
        Return lfound
    End Function

#End Region

    'shows the search sql for the entered case numbers

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.DoubleClick
        ' Double-clicking the label shows the search SQL built from the case-number box, and
        ' answering Yes copies that SQL to the clipboard.
        If MessageBox.Show(Me.StorageItemType.GetSearchSQL("tblStorageItem", Me.txtCaseNumberInput.Text, False, False), Me.txtCaseNumberInput.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Clipboard.SetText(Me.StorageItemType.GetSearchSQL("tblStorageItem", Me.txtCaseNumberInput.Text, False, False))
        End If
    End Sub

    ''' <summary>
    ''' Adds a "dynamic" button to the Search popup for each query whose ProgramControl is
    ''' "ItemCheckout", storing its QueryID in Tag. A query is skipped when a tool with its key
    ''' already exists, or when the user has its access right entry and that entry denies access; a
    ''' right name the user does not have at all does not block it.
    ''' </summary>
    Private Sub PopulatePopupMenu()

        Dim popupMenuCaption As String = "Search"
        Dim p As PopupMenuTool = TryCast(Me.utmMain.Tools(popupMenuCaption), PopupMenuTool)
        Dim b As ButtonTool = Nothing
        Dim canCreateAtLeastOne As Boolean = False
        For Each leQuery As cQuery In (From x As cQuery In CourtGlobal.Globals.Queries Where x.ProgramControl = "ItemCheckout").ToList
            ' The flag is reset to True for each query, so it decides only whether the current
            ' query gets a button.
            canCreateAtLeastOne = True
            If Not Me.utmMain.Tools.Exists(leQuery.QueryKey) Then
                If CourtGlobal.DataLayer.CurrentUser.Rights.Exists(leQuery.AccessRightName) Then
                    ' The right is looked up by its lower-case name after Exists matched the name
                    ' as given.
                    If Not CourtGlobal.DataLayer.CurrentUser.Rights(leQuery.AccessRightName.ToLower).CanAccess Then
                        canCreateAtLeastOne = False
                    End If
                End If
            Else
                canCreateAtLeastOne = False
            End If
            If canCreateAtLeastOne Then
                b = New ButtonTool(leQuery.QueryKey)
                With b
                    .SharedProps.Caption = leQuery.Description
                    .Tag = leQuery.QueryID
                    .SharedProps.DisplayStyle = ToolDisplayStyle.TextOnlyAlways
                    .SharedProps.Category = "dynamic"
                End With
                If Not Me.utmMain.Tools.Exists(b.Key) Then
                    Me.utmMain.Tools.Add(b)
                    'add button to popup menu
                    p.Tools.AddTool(b.Key)
                End If
            End If
        Next

    End Sub

End Class
