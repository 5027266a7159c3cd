''' <summary>
''' A form that hosts four tabbed user controls for storage, item checkout, retention and requests,
''' each built only when its tab is first selected. The display mode passed to the constructor sets
''' the caption. That mode and the current user's rights decide which tabs are visible once the form
''' is shown. Selecting a tab goes through a lazy property that creates, docks and loads the
''' matching control. On close, the checkout and storage controls are cleared if they were ever
''' created.
''' </summary>
Public Class frmTrackingManagement
    ''' <summary>
    ''' The field is set directly rather than through DisplayMode, so tab visibility is not computed
    ''' here. The Shown handler applies it later.
    ''' </summary>
    Public Sub New(ByVal pviewMode As enumDisplayMode)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _displayMode = pviewMode
        SetFormText()
    End Sub

    Public Enum enumDisplayMode
        Management
        MyCheckouts
    End Enum


    Private WithEvents _ucStorage As ucStorageMaintenance = Nothing
    Private WithEvents _ucCheckOut As ucCheckOutItem = Nothing
    Private WithEvents _ucRetention As ucRetention = Nothing
    Private WithEvents _ucRequestManagement As ucRequestManagement = Nothing

    Public Property DisplayMode() As enumDisplayMode
        Get
            Return _displayMode
        End Get
        Set(ByVal Value As enumDisplayMode)
            ' Changing the mode reapplies tab visibility and reselects the first visible tab. It
            ' does not update the caption, and it does not reach a checkout control that already
            ' exists.
            _displayMode = Value
            SetVisibilityOfTabs()
        End Set
    End Property
    Private _displayMode As enumDisplayMode = enumDisplayMode.Management

    ''' <summary>
    ''' The first access creates the control, fills its tab page with it and loads its persisted
    ''' data. Every later access returns that same instance, so the load happens once per form.
    ''' </summary>
    Private ReadOnly Property StorageControl() As ucStorageMaintenance
        Get
            If _ucStorage Is Nothing Then
                _ucStorage = New ucStorageMaintenance
                _ucStorage.Dock = DockStyle.Fill
                tpcStorage.Controls.Add(_ucStorage)
                _ucStorage.BringToFront()

                PersistLoadControlData(_ucStorage, String.Empty)
            End If

            Return _ucStorage
        End Get
    End Property

    Private ReadOnly Property CheckOutControl() As ucCheckOutItem
        Get
            If _ucCheckOut Is Nothing Then
                ' The checkout control gets the display mode only at creation.
                _ucCheckOut = New ucCheckOutItem(DirectCast(Me.DisplayMode, ucCheckOutItem.enumDisplayMode))
                _ucCheckOut.Dock = DockStyle.Fill
                tpcItemCheckout.Controls.Add(_ucCheckOut)
                _ucCheckOut.BringToFront()

                PersistLoadControlData(_ucCheckOut, String.Empty)
            End If

            Return _ucCheckOut
        End Get
    End Property

    Private ReadOnly Property RetentionControl() As ucRetention
        Get
            If _ucRetention Is Nothing Then
                _ucRetention = New ucRetention
                _ucRetention.Dock = DockStyle.Fill
                tpcRetention.Controls.Add(_ucRetention)
                _ucRetention.BringToFront()

                PersistLoadControlData(_ucRetention, String.Empty)
            End If

            Return _ucRetention
        End Get
    End Property

    Private ReadOnly Property RequestManagementControl() As ucRequestManagement
        Get
            If _ucRequestManagement Is Nothing Then
                _ucRequestManagement = New ucRequestManagement
                _ucRequestManagement.Dock = DockStyle.Fill
                tpcRequests.Controls.Add(_ucRequestManagement)
                _ucRequestManagement.BringToFront()

                PersistLoadControlData(_ucRequestManagement, String.Empty)
            End If

            Return _ucRequestManagement
        End Get
    End Property



    ''' <summary>
    ''' The tab icon is set only when the form is an MDI child of frmMain and its tab has no image
    ''' yet, so repeated activations leave it unchanged.
    ''' </summary>
    Private Sub frmTrackingManagement_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If (Me.MdiParent IsNot Nothing) AndAlso TypeOf Me.MdiParent Is frmMain Then
            Dim tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = DirectCast(Me.MdiParent, frmMain).utMDI.TabFromForm(Me)
            If tab IsNot Nothing Then
                If tab.Settings.TabAppearance.Image Is Nothing Then
                    tab.Settings.TabAppearance.Image = My.Resources.Accounting_Records_24
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' These checks are needed because a control that was never created is still Nothing. The
    ''' retention and request controls are not cleared here.
    ''' </summary>
    Private Sub frmTrackingManagement_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If _ucCheckOut IsNot Nothing Then
            _ucCheckOut.ClearControl()
        End If

        If _ucStorage IsNot Nothing Then
            _ucStorage.ClearControl()
        End If
    End Sub

    ''' <summary>
    ''' Enter is forwarded only once the checkout tab has been visited and its control exists; other
    ''' keys are ignored.
    ''' </summary>
    Private Sub frmTrackingManagement_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If _ucCheckOut IsNot Nothing Then
                    _ucCheckOut.HandleKeyDown(sender, e)
                End If
        End Select
    End Sub

    Private Sub frmTrackingManagement_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        SetVisibilityOfTabs()
    End Sub

    
    Private Sub SetVisibilityOfTabs()
        ' ItemCheckout is the only tab that stays visible in MyCheckouts mode. For example, a user
        ' with only CaseFileAccess in that mode sees just that tab.
        utcTrack.Tabs("Storage").Visible = (CurrentUser.Rights.CanAccess("StorageMaintenance") AndAlso Me.DisplayMode = enumDisplayMode.Management)
        utcTrack.Tabs("ItemCheckout").Visible = (CurrentUser.Rights.CanAccess("CaseFileAccess") OrElse CurrentUser.Rights.CanAccess("EvidenceAccess"))
        utcTrack.Tabs("Retention").Visible = (CurrentUser.Rights.CanAccess("RetentionManagement") AndAlso Me.DisplayMode = enumDisplayMode.Management)
        utcTrack.Tabs("Requests").Visible = (CurrentUser.Rights.CanAccess("RequestManagement") AndAlso Me.DisplayMode = enumDisplayMode.Management)

        Dim vs As Infragistics.Win.UltraWinTabControl.UltraTab = Nothing
        ' Clearing the selection first means that selecting the first visible tab raises
        ' SelectedTabChanged, which creates that tab's control. If no tab is visible, the
        ' selection stays Nothing.
        utcTrack.SelectedTab = vs
        For iTab As Integer = 0 To utcTrack.Tabs.Count - 1
            vs = utcTrack.Tabs(iTab)

            If vs.Visible Then
                utcTrack.SelectedTab = vs
                Return
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reading the property is what creates the control on a tab's first visit. BringToFront then
    ''' keeps it on top of its page.
    ''' </summary>
    Private Sub utcTrack_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles utcTrack.SelectedTabChanged
        If e.Tab IsNot Nothing Then

            Select Case e.Tab.Key
                Case "Storage"
                    StorageControl.BringToFront()
                Case "ItemCheckout"
                    CheckOutControl.BringToFront()
                Case "Retention"
                    RetentionControl.BringToFront()
                Case "Requests"
                    RequestManagementControl.BringToFront()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This is called only from the constructor. A mode outside both cases leaves the designer's
    ''' caption unchanged.
    ''' </summary>
    Private Sub SetFormText()

        Select Case DisplayMode
            Case enumDisplayMode.Management
                Me.Text = "Evidence/Casefile Tracking Management"
            Case enumDisplayMode.MyCheckouts
                Me.Text = "My Checkouts"
        End Select

    End Sub


End Class
