' The Admin and Tools menus' screens as frmMain opens them: an admin table with its child rows
' (frmAdmin, frmAdminDetail), roles and rights, keyboard shortcuts, user options and the change
' of password; and the password rules that they rest on (cParty, cPartyUser).
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

Friend Module AdminTesting
    ''' <summary>Runs pRun; when the modal dialog of type T shows, pOnDialog acts on it once (forms shown otherwise are passed by).</summary>
    Public Sub WithDialog(Of T As Form)(ByVal pOnDialog As Action(Of T), ByVal pRun As Action)
        ' lDone is written once by the Tick handler and read after pRun returns. It stops the
        ' handler from acting a second time while the timer keeps ticking, and the final Assert
        ' fails the test when no matching dialog showed during pRun.
        Dim lDone As Boolean = False
        ' A Windows Forms timer ticks on the UI thread, so Tick only runs while pRun pumps
        ' messages, as a modal ShowDialog does. The 100 ms interval is how often open forms are
        ' polled.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    ' Only a visible modal form of type T is taken, so a form of
                                    ' that type opened with Show is passed by. This matters when T
                                    ' is Form, because the frmAdmin under test is itself open.
                                    Dim lForm As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)
                                    If lDone OrElse lForm Is Nothing Then Exit Sub
                                    ' lDone is set before pOnDialog runs because pOnDialog clicks
                                    ' buttons that may show message boxes and pump messages, which
                                    ' lets this handler run again. Setting it first keeps that
                                    ' nested tick from acting on the same dialog twice.
                                    lDone = True
                                    pOnDialog(lForm)
                                End Sub
        ' The timer is started before pRun because pRun does not return until the modal dialog is
        ' closed.
        lTimer.Start()
        Try
            pRun()
        Finally
            ' Disposing in Finally stops the polling even when pRun throws, so a later test's
            ' dialog is not handled by this one.
            lTimer.Dispose()
        End Try
        Assert.True(lDone)
    End Sub

    ''' <summary>Enters a value in the detail grid's row of that field, as the user types it.</summary>
    Public Sub SetField(ByVal pDetail As frmAdminDetail, ByVal pField As String, ByVal pValue As Object)
        ' Grid rows carry their field name in UserData, and column 1 holds the value. First throws
        ' if no row has that field name, so a misspelt field fails the test at once.
        pDetail.fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) CStr(r.UserData) = pField).Item(1) = pValue
    End Sub

    ''' <summary>
    ''' Used both to read a single value and to run setup or cleanup statements, whose result is
    ''' ignored.
    ''' </summary>
    Public Function Scalar(ByVal pSQL As String) As Object
        Return CourtGlobal.Database.ExecuteScalar(pSQL)
    End Function
End Module

<Collection("Court")>
Public Class AdminTableTests

    ''' <summary>
    ''' The search walks the binding source's view, with its sort and filter applied, so the index
    ''' it returns can be assigned to bsAdmin.Position. It returns -1 when the fee is not listed, as
    ''' after the delete below.
    ''' </summary>
    Private Shared Function FeeRowOf(ByVal pForm As frmAdmin, ByVal pFeeCode As String) As Integer
        Dim lView = CType(pForm.bsAdmin.List, DataView)
        For i As Integer = 0 To lView.Count - 1
            If CStr(lView(i)("FeeCode")) = pFeeCode Then Return i
        Next
        Return -1
    End Function

    <Fact>
    Public Sub FeesAddedEditedAndDeletedWithTheirDisbursements()
        ' Removes rows left by earlier runs. The disbursement goes first so that none is left
        ' pointing at a removed fee.
        Scalar("DELETE FROM tblFeeDisbursement WHERE DisbursementCode = 'STATE'; DELETE FROM tblFee WHERE FeeCode IN ('FILING', 'COPY')")
        Using lForm As New frmAdmin("Admin_tblFee_3")
            lForm.Show()
            ' Lets the shown form finish loading before its buttons are clicked.
            Application.DoEvents()

            ' Add: OK with the required fields empty is refused; then two fees are added.
            Dim lRefused As List(Of String) = Nothing
            ' The first OK, clicked with nothing entered, must be refused. MessagesOf collects
            ' what that click shows. The fields are then filled and OK is clicked again, which
            ' saves and closes the dialog so that btnAdd's click can return.
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              lRefused = CourtFixture.MessagesOf(Sub() d.btnOK.PerformClick())
                                              SetField(d, "FeeCode", "FILING") : SetField(d, "FeeDescription", "Filing fee") : SetField(d, "FeeBaseAmount", 25.5D)
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnAdd.PerformClick())
            ' The refusal names FeeCode and FeeDescription but not FeeBaseAmount, so the base
            ' amount may be left empty, as the COPY fee is.
            Assert.Equal({"Cannot Save: The following fields must be entered before saving:" & vbCrLf & "FeeCode, FeeDescription"}, lRefused)
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              SetField(d, "FeeCode", "COPY") : SetField(d, "FeeDescription", "Copy fee")
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnAdd.PerformClick())
            Assert.Equal(25.5D, CDec(Scalar("SELECT FeeBaseAmount FROM tblFee WHERE FeeCode = 'FILING'")))
            ' Both new fees must be in the grid's view, not only in the database.
            Assert.True(FeeRowOf(lForm, "FILING") >= 0 AndAlso FeeRowOf(lForm, "COPY") >= 0)

            ' Edit in the grid: leaving the row saves it.
            lForm.bsAdmin.Position = FeeRowOf(lForm, "FILING")
            CType(lForm.bsAdmin.Current, DataRowView)("FeeDescription") = "Filing fee, civil"
            ' Moving the position off the edited row commits the change. The database read that
            ' follows proves the save happened on leaving the row, with no button clicked.
            lForm.bsAdmin.Position = FeeRowOf(lForm, "COPY")
            Assert.Equal("Filing fee, civil", Scalar("SELECT FeeDescription FROM tblFee WHERE FeeCode = 'FILING'"))

            ' Edit in the detail dialog.
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              ' btnEdit opens the current row, which is COPY after
                                              ' the move above, so the amount of 2 is checked
                                              ' against COPY.
                                              SetField(d, "FeeBaseAmount", 2D)
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnEdit.PerformClick())
            Assert.Equal(2D, CDec(Scalar("SELECT FeeBaseAmount FROM tblFee WHERE FeeCode = 'COPY'")))

            ' A disbursement of the filing fee.
            lForm.bsAdmin.Position = FeeRowOf(lForm, "FILING")
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              ' The GL ID is looked up by account code. MAX yields
                                              ' one ID even if several rows share that code.
                                              SetField(d, "DisbursementCode", "STATE") : SetField(d, "FeePercentage", 60D) : SetField(d, "MasterGLID", Scalar("SELECT MAX(MasterGLID) FROM tblMasterGL WHERE GLCode = '001-3510-100'"))
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnAddChild.PerformClick())
            ' The child dialog ties the disbursement to the fee at bsAdmin's current position,
            ' FILING, so the two FeeIDs must match.
            Assert.Equal(Scalar("SELECT FeeID FROM tblFee WHERE FeeCode = 'FILING'"), Scalar("SELECT FeeID FROM tblFeeDisbursement WHERE DisbursementCode = 'STATE'"))
            ' bsChildren lists the children of the current fee only, which is just the new
            ' disbursement.
            Assert.Equal(1, lForm.bsChildren.Count)

            ' Delete, once the user says yes; the audit keeps the deleted row's fields.
            lForm.bsAdmin.Position = FeeRowOf(lForm, "COPY")
            ' The ID is read before the delete, because the audit row is matched by SourceTableID
            ' and the fee row will be gone afterwards.
            Dim lCopyID As Object = Scalar("SELECT FeeID FROM tblFee WHERE FeeCode = 'COPY'")
            ' Yes answers the delete confirmation that the click shows.
            CourtFixture.MessagesOf(Sub() lForm.btnDelete.PerformClick(), DialogResult.Yes)
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM tblFee WHERE FeeCode = 'COPY'")))
            ' A delete is audited per field, with the old value kept and NewValue left null.
            Assert.Equal("COPY", Scalar("SELECT OldValue FROM tblAudit WHERE SourceTable = 'tblFee' AND FieldName = 'FeeCode' AND NewValue IS NULL AND SourceTableID = " & lCopyID.ToString))
            Assert.Equal(-1, FeeRowOf(lForm, "COPY"))
        End Using
    End Sub

    ''' <summary>A fee made on the screen, with a disbursement given its code, percentage and GL account in the child dialog, is calculated by Validate Fee with that account.</summary>
    <Fact>
    Public Sub AFeeMadeOnTheScreenIsCalculatedWithItsDisbursementsGLAccount()
        Scalar("DELETE FROM tblFeeDisbursement WHERE DisbursementCode = 'CLERK'; DELETE FROM tblFee WHERE FeeCode = 'RECORDS'")
        Using lForm As New frmAdmin("Admin_tblFee_3")
            lForm.Show()
            Application.DoEvents()
            ' Makes a fee from scratch, so the calculation below rests only on what the screen
            ' saved.
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              SetField(d, "FeeCode", "RECORDS") : SetField(d, "FeeDescription", "Records fee") : SetField(d, "FeeBaseAmount", 20D)
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnAdd.PerformClick())
            lForm.bsAdmin.Position = FeeRowOf(lForm, "RECORDS")
            Dim lRefused As List(Of String) = Nothing
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              ' With the code and percentage set but no GL
                                              ' account, OK is refused, and the message names only
                                              ' MasterGLID.
                                              SetField(d, "DisbursementCode", "CLERK") : SetField(d, "FeePercentage", 100D)
                                              lRefused = CourtFixture.MessagesOf(Sub() d.btnOK.PerformClick())
                                              SetField(d, "MasterGLID", Scalar("SELECT MAX(MasterGLID) FROM tblMasterGL WHERE GLCode = '001-3510-100'"))
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnAddChild.PerformClick())
            Assert.Equal({"Cannot Save: The following fields must be entered before saving:" & vbCrLf & "MasterGLID"}, lRefused)
            Dim lCalculated As String = Nothing
            ' Validate Fee shows a plain Form hosting a ucFeeValidation. With T as Form, the
            ' non-modal frmAdmin is skipped by WithDialog's modal check.
            WithDialog(Of Form)(Sub(d)
                                    Dim lCheck = d.Controls.OfType(Of ucFeeValidation).Single
                                    lCheck.btnCalculate.PerformClick()
                                    ' Rows.Fixed is the number of header rows, which is also the
                                    ' index of the first data row.
                                    Dim lRow As Integer = lCheck.fgFeeDisbursements.Rows.Fixed
                                    ' Columns 1 to 3 of that row are joined with spaces. The
                                    ' expected value is the disbursement code, the account and its
                                    ' description.
                                    lCalculated = lCheck.fgFeeDisbursements(lRow, 1) & " " & lCheck.fgFeeDisbursements(lRow, 2) & " " & lCheck.fgFeeDisbursements(lRow, 3)
                                    d.Close()
                                End Sub, Sub() lForm.btnValidateFee.PerformClick())
            Assert.Equal("CLERK 001-3510 Court fines and costs", lCalculated)
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class RolesAndRightsTests

    <Fact>
    Public Sub ARoleAddedAndARightOfItChanged()
        ' A leftover Clerk role would make the lookup by name below ambiguous.
        Scalar("DELETE FROM tblRole WHERE RoleName = 'Clerk'")
        Using lForm As New frmRightsEditor
            lForm.Show()
            Dim lRoles = lForm.ucRoles
            WithDialog(Of frmEditRole)(Sub(d)
                                           d.txtRoleName.Text = "Clerk" : d.txtRoleDescription.Text = "Clerk of court" : d.chkRoleActive.Checked = True
                                           d.OK_Button.PerformClick()
                                       End Sub, Sub() lRoles.btnAdd.PerformClick())
            Dim lRoleID As Integer = CInt(Scalar("SELECT RoleID FROM tblRole WHERE RoleName = 'Clerk'"))

            ' Selecting the role's item is what loads its rights into RightsTree.
            lRoles.ulvRoleList.SelectedItems.Add(lRoles.ulvRoleList.Items.Cast(Of Infragistics.Win.UltraWinListView.UltraListViewItem).First(Function(i) CStr(i.Value) = "Clerk"))
            Dim lGrid = lRoles.RightsTree.fgRights
            ' Only rows whose UserData is a cRight hold a right. The TypeOf check passes by the
            ' others before the cast.
            Dim lRow As Integer = lGrid.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) TypeOf r.UserData Is cRight AndAlso CType(r.UserData, cRight).RightName = "ViewAuditHistory").Index
            lGrid(lRow, 1) = FENRIZALib.FENRIZARight.PermissionEnum.Update
            ' Assigning a cell in code does not raise AfterEdit, so the private handler is invoked
            ' through reflection with the arguments a user edit would give. That handler is what
            ' writes tblRoleRight.
            GetType(ucRightsGrid).GetMethod("fgRights_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lRoles.RightsTree, {lGrid, New C1.Win.C1FlexGrid.RowColEventArgs(lRow, 1)})
            Assert.Equal(CInt(FENRIZALib.FENRIZARight.PermissionEnum.Update), CInt(Scalar("SELECT rr.RightPermission FROM tblRoleRight rr JOIN tblRight r ON r.RightID = rr.RightID WHERE r.RightName = 'ViewAuditHistory' AND rr.RoleID = " & lRoleID)))
            ' Drawn again (as a dialog over it makes Mono do), the grid shows the right as it was set.
            lRoles.RightsTree.Refresh()
            ' Reads the cell again after the refresh, by right name, so a redraw that reloaded
            ' stale data would fail here.
            Assert.Equal(CInt(FENRIZALib.FENRIZARight.PermissionEnum.Update), CInt(lGrid.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) TypeOf r.UserData Is cRight AndAlso CType(r.UserData, cRight).RightName = "ViewAuditHistory")(1)))
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class ToolsMenuTests

    <Fact>
    Public Sub AShortcutAssignedToACommand()
        Using lForm As New frmKeyboardCustomize
            lForm.Show()
            ' Find with searchAllChildren True reaches controls nested in containers. Index 0
            ' throws if the name is missing.
            Dim lCommands = CType(lForm.Controls.Find("lstCommands", True)(0), ListBox)
            Dim lShortcuts = CType(lForm.Controls.Find("coShortcut", True)(0), Infragistics.Win.UltraWinEditors.UltraComboEditor)
            ' The category is chosen first because it fills lstCommands, from which AddRow is then
            ' picked.
            CType(lForm.Controls.Find("lstCategories", True)(0), ListBox).SelectedItem = "Grid"
            lCommands.SelectedItem = lCommands.Items.Cast(Of cCommandMap).First(Function(c) c.CommandName = "AddRow")
            ' Picks the index of the item whose wrapped Shortcut is CtrlN.
            lShortcuts.SelectedIndex = Enumerable.Range(0, lShortcuts.Items.Count).First(Function(i) CType(lShortcuts.Items(i).DataValue, FENRIZA.DradaNo.ShortcutWrapper).Shortcut = Shortcut.CtrlN)
            CType(lForm.Controls.Find("cmdAssign", True)(0), Infragistics.Win.Misc.UltraButton).PerformClick()
        End Using
        Try
            ' The command map keeps the Shortcut's integer value as text. Shortcut.CtrlN equals
            ' Keys.Control Or Keys.N, so the live key table must match that pair.
            Assert.Equal(CInt(Shortcut.CtrlN).ToString, Scalar("SELECT ShortCut FROM tblCommandMap WHERE CommandName = 'AddRow'"))
            Assert.Equal(Keys.Control Or Keys.N, CourtGlobal.CourtKeys.AddRow)
        Finally
            ' Resets the mapping to '0', then clears the cached tblCommandMap globals so later
            ' tests read the reset map, not the cached CtrlN.
            Scalar("UPDATE tblCommandMap SET ShortCut = '0' WHERE CommandName = 'AddRow'")
            CourtGlobal.Globals.ClearGlobals("tblCommandMap")
        End Try
    End Sub

    <Fact>
    Public Sub UserOptionsKeptAfterANewLogin()
        Using lForm As New frmUserOptions
            lForm.Show()
            ' Toggling rather than setting a fixed value makes the test change the option whatever
            ' was stored before.
            lForm.chkAutoPrintCaseLabel.Checked = Not lForm.chkAutoPrintCaseLabel.Checked
            Dim lChosen As Boolean = lForm.chkAutoPrintCaseLabel.Checked
            lForm.btnOK.PerformClick()
            ' Reconfiguring the data layer and logging in again reload the preferences, so the
            ' next Assert checks the saved option and not the form's in-memory copy.
            Assert.True(CourtGlobal.ConfigureDataLayer(CourtFixture.Setting))
            Assert.NotNull(CourtGlobal.DataLayer.LoginUser("admin", "admin", True, False, False))
            Assert.Equal(lChosen, CourtGlobal.Globals.UserPreferences.AutoLabelPrint)
            Assert.Equal(lChosen.ToString, Scalar("SELECT ElementData FROM tblUserPreference WHERE ElementName = 'AutoLabelPrint' AND UserID = " & CourtGlobal.CurrentUser.PartyID))
        End Using
    End Sub

    <Fact>
    Public Sub ThePasswordChangedAndTheNewOneLogsIn()
        Try
            Dim lRefused As List(Of String) = Nothing
            WithDialog(Of frmResetPassword)(Sub(d)
                                                ' The first OK, with empty boxes, is refused with
                                                ' the length rule. The expected text gives 5 as the
                                                ' minimum, so Secret99 passes.
                                                lRefused = CourtFixture.MessagesOf(Sub() d.OK_Button.PerformClick())
                                                d.txtPassword.Text = "Secret99" : d.txtPasswordConfirm.Text = "Secret99"
                                                d.OK_Button.PerformClick()
                                            End Sub, Sub() frmMain.ChangeCurrentUserPassword())
            Assert.Equal({"Invalid Password: The password you entered does not meet the security requirements." & vbCrLf & vbCrLf & "A password has at least 5 characters."}, lRefused)
            ' The old password moves into PasswordOld1 as it was stored, here the plain text
            ' admin.
            Assert.Equal("admin", Scalar("SELECT PasswordOld1 FROM tblParty WHERE UserLogin = 'admin'"))
            Assert.Null(CourtGlobal.DataLayer.LoginUser("admin", "admin", True, False, False))
            Assert.NotNull(CourtGlobal.DataLayer.LoginUser("admin", "Secret99", True, False, False))
        Finally
            ' Restores the plain password with UserGUID 0. As PasswordMatches("plain", "plain", 0)
            ' below shows, a salt of 0 compares the stored text as given, so admin logs in again.
            Scalar("UPDATE tblParty SET UserPassword = 'admin', UserGUID = 0 WHERE UserLogin = 'admin'")
            Assert.NotNull(CourtGlobal.DataLayer.LoginUser("admin", "admin", True, False, False))
        End Try
    End Sub

    <Fact>
    Public Sub AWindowsLayoutIsSavedWithNoEarlierLayoutLoaded()
        ' An 8-character suffix from a new GUID gives a form name with no earlier saved layout.
        Dim lName As String = "frmLayout" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Using lForm As New Form With {.Name = lName}
            PersistUI.PersistSaveControlData(Nothing, lForm, "")
        End Using
        ' Saving with nothing loaded must still write exactly one row, keyed by the form name
        ' followed by "|" for this form.
        Assert.Equal(1, CInt(Exec("SELECT COUNT(*) FROM tblUserPreference WHERE ElementName = @p0 AND UserID = @p1", lName & "|", CourtGlobal.CurrentUser.PartyID)))
    End Sub

    <Fact>
    Public Sub AHiddenTextIsShownAgainWithItsReplacementUnchanged()
        ' The text is saved hidden, then saved again unhidden with the same form, control and
        ' replacement. The second save must clear Hidden on the stored row.
        Dim lText As New FENRIZA.SharedRemoting.PersistText With {.FormName = "frmText" & Guid.NewGuid.ToString("N").Substring(0, 8), .ControlName = "lblName", .ElementName = "lblName", .TextReplacement = "Name", .Hidden = True}
        PersistUI.PersistTextData(lText)
        lText.Hidden = False
        PersistUI.PersistTextData(lText)
        Assert.False(CBool(Exec("SELECT Hidden FROM tblPersistText WHERE FormName = @p0", lText.FormName)))
    End Sub
End Class

<Collection("Court")>
Public Class PasswordRuleTests

    <Fact>
    Public Sub ANewPasswordMeetsTheLengthAndIsNoneOfTheLastOnes()
        ' Minimum length 6 and a duplicate count of 2. "short" has 5 characters and is refused,
        ' "older1" equals PasswordOld1 and is refused, and "oldest1", though it is PasswordOld2,
        ' is accepted. So with a count of 2, PasswordOld2 is not among the passwords compared.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.UserPassword = "current1", .PasswordOld1 = "older1", .PasswordOld2 = "oldest1", .PasswordMinimumLength = 6, .PasswordDuplicateControlCount = 2}
        Dim lMessage As String = ""
        Assert.False(lParty.IsNewPasswordValid("short", lMessage))
        Assert.Equal("The password must be at least 6 characters long.", lMessage)
        Assert.False(lParty.IsNewPasswordValid("older1", lMessage))
        Assert.Equal("The password was used before.", lMessage)
        Assert.True(lParty.IsNewPasswordValid("oldest1", lMessage))
        lParty.PushCurrentPasswordToOld()
        ' Pushing shifts each password one place down: current goes to Old1, Old1 to Old2, and the
        ' oldest is dropped.
        Assert.Equal({"current1", "older1"}, {lParty.PasswordOld1, lParty.PasswordOld2})
    End Sub

    <Fact>
    Public Sub APasswordExpiresAfterItsDays()
        ' With 30 days allowed, a change 31 days ago is expired and one 29 days ago is not.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PasswordExpiredDays = 30, .PasswordLastModified = Now.AddDays(-31)}
        Assert.True(lParty.IsPasswordExpired())
        lParty.PasswordLastModified = Now.AddDays(-29)
        Assert.False(lParty.IsPasswordExpired())
        lParty.ExpirePassword()
        Assert.True(lParty.IsPasswordExpired())
        ' A limit of 0 turns expiry off, even right after ExpirePassword.
        lParty.PasswordExpiredDays = 0
        Assert.False(lParty.IsPasswordExpired())
    End Sub

    <Fact>
    Public Sub AnEncryptedPasswordMatchesOnlyWithItsSalt()
        ' lGUID receives the salt that EncryptPassword generates, and the Assert shows it is not
        ' 0.
        Dim lGUID As Integer = 0
        Dim lStored As String = cPartyUser.EncryptPassword("Secret99", lGUID)
        Assert.NotEqual(0, lGUID)
        Assert.NotEqual("Secret99", lStored)
        Assert.True(cPartyUser.PasswordMatches("Secret99", lStored, lGUID))
        Assert.False(cPartyUser.PasswordMatches("Secret98", lStored, lGUID))
        ' Changing the salt by one breaks the match, so the stored text is checked only together
        ' with its own salt.
        Assert.False(cPartyUser.PasswordMatches("Secret99", lStored, lGUID + 1))
        Assert.True(cPartyUser.PasswordMatches("plain", "plain", 0))
    End Sub
End Class

''' <summary>The support window as frmMain opens it (Ctrl+Shift+S): its Activity and App Log tabs.</summary>
<Collection("Court")>
Public Class SupportTests

    Private Shared Function OpenSupport(ByVal pTab As String) As frmSupport
        ' The main form from CaseSearchTests opens the window at the named tab. Single then throws
        ' unless exactly one support window is open.
        CaseSearchTests.MainForm.ShowSupportForm(pTab)
        Dim lSupport As frmSupport = Application.OpenForms.OfType(Of frmSupport).Single
        Application.DoEvents()
        Return lSupport
    End Function

    <Fact>
    Public Sub AChangeOnTheActivityTabOpensItsAudit()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The audit row is dated 50 years ahead, and the test expects it to be the first data row
        ' of the Activity grid, the one that is double-clicked.
        Exec("INSERT INTO tblAudit (SourceTable, SourceTableID, FieldName, OldValue, NewValue, CreateDate, CreateByUserID) VALUES ('tblCase', @p0, 'Support', 'a', 'b', @p1, 1)", lCase.CaseID, Date.Now.AddYears(50))
        CourtGlobal.InDebugMode = True ' the Activity tab shows in debug mode (-debug) alone
        Try
            Dim lSupport As frmSupport = OpenSupport("tabActivity")
            Dim lUntil As Date = Date.Now.AddSeconds(15)
            ' Activity loads while messages are pumped, so the loop waits up to 15 seconds for the
            ' grid's DataSource. If time runs out, the test goes on and fails on the rows.
            Do Until lSupport.fgActivity.DataSource IsNot Nothing OrElse Date.Now > lUntil
                Application.DoEvents()
            Loop
            lSupport.fgActivity.Row = lSupport.fgActivity.Rows.Fixed
            Dim lAudited As String = Nothing
            WithDialog(Of frmViewAuditTree)(Sub(d)
                                                lAudited = d.ParentObject.GetTableName & " " & d.ParentObject.ID
                                                d.Close()
                                            End Sub, Sub() lSupport.GetType.GetMethod("fgActivity_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lSupport, {lSupport.fgActivity, EventArgs.Empty}))
            Assert.Equal("tblCase " & lCase.CaseID, lAudited)
        Finally
            ' SingleOrDefault with ?. closes the window only if it opened, so the cleanup also
            ' runs when OpenSupport failed.
            Application.OpenForms.OfType(Of frmSupport).SingleOrDefault?.Close()
            CourtGlobal.InDebugMode = False
            Exec("DELETE FROM tblAudit WHERE FieldName = 'Support' AND SourceTableID = @p0", lCase.CaseID)
        End Try
    End Sub

    <Fact>
    Public Sub AnItemLoggedWhileTheWindowIsOpenIsListed()
        Dim lSupport As frmSupport = OpenSupport("tabLog")
        Try
            Dim lBefore As Integer = CourtGlobal.LogItems.Count
            CourtGlobal.LogMessage("Support window test", New ApplicationException("Support"), Diagnostics.TraceEventType.Information)
            ' The tab title is updated as the item is logged and shows the new count. With 7 items
            ' before, it reads "App Log (8)".
            Assert.Equal("App Log (" & (lBefore + 1) & ")", lSupport.tabLog.Text)
            ' The Exception column stays hidden on this tab even for an item logged with an
            ' exception.
            Assert.False(lSupport.fgLogItems.Cols("Exception").Visible)
        Finally
            lSupport.Close()
        End Try
    End Sub
End Class
