' The jobs that run through the Word-document stand-ins: a Word report (cWordReport) as frmMain's
' Print menu runs it on the open case (behind the refused Aspose licence), filled from its template and docketed as a PDF on save.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class WordReportsTests

    <Fact>
    Public Sub ThePrintMenusWordReportIsFilledFromTheCaseAndDocketedAsPdfOnSave()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        CaseSearchTests.MainForm()
        Dim lCase As cCase = CourtGlobal.Globals.OpenGlobalCase(CaseSearchTests.NewCase().CaseID)
        lCase.CaseStyle = "STATE VS WORDREPORT"
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("CaseLetter", "Report")
        ' The report's constructor ends in the Aspose licence, which stays refused: the test begins
        ' behind it, with the report as far as its constructor made it, and prints it as Printing.Print does.
        Dim lReport = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(cWordReport)), cWordReport)
        Dim lRefused = Record.Exception(Sub() GetType(cWordReport).GetConstructor({GetType(cQuery), GetType(cGlobal)}).Invoke(lReport, {lQuery, Nothing}))
        Assert.IsType(Of IO.FileNotFoundException)(lRefused.InnerException)
        Assert.Empty(CourtFixture.MessagesOf(Sub() Printing.Print(lReport, lCase)))
        Using lWindow As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) f.Controls.OfType(Of TextBox).Any AndAlso f.Controls.OfType(Of FlowLayoutPanel).Any)
            Dim lText As String = lWindow.Controls.OfType(Of TextBox).Single.Text
            Assert.Contains("Case number: " & lCase.CaseNumber, lText)
            Assert.Contains("Style: STATE VS WORDREPORT", lText)
            ' Save asks whether to docket; yes files the document as a PDF on a docket of the case.
            Dim lShown = CourtFixture.MessagesOf(Sub() CType(lWindow.Controls.OfType(Of FlowLayoutPanel).Single.Controls(0), Button).PerformClick(), DialogResult.Yes)
            Assert.Equal({"Add Document to Docket?: Would you like to docket this Document?", "Save Complete: Document saved to docket. Please close Word Application"}, lShown)
        End Using
        Assert.Equal("PDF", CStr(ExportsTests.Scalar("SELECT d.DocumentExtension FROM tblDocument d JOIN tblCaseDocket cd ON cd.CaseDocketID = d.SourceTableID AND d.SourceTableName = 'tblCaseDocket' WHERE cd.CaseID = @CaseID", "@CaseID", lCase.CaseID)))
    End Sub

    ''' <summary>The Appeals tab's record takes the case's docketed PDF as an entry of its pages (the generation itself needs the program's own folder and MONO_IOMAP, so it is tried from the program).</summary>
    <Fact>
    Public Sub TheAppealRecordTakesTheDocketedPdfAsAnEntry()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        CaseSearchTests.MainForm()
        Dim lCase As cCase = CourtGlobal.Globals.OpenGlobalCase(CaseSearchTests.NewCase().CaseID)
        Dim lPdf As New IO.MemoryStream
        Call New Aspose.Words.Document("Reports/CaseLetter.dot").Save(lPdf, Aspose.Words.SaveFormat.Pdf)
        Assert.True(cDocketReport.DocketWordReport(lPdf.ToArray, lCase.CaseID, 0, "Notice of appeal"))
        Dim lDocket As cCaseDocket = CType(lCase.CaseDockets.Items(0), cCaseDocket)
        lDocket.DocketSequenceNumber = 1
        lDocket.Save()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucAppeal = CType(CourtGlobal.CreateUserControlByName("ucAppeal", CType(lCase, FENRIZA.SharedRemoting.FENRIZABaseClassItem)), ucAppeal)
            lTab.Dock = DockStyle.Fill
            lHost.Controls.Add(lTab)
            lHost.Show()
            lTab.utmAppeal.Tools("NewAppeal").PerformClick()
            CourtFixture.MessagesOf(Sub() lTab.utmAppeal.Tools("Record").PerformClick())
            Dim lEntry = lTab.Controls.Find("ucAppealRecord", True).OfType(Of ucAppealRecord).Single.TheRecord.IndexEntries.Single
            Assert.Equal({lDocket.CaseDocketID, 1}, {lEntry.CaseDocketID, lEntry.Documents.Count})
        End Using
    End Sub

End Class

<Collection("Court")>
Public Class ReportQueueTests

    ''' <summary>A case that a docket's print shows in the report queue stays on file once the queue is closed and the case is saved again (the queue takes its cases out of its list).</summary>
    <Fact>
    Public Sub ACaseShownInTheReportQueueStaysOnFileAfterTheQueueCloses()
        Dim lCase As cCase = CourtGlobal.Globals.OpenGlobalCase(CaseSearchTests.NewCase().CaseID)
        Dim lCases As New cCases(CourtGlobal.Database, CourtGlobal.Globals)
        lCases.Add(lCase)
        Using lQueue As New frmReport(New cQuerySaveHeader() {}, lCases)
            lQueue.Show()
            lQueue.Close()
        End Using
        lCase.Save()
        Assert.Equal(1, CInt(CourtGlobal.Database.ExecuteScalar("SELECT COUNT(*) FROM tblCase WHERE CaseID = " & lCase.CaseID)))
    End Sub

    ''' <summary>A report window handed a report that its caller keeps (DisposeReport left False) leaves it undisposed on close.</summary>
    <Fact>
    Public Sub AReportKeptByItsCallerOutlivesTheReportWindow()
        Dim lReport As IReport = bReport.CreateReport(CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("CaseEvents", "Report"))
        Using lForm As New frmReport(lReport)
            lForm.Show()
            lForm.Close()
        End Using
        Assert.NotNull(lReport.Query)
        lReport.Dispose()
    End Sub

    ''' <summary>A case's report printed again, as a docket's Print menu prints it, takes up the report saved the first time.</summary>
    <Fact>
    Public Sub ACaseReportPrintedAgainTakesUpItsSavedReport()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("CaseEvents", "Report")
        Dim lCase As cCase = CourtGlobal.Globals.OpenGlobalCase(CaseSearchTests.NewCase().CaseID)
        Dim lErrors As New List(Of String)
        Dim lHeaders As New List(Of cQuerySaveHeader)
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    For Each f In Application.OpenForms.OfType(Of FENRIZA.DradaNo.frmShowError).ToList
                                        lErrors.Add(f.Text)
                                        f.Close()
                                    Next
                                End Sub
        lTimer.Start()
        CourtGlobal.Globals.InCourtPrinting = True
        Try
            For i As Integer = 1 To 2
                lHeaders.Add(Printing.Print(lQuery, Nothing, lCase, Nothing, Nothing, "", 1, False, True, False, Nothing))
            Next
        Finally
            CourtGlobal.Globals.InCourtPrinting = False
            lTimer.Dispose()
        End Try
        Assert.Empty(lErrors)
        Assert.Equal(lHeaders(0).QuerySaveHeaderID, lHeaders(1).QuerySaveHeaderID)
    End Sub

    ''' <summary>Moving on in the queue from a row of a case that the queue shares leaves that open case undisposed, for the next row and the queue's close.</summary>
    <Fact>
    Public Sub MovingOnInTheQueueLeavesItsSharedCaseOpen()
        Dim lCase As cCase = Nothing
        Using lQueue As frmReport = QueueOfTwoPendingDocuments(lCase)
            lQueue.Show()
            lQueue.fgDocuments.Row = lQueue.fgDocuments.Rows.Fixed + 1
            Assert.False(lCase.IsDisposed)
            lQueue.Close()
        End Using
    End Sub

    ''' <summary>Cancelling the printer dialog when the queue prints its selected documents prints none of them and asks no more.</summary>
    <Fact>
    Public Sub CancellingThePrinterDialogOfTheQueuesPrintStopsItThere()
        Dim lDialogs As New List(Of String)
        Using lQueue As frmReport = QueueOfTwoPendingDocuments(Nothing)
            lQueue.Show()
            lQueue.utmMain.Tools("btnSelectAll").PerformClick()
            Dim lTimer As New Timer With {.Interval = 100}
            AddHandler lTimer.Tick, Sub()
                                        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(w) w.Modal AndAlso w.Visible AndAlso w.GetType.Name <> "MessageBoxForm").ToList
                                            lDialogs.Add(f.Text)
                                            f.DialogResult = DialogResult.Cancel
                                        Next
                                    End Sub
            lTimer.Start()
            Try
                CourtFixture.MessagesOf(Sub() lQueue.utmMain.Tools("btnPrint").PerformClick(), DialogResult.Yes)
            Finally
                lTimer.Dispose()
            End Try
            lQueue.Close()
        End Using
        Assert.Equal({"Print"}, lDialogs)
    End Sub

    ''' <summary>The report queue of a new case's two pending documents, gathered as the case's pending documents are gathered for the queue.</summary>
    Private Shared Function QueueOfTwoPendingDocuments(ByRef pCase As cCase) As frmReport
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim lCaseID As Integer = CaseSearchTests.NewCase().CaseID
        For i As Integer = 1 To 2
            Exec("INSERT INTO tblQuerySaveHeader (CaseID, SourceTableName, SourceTableID, QueryID, FinalizeStatus, ClerkPartyID, CreateDate) SELECT @p0, 'tblCase', @p0, MIN(QueryID), 2, @p1, GETDATE() FROM tblQuery WHERE QueryKey = 'CaseEvents' AND QueryType = 'Report'", lCaseID, CourtGlobal.Database.CurrentUser.PartyID)
        Next
        pCase = CourtGlobal.Globals.OpenGlobalCase(lCaseID)
        pCase.QuerySaveHeaders.Refresh()
        Dim lCases As New cCases(CourtGlobal.Database, CourtGlobal.Globals)
        lCases.Add(pCase)
        Return New frmReport(pCase.QuerySaveHeaders.Cast(Of cQuerySaveHeader).ToArray, lCases)
    End Function

End Class

<Collection("Court")>
Public Class PrintMenusTests

    ''' <summary>The court docket's Batch Print lists the hearings' reports (ProgramControl CaseEvents) and shows the selected case's hearing notice in the report queue.</summary>
    <Fact>
    Public Sub TheCourtDocketsBatchPrintShowsTheSelectedCasesHearingNotice()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(7))
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Exec("UPDATE tblCase SET FirstDefendantID = @p0 WHERE CaseID = @p1", NewParty("DEF", "Batchdefendant"), lCase.CaseID)
        Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, lCase.CaseID, lEvent.StartDateTime)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, lEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        Dim lDocket As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
        lDocket.fgList.Row = lDocket.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).ToList.FindIndex(Function(r) CStr(r("CaseNumber")) = lCase.CaseNumber)
        Dim lItem As ToolStripItem = lDocket.mnuBatchPrint.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Hearing Notice")
        Dim lText As String = Nothing
        WithDialog(Of frmReport)(Sub(r)
                                     lText = String.Join(vbLf, CalendarsAndReportsTests.Viewer(r).Controls.OfType(Of TextBox).Single.Lines)
                                     r.Close()
                                 End Sub, Sub() PartiesEventsTests.ToolClick(lDocket, lItem, "ToolStrip_ItemClicked"))
        Assert.Contains(lCase.CaseNumber & "  Batchdefendant", lText)
    End Sub

    ''' <summary>The Bonds tab's Print menu lists Bond Issued (the report that the bond's print names "bondissued") and shows the selected bond with its case and defendant.</summary>
    <Fact>
    Public Sub TheBondsPrintMenuShowsTheSelectedBondIssued()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim lCase As cCase = CaseTabsTests.NewCase()
        lCase.CaseBonds.Add(New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals) With {.BondNumber = "BI-" & lCase.CaseNumber, .BondAmount = 300, .DefendantPartyID = NewParty("DEF", "Bonddefendant"),
            .BondTypeID = CourtGlobal.Globals.BondTypes.Single(Function(t) t.BondTypeCode = "CASH").BondTypeID})
        lCase.Save()
        Dim lFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim lText As String = Nothing
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucBondManagement = CaseTabsTests.Tab(Of ucBondManagement)(lCase, "ucBondManagement", lHost)
            Dim lBond = CType(GetType(ucBondManagement).GetProperty("_ucCaseBond", lFlags).GetValue(lTab), ucCaseBond)
            Dim lPrint = CType(lBond.utmMain.Tools("Print"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
            Dim lTool = lPrint.Tools.Cast(Of Infragistics.Win.UltraWinToolbars.ToolBase).Single(Function(t) t.SharedProps.Caption = "Bond Issued")
            WithDialog(Of frmReport)(Sub(r)
                                         lText = String.Join(vbLf, CalendarsAndReportsTests.Viewer(r).Controls.OfType(Of TextBox).Single.Lines)
                                         r.Close()
                                     End Sub, Sub() GetType(ucCaseBond).GetMethod("utmMain_ToolClick", lFlags).Invoke(lBond, {lBond.utmMain, New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(lTool, Nothing)}))
        End Using
        Assert.Contains(lCase.CaseNumber & "  BI-" & lCase.CaseNumber, lText)
        Assert.Contains("Bonddefendant", lText)
    End Sub

    ''' <summary>The Dockets tab's own Print menu (the reports of ProgramControl CaseDockets) prints the clicked report on the selected docket's case.</summary>
    <Fact>
    Public Sub TheDocketsPrintMenuPrintsTheClickedReportOnTheCase()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' A report of the Dockets tab as Admin > Queries adds one: the case's events, in the layout of CaseEvents.
        Exec("INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, ProgramControl, Printer, QueryText) SELECT 1, 'Docket Events', QueryKey, QueryType, 'CaseDockets', Printer, QueryText FROM tblQuery WHERE QueryKey = 'CaseEvents' AND ProgramControl = 'Case'")
        Exec("INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required, FieldObject, ObjectFieldName) SELECT QueryID, 'CaseID', 'Int32', '11', 'Case', 1, 'cCase', 'CaseID' FROM tblQuery WHERE ProgramControl = 'CaseDockets'")
        CourtGlobal.Globals.ClearGlobals("tblQuery")
        Dim lText As String = Nothing
        Try
            Dim lCase As cCase = CaseActionsTests.NewCaseWithDockets("ORDER ENTERED")
            Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(8))
            Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, lCase.CaseID, lEvent.StartDateTime)
            Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
            lForm.utcCase.Tabs("ucCaseDocketGridControl").Selected = True
            Dim lTab As ucCaseDocketGridControl = lForm.utcCase.Tabs("ucCaseDocketGridControl").TabPage.Controls(0).Controls.OfType(Of ucCaseDocketGridControl).Single
            lTab.CaseDocketGrid.fgDockets.Row = lTab.CaseDocketGrid.fgDockets.Rows.Fixed
            Dim lItem As ToolStripItem = lTab.mnuPrint.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Docket Events")
            ' The click as the menu hands it on (Mono's PerformClick raises no DropDownItemClicked).
            WithDialog(Of frmReport)(Sub(r)
                                         lText = String.Join(vbLf, CalendarsAndReportsTests.Viewer(r).Controls.OfType(Of TextBox).Single.Lines)
                                         r.Close()
                                     End Sub, Sub() GetType(ToolStripDropDownItem).GetMethod("OnDropDownItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lTab.mnuPrint, {New ToolStripItemClickedEventArgs(lItem)}))
            Assert.Contains(vbLf & lCase.CaseNumber & "  ", lText)
        Finally
            Exec("DELETE FROM tblQueryField WHERE QueryID IN (SELECT QueryID FROM tblQuery WHERE ProgramControl = 'CaseDockets'); DELETE FROM tblQuery WHERE ProgramControl = 'CaseDockets'")
            CourtGlobal.Globals.ClearGlobals("tblQuery")
        End Try
    End Sub

    ''' <summary>The Active Process Print menu's Process Action prints the report keyed by the warrant's type code (WAR): the warrant with its case.</summary>
    <Fact>
    Public Sub TheActiveProcessPrintsTheWarrantsReport()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Exec("INSERT INTO tblCaseProcessAction (CaseID, ProcessActionTypeID, WarrantNumber, OrderDate, CreateDate) SELECT @p0, ProcessActionTypeID, @p1, GETDATE(), GETDATE() FROM tblProcessActionType WHERE ProcessActionTypeCode = 'WAR'", lCase.CaseID, "W-" & lCase.CaseNumber)
        Exec("INSERT INTO tblCaseCharge (CaseID, ChargeCount, CaseProcessActionID) SELECT CaseID, 1, CaseProcessActionID FROM tblCaseProcessAction WHERE CaseID = @p0", lCase.CaseID)
        lCase.Load(lCase.CaseID)
        Dim lText As String = Nothing
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As New ucProcessActionGrid(lCase.CaseProcessActions) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lGrid)
            lHost.Show()
            lGrid.fgProcessAction.Row = lGrid.fgProcessAction.Rows.Fixed
            Dim lShown = CourtFixture.MessagesOf(Sub() WithDialog(Of frmReport)(Sub(r)
                                                                                 lText = String.Join(vbLf, CalendarsAndReportsTests.Viewer(r).Controls.OfType(Of TextBox).Single.Lines)
                                                                                 r.Close()
                                                                             End Sub, Sub() PartiesEventsTests.ToolClick(lGrid, lGrid.PrintMenu.DropDownItems("ProcessAction"), "toolClick")))
            Assert.Empty(lShown)
        End Using
        Assert.Contains(lCase.CaseNumber & "  W-" & lCase.CaseNumber, lText)
    End Sub

    ''' <summary>A report printed again in the session takes the page range chosen in the print dialog, its last page as well as its first.</summary>
    <Fact>
    Public Sub AReportTakesTheWholePageRangeChosenForTheSession()
        Dim lReport As IReport = bReport.CreateReport(CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("CaseEvents", "Report"))
        ' The choice that the print dialog keeps for the session: one copy of pages 2 to 3.
        Printing._bPromptToPrint = True
        Printing._PrinterName = "Court printer"
        Printing._Copies = 1
        Printing._FromPage = 2
        Printing._ToPage = 3
        Try
            Assert.Equal("Court printer", Printing.SetPrinter(Printing.Printers.Report, lReport.NumberCopies, lReport.Collate, lReport.FromPage, lReport.ToPage))
            Assert.Equal({2, 3}, {lReport.FromPage, lReport.ToPage})
        Finally
            Printing.ClearPrintVariables()
            lReport.Dispose()
        End Try
    End Sub

End Class
