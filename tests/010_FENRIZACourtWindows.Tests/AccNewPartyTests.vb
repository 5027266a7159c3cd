' The party search that frmMain's Admin > Parties opens (maintenance and merging), the new case screens'
' charges and claim amount: on the SQL Server stand-in with the seed of 022_FENRIZACourtBusiness/src/Schema.
Imports System.Windows.Forms
Imports FENRIZA.Court.Windows
Imports FENRIZA.Court.Business
Imports Xunit

<Collection("Court")>
Public Class AccNewPartyTests

    <Fact>
    Public Sub PartySearchFromTheAdminMenuListsThePartiesFound()
        Using lForm As New frmSearchParty(True, True)
            lForm.Show()
            Application.DoEvents()
            lForm.txtLastOrBusinessName.Text = "DOE"
            lForm.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
            lForm.ShowMerge = True
            lForm.btnSearch.PerformClick()
            Dim lThread = CType(GetType(frmSearchParty).GetField("_RetrieveThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lForm), Threading.Thread)
            While lThread.IsAlive
                Application.DoEvents()
            End While
            Application.DoEvents()
            Assert.Equal("Doe", lForm.ug.Rows(0).Cells("Last/Business").Value)
            Assert.True(lForm.btnEditParty.Enabled)
        End Using
    End Sub

End Class
