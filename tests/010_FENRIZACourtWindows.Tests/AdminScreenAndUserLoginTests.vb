' The Admin and Tools menus' screens, each through its
' screen as frmMain opens it (frmAdmin with its settings, the party editor's user login).
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Drives the admin screen, the party editor's login dialog and the MyCourt notification list as a
''' user would. Each test seeds or clears rows with SQL, opens the form, and works any dialog it
''' raises inside WithDialog, whose first lambda handles the dialog that the second lambda opens. It
''' then checks the grid, the binding source or the database. GridCursorTests adds ClickCell, which
''' gives a grid a left click through its own mouse handlers. All tests share one database through
''' the Court collection, so they set up the rows they rely on before opening a form.
''' </summary>
<Collection("Court")>
Public Class AdminScreenAndUserLoginTests

    <Fact>
    Public Sub AFeesCourtTypeSetIsShownCheckedWhenSetCourtTypesOpensAgain()
        ' Removing COST's court type links first makes the first Set Court Types opening start
        ' with CT unticked, whatever earlier tests left.
        Scalar("DELETE FROM tblCourtTypeFee WHERE FeeID = (SELECT FeeID FROM tblFee WHERE FeeCode = 'COST')")
        Using lForm As New frmAdmin("Admin_tblFee_3")
            lForm.Show()
            Application.DoEvents()
            Dim lView = CType(lForm.bsAdmin.List, DataView)
            ' Makes COST current by its index in the binding source's DataView; First throws if no
            ' COST fee is listed.
            lForm.bsAdmin.Position = Enumerable.Range(0, lView.Count).First(Function(i) CStr(lView(i)("FeeCode")) = "COST")
            Dim lShown As New List(Of Boolean)
            ' The dialog opens twice: the first pass ticks CT and saves, and the second reads back
            ' whether the saved link shows ticked.
            For i As Integer = 1 To 2
                WithDialog(Of frmAdminChildLinks)(Sub(d)
                                                      Dim lRow As Row = d.fg.Rows.Cast(Of Row).First(Function(r) CStr(r(1)) = "CT")
                                                      ' A null tick cell counts as unticked, so CBool
                                                      ' never sees a null.
                                                      lShown.Add(CBool(If(lRow(0), False)))
                                                      lRow(0) = True
                                                      d.btnOK.PerformClick()
                                                  End Sub, Sub() lForm.btnChildLinks.PerformClick())
            Next
            ' False comes from the first opening, after the links were deleted, and True from the
            ' second, after the first OK saved the link.
            Assert.Equal({False, True}, lShown)
            ' Ticking an already linked type and pressing OK again must not store a second link.
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM tblCourtTypeFee WHERE FeeID = (SELECT FeeID FROM tblFee WHERE FeeCode = 'COST')")))
        End Using
    End Sub

    <Fact>
    Public Sub AnEditedRowStaysChosenAndAMovedColumnInPlaceWhenTheTableReloads()
        ' Both rows go under AAGroup so they sort ahead of the seeded groups, which puts ZZ1 at
        ' position 0.
        Scalar("DELETE FROM tblLookup WHERE Code IN ('ZZ1', 'ZZ2'); INSERT INTO tblLookup (LookupGroup, Code, Active) VALUES ('AAGroup', 'ZZ1', 1), ('AAGroup', 'ZZ2', 1)")
        Using lForm As New frmAdmin("Admin_tblLookup_4")
            lForm.Show()
            Application.DoEvents()
            lForm.fg.Cols.Move(lForm.fg.Cols("Code").Index, 1)
            ' The form's private fg_AfterDragColumn handler is called directly, with Nothing as
            ' its event arguments, so the form records the move as if it were dragged.
            GetType(frmAdmin).GetMethod("fg_AfterDragColumn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm.fg, Nothing})
            lForm.bsAdmin.Position = 0
            Assert.Equal("ZZ1", CStr(CType(lForm.bsAdmin.Current, DataRowView)("Code")))
            ' The edit moves the row to the end of the table's order.
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              SetField(d, "LookupGroup", "zzzGroup")
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnEdit.PerformClick())
            ' After the edit reloads the table, the cursor must follow ZZ1 to its new place and
            ' Code must stay at index 1.
            Assert.Equal("ZZ1", CStr(CType(lForm.bsAdmin.Current, DataRowView)("Code")))
            Assert.Equal(1, lForm.fg.Cols("Code").Index)
            ' The reset drops the saved layout so later tests open this table with its default
            ' columns.
            lForm.btnResetLayout.PerformClick()
        End Using
    End Sub

    ''' <summary>Admin > Settings: a Boolean setting ticked in the grid, and a setting added with the data type its value is edited in.</summary>
    <Fact>
    Public Sub ABooleanSettingTickedAndASettingAddedWithItsDataType()
        Scalar("DELETE FROM tblSetting WHERE SettingKey IN ('AdminEditFlag', 'AdminEditText'); INSERT INTO tblSetting (SettingKey, SettingValue, SettingDataType) VALUES ('AdminEditFlag', 'False', 'Boolean')")
        Using lForm As New frmAdmin("Admin_tblSetting")
            lForm.Show()
            Application.DoEvents()
            ' Finds the row whose SettingKey is exactly AdminEditFlag, ignoring case, from the
            ' first data row and without wrapping.
            Dim lRow As Integer = lForm.fg.FindRow("AdminEditFlag", lForm.fg.Rows.Fixed, lForm.fg.Cols("SettingKey").Index, False, True, False)
            lForm.fg.SetCellCheck(lRow, lForm.fg.Cols("SettingValue").Index, CheckEnum.Checked)
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              SetField(d, "SettingKey", "AdminEditText") : SetField(d, "SettingDataType", "String")
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() lForm.btnAdd.PerformClick())
        End Using
        ' These checks run after the form is disposed, so they read what was stored by then.
        Assert.Equal("True", Scalar("SELECT SettingValue FROM tblSetting WHERE SettingKey = 'AdminEditFlag'"))
        Assert.Equal("String", Scalar("SELECT SettingDataType FROM tblSetting WHERE SettingKey = 'AdminEditText'"))
    End Sub

    ''' <summary>Edit User Login on the party editor: the login count shows, an active login needs a role, and OK with one asks for the password.</summary>
    <Fact>
    Public Sub AUserLoginWithARoleAndAPasswordGivenOnThePartyEditor()
        ' Frees the login jdoe from any party that holds it so the new party can take it.
        Scalar("UPDATE tblParty SET UserLogin = NULL WHERE UserLogin = 'jdoe'")
        ' LoginCount 4 is the value that lblCountLogin must show.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True, .LoginCount = 4}
        lParty.PartyNames.Add().LastOrBusinessName = "DOE"
        lParty.Save()
        Dim lShown As String = Nothing, lRefused As List(Of String) = Nothing
        Using lForm As New frmEditParty(lParty, False, CourtGlobal.Globals)
            lForm.LoadPartyInformation()
            lForm.Show()
            WithDialog(Of frmPartyUserInfo)(Sub(d)
                                                Dim lUser As ucPartyUserInfo = d.pnlUserInfo.Controls.OfType(Of ucPartyUserInfo).Single
                                                lUser.fenriZaClassAssigner1.Reset(lUser)
                                                lShown = lUser.lblCountLogin.Text
                                                ' ValidateChildren pushes the typed login and the
                                                ' active flag into the dialog before OK.
                                                lUser.txtLogin.Text = "jdoe" : lUser.chkLoginActive.Checked = True : d.ValidateChildren()
                                                ' An active login with no role must make OK refuse
                                                ' with this single message.
                                                lRefused = CourtFixture.MessagesOf(AddressOf d.btnOK.PerformClick)
                                                ' With role 1 given, the next OK goes on to ask for
                                                ' the password.
                                                lUser.pttRole.Value = 1 : d.ValidateChildren()
                                                WithDialog(Of frmResetPassword)(Sub(p)
                                                                                    p.txtPassword.Text = "Secret77" : p.txtPasswordConfirm.Text = "Secret77"
                                                                                    p.OK_Button.PerformClick()
                                                                                End Sub, AddressOf d.btnOK.PerformClick)
                                            End Sub, AddressOf lForm.LaunchEditUserLogin)
            Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnOK.PerformClick))
        End Using
        Assert.Equal("4", lShown)
        Assert.Equal({"Invalid Role: You must choose a valid role for an active login user."}, lRefused)
        ' Logging in with the new password proves it was stored; ?. turns a failed login into
        ' Nothing, so the assert fails, and RoleID 1 is the role picked.
        Assert.Equal(1, CourtGlobal.DataLayer.LoginUser("jdoe", "Secret77", False, False, False)?.RoleID)
    End Sub

    ''' <summary>File > ReLog logs back in as the same user: the login screen passes the user's login with the password unchecked.</summary>
    <Fact>
    Public Sub AReLogLogsInAsTheSameUserWithoutThePassword()
        Assert.Equal("admin", CourtGlobal.DataLayer.LoginUser("admin", "************", True, True, False)?.UserLogin)
    End Sub
End Class

''' <summary>The grid stand-in's cursor as the screens expect it after a fill or a reload.</summary>
<Collection("Court")>
Public Class GridCursorTests

    ''' <summary>A left click, as a user gives it, at the middle of a cell.</summary>
    Private Shared Sub ClickCell(ByVal pGrid As C1FlexGrid, ByVal pRow As Integer, ByVal pCol As Integer)
        ' Aims at the cell's centre with integer division: a cell at Left 40 with Width 81 gives x
        ' = 40 + 81 \ 2 = 80.
        Dim lCell As Drawing.Rectangle = pGrid.GetCellRect(pRow, pCol)
        Dim lClick As New MouseEventArgs(MouseButtons.Left, 1, lCell.Left + lCell.Width \ 2, lCell.Top + lCell.Height \ 2, 0)
        ' The protected OnMouseDown and then OnMouseUp are called by reflection, so the grid
        ' handles the pair as one click.
        For Each lName As String In {"OnMouseDown", "OnMouseUp"}
            pGrid.GetType.GetMethod(lName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pGrid, {lClick})
        Next
    End Sub

    ''' <summary>Tools > View MyCourt: the newest notification, under the cursor as the list loads, opens when it is clicked.</summary>
    <Fact>
    Public Sub MyCourtsNotificationUnderTheCursorOpensWhenClicked()
        ' A CreateDate thirty years ahead makes this the newest notification for the current user,
        ' so it is listed first.
        Exec("INSERT INTO tblPartyNotification (NotificationSeverity, PartyID, NotificationTitle, CreateDate, CreateByUserID, NotificationMessage) VALUES ('0', @p0, 'Newest', @p1, @p0, 'Read me first.')", CourtGlobal.CurrentUser.PartyID, Date.Now.AddYears(30))
        Using lMyCourt As New frmMyCourt
            lMyCourt.Show()
            Application.DoEvents()
            Dim lPane = lMyCourt.pnlNotifications.Controls.OfType(Of ucMyNotifications).Single
            Dim lGrid = lPane.sc.Panel1.Controls.OfType(Of ucNotificationsGrid).Single.fg
            Dim lMessage = lPane.sc.Panel2.Controls.OfType(Of ucNotificationMessage).Single
            ' Row 1 must already be the cursor row when the list loads, before any click.
            Assert.Equal(1, lGrid.Row)
            ClickCell(lGrid, 1, lGrid.Col)
            Assert.Equal("Read me first.", lMessage.lblMessage.Text)
        End Using
    End Sub

    ''' <summary>Admin > Fees: Copy on a fee's disbursement lists the copy under the fee at once.</summary>
    <Fact>
    Public Sub ACopiedChildRowIsListedUnderItsParentAtOnce()
        Const lCost As String = "(SELECT FeeID FROM tblFee WHERE FeeCode = 'COST')"
        ' Keeps only COST's earliest disbursement, so the child grid starts with one row.
        Scalar("DELETE FROM tblFeeDisbursement WHERE FeeID = " & lCost & " AND FeeDisbursementID > (SELECT MIN(FeeDisbursementID) FROM tblFeeDisbursement WHERE FeeID = " & lCost & ")")
        Using lForm As New frmAdmin("Admin_tblFee_3")
            lForm.Show()
            Application.DoEvents()
            Dim lView = CType(lForm.bsAdmin.List, DataView)
            lForm.bsAdmin.Position = Enumerable.Range(0, lView.Count).First(Function(i) CStr(lView(i)("FeeCode")) = "COST")
            ' Data rows are counted as all rows less the fixed header rows.
            Assert.Equal(1, lForm.fgChildren.Rows.Count - lForm.fgChildren.Rows.Fixed)
            lForm.fgChildren.Row = lForm.fgChildren.Rows.Fixed
            lForm.btnCopyChild.PerformClick()
            Assert.Equal(2, lForm.fgChildren.Rows.Count - lForm.fgChildren.Rows.Fixed)
        End Using
        ' Removes the copy, so the next run again starts from one disbursement.
        Scalar("DELETE FROM tblFeeDisbursement WHERE FeeID = " & lCost & " AND FeeDisbursementID > (SELECT MIN(FeeDisbursementID) FROM tblFeeDisbursement WHERE FeeID = " & lCost & ")")
    End Sub
End Class
