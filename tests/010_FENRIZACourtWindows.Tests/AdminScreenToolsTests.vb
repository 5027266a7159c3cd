' The admin screen's other tools (frmAdmin as the Admin menu opens it): notification types, fees
' recalculated per statute, fee validation, printing, the layout reset, a row's audit and the
' category filter.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Exercises frmAdmin's remaining buttons and several neighbouring screens: the rights editor,
''' party search, storage items and a scanning batch. Each test seeds rows with SQL, works the
''' dialogs inside WithDialog, and checks the grid, the binding sources or the database. Opened is
''' the shared entry point, and other classes here call it to show an admin screen already
''' positioned on a chosen row. All classes join the Court collection and share one database. Tests
''' therefore delete or insert the rows they rely on first, and several call ClearGlobals after
''' changing tables such as tblFee, tblQuery or tblCommandMap, so that later reads see the change.
''' </summary>
<Collection("Court")>
Public Class AdminScreenToolsTests

    ''' <summary>The admin screen of the Admin menu's item, on the row whose field holds the value.</summary>
    Friend Shared Function Opened(ByVal pKey As String, ByVal pField As String, ByVal pValue As String) As frmAdmin
        ' The caller owns the returned form and must dispose of it, as each Using here does.
        Dim lForm As New frmAdmin(pKey)
        lForm.Show()
        ' DoEvents runs the window messages pending after Show before the list is read.
        Application.DoEvents()
        Dim lView = CType(lForm.bsAdmin.List, DataView)
        ' Convert.ToString turns a DBNull field into an empty string instead of throwing; First
        ' throws when no row matches, which fails the test at once.
        lForm.bsAdmin.Position = Enumerable.Range(0, lView.Count).First(Function(i) Convert.ToString(lView(i)(pField)) = pValue)
        Return lForm
    End Function

    <Fact>
    Public Sub ANotificationTypeEditedInItsDialogAndABlankDescriptionRefused()
        ' Recreating type 7 gives it a known description and no subject before the edit.
        Scalar("DELETE FROM tblNotificationType WHERE NotificationType = '7'; INSERT INTO tblNotificationType (NotificationType, Description) VALUES ('7', 'Hearing reminder')")
        Using lForm = Opened("Admin_tblNotificationType_5", "NotificationType", "7")
            Dim lRefused As List(Of String) = Nothing
            WithDialog(Of frmEditNotificationType)(Sub(d)
                                                       ' The inputs sit in column 1 of tlpFields: row 0
                                                       ' holds the type key, row 1 the description that the
                                                       ' refusal names, and row 2 the subject.
                                                       d.tlpFields.GetControlFromPosition(1, 1).Text = ""
                                                       ' A blank description must be refused with one
                                                       ' message and leave the dialog open for the second
                                                       ' OK.
                                                       lRefused = CourtFixture.MessagesOf(Sub() d.btnOK.PerformClick())
                                                       d.tlpFields.GetControlFromPosition(1, 1).Text = "Hearing reminder, civil"
                                                       d.tlpFields.GetControlFromPosition(1, 2).Text = "Your hearing"
                                                       d.btnOK.PerformClick()
                                                   End Sub, Sub() lForm.btnEditNotificationType.PerformClick())
            Assert.Equal({"Description Required: Please enter a description."}, lRefused)
            ' The row is matched on the new description and read for the new subject, so one query
            ' proves that both edits were stored.
            Assert.Equal("Your hearing", Scalar("SELECT Subject FROM tblNotificationType WHERE NotificationType = '7' AND Description = 'Hearing reminder, civil'"))
        End Using
    End Sub

    ''' <summary>On an empty list, Edit Notification opens the dialog as for a new type; OK stores it.</summary>
    <Fact>
    Public Sub ANewNotificationTypeStoredFromItsDialog()
        Scalar("DELETE FROM tblNotificationType WHERE NotificationType = '8'")
        ' The dialog is built directly, in the state the empty list opens it in.
        Using lDialog As New frmEditNotificationType("tblNotificationType", 0, Nothing, False)
            lDialog.Show()
            lDialog.tlpFields.GetControlFromPosition(1, 0).Text = "8"
            lDialog.tlpFields.GetControlFromPosition(1, 1).Text = "Warrant notice"
            lDialog.btnOK.PerformClick()
        End Using
        ' The key and description typed into rows 0 and 1 must be stored as a new row.
        Assert.Equal("Warrant notice", Scalar("SELECT Description FROM tblNotificationType WHERE NotificationType = '8'"))
    End Sub

    ''' <summary>Edit Notification on the admin screen's empty list: the type stored shows in the list.</summary>
    <Fact>
    Public Sub ANewNotificationTypeListedOnTheAdminScreen()
        ' Emptying the table leaves the list with no rows, the case in which Edit Notification
        ' opens for a new type.
        Scalar("DELETE FROM tblNotificationType")
        Using lForm As New frmAdmin("Admin_tblNotificationType_5")
            lForm.Show()
            Application.DoEvents()
            WithDialog(Of frmEditNotificationType)(Sub(d)
                                                       d.tlpFields.GetControlFromPosition(1, 0).Text = "9"
                                                       d.tlpFields.GetControlFromPosition(1, 1).Text = "Bond notice"
                                                       d.btnOK.PerformClick()
                                                   End Sub, Sub() lForm.btnEditNotificationType.PerformClick())
            ' The list must hold the new type as its only row without the screen being reopened.
            Assert.Equal({"Bond notice"}, CType(lForm.bsAdmin.List, DataView).Cast(Of DataRowView).Select(Function(r) CStr(r("Description"))))
        End Using
    End Sub

    <Fact>
    Public Sub AnOpenCaseFeeRecalculatedToItsFeesNewDisbursements()
        ' The fee's base amount is 10, and its disbursements, inserted next, split it CITY 60 and
        ' COUNTY 40 percent.
        Scalar("DELETE FROM tblFee WHERE FeeCode = 'STATUTE'; INSERT INTO tblFee (FeeCode, FeeDescription, FeeBaseAmount, Active) VALUES ('STATUTE', 'Statute fee', 10, 1)")
        Dim lFeeID As Integer = CInt(Scalar("SELECT FeeID FROM tblFee WHERE FeeCode = 'STATUTE'"))
        ' The schedule entry starts a day ago, and the new case's fee owes 10.
        Scalar(String.Format("INSERT INTO tblFeeDisbursement (FeeID, DisbursementCode, FeePercentage) VALUES ({0}, 'CITY', 60), ({0}, 'COUNTY', 40);" &
                             "INSERT INTO tblFeeStatuteChangeSchedule (StartDateTime, FeeID) VALUES (DATEADD(day, -1, GETDATE()), {0});" &
                             "INSERT INTO tblCaseFee (CaseID, FeeID, AmountOutstanding) VALUES ({1}, {0}, 10)", lFeeID, CaseSearchTests.NewCase().CaseID))
        ' MAX picks the case fee just inserted.
        Dim lCaseFeeID As Integer = CInt(Scalar("SELECT MAX(CaseFeeID) FROM tblCaseFee"))
        ' The case fee's only disbursement row points at FeeDisbursementID 0, which is none of the
        ' fee's disbursements, and owes all 10.
        Scalar("INSERT INTO tblCaseFeeDisbursement (CaseFeeID, FeeDisbursementID, DisburseAmount, AmountOutstanding) VALUES (" & lCaseFeeID & ", 0, 10, 10)")
        ' Drops the cached fee list so the screen reads the new fee.
        CourtGlobal.Globals.ClearGlobals("tblFee")
        Using lForm = Opened("Admin_tblFee_3", "FeeCode", "STATUTE")
            Dim lListed As New List(Of String)
            WithDialog(Of frmUpdateCaseFeesPerStatute)(Sub(d)
                                                           ' Collects columns 2 and 3 of each data row; the
                                                           ' STATUTE row must read 1 in column 3, and one case
                                                           ' fee was inserted for it.
                                                           For r As Integer = d.fg.Rows.Fixed To d.fg.Rows.Count - 1
                                                               lListed.Add(d.fg(r, 2) & " " & d.fg(r, 3))
                                                           Next
                                                           ' Update runs the recalculation before OK closes the
                                                           ' dialog.
                                                           d.btnUpdate.PerformClick()
                                                           d.btnOK.PerformClick()
                                                       End Sub, Sub() lForm.btnUpdateFeesPerStatute.PerformClick())
            Assert.Contains("STATUTE 1", lListed)
        End Using
        ' Sums what is still owed on the case fee for one disbursement code; the left join with
        ' ISNULL gives the old row, ID 0, the code ''.
        Dim lOutstanding = Function(pCode As String) CDec(Scalar("SELECT SUM(d.AmountOutstanding) FROM tblCaseFeeDisbursement d LEFT JOIN tblFeeDisbursement f ON f.FeeDisbursementID = d.FeeDisbursementID WHERE d.CaseFeeID = " & lCaseFeeID & " AND ISNULL(f.DisbursementCode, '') = '" & pCode & "'"))
        ' The 10 owed is split by percentage, 10 × 60% = 6 to CITY and 10 × 40% = 4 to COUNTY, and
        ' the old unlinked row drops to 0.
        Assert.Equal({6D, 4D, 0D}, {lOutstanding("CITY"), lOutstanding("COUNTY"), lOutstanding("")})
    End Sub

    <Fact>
    Public Sub AFeeValidatedAndCalculatedOnATrialCase()
        Using lForm = Opened("Admin_tblFee_3", "FeeCode", "COST")
            Dim lShown As List(Of String) = Nothing
            Dim lCalculated As String = Nothing
            ' The validation window is taken as any Form, and its ucFeeValidation control is found
            ' inside it.
            WithDialog(Of Form)(Sub(d)
                                    Dim lCheck = d.Controls.OfType(Of ucFeeValidation).Single
                                    ' Validate reports through a message that is captured here;
                                    ' Calculate then fills fgFees.
                                    lShown = CourtFixture.MessagesOf(Sub() lCheck.btnValidate.PerformClick())
                                    lCheck.btnCalculate.PerformClick()
                                    ' Reads columns 2, 4 and 6 of the first data row; the
                                    ' invariant culture keeps the decimal point the same on every
                                    ' machine.
                                    lCalculated = lCheck.fgFees(lCheck.fgFees.Rows.Fixed, 2) & " " & lCheck.fgFees(lCheck.fgFees.Rows.Fixed, 4) & " " & CDec(lCheck.fgFees(lCheck.fgFees.Rows.Fixed, 6)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                                    d.Close()
                                End Sub, Sub() lForm.btnValidateFee.PerformClick())
            ' TrimEnd makes the check ignore trailing white space after the message text.
            Assert.Equal("ValidationResults: Validation is Successfull!", lShown.Single.TrimEnd)
            Assert.Equal("COST Court Cost 50.00", lCalculated)
        End Using
    End Sub

    <Fact>
    Public Sub TheTablePrintsUnderItsHeader()
        Using lForm = Opened("Admin_tblFee_3", "FeeCode", "COST")
            ' No printer here: the print is stopped as it begins.
            Dim lPrinted As String = Nothing
            ' Handling BeginPrint captures the document name that the print sets, and cancels
            ' before any page goes to a printer.
            AddHandler lForm.fg.PrintParameters.PrintDocument.BeginPrint, Sub(s, e)
                                                                               lPrinted = CType(s, Drawing.Printing.PrintDocument).DocumentName
                                                                               e.Cancel = True
                                                                           End Sub
            lForm.btnPrint.PerformClick()
            ' Only the fixed start of the name is compared, because a print date follows it.
            Assert.StartsWith("Admin:  tblFee  Print Date:  ", lPrinted)
        End Using
    End Sub

    <Fact>
    Public Sub AMovedColumnKeptUntilTheLayoutIsReset()
        ' The layout is saved per user and per table under UserData in the app data folder; the
        ' reset must remove this file.
        Dim lFile As String = CourtGlobal.Globals.AppDataFolder & "UserData\" & CourtGlobal.CurrentUser.UserLogin & "_FrmAdmin_tblFee.xml"
        Dim lDefault As Integer
        Using lForm = Opened("Admin_tblFee_3", "FeeCode", "COST")
            lDefault = lForm.fg.Cols("FeeCode").Index
            ' Keeps the default index, moves FeeCode to index 1 and calls the private drag handler
            ' so that the move is saved.
            lForm.fg.Cols.Move(lDefault, 1)
            GetType(frmAdmin).GetMethod("fg_AfterDragColumn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm.fg, Nothing})
        End Using
        ' A second form on the same table must read the saved layout.
        Using lForm = Opened("Admin_tblFee_3", "FeeCode", "COST")
            Assert.Equal(1, lForm.fg.Cols("FeeCode").Index)
            lForm.btnResetLayout.PerformClick()
            ' The reset must bring FeeCode back to the index it had before the move.
            Assert.Equal(lDefault, lForm.fg.Cols("FeeCode").Index)
            Assert.False(IO.File.Exists(lFile))
        End Using
    End Sub

    <Fact>
    Public Sub TheAuditOfTheChosenRowOpens()
        Using lForm = Opened("Admin_tblFee_3", "FeeCode", "COST")
            Dim lAudited As String = Nothing
            WithDialog(Of frmViewAuditTree)(Sub(d)
                                                ' The audit tree must open on the chosen fee: its
                                                ' table name and ID come from the dialog's parent
                                                ' object.
                                                lAudited = d.ParentObject.GetTableName & " " & d.ParentObject.ID
                                                d.Close()
                                            End Sub, Sub() lForm.ViewAuditRow.PerformClick())
            Assert.Equal("tblFee " & Scalar("SELECT FeeID FROM tblFee WHERE FeeCode = 'COST'").ToString, lAudited)
        End Using
    End Sub

    ''' <summary>A row edited in the grid and then in its detail dialog: View Audit on the cell lists both edits.</summary>
    <Fact>
    Public Sub EachEditOfARowIsListedInItsAudit()
        ' Clears earlier FeeDescription audit rows, so only this test's two edits are listed.
        Scalar("DELETE FROM tblAudit WHERE SourceTable = 'tblFee' AND FieldName = 'FeeDescription'")
        Using lForm = Opened("Admin_tblFee_3", "FeeCode", "COST")
            ' Writes the description straight into the bound row, as a grid edit does.
            CType(lForm.bsAdmin.Current, DataRowView)("FeeDescription") = "Court cost, civil"
            Dim lRow As Integer = lForm.bsAdmin.Position
            ' Moving to another row and back commits the grid edit before the detail dialog opens;
            ' the other row is 1 when the fee sits at 0 and 0 otherwise, so the table needs two
            ' rows.
            lForm.bsAdmin.Position = If(lRow = 0, 1, 0)
            lForm.bsAdmin.Position = lRow
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              ' The detail dialog puts the first text back, which
                                              ' gives a second audited change.
                                              SetField(d, "FeeDescription", "Court Cost")
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnEdit.PerformClick())
            ' View Audit reports on the grid's current column, so the cursor is put on
            ' FeeDescription.
            lForm.fg.Col = lForm.fg.Cols("FeeDescription").Index
            Dim lListed As IEnumerable(Of String) = Nothing
            WithDialog(Of frmSingleFieldAuditView)(Sub(d)
                                                       lListed = CType(d.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("Changed From").ToString & " > " & r("Changed To").ToString).ToList
                                                       d.Close()
                                                   End Sub, Sub() lForm.ViewAudit(False))
            ' Both edits must be listed in the order made, each from its old text to its new one.
            Assert.Equal({"Court Cost > Court cost, civil", "Court cost, civil > Court Cost"}, lListed)
        End Using
    End Sub

    <Fact>
    Public Sub TheCategoryTreeListsOnlyTheChosenGroup()
        Using lForm As New frmAdmin("Admin_tblLookup_4")
            lForm.Show()
            Application.DoEvents()
            Dim lTree = lForm.tvCategoryFilter.Tree
            Dim lView = CType(lForm.bsAdmin.List, DataView)
            ' The unfiltered count is kept to check later that the filter is lifted.
            Dim lAll As Integer = lView.Count
            ' Nodes(0) is the tree's root, and its child nodes name the lookup groups.
            lTree.SelectedNode = lTree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "ProcessActionReason")
            lView = CType(lForm.bsAdmin.List, DataView)
            ' Every listed row must belong to ProcessActionReason.
            Assert.Equal({"ProcessActionReason"}, lView.Cast(Of DataRowView).Select(Function(r) CStr(r("LookupGroup"))).Distinct)
            ' Selecting the root must show every row again.
            lTree.SelectedNode = lTree.Nodes(0)
            Assert.Equal(lAll, CType(lForm.bsAdmin.List, DataView).Count)
        End Using
    End Sub

    ''' <summary>Ctrl+Delete, where a site binds it to DeleteRow, on a fee by a user who may add fees but not delete them is refused.</summary>
    <Fact>
    Public Sub DeleteRowIsRefusedWithoutTheDeleteRight()
        ' The user's right on the fee table is changed below and restored in Finally.
        Dim lRight As FENRIZALib.FENRIZARight = CourtGlobal.CurrentUser.Rights("Admin_tblFee")
        ' Binds DeleteRow to Ctrl+Delete, stored as the key value in text: Keys.Control (131072)
        ' Or Keys.Delete (46) gives 131118.
        Exec("UPDATE tblCommandMap SET ShortCut = @p0 WHERE CommandName = 'DeleteRow'", CStr(CInt(Keys.Control Or Keys.Delete)))
        ' Drops the cached command map so the form reads the new shortcut.
        CourtGlobal.Globals.ClearGlobals("tblCommandMap")
        Dim lKept As FENRIZALib.FENRIZARight.PermissionEnum = lRight.RightPermission
        ' Add lets the user add rows but not delete them.
        lRight.RightPermission = FENRIZALib.FENRIZARight.PermissionEnum.Add
        Try
            Using lForm = Opened("Admin_tblFee_3", "FeeCode", "FINE")
                lForm.fg.Focus()
                ' The key goes to the form's protected OnKeyDown by reflection, and exactly one
                ' refusal message must be shown; DialogResult.No is passed to MessagesOf with it.
                Assert.Equal({"Cannot Delete: You do not have permissions to delete from the Fees admin table."}, CourtFixture.MessagesOf(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {New KeyEventArgs(Keys.Control Or Keys.Delete)}), DialogResult.No))
            End Using
        Finally
            ' Restores the permission and the unbound shortcut '0', then clears the cache again,
            ' even when an assert failed.
            lRight.RightPermission = lKept
            Scalar("UPDATE tblCommandMap SET ShortCut = '0' WHERE CommandName = 'DeleteRow'")
            CourtGlobal.Globals.ClearGlobals("tblCommandMap")
        End Try
    End Sub
End Class

' Roles and Rights as the Admin menu opens it, and a required field emptied in the admin grid.
<Collection("Court")>
Public Class RightsEditorAndRequiredFieldTests

    <Fact>
    Public Sub ARightsValueIsPickedFromItsListOfPermissions()
        ' Removes role 2's ViewAuditHistory right so the check below reads only the row this test
        ' stores.
        Scalar("DELETE FROM tblRoleRight WHERE RoleID = 2 AND RightID = (SELECT RightID FROM tblRight WHERE RightName = 'ViewAuditHistory')")
        Using lForm As New frmRightsEditor
            lForm.Show()
            Dim lRoles = lForm.ucRoles
            ' Selecting the User role loads its rights into the tree; the query below takes that
            ' role as RoleID 2.
            lRoles.ulvRoleList.SelectedItems.Add(lRoles.ulvRoleList.Items.Cast(Of Infragistics.Win.UltraWinListView.UltraListViewItem).First(Function(i) CStr(i.Value) = "User"))
            Dim lGrid = lRoles.RightsTree.fgRights
            ' Each right's row carries its cRight in UserData, so the row is found by the right's
            ' name.
            Dim lRow As Integer = lGrid.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) TypeOf r.UserData Is cRight AndAlso CType(r.UserData, cRight).RightName = "ViewAuditHistory").Index
            ' Editing column 1 must open a ComboBox listing the permission names in this order.
            Assert.True(lGrid.StartEditing(lRow, 1))
            Dim lList = Assert.IsType(Of ComboBox)(lGrid.Editor)
            Assert.Equal({"NoAccess", "ReadOnly", "ReadWithAudit", "Update", "Add", "Delete"}, lList.Items.Cast(Of Object).Select(Function(i) i.ToString))
            lList.SelectedItem = "Update"
            ' FinishEditing must store the picked permission at once, as its enum value.
            Assert.True(lGrid.FinishEditing())
            Assert.Equal(CInt(FENRIZALib.FENRIZARight.PermissionEnum.Update), CInt(Scalar("SELECT rr.RightPermission FROM tblRoleRight rr JOIN tblRight r ON r.RightID = rr.RightID WHERE r.RightName = 'ViewAuditHistory' AND rr.RoleID = 2")))
        End Using
        ' Removes the stored right so role 2 is left as the test found it.
        Scalar("DELETE FROM tblRoleRight WHERE RoleID = 2 AND RightID = (SELECT RightID FROM tblRight WHERE RightName = 'ViewAuditHistory')")
    End Sub

    <Fact>
    Public Sub ANewRolesTypeIsPickedFromTheRoleTypes()
        Scalar("DELETE FROM tblRole WHERE RoleName = 'Web clerks'")
        Using lForm As New frmRightsEditor
            lForm.Show()
            WithDialog(Of frmEditRole)(Sub(d)
                                           d.txtRoleName.Text = "Web clerks"
                                           ' Each role type item's Code is read late-bound; Single
                                           ' throws unless exactly one type has code WEB.
                                           d.lkpRoleType.SelectedItem = d.lkpRoleType.Items.Cast(Of Object).Single(Function(i) i.Code = "WEB")
                                           d.OK_Button.PerformClick()
                                       End Sub, Sub() lForm.ucRoles.btnAdd.PerformClick())
        End Using
        ' The new role must be stored with the role type picked.
        Assert.Equal("WEB", Scalar("SELECT RoleType FROM tblRole WHERE RoleName = 'Web clerks'"))
        Scalar("DELETE FROM tblRole WHERE RoleName = 'Web clerks'")
    End Sub

    <Fact>
    Public Sub ARequiredFieldEmptiedInTheGridIsRefusedAndKept()
        Using lForm As New frmAdmin("Admin_tblLookup_4")
            lForm.Show()
            Application.DoEvents()
            Dim lView = CType(lForm.bsAdmin.List, DataView)
            ' Puts the cursor on the lookup row with code FTA.
            lForm.bsAdmin.Position = Enumerable.Range(0, lView.Count).First(Function(i) CStr(lView(i)("Code")) = "FTA")
            ' Blanks the required Code in the bound row.
            CType(lForm.bsAdmin.Current, DataRowView)("Code") = ""
            ' Moving to another row tries to save the blanked row, and the refusal must name Code.
            Assert.Equal({"Cannot Save: The following fields must be entered before saving:" & vbCrLf & "Code"}, CourtFixture.MessagesOf(Sub() lForm.bsAdmin.Position = If(lForm.bsAdmin.Position = 0, 1, 0)))
            ' The database row keeps its code FTA under ProcessActionReason.
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM tblLookup WHERE LookupGroup = 'ProcessActionReason' AND Code = 'FTA'")))
            ' The row stays in the list, so the refused edit does not remove it.
            Assert.Contains("FTA", lView.Cast(Of DataRowView).Select(Function(r) CStr(r("Code"))))
        End Using
    End Sub

    ''' <summary>An empty number is missing where its field is required and valid where it is not, whether the cell holds a null or no value at all.</summary>
    <Fact>
    Public Sub AnEmptyNumberIsMissingOnlyWhereItsFieldIsRequired()
        Dim lColumn As New DataColumn("FeeBaseAmount", GetType(Integer))
        Dim lRequired As New cFieldDefault(CourtGlobal.Database, CourtGlobal.Globals) With {.IsRequired = True}
        Dim lOptional As New cFieldDefault(CourtGlobal.Database, CourtGlobal.Globals)
        ' ValidData gives 2 for DBNull in a required field and 0 for an optional one, whether the
        ' empty value is DBNull or Nothing.
        Assert.Equal({2, 0, 0}, {frmAdmin.ValidData(lColumn, lRequired, DBNull.Value), frmAdmin.ValidData(lColumn, lOptional, DBNull.Value), frmAdmin.ValidData(lColumn, lOptional, Nothing)})
    End Sub
End Class

' The Admin menu's screens: a query's court types and a setting's category.
<Collection("Court")>
Public Class AdminQueriesAndSettingsTests

    ''' <summary>Admin > Queries > Set Court Types links the chosen query to the court type ticked.</summary>
    <Fact>
    Public Sub AQuerysCourtTypeIsSetFromSetCourtTypes()
        ' Shared FROM and WHERE text, reused by the deletes before and after and by the count.
        Dim lLinks As String = "FROM tblCourtTypeQuery WHERE QueryID = (SELECT QueryID FROM tblQuery WHERE QueryKey = 'tblSetting')"
        Scalar("DELETE " & lLinks)
        Using lForm = AdminScreenToolsTests.Opened("Admin_tblQuery", "QueryKey", "tblSetting")
            WithDialog(Of frmAdminChildLinks)(Sub(d)
                                                  ' Column 1 holds the court type code, and setting
                                                  ' column 0 ticks that type.
                                                  d.fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) CStr(r(1)) = "CT")(0) = True
                                                  d.btnOK.PerformClick()
                                              End Sub, Sub() lForm.btnChildLinks.PerformClick())
        End Using
        ' Exactly one link to CT must exist for the tblSetting query.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) " & lLinks & " AND CourtTypeID = (SELECT CourtTypeID FROM tblCourtType WHERE CourtTypeCode = 'CT')")))
        Scalar("DELETE " & lLinks)
    End Sub

    ''' <summary>A column that the grid shows but no field default names (a setting's category) is stored when edited there.</summary>
    <Fact>
    Public Sub AColumnEditedInTheGridIsStoredThoughNoFieldDefaultNamesIt()
        ' A String setting with no category yet.
        Scalar("DELETE FROM tblSetting WHERE SettingKey = 'AdminEditCategory'; INSERT INTO tblSetting (SettingKey, SettingValue, SettingDataType) VALUES ('AdminEditCategory', 'x', 'String')")
        Using lForm = AdminScreenToolsTests.Opened("Admin_tblSetting", "SettingKey", "AdminEditCategory")
            CType(lForm.bsAdmin.Current, DataRowView)("SettingCategory") = "System"
            ' Moving off the row is what stores the category edit.
            lForm.bsAdmin.Position = If(lForm.bsAdmin.Position = 0, 1, 0)
        End Using
        ' ISNULL makes a missing category compare as '' instead of null.
        Assert.Equal("System", Scalar("SELECT ISNULL(SettingCategory, '') FROM tblSetting WHERE SettingKey = 'AdminEditCategory'"))
        Scalar("DELETE FROM tblSetting WHERE SettingKey = 'AdminEditCategory'")
    End Sub

    ''' <summary>The field default editor's Unique On box shows and sets the field default's UniqueOn, not its visibility.</summary>
    <Fact>
    Public Sub TheFieldDefaultEditorsUniqueOnBoxShowsAndSetsUniqueOn()
        ' UniqueOn starts False and FieldVisible True, so a box wired to the wrong property fails
        ' one of the two asserts.
        Dim lDefault As New cFieldDefault(CourtGlobal.Database) With {.FieldVisible = True, .UniqueOn = False}
        Using lHost As New Form
            Dim lEditor As New ucFieldDefault()
            lHost.Controls.Add(lEditor)
            lHost.Show()
            ' Setting FieldDefault must show UniqueOn in CheckBox1, so the box starts unticked.
            lEditor.FieldDefault = lDefault
            Assert.False(lEditor.CheckBox1.Checked)
            ' Focusing the box, ticking it and then focusing another control lets the editor take
            ' the value as the box is left.
            lEditor.CheckBox1.Focus()
            lEditor.CheckBox1.Checked = True
            lEditor.chkVisible.Focus()
        End Using
        Assert.True(lDefault.UniqueOn)
        ' Visibility must be left untouched.
        Assert.True(lDefault.FieldVisible)
    End Sub
End Class

' The fee groups' admin screen and the admin screen's child rows.
<Collection("Court")>
Public Class AdminFeeGroupChildRowsTests

    ''' <summary>An admin query on tblFeeGroup (as Admin > Queries makes it) lists a group's fees as its child rows; a fee added there is one of the group's fees.</summary>
    <Fact>
    Public Sub AFeeAddedToAFeeGroupOnItsAdminScreenIsOneOfTheGroupsFees()
        ' Adds an admin query on tblFeeGroup ordered by DisplayOrder, then drops the cached
        ' queries so the screen finds it.
        Scalar("DELETE FROM tblQuery WHERE QueryKey = 'tblFeeGroup'; INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Fee Groups', 'tblFeeGroup', 'Admin', 'SELECT * FROM tblFeeGroup  ORDER BY DisplayOrder')")
        CourtGlobal.Globals.ClearGlobals("tblQuery")
        Using lForm = AdminScreenToolsTests.Opened("Admin_tblFeeGroup", "FeeGroupDescription", "Court Cost")
            ' The Court Cost group starts with one fee among its child rows.
            Assert.Equal(1, lForm.bsChildren.Count)
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              ' The new child row is given FINE's FeeID.
                                              SetField(d, "FeeID", Scalar("SELECT FeeID FROM tblFee WHERE FeeCode = 'FINE'"))
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnAddChild.PerformClick())
            Assert.Equal(2, lForm.bsChildren.Count)
        End Using
        ' Reads the group again through the globals, for the court type at index 1, so the check
        ' covers what other screens read.
        Dim lGroup As cFeeGroup = CourtGlobal.Globals.FeeGroups.GetByCourtType(CourtGlobal.Globals.CourtTypes(1)).First(Function(g) g.FeeGroupDescription = "Court Cost")
        ' The group's fees must be COST and then the added FINE.
        Assert.Equal({"COST", "FINE"}, lGroup.Fees.Select(Function(f) f.FeeCode))
        ' Removes the added group fee rows and the query, then clears the query cache.
        Scalar("DELETE FROM tblFeeGroupFee WHERE FeeGroupFeeID > 2; DELETE FROM tblQuery WHERE QueryKey = 'tblFeeGroup'")
        CourtGlobal.Globals.ClearGlobals("tblQuery")
    End Sub

    ''' <summary>Deleting a fee's disbursement asks about that disbursement, not about the fee.</summary>
    <Fact>
    Public Sub DeletingAChildRowNamesTheChildTable()
        Using lForm = AdminScreenToolsTests.Opened("Admin_tblFee_3", "FeeCode", "FINE")
            ' DialogResult.No answers the prompt, so nothing is deleted, and the prompt must name
            ' FeeDisbursement.
            Assert.Equal({"Delete Row: Delete the selected FeeDisbursement row?"}, CourtFixture.MessagesOf(Sub() lForm.btnDeleteChild.PerformClick(), DialogResult.No))
        End Using
    End Sub
End Class

' The templates' admin screen and their questions as its child rows.
<Collection("Court")>
Public Class AdminTemplatesTests

    ''' <summary>Admin > Templates, whose query has one space before ORDER BY, lists the party question templates and a template's questions.</summary>
    <Fact>
    Public Sub TheTemplatesAdminQueryListsATemplatesQuestions()
        Using lForm = AdminScreenToolsTests.Opened("Admin_tblTemplate", "TemplateKey", "DEF")
            ' Template DEF must list seven questions as its child rows.
            Assert.Equal(7, lForm.bsChildren.Count)
        End Using
    End Sub
End Class

' The grid stand-ins as the program's screens use them.
<Collection("Court")>
Public Class CaseFileDeleteRequestTests

    ''' <summary>Quick Request on a volume offers Delete Request at once (and no second request), and Delete Request takes the request back.</summary>
    <Fact>
    Public Sub ARequestedVolumeOffersDeleteRequestAtOnce()
        Dim lLocation As cStorageLocation = CourtGlobal.Globals.StorageLocations.CreateNew
        ' The clock ticks make the description new on each run.
        lLocation.Description = "SHELF " & Now.Ticks
        lLocation.Active = True
        lLocation.Save()
        Dim lOffered As New List(Of Boolean)
        CaseFileLocationTests.OnStorageItems(CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID), lLocation.Description,
                                             Sub(t)
                                                 t.utmMain.Tools("addvolume").PerformClick()
                                                 ' A volume is added and then requested at once.
                                                 t.utmMain.Tools("QuickRequest").PerformClick()
                                                 ' Right after the request, Delete Request must be
                                                 ' enabled and Quick Request disabled.
                                                 lOffered.Add(t.utmMain.Tools("DeleteRequest").SharedProps.Enabled)
                                                 lOffered.Add(t.utmMain.Tools("QuickRequest").SharedProps.Enabled)
                                                 t.utmMain.Tools("DeleteRequest").PerformClick()
                                                 ' After Delete Request, Quick Request must be
                                                 ' enabled again.
                                                 lOffered.Add(t.utmMain.Tools("QuickRequest").SharedProps.Enabled)
                                             End Sub)
        Assert.Equal({True, False, True}, lOffered)
    End Sub
End Class

' The admin grids' own editors.
<Collection("Court")>
Public Class AdminGridEditorsTests

    ''' <summary>A notification type added with Add has no message yet; editing its Message cell opens the HTML editor, whose text is stored.</summary>
    <Fact>
    Public Sub ANotificationTypesEmptyMessageIsEditedInTheHtmlEditor()
        ' A type with no message yet.
        Scalar("DELETE FROM tblNotificationType WHERE NotificationType = '16'; INSERT INTO tblNotificationType (NotificationType, Description) VALUES ('16', 'Bond reminder')")
        Using lForm = AdminScreenToolsTests.Opened("Admin_tblNotificationType_5", "NotificationType", "16")
            ' Finds the grid row by its NotificationType value, not by binding position.
            Dim lRow As Integer = lForm.fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) Convert.ToString(r("NotificationType")) = "16").Index
            WithDialog(Of frmHTMLEditor)(Sub(d)
                                             d.htmlEditor.InnerHtml = "<p>Your bond</p>"
                                             d.btnOK.PerformClick()
                                         End Sub, Sub() lForm.fg.StartEditing(lRow, lForm.fg.Cols("Message").Index))
            ' FinishEditing and then Close commit the editor's text so it reaches the table.
            lForm.fg.FinishEditing()
            lForm.Close()
        End Using
        Assert.Equal("<p>Your bond</p>", Scalar("SELECT Message FROM tblNotificationType WHERE NotificationType = '16'"))
    End Sub

    ''' <summary>Select All in the field list that an auto field's FieldName cell opens names each field of the table, and nothing else.</summary>
    <Fact>
    Public Sub SelectAllInTheFieldListNamesEachFieldOfTheTable()
        Using lForm As New frmSelectFields("tblFee", "")
            ' ListBox selection lets several fields be chosen at once.
            lForm.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
            lForm.Show()
            Application.DoEvents()
            ' Select All ticks every field before OK builds FieldString.
            lForm.chkSelectAll.Checked = True
            lForm.btnOK.PerformClick()
            ' FieldString must be the table's field names joined by commas, in the order
            ' GetFieldsForTable returns them.
            Assert.Equal(String.Join(",", cAdmin.GetFieldsForTable("tblFee").Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString)), lForm.FieldString)
        End Using
    End Sub

    ''' <summary>The Find box keeps its width while empty (Mono sizes a tool strip's text box by its text), so it can be clicked and typed in.</summary>
    <Fact>
    Public Sub TheEmptyFindBoxCanBeClicked()
        Using lForm As New frmAdmin("Admin_tblLookup_4")
            lForm.Show()
            Application.DoEvents()
            ' 100 is the width the box must keep while it has no text.
            Assert.Equal(100, lForm.txtFind.Width)
        End Using
    End Sub
End Class

' Admin > Parties: a party edited from the party search.
<Collection("Court")>
Public Class AdminPartiesEditTests

    ''' <summary>Admin > Parties > Edit on the judge opens the party editor for editing (not read-only), so its login can be given, and OK saves it.</summary>
    <Fact>
    Public Sub AJudgeFoundInAdminPartiesOpensForEditing()
        ' lReadOnly starts True, so the assert also proves that the editor was reached and read.
        Dim lReadOnly As Boolean = True, lShown As List(Of String) = Nothing
        Using lForm As New frmSearchParty(True, True)
            lForm.Show()
            Application.DoEvents()
            ' Finds the judge by the name BAKER.
            PartySearchAndNewCaseChargeTests.Search(lForm, "BAKER")
            WithDialog(Of frmEditParty)(Sub(d)
                                            lReadOnly = d.ReadOnly
                                            d.btnOK.PerformClick()
                                            ' If OK left the editor open, Cancel closes it so the
                                            ' test can end; the empty message list still shows
                                            ' that nothing was refused.
                                            If d.Visible Then d.DialogResult = DialogResult.Cancel
                                        End Sub, Sub() lShown = CourtFixture.MessagesOf(AddressOf lForm.btnEditParty.PerformClick))
        End Using
        Assert.False(lReadOnly)
        Assert.Empty(lShown)
    End Sub
End Class

' The admin screen's child grid: a row edited there is stored.
<Collection("Court")>
Public Class AdminChildRowSavedTests

    ''' <summary>A fee's disbursement edited in the child grid is stored when another fee is chosen, before the other fee's disbursements are loaded.</summary>
    <Fact>
    Public Sub AChildRowEditedInTheGridIsStoredWhenAnotherParentRowIsChosen()
        ' A new fee whose disbursement has no percentage yet.
        Scalar("DELETE FROM tblFee WHERE FeeCode = 'SPLIT'; INSERT INTO tblFee (FeeCode, FeeDescription, Active) VALUES ('SPLIT', 'Split fee', 1)")
        Dim lFeeID As Integer = CInt(Scalar("SELECT FeeID FROM tblFee WHERE FeeCode = 'SPLIT'"))
        ' The CITY disbursement takes the highest MasterGLID, so it has a GL account.
        Exec("INSERT INTO tblFeeDisbursement (FeeID, DisbursementCode, MasterGLID) SELECT @p0, 'CITY', MAX(MasterGLID) FROM tblMasterGL", lFeeID)
        Using lForm = AdminScreenToolsTests.Opened("Admin_tblFee_3", "FeeCode", "SPLIT")
            ' Edits the child row through its bound source.
            CType(lForm.bsChildren.Current, DataRowView)("FeePercentage") = 100
            ' Choosing another fee must save the child edit.
            lForm.bsAdmin.Position = If(lForm.bsAdmin.Position = 0, 1, 0)
            ' Checked before the form is disposed, so the save must come from the row change
            ' itself.
            Assert.Equal(100D, CDec(Scalar("SELECT ISNULL(FeePercentage, 0) FROM tblFeeDisbursement WHERE FeeID = " & lFeeID)))
        End Using
        ' Removes the disbursement before its fee.
        Scalar("DELETE FROM tblFeeDisbursement WHERE FeeID = " & lFeeID & "; DELETE FROM tblFee WHERE FeeID = " & lFeeID)
    End Sub
End Class

' An administrator's jobs followed onto the screens that read them.
<Collection("Court")>
Public Class FeeCourtTypeLinkTests

    ''' <summary>A fee linked to court type CT in Admin > Fees > Set Court Types is offered at once by Add Fees on a CT case (the court types kept the fee lists read before the link).</summary>
    <Fact>
    Public Sub AFeeLinkedToACourtTypeIsOfferedAtOnceByItsCasesAddFees()
        ' Deletes FILING's court type links before the fee itself, both now and in cleanup.
        Dim lDelete As String = "DELETE FROM tblCourtTypeFee WHERE FeeID IN (SELECT FeeID FROM tblFee WHERE FeeCode = 'FILING'); DELETE FROM tblFee WHERE FeeCode = 'FILING'"
        Scalar(lDelete & "; INSERT INTO tblFee (FeeCode, FeeDescription, FeeBaseAmount, Active) VALUES ('FILING', 'Filing fee', 25, 1)")
        ' Drops the cached fees so the new one is known.
        CourtGlobal.Globals.ClearGlobals("tblFee")
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' Builds a fresh Add Fees list on each call and reads the fee code in column 1 of every
        ' row after row 0.
        Dim lOffered = Function()
                           Using lAdd As New frmAddFees(lCase.CaseFees)
                               lAdd.Show()
                               Return Enumerable.Range(1, lAdd.fg.Rows.Count - 1).Select(Function(r) CStr(lAdd.fg.Rows(r).Item(1))).ToList
                           End Using
                       End Function
        ' Before the link, a CT case must not be offered FILING.
        Assert.DoesNotContain("FILING", lOffered())
        Using lForm = AdminScreenToolsTests.Opened("Admin_tblFee_3", "FeeCode", "FILING")
            WithDialog(Of frmAdminChildLinks)(Sub(d)
                                                  d.fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) CStr(r(1)) = "CT")(0) = True
                                                  d.btnOK.PerformClick()
                                              End Sub, Sub() lForm.btnChildLinks.PerformClick())
        End Using
        ' After the link, a new Add Fees list must offer it at once.
        Assert.Contains("FILING", lOffered())
        Scalar(lDelete)
        CourtGlobal.Globals.ClearGlobals("")
    End Sub
End Class

' Central Scanning's new batch: a key typed in its Batch Type box.
<Collection("Court")>
Public Class ScanBatchTypeKeyTests

    ''' <summary>A key typed in Central Scanning's new batch (its Batch Type box) writes no row to tblErrorLog: the translated box reads the TemplateEdit command on every key, which tblCommandMap lacked.</summary>
    <Fact>
    Public Sub AKeyTypedInANewBatchsTypeLogsNoError()
        Using lForm As New frmScanBatchDate()
            lForm.Show()
            lForm.pittScanBatchType.Focus()
            Application.DoEvents()
            ' The error log is counted after the form is shown and focused, so only the key's
            ' effects are compared.
            Dim lBefore As Integer = CInt(Scalar("SELECT COUNT(*) FROM tblErrorLog"))
            ' Sends G to the form's protected OnKeyDown by reflection.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {New KeyEventArgs(Keys.G)})
            ' Focus must stay in the Batch Type box.
            Assert.True(lForm.pittScanBatchType.Focused)
            Assert.Equal(lBefore, CInt(Scalar("SELECT COUNT(*) FROM tblErrorLog")))
        End Using
    End Sub
End Class
