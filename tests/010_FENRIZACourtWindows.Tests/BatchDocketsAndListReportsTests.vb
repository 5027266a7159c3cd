' Central scanning as a user indexes a batch: the case picked in the case search is written on
' the batch's docket, which the screen finds among the batch's dockets by its ID. The Print menu
' on a list of cases (a court docket): each selected case's report keeps the case it was run for.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class BatchDocketsAndListReportsTests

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

    ''' <summary>Bond Management's status over the bond follows Post and Forfeit, which the program makes on the bond.</summary>
    <Fact>
    Public Sub BondManagementsStatusFollowsPostAndForfeit()
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseNumber = "CT-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        lCase.CaseBonds.Add(New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals) With {.BondNumber = lCase.CaseNumber, .BondAmount = 200, .DepositorName = "Jane Roe",
            .BondTypeID = CourtGlobal.Globals.BondTypes.Single(Function(t) t.BondTypeCode = "CASH").BondTypeID})
        lCase.CaseBonds(0).CheckForUnpostedStatus()
        lCase.Save()
        Dim lFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim lMember = Function(o As Object, n As String) o.GetType.GetProperty(n, lFlags).GetValue(o)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucBondManagement = CType(CourtGlobal.CreateUserControlByName("ucBondManagement", CType(lCase, FENRIZA.SharedRemoting.FENRIZABaseClassItem)), ucBondManagement)
            lHost.Controls.Add(lTab)
            lHost.Show()
            Dim lBond = CType(lMember(lTab, "_ucCaseBond"), ucCaseBond)
            ' The bond's panel binds its fields on its own timer; here at once.
            CType(lMember(lBond, "FenrizaClassAssigner1"), FENRIZA.DradaNo.FENRIZAClassAssigner).Reset(lBond)
            For Each lTool In {lTab.btnPost, lTab.btnForfeit}
                GetType(ucBondManagement).GetMethod("utmMain_ToolClick", lFlags).Invoke(lTab, {lTool.Owner, New ToolStripItemClickedEventArgs(lTool)})
                Assert.Equal(lBond.CaseBond.CurrentBondStatus.StatusDescription, lBond.ptlBondStatus.Text)
            Next
            Assert.Equal("FORFEITED", lBond.CaseBond.BondStatus)
        End Using
        ' Issued Bonds lists the forfeited bonds; this one goes.
        Dim lDelete = CourtGlobal.Database.GetCommand("DELETE FROM tblCaseBond WHERE CaseID = @CaseID")
        lDelete.Parameters.Add(CourtGlobal.Database.Param("@CaseID", lCase.CaseID))
        CourtGlobal.Database.ExecuteNonQuery(lDelete)
    End Sub

    <Fact>
    Public Sub AFeeCalculatedOnATrialCaseListsItsDisbursementsWithTheirGLAccount()
        Using lHost As New Form, lCheck As New ucFeeValidation(CourtGlobal.Globals.Fees.GetByFeeCode("COST"))
            lHost.Controls.Add(lCheck)
            lHost.Show()
            lCheck.btnCalculate.PerformClick()
            Dim lRow As Integer = lCheck.fgFeeDisbursements.Rows.Fixed
            Assert.Equal({"COST", "001-3510", "50.00"}, {lCheck.fgFeeDisbursements(lRow, 1), lCheck.fgFeeDisbursements(lRow, 2), CDec(lCheck.fgFeeDisbursements(lRow, 5)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)})
        End Using
    End Sub

    ''' <summary>Bond Management opened from the main window holds one bond panel, the one that its close saves and disposes.</summary>
    <Fact>
    Public Sub BondManagementHoldsOneBondPanel()
        Dim lMain As frmMain = CaseSearchTests.MainForm()
        lMain.ShowBondManagement()
        Dim lForm As frmNewBondEntry = lMain.MdiChildren.OfType(Of frmNewBondEntry).Last
        Try
            Assert.Single(lForm.pnlBase.Controls.OfType(Of ucBondManagement))
        Finally
            CourtFixture.MessagesOf(AddressOf lForm.Close)
        End Try
    End Sub

End Class

' Citation entry's queue (Case > New From Batch > Citation Entry, Next Citation): the citation
' that Next opens stays checked out to the user, so the next Next moves on to another one.
<Collection("Court")>
Public Class CitationQueueTests

    <Fact>
    Public Sub NextCitationMovesOnToAnotherCitation()
        CitationEntryBatchTests.UploadedBatch("N" & Environment.TickCount Mod 100000)
        Dim lFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Using lEntry As New FENRIZA.Court.CivilTraffic.frmCitationEntry(Nothing)
            lEntry.Show()
            lEntry.Mode = FENRIZA.Court.CivilTraffic.frmCitationEntry.eCitationMode.Queue
            Dim lNext = Function()
                            Dim lTool = CType(lEntry.GetType.GetProperty("NextCitation", lFlags).GetValue(lEntry), Infragistics.Win.UltraWinToolbars.ToolBase)
                            lEntry.GetType.GetMethod("utmMain_ToolClick", lFlags).Invoke(lEntry, {lEntry, New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(lTool, Nothing)})
                            Return CType(lEntry.GetType.GetProperty("CurrentCitation", lFlags).GetValue(lEntry), cCitation).CitationID
                        End Function
            Dim lFirst As Integer = lNext()
            Assert.NotEqual(lFirst, lNext())
        End Using
    End Sub

End Class
