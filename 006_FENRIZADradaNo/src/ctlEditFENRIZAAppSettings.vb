''' <summary>
''' Edits a collection of application settings: a list box shows each setting's friendly name, and
''' selecting one loads it into the edit fields, whose change handlers write straight back to that
''' setting object. Display must be called first to supply the collection; it fills the list and
''' shows the first entry. Each setting is either a database entry, whose connection string comes
''' from the embedded database editor, or a remoting entry holding a URL. The radio buttons switch
''' between these kinds and swap which group box is visible. _ActiveFENRIZASetting is the shared
''' target of every edit, and _loadingData stops the encrypted check box from writing back while a
''' selection loads.
''' </summary>
<System.ComponentModel.Description("Editor For FENRIZA App Settings (XML Configurator)"), System.Drawing.ToolboxBitmap(GetType(ctlEditFENRIZAAppSettings), "TableColumnConfiguration.bmp")> _
Public Class ctlEditFENRIZAAppSettings

    ''' <summary>
    ''' Collection being edited; PopulateListBox adds names in collection order, so a list index
    ''' equals the collection index, which delete, reorder and rename rely on.
    ''' </summary>
    Private _FENRIZAAppsettingsClass As FENRIZALib.FENRIZAAppSettings = Nothing
    ''' <summary>
    ''' Setting currently shown, or Nothing when the collection is empty.
    ''' </summary>
    Private _ActiveFENRIZASetting As FENRIZALib.FENRIZAAppSetting = Nothing
    ''' <summary>
    ''' Remote URL held aside while a setting is in database mode, so switching back to remoting
    ''' restores the last text in the URL box.
    ''' </summary>
    Private _sRemoteURL As String
    Public Property FenrizaAppSettingsClass() As FENRIZALib.FENRIZAAppSettings
        Get
            Return _FENRIZAAppsettingsClass
        End Get
        Set(value As FENRIZALib.FENRIZAAppSettings)
            _FENRIZAAppsettingsClass = value
        End Set
    End Property
    ''' <summary>
    ''' Database settings parsed from the active setting's string; kept so that toggling to remoting
    ''' and back re-attaches the same object to CtlDBSettings1.
    ''' </summary>
    Private _DBSettings As FENRIZALib.DatabaseSettings
    ''' <summary>
    ''' Starts True so the encrypted check box is ignored until a list selection has loaded; the
    ''' selection handler raises it while loading and lowers it afterwards.
    ''' </summary>
    Dim _loadingData As Boolean = True
    Public ReadOnly Property SelectedDatabase As FENRIZALib.DatabaseSettings
        Get
            Return CtlDBSettings1.DBSettings
        End Get
    End Property
    Sub Display(ByVal pFENRIZAAppsettings As FENRIZALib.FENRIZAAppSettings)
        Me.FenrizaAppSettingsClass = pFENRIZAAppsettings
        Me.CtlDBSettings1.LockDBType = True
        PopulateListBox()
        ShowFirstItem()


    End Sub
    ''' <summary>
    ''' Clearing the list leaves SelectedIndex at -1, so setting it to 0 raises
    ''' SelectedIndexChanged, which shows the item; the direct ShowSetting call then shows it again.
    ''' An empty collection shows the disabled "add a setting" state.
    ''' </summary>
    Private Sub ShowFirstItem()
        ' FenrizaAppSettingsClass must not be Nothing here; Display must have supplied a
        ' collection.
        If Me.FenrizaAppSettingsClass.Count > 0 Then
            lbSettingItems.SelectedIndex = 0
            ShowSetting(Me.FenrizaAppSettingsClass.Item(0))
        Else
            ShowSetting(Nothing)
        End If
    End Sub
    Private Sub PopulateListBox()
        ' Clearing sets SelectedIndex to -1 and raises SelectedIndexChanged, which its guard
        ' ignores.
        lbSettingItems.Items.Clear()
        For Each psetting As FENRIZALib.FENRIZAAppSetting In _FENRIZAAppsettingsClass
            lbSettingItems.Items.Add(psetting.FriendlyName)
        Next
    End Sub
    Private Sub ShowSetting(ByRef ppSetting As FENRIZALib.FENRIZAAppSetting)
        ' Assigned before any field is set, so the TextChanged and CheckedChanged handlers raised
        ' by the assignments below write into this setting, not the previous one.
        Me._ActiveFENRIZASetting = ppSetting

        If ppSetting Is Nothing Then
            Me.DatabaseSettingsVisible = True
            CtlDBSettings1.DBSettings = Nothing
            CtlDBSettings1.Refresh()
            grpSettings.Enabled = False
            ' With no active setting, the name TextChanged handler returns early, so this prompt
            ' is never stored.
            Me.txtName.Text = "(Please Add a Setting)"
            Me.txtSettingGroup.Text = ""
        Else
            Me.grpSettings.Enabled = True
            txtName.Text = ppSetting.FriendlyName
            radDirect.Checked = True
            radRemoting.Checked = False
            Me.txtSettingGroup.Text = ppSetting.SettingsGroup
            EncryptedCheckBox.Checked = ppSetting.Encrypted
            If ppSetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Database Then
                Me.DatabaseSettingsVisible = True
                ' The stored connection string is parsed into an object the embedded database
                ' editor can show and change.
                _DBSettings = New FENRIZALib.DatabaseSettings(ppSetting.UrlOrConnectionString)
                CtlDBSettings1.DBSettings = _DBSettings
                ' Cleared so that switching this database entry to remoting starts with an empty
                ' URL.
                _sRemoteURL = ""

            Else
                _DBSettings = Nothing
                radRemoting.Checked = True
                radDirect.Checked = False
                Me.DatabaseSettingsVisible = False
                _sRemoteURL = ppSetting.UrlOrConnectionString
                txtRemoteURL.Text = _sRemoteURL
            End If

        End If

    End Sub
    Private Property DatabaseSettingsVisible As Boolean
        Get
            Return Me.grpDBSettings.Visible
        End Get
        Set(value As Boolean)
            ' The database and remoting groups are always shown alternately: True shows the
            ' database group and hides the remoting one.
            Me.grpDBSettings.Visible = value
            Me.CtlDBSettings1.LockDBType = True 'not sure if this is necessary here
            Me.grpRemotingSettings.Visible = Not value
        End Set
    End Property

    Private Sub radDirect_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radDirect.CheckedChanged

        ' Both radio buttons raise CheckedChanged on every toggle; only the newly checked button's
        ' handler acts.
        If Not radDirect.Checked Then Return
        ' The URL text is saved before its group is hidden, so a later switch back to remoting can
        ' restore it.
        Me._sRemoteURL = txtRemoteURL.Text
        Me.DatabaseSettingsVisible = True
        CtlDBSettings1.DBSettings = _DBSettings
        Me._ActiveFENRIZASetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Database
    End Sub

    Private Sub radRemoting_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radRemoting.CheckedChanged
        If Not radRemoting.Checked Then Return
        Me.DatabaseSettingsVisible = False
        Me._ActiveFENRIZASetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Remoting
        ' The ItemType was set to Remoting just above, so the TextChanged raised here stores the
        ' URL; in the other order the text would not be stored.
        txtRemoteURL.Text = Me._sRemoteURL
        ' An unchanged text raises no TextChanged, so the URL shown is stored here too.
        Me._ActiveFENRIZASetting.UrlOrConnectionString = txtRemoteURL.Text
    End Sub

    Private Sub lbSettingItems_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbSettingItems.SelectedIndexChanged
        ' Clearing the list or removing an item sets SelectedIndex to -1, which must not be used
        ' to index the collection.
        If lbSettingItems.SelectedIndex < 0 Then Return
        _loadingData = True
        ShowSetting(_FENRIZAAppsettingsClass.Item(lbSettingItems.SelectedIndex))
        _loadingData = False
    End Sub

    Private Sub btnAddNew_Click(sender As System.Object, e As System.EventArgs) Handles btnAddNew.Click
        ' InputBox returns an empty string on Cancel, so Cancel and blank or all-space names add
        ' nothing.
        Dim sNew As String = InputBox("Input Name of New Item:")
        sNew = sNew.Trim
        If sNew <> "" Then
            Dim pFENRIZAAppSetting As New FENRIZALib.FENRIZAAppSetting
            pFENRIZAAppSetting.FriendlyName = sNew
            pFENRIZAAppSetting.SettingsGroup = "COUNTY"
            pFENRIZAAppSetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Database
            Me.FenrizaAppSettingsClass.Add(pFENRIZAAppSetting)
            PopulateListBox()
            ' Selecting the new last entry raises SelectedIndexChanged, which shows it for
            ' editing.
            lbSettingItems.SelectedIndex = lbSettingItems.Items.Count - 1
        End If

    End Sub

    Private Sub txtRemoteURL_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRemoteURL.TextChanged
        ' Database entries get their string from the embedded editor instead, so URL typing is
        ' ignored for them.
        If _ActiveFENRIZASetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Remoting Then
            _ActiveFENRIZASetting.UrlOrConnectionString = txtRemoteURL.Text
        End If
    End Sub

    Private Sub txtName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtName.TextChanged
        If _ActiveFENRIZASetting Is Nothing Then Return
        _ActiveFENRIZASetting.FriendlyName = txtName.Text
        ' Keeps the list entry in step with the name as it is typed.
        Me.lbSettingItems.Items(lbSettingItems.SelectedIndex) = txtName.Text
    End Sub
 
    Private Sub txtSettingGroup_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSettingGroup.TextChanged
        If _ActiveFENRIZASetting Is Nothing Then Return
        _ActiveFENRIZASetting.SettingsGroup = txtSettingGroup.Text
  
    End Sub

    Private Sub CtlDBSettings1_SettingsChanged(sender As Object, e As System.EventArgs) Handles CtlDBSettings1.SettingsChanged
        If _ActiveFENRIZASetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Database Then
            ' The whole connection string is rebuilt from the editor on each change it reports.
            _ActiveFENRIZASetting.UrlOrConnectionString = CtlDBSettings1.DBSettings.GetConnectionString(False)
        End If
    End Sub

    Private Sub EncryptedCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles EncryptedCheckBox.CheckedChanged
        ' Skipped while a selection loads, so setting the check box from the stored value does not
        ' write back.
        If Me._loadingData Then
            Return
        End If

        _ActiveFENRIZASetting.Encrypted = EncryptedCheckBox.Checked

        ' After the flag changes, the stored string is rewritten from whichever editor matches the
        ' item type.
        If _ActiveFENRIZASetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Database Then
            _ActiveFENRIZASetting.UrlOrConnectionString = CtlDBSettings1.DBSettings.GetConnectionString(False)
        ElseIf _ActiveFENRIZASetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Remoting Then

            _ActiveFENRIZASetting.UrlOrConnectionString = txtRemoteURL.Text
        End If
    End Sub

  
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        If _ActiveFENRIZASetting Is Nothing Then Return
        If MsgBox("Are you sure you wish to Delete " & _ActiveFENRIZASetting.FriendlyName, MsgBoxStyle.YesNo, "Delete Connection") = MsgBoxResult.Yes Then
            ' Removes by list index, which matches the collection index; the list is rebuilt and
            ' the first entry, or the empty state, is shown.
            Me.FenrizaAppSettingsClass.RemoveAt(lbSettingItems.SelectedIndex)
            PopulateListBox()
            ShowFirstItem()
        End If

    End Sub

    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        If _ActiveFENRIZASetting Is Nothing Then Return
        Dim iSelect = lbSettingItems.SelectedIndex
        ' Example: items A,B,C with C selected (2): B is removed at 1, giving A,C, then inserted
        ' at 2, giving A,C,B, and index 1 (C) is selected.
        If iSelect > 0 Then
            Dim pTempSetting As FENRIZALib.FENRIZAAppSetting = Me._FENRIZAAppsettingsClass.Item(iSelect - 1)
            Me._FENRIZAAppsettingsClass.RemoveAt(iSelect - 1)
            Me._FENRIZAAppsettingsClass.Insert(iSelect, pTempSetting)
            PopulateListBox()
            lbSettingItems.SelectedIndex = iSelect - 1
        End If

    End Sub

    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click
        If _ActiveFENRIZASetting Is Nothing Then Return

        Dim iSelect = lbSettingItems.SelectedIndex
        ' Example: items A,B,C with A selected (0): A is removed, giving B,C, then inserted at 1,
        ' giving B,A,C, and index 1 is selected; the last item cannot move down.
        If iSelect < lbSettingItems.Items.Count - 1 Then
            Dim pTempSetting As FENRIZALib.FENRIZAAppSetting = Me._FENRIZAAppsettingsClass.Item(iSelect)
            Me._FENRIZAAppsettingsClass.RemoveAt(iSelect)
            Me._FENRIZAAppsettingsClass.Insert(iSelect + 1, pTempSetting)
            PopulateListBox()
            lbSettingItems.SelectedIndex = iSelect + 1
        End If
    End Sub

  
End Class
