' Tests of the Windows Forms base (FENRIZA.DradaNo): the class assigner's binding, the settings and
' lookup screens filled from the test's data, and the role editor saving a right (the SQL Server
' stand-in on 127.0.0.1:1433, or COURT_TEST_DB).
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

' The test classes show forms, which Mono's Windows Forms drives from one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The forms here are built on in-memory objects and tables, except for the two role tests, which
''' open their own database connection and remove what they add.
''' </summary>
Public Class DradaNoTests

    ''' <summary>
    ''' A minimal editor on the base control. txtCode is bound through the assigner to field Code of
    ''' the object in the ClassObject property, while txtOther is unbound and gives focus somewhere
    ''' to go.
    ''' </summary>
    Friend Class LookupEditor
        Inherits FENRIZABaseSingleUC
        Friend WithEvents Assigner As New FENRIZAClassAssigner
        Friend ReadOnly txtCode As New TextBox With {.Name = "txtCode"}
        Friend ReadOnly txtOther As New TextBox With {.Name = "txtOther", .Top = 30}
        Public Sub New()
            Controls.Add(txtCode)
            Controls.Add(txtOther)
            ' The property is named first and then the field. Together they bind txtCode to
            ' ClassObject.Code, and the error text in a later test shows the same path.
            Assigner.SetFENRIZAClassProperty(txtCode, "ClassObject")
            Assigner.SetFENRIZAClassField(txtCode, "Code")
        End Sub
    End Class

    ''' <summary>
    ''' Searches every descendant by name. Single throws if the name is missing or used more than
    ''' once.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal pParent As Control, ByVal pName As String) As T
        Return CType(pParent.Controls.Find(pName, True).Single, T)
    End Function

    <Fact>
    Public Sub AssignerBindsAFieldAndWritesTheEditBack()
        Dim lItem As New cLookup With {.Code = "FTA", .Description = "Failure to appear"}
        Using lForm As New Form, lEditor As New LookupEditor
            lForm.Controls.Add(lEditor)
            lForm.Show()
            ' Assigning ClassObject loads the object's Code into the bound text box.
            lEditor.ClassObject = lItem
            Assert.Equal("FTA", lEditor.txtCode.Text)

            ' Focus moves from txtCode to txtOther, and ValidateChildren runs validation, which
            ' writes the edited text back into Code.
            lEditor.txtCode.Focus()
            lEditor.txtCode.Text = "FTP"
            lEditor.txtOther.Focus()
            lForm.ValidateChildren()
            Assert.Equal("FTP", lItem.Code)
            ' The assigner and the base control hand back the same class-info object for the box,
            ' not two copies.
            Assert.Same(lEditor.Assigner.GetClassInfoForComponent(lEditor.txtCode), lEditor.GetClassInfoForControl(lEditor.txtCode))
        End Using
    End Sub

    <Fact>
    Public Sub AComboSavedByHandKeepsTheChosenCode()
        Dim lCodes As New DataTable
        lCodes.Columns.Add("Code", GetType(String))
        lCodes.Columns.Add("Description", GetType(String))
        lCodes.Rows.Add("FTA", "Failure to appear")
        lCodes.Rows.Add("DUI", "Driving under the influence")
        Dim lItem As New cLookup With {.Code = "FTA", .Description = "Failure to appear"}
        Using lForm As New Form, lEditor As New LookupEditor
            ' A drop-down list combo added to the editor after it was built and bound to the same
            ' Code field.
            Dim cboCode As New ComboBox With {.Name = "cboCode", .Top = 60, .DropDownStyle = ComboBoxStyle.DropDownList}
            lEditor.Controls.Add(cboCode)
            lEditor.Assigner.SetFENRIZAClassProperty(cboCode, "ClassObject")
            lEditor.Assigner.SetFENRIZAClassField(cboCode, "Code")
            ' With auto-binding turned off for the combo, the test writes its value itself through
            ' SaveControl.
            lEditor.Assigner.SetAutoBind(cboCode, False)
            lForm.Controls.Add(lEditor)
            lForm.Show()
            cboCode.DisplayMember = "Description"
            cboCode.ValueMember = "Code"
            ' DisplayMember and ValueMember are set before DataSource, so SelectedValue maps to
            ' the Code column.
            cboCode.DataSource = lCodes
            lEditor.ClassObject = lItem
            ' After picking DUI and saving by hand, Code must hold the value member DUI and not
            ' the description shown.
            cboCode.SelectedValue = "DUI"
            lEditor.SaveControl(cboCode, lEditor.GetClassInfoForControl(cboCode))
            Assert.Equal("DUI", lItem.Code)
        End Using
    End Sub

    <Fact>
    Public Sub AFieldTheObjectLacksFailsToLoadByName()
        Using lForm As New Form, lEditor As New LookupEditor
            ' Rebinds txtCode to a field cLookup does not have. The error comes when an object is
            ' assigned, not when the field is named.
            lEditor.Assigner.SetFENRIZAClassField(lEditor.txtCode, "CourtCode")
            lForm.Controls.Add(lEditor)
            lForm.Show()
            Dim lError = Assert.Throws(Of ApplicationException)(Sub() lEditor.ClassObject = New cLookup With {.Code = "FTA"})
            ' Only the opening of the message is fixed: the control's name, its type and the
            ' property.field path.
            Assert.StartsWith("Could not Load txtCode (TextBox) to field ClassObject.CourtCode", lError.Message)
        End Using
    End Sub

    <Fact>
    Public Sub DatabaseSettingsShowAConnectionAndSaveTheEdit()
        Dim lSettings As New FENRIZAAppSettings
        ' One database setting, whose connection string the form splits into server, database and
        ' user boxes.
        lSettings.Add(New FENRIZAAppSetting With {.FriendlyName = "Live", .SettingsGroup = "COUNTY",
                      .UrlOrConnectionString = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=pw"})
        Using lForm As New frmFENRIZAAppSettingsEditor With {.FenrizaAppSettingsClass = lSettings}
            lForm.Show()
            Dim lServer = Find(Of ComboBox)(lForm, "cboServer")
            Assert.Equal("127.0.0.1,1433", lServer.Text)
            Assert.Equal("Court", Find(Of ComboBox)(lForm, "cboDatabase").Text)
            Assert.Equal("sa", Find(Of TextBox)(lForm, "txtUsername").Text)

            ' The edited boxes are written back into the setting's connection string. Saving it to
            ' a file and reading it back checks the rebuilt string.
            lServer.Text = "127.0.0.1,1444"
            Find(Of TextBox)(lForm, "txtUsername").Text = "clerk"
        End Using

        ' A new GUID folder under the temp path keeps each run's file apart.
        Dim lPath As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N"), "Court.xml")
        FENRIZAAppSettings.Save(lPath, lSettings)
        ' Open returns the stored settings, and the first entry's string is parsed again by
        ' DatabaseSettings.
        Dim lRead As New DatabaseSettings(FENRIZAAppSettings.Open(lPath)(0).UrlOrConnectionString)
        Assert.Equal("127.0.0.1,1444", lRead.sServer)
        Assert.Equal("Court", lRead.sDatabase)
        Assert.Equal("clerk", lRead.sUser)
        ' The password was never edited in the form and must survive the round trip.
        Assert.Equal("pw", lRead.sPassword)
    End Sub

    <Fact>
    Public Sub RenamingASettingRenamesItsListEntry()
        Dim lSettings As New FENRIZAAppSettings
        lSettings.Add(New FENRIZAAppSetting With {.FriendlyName = "Live", .SettingsGroup = "COUNTY", .UrlOrConnectionString = "Data Source=db1;Initial Catalog=Court"})
        lSettings.Add(New FENRIZAAppSetting With {.FriendlyName = "Test", .SettingsGroup = "COUNTY", .UrlOrConnectionString = "Data Source=db2;Initial Catalog=Court"})
        Using lForm As New frmFENRIZAAppSettingsEditor With {.FenrizaAppSettingsClass = lSettings}
            lForm.Show()
            Dim lList = Find(Of ListBox)(lForm, "lbSettingItems")
            ' Typing the name in two steps, as key presses would, renames the selected first
            ' setting each time. Its list entry follows the text while the second setting keeps
            ' "Test".
            Find(Of TextBox)(lForm, "txtName").Text = "Te"
            Find(Of TextBox)(lForm, "txtName").Text = "Training"
            Assert.Equal(0, lList.SelectedIndex)
            Assert.Equal({"Training", "Test"}, lList.Items.Cast(Of String).ToArray)
            Assert.Equal("Training", lSettings(0).FriendlyName)
        End Using
    End Sub

    <Fact>
    Public Sub ADatabaseSettingSwitchedToRemotingKeepsTheURLShown()
        Dim lSettings As New FENRIZAAppSettings
        lSettings.Add(New FENRIZAAppSetting With {.FriendlyName = "Live", .SettingsGroup = "COUNTY", .UrlOrConnectionString = "Data Source=db1;Initial Catalog=Court"})
        Using lForm As New frmFENRIZAAppSettingsEditor With {.FenrizaAppSettingsClass = lSettings}
            lForm.Show()
            ' Clicking Remoting switches the setting's type. The URL box's text then becomes the
            ' setting's stored string, so what is shown and what is kept agree.
            Find(Of RadioButton)(lForm, "radRemoting").PerformClick()
            Assert.Equal(FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Remoting, lSettings(0).ItemType)
            Assert.Equal(Find(Of TextBox)(lForm, "txtRemoteURL").Text, lSettings(0).UrlOrConnectionString)
        End Using
    End Sub

    <Fact>
    Public Sub DatabaseSettingsWithoutSettingsAreDisabled()
        Using lForm As New Form, lCtl As New ctlDBSettings
            lForm.Controls.Add(lCtl)
            lForm.Show()
            ' An SSPI connection string carries no user, so the username box is disabled.
            lCtl.DBSettings = New DatabaseSettings("Data Source=db1;Integrated Security=SSPI")
            Assert.False(Find(Of TextBox)(lCtl, "txtUsername").Enabled)
            ' Setting Nothing disables the whole control, and the server box shows N/A.
            lCtl.DBSettings = Nothing
            Assert.False(lCtl.Enabled)
            Assert.Equal("N/A", Find(Of ComboBox)(lCtl, "cboServer").Text)
        End Using
    End Sub

    <Fact>
    Public Sub GenericGridShowsTheRowsInTheDateFormat()
        Dim lTable As New DataTable
        lTable.Columns.Add("CaseNumber", GetType(String))
        lTable.Columns.Add("Filed", GetType(DateTime))
        lTable.Rows.Add("24-CR-1", New DateTime(2024, 3, 5))
        lTable.Rows.Add("24-CR-2", New DateTime(2024, 4, 6))
        ' The date format is applied only to the date column. The string column's format is read
        ' through If, so Nothing and an empty string both count as no format.
        Using lForm As New frmGenericGrid With {.DataSource = lTable, .DateFormat = "yyyy-MM-dd"}
            lForm.Show()
            Dim lGrid = Find(Of Infragistics.Win.UltraWinGrid.UltraGrid)(lForm, "ugGeneric")
            Assert.Equal(2, lGrid.Rows.Count)
            Assert.Equal("yyyy-MM-dd", lGrid.DisplayLayout.Bands(0).Columns("Filed").Format)
            Assert.Equal("", If(lGrid.DisplayLayout.Bands(0).Columns("CaseNumber").Format, ""))
        End Using
    End Sub

    <Fact>
    Public Sub LookupHandsBackTheChosenRowsValue()
        Dim lTable As New DataTable
        lTable.Columns.Add("Code", GetType(String))
        lTable.Columns.Add("Description", GetType(String))
        lTable.Rows.Add("FTA", "Failure to appear")
        lTable.Rows.Add("DUI", "Driving under the influence")
        Using lForm As New frmLookup With {.DataSource = lTable, .ValueFieldName = "Code"}
            lForm.Show()
            Dim lLookup = Find(Of ucLookup)(lForm, "LookupControl")
            Dim lGrid = Find(Of Infragistics.Win.UltraWinGrid.UltraGrid)(lLookup, "ug")
            Assert.Equal(2, lGrid.Rows.Count)
            ' Row 1 is the second row, DUI.
            lGrid.ActiveRow = lGrid.Rows(1)
            ' A validation delegate that returns False vetoes the choice, so the form's
            ' DialogResult stays None.
            lLookup.delDelegateValidateSelection = Function(pLookup, pGrid) False
            lLookup.PushChosen()
            Assert.Equal(DialogResult.None, lForm.DialogResult)

            ' With no delegate the choice goes through, giving OK and the Code of the active row.
            lLookup.delDelegateValidateSelection = Nothing
            lLookup.PushChosen()
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
            Assert.Equal("DUI", lForm.SelectedValue)
        End Using
    End Sub

    <Fact>
    Public Sub RoleEditorSavesTheRightThatIsClicked()
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
        Dim lDB As New FENRIZADataBase(lConnection, FENRIZADataBase.PTGDBPlatform.MSSQL, Nothing, False)
        ' Eight hex digits from a new GUID keep the role and right names unique. The right's name
        ' is the role's name followed by "Fees".
        Dim lName As String = "Role" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' The role, the right and their link are inserted directly. The link has permission 1, and
        ' the editor is expected to show it as read only.
        Dim lRoleID As Integer = CInt(lDB.ExecuteScalar("INSERT INTO tblRole (RoleName, RoleDescription, Active) VALUES ('" & lName & "', 'Counter clerks', 1); SELECT CAST(SCOPE_IDENTITY() AS int)"))
        Dim lRightID As Integer = CInt(lDB.ExecuteScalar("INSERT INTO tblRight (RightName, RightDescription, RightCategory, RightType) VALUES ('" & lName & "Fees', 'Waive fees', 'Cashier', 'form'); SELECT CAST(SCOPE_IDENTITY() AS int)"))
        lDB.ExecuteNonQuery("INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) VALUES (" & lRoleID & ", " & lRightID & ", 1)")
        Dim lSecurity As New UserSecurity(lDB)

        Using lForm As New Form With {.Size = New Drawing.Size(900, 700)}, lEditor As New ctlRoleEditor With {.Dock = DockStyle.Fill}
            lForm.Controls.Add(lEditor)
            lForm.Show()
            lEditor.Display(lSecurity)
            Dim lRoles = Find(Of Infragistics.Win.UltraWinListView.UltraListView)(lEditor, "ulvRoleList")
            ' The role is picked by the RoleID held in each item's Tag. Single fails if the role
            ' is missing or listed twice.
            lRoles.SelectedItems.Add(lRoles.Items.Cast(Of Infragistics.Win.UltraWinListView.UltraListViewItem).Single(Function(i) CType(i.Tag, cRoleStats).RoleID = lRoleID))
            Application.DoEvents()

            ' More than one control may be named RightsTree, so the first that is an UltraTree is
            ' used.
            Dim lTree = CType(lEditor.Controls.Find("RightsTree", True).First(Function(c) TypeOf c Is Infragistics.Win.UltraWinTree.UltraTree), Infragistics.Win.UltraWinTree.UltraTree)
            ' The right's node is looked for under the Cashier category node and found by the
            ' RightID held in its Tag.
            Dim lNode = lTree.Nodes("1_Cashier_catcashier").Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode).Single(Function(n) CType(n.Tag, FENRIZARight).RightID = lRightID)
            lNode.Selected = True
            Application.DoEvents()
            Assert.True(Find(Of RadioButton)(lEditor, "radReadOnly").Checked)

            ' Clicking Update stores the permission at once, which is read back through
            ' LoadRoleRights by the right's name.
            Find(Of RadioButton)(lEditor, "radUpdate").PerformClick()
            Assert.Equal(FENRIZARight.PermissionEnum.Update, lSecurity.LoadRoleRights(lRoleID, 0, 0)(lName & "Fees").RightPermission)
            ' Deny removes the role's right row rather than storing a value, so the count for the
            ' role drops to 0.
            Find(Of RadioButton)(lEditor, "radDeny").PerformClick()
            Assert.Equal(0, CInt(lDB.ExecuteScalar("SELECT COUNT(*) FROM tblRoleRight WHERE RoleID = " & lRoleID)))
        End Using
        ' Removes the role and then the right created for this test.
        lSecurity.DeleteRole(lRoleID, 0)
        lDB.ExecuteNonQuery("DELETE FROM tblRight WHERE RightID = " & lRightID)
    End Sub

    <Fact>
    Public Sub OKOnTheRoleDialogSavesItsNameAndDescription()
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
        Dim lDB As New FENRIZADataBase(lConnection, FENRIZADataBase.PTGDBPlatform.MSSQL, Nothing, False)
        Dim lSecurity As New UserSecurity(lDB)
        ' ModifyRole with an ID of 0 creates a role and returns its new ID. The type WEB and the
        ' timeout of 30 are not edited in the dialog and must come back unchanged.
        Dim lRoleID As Integer = lSecurity.ModifyRole(0, "Role" & Guid.NewGuid.ToString("N").Substring(0, 8), "Counter clerks", True, "WEB", 30)
        Using lDialog As New frmEditRole(lSecurity, lRoleID)
            lDialog.Show()
            Find(Of TextBox)(lDialog, "txtRoleName").Text = "Night clerks " & lRoleID
            Find(Of TextBox)(lDialog, "txtRoleDescription").Text = "Evening counter"
            ' OK saves the dialog, and the row is then read straight from tblRole.
            Find(Of Button)(lDialog, "OK_Button").PerformClick()
        End Using
        Dim lRow As DataRow = lDB.GetDataSet("SELECT * FROM tblRole WHERE RoleID = " & lRoleID, False).Tables(0).Rows(0)
        Assert.Equal("Night clerks " & lRoleID, lRow("RoleName"))
        Assert.Equal("Evening counter", lRow("RoleDescription"))
        Assert.Equal("WEB", lRow("RoleType"))
        Assert.Equal(30, lRow("WebTimeout"))
        lSecurity.DeleteRole(lRoleID, 0)
    End Sub

End Class

Public Class ClassAssignerKeyTests

    <Fact>
    Public Sub AKeyOfNoCodeOpensNoFieldInformation()
        ' The seeded keys are unset (Keys.None), and Mono raises Keys.None for the Windows key.
        Dim lRequests As Integer = 0
        Using lForm As New Form, lEditor As New DradaNoTests.LookupEditor
            ' The handler counts requests and turns off the info display, so a request raised in
            ' error would be counted without a window opening.
            AddHandler lEditor.Assigner.ClassInfoRequested, Sub(s, e)
                                                                lRequests += 1
                                                                e.ShowClassInfo = False
                                                            End Sub
            lForm.Controls.Add(lEditor)
            lForm.Show()
            lEditor.ClassObject = New cLookup With {.Code = "FTA"}
            lEditor.txtCode.Focus()
            ' A key code of None must not match the unset info key, so no request is raised.
            lEditor.DoParentKeyDown(lForm, New KeyEventArgs(Keys.None))
        End Using
        Assert.Equal(0, lRequests)
    End Sub

    <Fact>
    Public Sub ALookupOnACollectionControlIsAskedForItsCurrentItem()
        Dim lAsked As Control = Nothing
        Dim lAssigner As New FENRIZAClassAssigner
        ' The lookup-form factory is static. It is swapped for one that returns Nothing and
        ' restored in Finally, so other tests see the original.
        Dim lOldInit = StaticInfo.delInitLookupForm
        StaticInfo.delInitLookupForm = Function(pTable, pField) Nothing
        Try
            ' A collection control with a current object, whose ClassAssigner is the assigner that
            ' the box is bound through below.
            Using lList As New FENRIZABaseCollectionUC(Nothing) With {.ClassAssigner = lAssigner, .CurrentClassObject = New cLookup With {.Code = "FTA"}}
                Dim txtCode As New TextBox With {.Name = "txtCode"}
                lList.Controls.Add(txtCode)
                lAssigner.SetFENRIZAClassProperty(txtCode, "ClassObject")
                lAssigner.SetFENRIZAClassField(txtCode, "Code")
                ' The handler records which control asked and cancels, so ShowLookup returns
                ' Cancel without building a form.
                AddHandler lAssigner.LookupRequestedBeforeForm, Sub(s, e)
                                                                    lAsked = e.RequestedControl
                                                                    e.ShowLookup = False
                                                                End Sub
                Assert.Equal(DialogResult.Cancel, lAssigner.ShowLookup(txtCode))
                ' The requested control is the text box inside the collection control.
                Assert.Same(txtCode, lAsked)
            End Using
        Finally
            StaticInfo.delInitLookupForm = lOldInit
        End Try
    End Sub

End Class

Public Class LookupKeyTests

    <Fact>
    Public Sub AKeyOfNoCodeLeavesTheLookupOpen()
        ' Cancel Operation's key, seeded unset, is Keys.None too.
        Dim lTable As New DataTable
        lTable.Columns.Add("Code", GetType(String))
        lTable.Rows.Add("FTA")
        Using lForm As New frmLookup With {.DataSource = lTable, .ValueFieldName = "Code"}
            lForm.Show()
            ' Keys.None must not match the unset cancel key, so the lookup form stays visible.
            lForm.LookupControl.DoParentKeyDown(lForm, New KeyEventArgs(Keys.None))
            Assert.True(lForm.Visible)
        End Using
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub TheFocusOnSearchKeyInTheGridMovesToTheSearchBoxWhereThereIsOne(ByVal pShowOnSearch As Boolean)
        Dim lTable As New DataTable
        lTable.Columns.Add("Code", GetType(String))
        lTable.Rows.Add("FTA")
        ' Saves the static key-bind resolver and installs one that maps FocusOnSearch to F3 and
        ' every other name to None. Finally puts the original back.
        Dim lKeys As StaticInfo.DelegateTypeGetKeybindByName = StaticInfo.delGetKeybindByName
        StaticInfo.delGetKeybindByName = Function(n) If(n = "FocusOnSearch", Keys.F3, Keys.None)
        Try
            Using lForm As New frmLookup With {.DataSource = lTable, .ValueFieldName = "Code", .ShowSearch = True}
                ' ShowOnSearch decides whether the Code column gets a search box. The theory runs
                ' once with it and once without.
                lForm.LookupControl.GridColumns.Add(New FENRIZAColumnInfo("Code") With {.ShowOnSearch = pShowOnSearch})
                lForm.Show()
                lForm.LookupControl.GridObject.Focus()
                ' F3 pressed in the grid moves focus to txtSearch when a search box exists, and
                ' otherwise leaves focus on the grid.
                lForm.LookupControl.DoParentKeyDown(lForm, New KeyEventArgs(Keys.F3))
                If pShowOnSearch Then
                    Assert.True(lForm.LookupControl.Controls.Find("txtSearch", True).Single.Focused)
                Else
                    Assert.True(lForm.LookupControl.GridObject.Focused)
                End If
            End Using
        Finally
            StaticInfo.delGetKeybindByName = lKeys
        End Try
    End Sub

    <Fact>
    Public Sub TheAutoCompleteSourceNarrowsTheGridAndLeavesTheGivenTableWhole()
        Dim lTable As New DataTable
        lTable.Columns.Add("Code", GetType(String))
        lTable.Rows.Add("FTA")
        lTable.Rows.Add("DUI")
        Using lForm As New frmLookup With {.DataSource = lTable, .ValueFieldName = "Code"}
            ' The auto-complete source holds only DUI, matched against the Code column.
            lForm.LookupControl.MyAutoCompleteSource = New AutoCompleteStringCollection From {"DUI"}
            lForm.LookupControl.MyAutoCompleteSourceDisplayFieldName = "Code"
            lForm.Show()
            Assert.Equal(1, lForm.LookupControl.GridObject.Rows.Count)
            ' The grid shows one row while the table handed in still has both, so the narrowing
            ' deletes no rows from lTable.
            Assert.Equal(2, lTable.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ValuesSeparatedByPipesInASearchBoxEachFindTheirRows()
        Dim lTable As New DataTable
        lTable.Columns.Add("Code", GetType(String))
        lTable.Rows.Add("FTA")
        lTable.Rows.Add("DUI")
        lTable.Rows.Add("SPD")
        Using lForm As New frmLookup With {.DataSource = lTable, .ValueFieldName = "Code", .ShowSearch = True}
            lForm.LookupControl.GridColumns.Add(New FENRIZAColumnInfo("Code"))
            lForm.Show()
            ' The search box inside pnlSearchControls gets "FTA|DUI", and each value between the
            ' pipes is searched on its own.
            lForm.LookupControl.Controls.Find("pnlSearchControls", True).Single.Controls.OfType(Of ucSearchBox).Single.SearchText = "FTA|DUI"
            lForm.LookupControl.DoSearch()
            ' Two rows stay visible, FTA and DUI, and SPD is hidden.
            Assert.Equal(2, lForm.LookupControl.GridObject.Rows.VisibleRowCount)
        End Using
    End Sub

End Class
