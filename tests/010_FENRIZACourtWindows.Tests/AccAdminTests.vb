' Regressions of the Admin menu's screens found in the acceptance sweep (frmAdmin as the Admin menu
' opens it).
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class AccAdminTests

    <Fact>
    Public Sub AFeesCourtTypeSetIsShownCheckedWhenSetCourtTypesOpensAgain()
        Scalar("DELETE FROM tblCourtTypeFee WHERE FeeID = (SELECT FeeID FROM tblFee WHERE FeeCode = 'COST')")
        Using lForm As New frmAdmin("Admin_tblFee_3")
            lForm.Show()
            Application.DoEvents()
            Dim lView = CType(lForm.bsAdmin.List, DataView)
            lForm.bsAdmin.Position = Enumerable.Range(0, lView.Count).First(Function(i) CStr(lView(i)("FeeCode")) = "COST")
            Dim lShown As New List(Of Boolean)
            For i As Integer = 1 To 2
                WithDialog(Of frmAdminChildLinks)(Sub(d)
                                                      Dim lRow As Row = d.fg.Rows.Cast(Of Row).First(Function(r) CStr(r(1)) = "CT")
                                                      lShown.Add(CBool(If(lRow(0), False)))
                                                      lRow(0) = True
                                                      d.btnOK.PerformClick()
                                                  End Sub, Sub() lForm.btnChildLinks.PerformClick())
            Next
            Assert.Equal({False, True}, lShown)
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM tblCourtTypeFee WHERE FeeID = (SELECT FeeID FROM tblFee WHERE FeeCode = 'COST')")))
        End Using
    End Sub

    ''' <summary>File > ReLog logs back in as the same user: the login screen passes the user's login with the password unchecked.</summary>
    <Fact>
    Public Sub AReLogLogsInAsTheSameUserWithoutThePassword()
        Assert.Equal("admin", CourtGlobal.DataLayer.LoginUser("admin", "************", True, True, False)?.UserLogin)
    End Sub
End Class
