' Central scanning as a user indexes a batch: the case picked in the case search is written on
' the batch's docket, which the screen finds among the batch's dockets by its ID. The Print menu
' on a list of cases (a court docket): each selected case's report keeps the case it was run for.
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
            Assert.Equal(lCase.CaseID, CInt(ExportsTests.Scalar("SELECT CaseID FROM tblCaseDocket WHERE CaseDocketID = @ID", "@ID", lDocket.CaseDocketID)))
        End Using
    End Sub

    <Fact>
    Public Sub ABatchDocketTakesTheCaseKeyedByYearSequenceAndCourtType()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Using lScan As New frmScanBatch
            Dim lDocket As cCaseDocket = ScanningTests.ScanNewBatch(lScan).CaseDockets.Items.Last
            Dim lRow As Integer = lScan.fg.Rows.Count - 1
            lScan.fg.Row = lRow
            lScan.GetType.GetProperty("CaseDocket", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(lScan, lDocket)
            lScan.fg(lRow, 6) = CStr(lCase.CaseOpenYear)
            lScan.fg(lRow, 7) = CStr(lCase.CaseSequenceNumber)
            lScan.fg(lRow, 8) = lCase.CourtType.CourtType
            Assert.Empty(CourtFixture.MessagesOf(Sub() lScan.GetType.GetMethod("fg_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, {lScan.fg, New C1.Win.C1FlexGrid.RowColEventArgs(lRow, 9)})))
            Assert.Equal(lCase.CaseID, CInt(ExportsTests.Scalar("SELECT CaseID FROM tblCaseDocket WHERE CaseDocketID = @ID", "@ID", lDocket.CaseDocketID)))
        End Using
    End Sub

    <Fact>
    Public Sub AReportPrintedForEachCaseOfAListKeepsItsCase()
        Dim lJudge As Integer = NewParty("JDG", "Listjudge")
        NewCase("PL-" & lJudge, "OPEN", lJudge, #8/3/2031 9:00:00 AM#, "Arraignment")
        Dim lCase As cCase = CourtGlobal.Globals.OpenGlobalCase(CInt(Exec("SELECT CaseID FROM tblCase WHERE CaseNumber = @p0", "PL-" & lJudge)))
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("CaseEvents", "Report")
        ' As frmMain prints a Print menu report for each selected row of a case list.
        Dim lSaved As cQuerySaveHeader = Nothing
        Assert.Empty(CourtFixture.MessagesOf(Sub() lSaved = Printing.Print(lQuery, Nothing, lCase, Nothing, Nothing, "", 1, False, True, False, Nothing)))
        Assert.Contains(CStr(lCase.CaseID), lSaved.QuerySaves.Select(Function(s) s.EnteredValue))
    End Sub

End Class
