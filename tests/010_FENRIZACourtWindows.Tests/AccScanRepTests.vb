' Central scanning as a user indexes a batch: the case picked in the case search is written on
' the batch's docket, which the screen finds among the batch's dockets by its ID.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class AccScanRepTests

    <Fact>
    Public Sub ABatchDocketTakesTheCasePickedInTheCaseSearch()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Using lScan As New frmScanBatch
            Dim lBatch As cScanBatch = ScanningTests.ScanNewBatch(lScan)
            Dim lDocket As cCaseDocket = lBatch.CaseDockets.Items.Last
            lScan.GetType.GetProperty("CaseDocket", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(lScan, lDocket)
            lScan.fg.Row = lScan.fg.Rows.Count - 1
            ' A single match closes the search with that case; a search left open is answered with OK.
            Dim lTimer As New Timer With {.Interval = 200}
            AddHandler lTimer.Tick, Sub()
                                        Dim lSearch = Application.OpenForms.OfType(Of frmSearchCase).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)
                                        If lSearch IsNot Nothing Then lTimer.Stop() : lSearch.DialogResult = DialogResult.OK
                                    End Sub
            lTimer.Start()
            Try
                Assert.Empty(CourtFixture.MessagesOf(Sub() lScan.GetType.GetMethod("ShowCaseNumberSearch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, {CStr(lCase.CaseOpenYear), CStr(lCase.CaseSequenceNumber), Nothing, Nothing, True})))
            Finally
                lTimer.Dispose()
            End Try
            Assert.Same(lDocket, lBatch.CaseDockets(lDocket.CaseDocketID))
            Dim lCmd = CourtGlobal.Database.GetCommand("SELECT CaseID FROM tblCaseDocket WHERE CaseDocketID = @ID")
            lCmd.Parameters.Add(CourtGlobal.Database.Param("@ID", lDocket.CaseDocketID))
            Assert.Equal(lCase.CaseID, CInt(CourtGlobal.Database.ExecuteScalar(lCmd)))
        End Using
    End Sub

End Class
