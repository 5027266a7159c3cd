' The scanning screens as Case > Central Scanning opens them: batches made in frmScanBatch with
' pages from the stand-in scanner, listed and reopened from frmBatchScanMonitor, and their
' documents docketed on a case in frmBatchDocketEntry; the rules a batch's queue rests on.
Imports System.Drawing
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Classes in one xUnit collection never run in parallel with each other, so the tests can share
''' the database, the static globals and the open forms.
''' </summary>
<Collection("Court")>
Public Class ScanningTests

    ''' <summary>Runs pAction, fills the dialog of type T that it shows with pFill, and answers its message boxes.</summary>
    Friend Shared Function WithDialog(Of T As Form)(ByVal pAction As Action, ByVal pFill As Action(Of T)) As List(Of String)
        ' A WinForms timer ticks on the UI thread, and a modal dialog keeps pumping messages, so
        ' each tick, every 100 ms, can find and fill the dialog that pAction is blocked on.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    ' Only a visible T counts, so an instance that is hidden or
                                    ' left over in OpenForms is not filled.
                                    Dim lDialog As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                                    ' The timer is stopped before pFill runs, because pFill's own
                                    ' clicks and message boxes pump messages and a later tick
                                    ' would otherwise fill the same dialog again.
                                    If lDialog IsNot Nothing Then lTimer.Stop() : pFill(lDialog)
                                End Sub
        lTimer.Start()
        Try
            ' The strings returned are the message boxes that pAction shows. Callers assert on
            ' them, for example the scan count that ScanNewBatch expects.
            Return CourtFixture.MessagesOf(pAction)
        Finally
            ' Disposing in the Finally stops the polling even when pAction throws or the dialog
            ' never showed.
            lTimer.Dispose()
        End Try
    End Function

    Private Shared Function Scalar(ByVal pSQL As String, ByVal pID As Integer) As Integer
        Dim lCmd = CourtGlobal.Database.GetCommand(pSQL)
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@ID", pID))
        Return CInt(CourtGlobal.Database.ExecuteScalar(lCmd))
    End Function

    ''' <summary>A batch of type GEN through the new batch dialog, three pages scanned from the stand-in scanner's folder.</summary>
    Friend Shared Function ScanNewBatch(ByVal pForm As frmScanBatch) As cScanBatch
        ' The pages go into one fixed folder under the temp path, and the same three file names
        ' are written over on each call. Every batch therefore scans exactly these three pages.
        Dim lFolder As String = IO.Path.Combine(IO.Path.GetTempPath, "ScanningTestsPages")
        IO.Directory.CreateDirectory(lFolder)
        For i As Integer = 1 To 3
            ' Each page is a 120 by 160 bitmap cleared to white and saved as TIFF: page1.tif,
            ' page2.tif and page3.tif.
            Using lPage As New Bitmap(120, 160)
                Graphics.FromImage(lPage).Clear(Color.White)
                lPage.Save(IO.Path.Combine(lFolder, "page" & i & ".tif"), System.Drawing.Imaging.ImageFormat.Tiff)
            End Using
        Next
        ' The variable names the folder the scanner takes its pages from. It is process-wide, so
        ' it stays set for every later scan in the run.
        Environment.SetEnvironmentVariable("DRARIVAN_SCANNER", lFolder)
        ' StartNewScanBatch(0) shows frmScanBatchDate modally. The tick picks type GEN, sets an
        ' expected count of 3 and clicks OK, after which the scan runs and reports its count as a
        ' message.
        Dim lShown = WithDialog(Of frmScanBatchDate)(Sub() pForm.StartNewScanBatch(0),
            Sub(d)
                ' The combo's value is the type's ID, looked up from its code GEN in the global
                ' list.
                d.pittScanBatchType.Value = CourtGlobal.Globals.ScanBatchTypes.GetByScanBatchTypeCode("GEN").ScanBatchTypeID
                d.txtExpectedCount.Text = "3"
                d.cmdOk.PerformClick()
            End Sub)
        ' Three files were written, so the message reads "3 pages scanned". A different file count
        ' changes this text and fails the helper.
        Assert.Contains("Scan Count: 3 pages scanned.", lShown)
        ' The form is left on the batch just made. Calling again on the same form moves it on to
        ' the newer batch, which the tests that scan two batches rely on.
        Return pForm.ScanBatch
    End Function

    <Fact>
    Public Sub BatchesScannedSavedListedAndReopenedWithTheirPages()
        Using lScan As New frmScanBatch
            ' Two batches scanned through one form. Each must end up with its own three saved
            ' pages.
            Dim lFirst As Integer = ScanNewBatch(lScan).ScanBatchID
            Dim lSecond As Integer = ScanNewBatch(lScan).ScanBatchID
            For Each lID In {lFirst, lSecond}
                ' A page is a tblDocument row that points at its docket through SourceTableName
                ' 'tblCaseDocket' and SourceTableID, joined here to the docket's batch. Only rows
                ' with an image are counted.
                Assert.Equal(3, Scalar("SELECT COUNT(*) FROM tblDocument d INNER JOIN tblCaseDocket cd ON cd.CaseDocketID = d.SourceTableID WHERE d.SourceTableName = 'tblCaseDocket' AND cd.ScanBatchID = @ID AND d.DocumentImage IS NOT NULL", lID))
            Next

            Using lMonitor As New frmBatchScanMonitor
                Dim lOpened As cScanBatch = Nothing
                ' The monitor raises ShowBatchDetails with the batch as sender, so the handler
                ' captures which batch the Open Batch tool opened.
                AddHandler lMonitor.ShowBatchDetails, Sub(s, e) lOpened = CType(s, cScanBatch)
                ' Setting the two combos filters the list to batches of type GEN in the SCAN
                ' queue, which is where new batches are listed.
                lMonitor.cboBatchType.SelectedItem = "GEN"
                lMonitor.cboQueueType.SelectedItem = "SCAN"
                ' Row 0 is the header, so rows 1 to Count - 1 hold batches, with the batch ID in
                ' column 0. With a header and two batches, Range(1, 2) reads rows 1 and 2.
                Dim lListed = Enumerable.Range(1, lMonitor.fg.Rows.Count - 1).Select(Function(r) CInt(lMonitor.fg(r, 0))).ToList
                Assert.Contains(lFirst, lListed)
                Assert.Contains(lSecond, lListed)

                ' IndexOf is zero-based over a list that starts at grid row 1, so index 0 maps to
                ' row 1.
                lMonitor.fg.Row = lListed.IndexOf(lFirst) + 1
                lMonitor.utmMain.Tools("openbatch").PerformClick()
                Assert.Equal(lFirst, lOpened.ScanBatchID)
                ' Assigning the opened batch reloads the scan form's grid. Four rows are the
                ' header plus one row for each of the three pages.
                lScan.ScanBatch = lOpened
                Assert.Equal(4, lScan.fg.Rows.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AFinalizedBatchOpensFromTheMonitorInItsLastQueue()
        Using lScan As New frmScanBatch
            Dim lID As Integer = ScanNewBatch(lScan).ScanBatchID
            ' FinalizeBatch is private and is invoked by reflection, as the form's finalize step
            ' would run it on the current batch.
            lScan.GetType.GetMethod("FinalizeBatch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, Nothing)
            Using lMonitor As New frmBatchScanMonitor
                Dim lOpened As cScanBatch = Nothing
                AddHandler lMonitor.ShowBatchDetails, Sub(s, e) lOpened = CType(s, cScanBatch)
                ' Show Complete is ticked so that the finalized batch is listed.
                lMonitor.chkShowComplete.Checked = True
                lMonitor.cboBatchType.SelectedItem = "GEN"
                lMonitor.cboQueueType.SelectedItem = "SCAN"
                ' First throws if no row holds the batch's ID, which fails the test when the
                ' finalized batch is not listed.
                lMonitor.fg.Row = Enumerable.Range(1, lMonitor.fg.Rows.Count - 1).First(Function(r) CInt(lMonitor.fg(r, 0)) = lID)
                lMonitor.utmMain.Tools("openbatch").PerformClick()
                lScan.ScanBatch = lOpened
                ' The info button's caption ends with the queue the batch was last in. For a batch
                ' finalized from SCAN, that queue is still SCAN.
                Assert.EndsWith("Queue: SCAN", lScan.btnBatchInfo.Text)
                Assert.Equal(4, lScan.fg.Rows.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DeletePageTakesThePageOfTheSelectedRow()
        Using lScan As New frmScanBatch
            ' A new batch's pages all sit on its last docket, and row 2 of the grid shows the page
            ' of sequence 2. The delete must therefore remove exactly that document.
            Dim lDocket As cCaseDocket = ScanNewBatch(lScan).CaseDockets.Items.Last
            Dim lSecond As Integer = lDocket.Documents.First(Function(d) d.PageSequence = 2).DocumentID
            lScan.fg.Row = 2
            ' The private toolbar handler is invoked with the Delete Page button as the clicked
            ' item, which takes the same path as a real click.
            Dim lClick As Action = Sub() lScan.GetType.GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, {lScan.utmMain, New ToolStripItemClickedEventArgs(lScan.btnDeletePage)})
            ' Exactly one message is shown, the confirmation, and it is answered Yes.
            Assert.Equal({"Confirm Delete Page.: Are you sure you wish to delete this page?"}, CourtFixture.MessagesOf(lClick, DialogResult.Yes))
            ' The page's row is gone from tblDocument, not only from the grid.
            Assert.Equal(0, Scalar("SELECT COUNT(*) FROM tblDocument WHERE DocumentID = @ID", lSecond))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingThePageOfTheLastRowSelectsTheRowBefore()
        Using lScan As New frmScanBatch
            ScanNewBatch(lScan)
            ' Row 3 is the last of the three page rows. After its page is deleted, two page rows
            ' remain and the selection moves back to row 2, not past the end.
            lScan.fg.Row = 3
            Dim lClick As Action = Sub() lScan.GetType.GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, {lScan.utmMain, New ToolStripItemClickedEventArgs(lScan.btnDeletePage)})
            CourtFixture.MessagesOf(lClick, DialogResult.Yes)
            Assert.Equal(2, lScan.fg.Row)
        End Using
    End Sub

    <Fact>
    Public Sub NewBatchRefusedWithoutABatchType()
        ' The dialog is shown modeless, so clicking OK runs its checks without blocking the test.
        ' The argument 0 is the one that StartNewScanBatch passes.
        Using lDialog As New frmScanBatchDate(0)
            lDialog.Show()
            ' With no batch type picked, OK shows one message and the dialog does not end with OK.
            Assert.Equal({"No Batch Type Selected: Please select a batch type!"}, CourtFixture.MessagesOf(Sub() lDialog.cmdOk.PerformClick()))
            Assert.NotEqual(DialogResult.OK, lDialog.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub NewBatchTakesADocumentCountOfZero()
        Using lDialog As New frmScanBatchDate(0)
            lDialog.Show()
            lDialog.pittScanBatchType.Value = CourtGlobal.Globals.ScanBatchTypes.GetByScanBatchTypeCode("GEN").ScanBatchTypeID
            ' A document count of 0 with an expected count of 3 is accepted: no message, and the
            ' dialog ends with OK.
            lDialog.txtCount.Text = "0"
            lDialog.txtExpectedCount.Text = "3"
            Assert.Empty(CourtFixture.MessagesOf(Sub() lDialog.cmdOk.PerformClick()))
            Assert.Equal(DialogResult.OK, lDialog.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub ScannedDocumentDocketedOnACaseThroughImageDocketEntry()
        ' The case number takes Environment.TickCount, so a rerun against the same database does
        ' not reuse a number already stored.
        Dim lCmd = CourtGlobal.Database.GetCommand("INSERT INTO tblCase (CaseNumber, CaseStyle, CourtTypeID, CaseOpenDate) VALUES (@Number, 'State v. Scanned', 1, GETDATE())")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@Number", "SCAN-" & Environment.TickCount))
        CourtGlobal.Database.ExecuteNonQuery(lCmd)
        ' The parameter is read back to get the exact number inserted, which the docket entry
        ' later types in.
        Dim lCaseNumber As String = CStr(lCmd.Parameters(0).Value)
        Dim lBatch As Integer
        ' The scan form is disposed once the batch is made. The batch stays in the database for
        ' docket entry to open.
        Using lScan As New frmScanBatch
            lBatch = ScanNewBatch(lScan).ScanBatchID
        End Using

        Using lEntry As New frmBatchDocketEntry
            lEntry.Show()
            ' Open Batch shows frmOpenBatch modally. The tick selects the batch's row and runs the
            ' grid's private double-click handler, which loads the batch into docket entry.
            WithDialog(Of frmOpenBatch)(Sub() lEntry.utmMain.Tools("openbatch").PerformClick(),
                Sub(o)
                    o.fg.Row = Enumerable.Range(1, o.fg.Rows.Count - 1).First(Function(r) CInt(o.fg(r, 0)) = lBatch)
                    o.GetType.GetMethod("fg_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o, {o.fg, EventArgs.Empty})
                End Sub)
            ' The entry's current docket belongs to the opened batch.
            Assert.Equal(lBatch, lEntry.CaseDocket.ScanBatchID)

            ' Cell (1, 2) of the new docket grid takes the case number. Finishing the edit commits
            ' it and starts the case lookup.
            lEntry.fgNewDocket.StartEditing(1, 2)
            lEntry.fgNewDocket.Editor.Text = lCaseNumber
            lEntry.fgNewDocket.FinishEditing()
            ' DoEvents keeps the UI thread handling messages while the lookup runs. The loop ends
            ' once the docket row is saved with a CaseID above 0, or after 30 seconds.
            Dim lUntil As Date = Now.AddSeconds(30)
            ' The case is looked up on a thread of its own, which writes it on the docket and saves it.
            While Scalar("SELECT COUNT(*) FROM tblCaseDocket WHERE CaseDocketID = @ID AND CaseID > 0", lEntry.CaseDocket.CaseDocketID) = 0 AndAlso Now < lUntil
                Application.DoEvents()
            End While
            ' The saved CaseID only shows that the lookup's save happened. One more second of
            ' pumping lets messages the form still has pending run before Next Document is
            ' clicked.
            lUntil = Now.AddSeconds(1)
            While Now < lUntil
                Application.DoEvents()
            End While
            ' The case is set but the docket text is empty, so Next Document refuses with the one
            ' required-field message.
            Assert.Equal({"Missing Required Field: Docket Text is Required"}, CourtFixture.MessagesOf(Sub() lEntry.utmMain.Tools("nextdocument").PerformClick()))

            ' Cell (1, 3) holds the docket text.
            lEntry.fgNewDocket.StartEditing(1, 3)
            lEntry.fgNewDocket.Editor.Text = "Motion filed"
            lEntry.fgNewDocket.FinishEditing()
            ' This batch has one docket holding all three pages, so once the text is keyed Next
            ' Document finds nothing more to do.
            Assert.Equal({"All Documents Complete: No More Documents"}, CourtFixture.MessagesOf(Sub() lEntry.utmMain.Tools("nextdocument").PerformClick()))
            Dim lDocket As Integer = lEntry.CaseDocket.CaseDocketID
            ' The docket matches only if it is saved with status OK and the keyed text, and its
            ' CaseID must be the one looked up from the case number.
            Assert.Equal(cCase.CaseIDByCaseNumber(lCaseNumber), Scalar("SELECT CaseID FROM tblCaseDocket WHERE CaseDocketID = @ID AND KeyedStatus = 'OK' AND DocketText = 'Motion filed'", lDocket))
            ' The three scanned pages all stay on this one docket.
            Assert.Equal(3, Scalar("SELECT COUNT(*) FROM tblDocument WHERE SourceTableName = 'tblCaseDocket' AND SourceTableID = @ID", lDocket))
        End Using
    End Sub

    <Fact>
    Public Sub TheDocumentQueueListsAWarrantWaitingForTheJudge()
        ' One command inserts a case, a process action with reason FTA on the newest case, and a
        ' judge warrant queue row for that case and action. The row is assigned to the current
        ' user's party with SignatureComplete 0. MAX picks the rows just inserted, which holds
        ' because tests in this collection run one at a time.
        Dim lCmd = CourtGlobal.Database.GetCommand("INSERT INTO tblCase (CaseNumber, CaseStyle, CourtTypeID) VALUES ('QUEUE-1', 'State v. Queue', 1); " &
            "INSERT INTO tblCaseProcessAction (CaseID, ProcessActionReasonCode) SELECT MAX(CaseID), 'FTA' FROM tblCase; " &
            "INSERT INTO tblQueueJudgeWarrant (CaseID, CaseProcessActionID, PartyID, SignatureComplete, gID) SELECT MAX(CaseID), (SELECT MAX(CaseProcessActionID) FROM tblCaseProcessAction), @ID, 0, 'q1' FROM tblCase")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@ID", CourtGlobal.Database.CurrentUser.PartyID))
        CourtGlobal.Database.ExecuteNonQuery(lCmd)
        Using lQueue As New frmDocumentQueue
            ' The warrant just inserted is the newest, so it is taken as the last queue item in
            ' the left panel.
            Dim lItem As ucQueueItem = lQueue.scLeft.Panel1.Controls.OfType(Of ucQueueItem).Last
            Assert.Equal("Case# QUEUE-1", lItem.lblCaseNumber.Text)
            ' The reason is shown as its description, not as the code FTA.
            Assert.Equal("Failure to appear", lItem.lblReason.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ABatchIsReadyToFinalizeOnlyWhenEachDocketHasACase()
        ' The queue type, batch and docket are built in memory and never saved, so
        ' IsReadyToFinalize is checked on their state alone.
        Dim lQueue As New cScanBatchQueueType(CourtGlobal.Database) With {.FinalizeBatch = True}
        Dim lBatch As New cScanBatch(CourtGlobal.Database, CourtGlobal.Globals)
        Dim lDocket As cCaseDocket = lBatch.CaseDockets.CreateNew
        ' A docket with no case is not ready. Setting its CaseID makes the batch ready, and
        ' setting a FinalizeDate makes it not ready again, so an already finalized batch is never
        ' offered twice.
        Assert.False(lBatch.IsReadyToFinalize(lQueue))
        lDocket.CaseID = 1
        Assert.True(lBatch.IsReadyToFinalize(lQueue))
        lBatch.FinalizeDate = Date.Today
        Assert.False(lBatch.IsReadyToFinalize(lQueue))
    End Sub

    ''' <summary>The monitor listing the batches of type GEN in the queue, on the batch's row, where the tool is clicked; the batches listed then.</summary>
    Private Shared Function OnMonitorRow(ByVal pQueue As String, ByVal pID As Integer, ByVal pTool As String, ByVal pAnswer As DialogResult) As List(Of Integer)
        ' Lists GEN batches in queue pQueue, selects the row of pID, clicks pTool and answers
        ' every message box with pAnswer.
        Using lMonitor As New frmBatchScanMonitor
            lMonitor.cboBatchType.SelectedItem = "GEN"
            lMonitor.cboQueueType.SelectedItem = pQueue
            ' lListed is a function so that the grid is read again after the tool click. The
            ' result therefore shows the list as it stands then.
            Dim lListed = Function() Enumerable.Range(1, lMonitor.fg.Rows.Count - 1).Select(Function(r) CInt(lMonitor.fg(r, 0))).ToList
            ' If pID is not listed, IndexOf returns -1 and the row becomes 0, the header row.
            lMonitor.fg.Row = lListed().IndexOf(pID) + 1
            CourtFixture.MessagesOf(Sub() lMonitor.utmMain.Tools(pTool).PerformClick(), pAnswer)
            Return lListed()
        End Using
    End Function

    <Fact>
    Public Sub ABatchDeletedFromTheMonitorTakesItsDocketsPagesAndQueues()
        Using lScan As New frmScanBatch
            Dim lBatch As cScanBatch = ScanNewBatch(lScan)
            ' The docket ID is taken before the delete, because afterwards its pages can be found
            ' only by that ID.
            Dim lDocketID As Integer = lBatch.CaseDockets.Items.Last.CaseDocketID
            Assert.DoesNotContain(lBatch.ScanBatchID, OnMonitorRow("SCAN", lBatch.ScanBatchID, "deletebatch", DialogResult.Yes))
            ' The three counts are dockets, queue rows and pages. Their sum is 0 only when each
            ' one is 0.
            Assert.Equal(0, Scalar("SELECT COUNT(*) FROM tblCaseDocket WHERE ScanBatchID = @ID", lBatch.ScanBatchID) + Scalar("SELECT COUNT(*) FROM tblScanBatchQueue WHERE ScanBatchID = @ID", lBatch.ScanBatchID) +
                         Scalar("SELECT COUNT(*) FROM tblDocument WHERE SourceTableName = 'tblCaseDocket' AND SourceTableID = @ID", lDocketID))
        End Using
    End Sub

    <Fact>
    Public Sub ABatchFinalizedFromTheMonitorLeavesItsList()
        Using lScan As New frmScanBatch
            Dim lBatch As cScanBatch = ScanNewBatch(lScan)
            ' Every docket gets a case, which a batch needs before it is ready to finalize.
            Dim lCaseID As Integer = CaseSearchTests.NewCase().CaseID
            For Each lDocket As cCaseDocket In lBatch.CaseDockets
                lDocket.CaseID = lCaseID
            Next
            ' The active SCAN queue is completed and the INDEX queue opened, so the batch is
            ' listed where the test finalizes it.
            lBatch.CompleteActiveQueue(Date.Now, False)
            lBatch.OpenQueue(lBatch.ScanBatchType.ScanBatchQueueTypes.GetByScanBatchQueueTypeKey("INDEX"), True)
            ' After Finalize, with the message answered OK, the list re-read from the INDEX queue
            ' no longer holds the batch.
            Assert.DoesNotContain(lBatch.ScanBatchID, OnMonitorRow("INDEX", lBatch.ScanBatchID, "finalizebatch", DialogResult.OK))
            ' The finalize is saved as a FinalizeDate on tblScanBatch.
            Assert.Equal(1, Scalar("SELECT COUNT(*) FROM tblScanBatch WHERE ScanBatchID = @ID AND FinalizeDate IS NOT NULL", lBatch.ScanBatchID))
        End Using
    End Sub

    <Fact>
    Public Sub CitationBatchSearchListsABatchWithCitationsLeft()
        ' A citation batch from agency SEARCHED holding one citation, S100, added to the newest
        ' batch through MAX(BatchID).
        CourtGlobal.Database.ExecuteNonQuery(CourtGlobal.Database.GetCommand("INSERT INTO tblBatch (Agency, CreateDate, Sequence) VALUES ('SEARCHED', GETDATE(), 1); INSERT INTO tblCitation (BatchID, CitationNumber) SELECT MAX(BatchID), 'S100' FROM tblBatch"))
        ' Reads a non-public instance property by name. The citation screens' controls are reached
        ' only this way.
        Dim lFriend = Function(o As Object, n As String) o.GetType.GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(o, Nothing)
        Using lSearch As New FENRIZA.Court.CivilTraffic.frmBatchSearch
            lSearch.Show()
            ' The search tool shows frmBatch2 modally. The tick types S100 and clicks Search,
            ' which lists the matching batch back on the search form.
            WithDialog(Of FENRIZA.Court.CivilTraffic.frmBatch2)(Sub() CType(lFriend(lSearch, "utmMain"), Infragistics.Win.UltraWinToolbars.UltraToolbarsManager).Tools("search").PerformClick(),
                Sub(d)
                    CType(lFriend(d, "txtCitationNumber"), TextBox).Text = "S100"
                    CType(lFriend(d, "btnSearch"), Button).PerformClick()
                End Sub)
            ' Column 7 of the first data row holds the batch's agency.
            Assert.Equal("SEARCHED", CType(lFriend(lSearch, "cg"), C1.Win.C1FlexGrid.C1FlexGrid)(1, 7))
        End Using
    End Sub

    <Fact>
    Public Sub AScannedDocumentKeepsItsDocketDateWhenItsDateCellIsEdited()
        Using lScan As New frmScanBatch
            Dim lBatch As cScanBatch = ScanNewBatch(lScan)
            ' Selecting row 1 and column 4 puts the selection on the first page's date cell.
            ' FinishEditing must succeed without clearing the docket date.
            lScan.fg.Select(1, 4)
            Assert.True(lScan.fg.FinishEditing())
            ' No docket of the batch is left with a NULL DocketDate.
            Assert.Equal(0, Scalar("SELECT COUNT(*) FROM tblCaseDocket WHERE ScanBatchID = @ID AND DocketDate IS NULL", lBatch.ScanBatchID))
        End Using
    End Sub

    <Fact>
    Public Sub TheBatchQueueWarnsAUserWhoMaySeeNoQueueOfAnyType()
        ' The queues ask for rights that the user does not have.
        Exec("UPDATE tblScanBatchQueueType SET RightName = RightName + 'Denied'")
        Try
            ' Creating and disposing frmBatchQueue is enough, because the warning is shown while
            ' the form is built.
            Dim lShown = CourtFixture.MessagesOf(Sub()
                                                     Using lQueue As New frmBatchQueue
                                                     End Using
                                                 End Sub)
            ' StartsWith allows the message to go on past this text.
            Assert.Contains(lShown, Function(m) m.StartsWith("No Results: The combination of BatchType ALL and QueueType ALL produces no results."))
        Finally
            Exec("UPDATE tblScanBatchQueueType SET RightName = REPLACE(RightName, 'Denied', '')")
        End Try
    End Sub

    <Fact>
    Public Sub SigningFromTheBlankSignatureOnFileStaysOff()
        ' The blank signature as the queue stores it when the user keeps no signature.
        Dim lBlank As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        ' Importing the blank signature resource through cParty gives the bytes exactly as stored,
        ' which are written to the current user's row.
        lBlank.ImportSignature(Global.FENRIZA.Court.Windows.My.Resources.party_signature_blank)
        Exec("UPDATE tblParty SET Signature = @p0 WHERE PartyID = @p1", lBlank.Signature, CourtGlobal.Database.CurrentUser.PartyID)
        Try
            Using lQueue As New frmDocumentQueue
                ' With only the blank on file, the sign-from-on-file tool stays disabled.
                Assert.False(lQueue.utmMain.Tools("signfromonfile").SharedProps.Enabled)
            End Using
        Finally
            ' The signature is set back to NULL so later tests see a user with none.
            Exec("UPDATE tblParty SET Signature = NULL WHERE PartyID = @p0", CourtGlobal.Database.CurrentUser.PartyID)
        End Try
    End Sub

    ''' <summary>Delete on a row given while another row is selected deletes the docket of the row given.</summary>
    <Fact>
    Public Sub DeleteRowDeletesTheDocketOfTheRowGiven()
        Using lScan As New frmScanBatch
            Dim lBatch As Integer = ScanNewBatch(lScan).ScanBatchID
            Dim lFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            ' Start Docket at row 3 splits the batch, so row 3's page begins a second docket. The
            ' smaller ID is the batch's first docket, which keeps rows 1 and 2.
            lScan.fg.Row = 3
            lScan.GetType.GetMethod("utmMain_ToolClick", lFlags).Invoke(lScan, {lScan.utmMain, New ToolStripItemClickedEventArgs(lScan.btnStartDocket)})
            Dim lFirst As Integer = Scalar("SELECT MIN(CaseDocketID) FROM tblCaseDocket WHERE ScanBatchID = @ID", lBatch)
            ' Row 1 is selected so that DeleteRow(3) has to act on its argument and not on the
            ' selection.
            lScan.fg.Row = 1
            CourtFixture.MessagesOf(Sub() lScan.GetType.GetMethod("DeleteRow", lFlags).Invoke(lScan, {3}), DialogResult.Yes)
            ' One docket remains and it is the first one, so the docket deleted was that of row 3.
            Assert.Equal(1, Scalar("SELECT COUNT(*) FROM tblCaseDocket WHERE ScanBatchID = @ID", lBatch))
            Assert.Equal(1, Scalar("SELECT COUNT(*) FROM tblCaseDocket WHERE CaseDocketID = @ID", lFirst))
        End Using
    End Sub

End Class

' Citation entry (Case > New From Batch > Citation Entry) on the batches that the transmitter
' uploads: a citation's number and check digit stored apart, each citation with its page.
<Collection("Court")>
Public Class CitationEntryBatchTests

    ''' <summary>
    ''' Reads a non-public instance property. GetProperty returns Nothing for an unknown name, so a
    ''' wrong name throws at GetValue.
    ''' </summary>
    Private Shared Function Friendly(ByVal pObject As Object, ByVal pName As String) As Object
        Return pObject.GetType.GetProperty(pName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pObject, Nothing)
    End Function

    ''' <summary>An uploaded batch of two citations numbered pNumber1 and pNumber2 with check digit 7, each with a page, on the court's citation template; its BatchID.</summary>
    Friend Shared Function UploadedBatch(ByVal pNumber As String) As Integer
        ' One command inserts a batch marked scan complete, one document row, and two citations on
        ' that batch. The citations are numbered pNumber & "1" and pNumber & "2", both have check
        ' digit '7' and template UTC, and both point at the same document row.
        Dim lCmd = CourtGlobal.Database.GetCommand("INSERT INTO tblBatch (Agency, CreateDate, Sequence, ScanCompleteDate) VALUES ('UPLOADED', GETDATE(), 1, GETDATE()); " &
            "INSERT INTO tblDocument (SourceTableName, DocumentExtension) VALUES ('tblCitation', 'tif'); " &
            "INSERT INTO tblCitation (BatchID, CitationNumber, CheckDigit, DocumentID, TemplateID) SELECT MAX(BatchID), @Number + '1', '7', (SELECT MAX(DocumentID) FROM tblDocument), (SELECT TemplateID FROM tblTemplate WHERE TemplateKey = 'UTC') FROM tblBatch; " &
            "INSERT INTO tblCitation (BatchID, CitationNumber, CheckDigit, DocumentID, TemplateID) SELECT MAX(BatchID), @Number + '2', '7', (SELECT MAX(DocumentID) FROM tblDocument), (SELECT TemplateID FROM tblTemplate WHERE TemplateKey = 'UTC') FROM tblBatch")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@Number", pNumber))
        CourtGlobal.Database.ExecuteNonQuery(lCmd)
        ' MAX(BatchID) is the batch just inserted, since the collection's tests run one at a time.
        Return CInt(CourtGlobal.Database.ExecuteScalar(CourtGlobal.Database.GetCommand("SELECT MAX(BatchID) FROM tblBatch")))
    End Function

    <Fact>
    Public Sub OpenBatchListsTheBatchWithItsCountAndOpensItsFirstCitation()
        ' Mod binds tighter than &, so a tick count of 12345 gives "B12345", and the citations are
        ' B123451 and B123452.
        Dim lNumber As String = "B" & Environment.TickCount Mod 100000
        Dim lBatchID As Integer = UploadedBatch(lNumber)
        Using lList As New FENRIZA.Court.CivilTraffic.frmBatch2(FENRIZA.Court.CivilTraffic.frmBatch2.eOpenMode.CitationEntry)
            lList.Show()
            CType(Friendly(lList, "txtCitationNumber"), TextBox).Text = lNumber
            CType(Friendly(lList, "btnSearch"), Button).PerformClick()
            Dim lGrid = CType(Friendly(lList, "fgBatches"), C1.Win.C1FlexGrid.C1FlexGrid)
            ' Column 1 holds the BatchID and column 12 the count of its citations, which is 2
            ' here.
            Assert.Equal(lBatchID, CInt(lGrid(1, 1)))
            Assert.Equal(2, CInt(lGrid(1, 12)))

            Using lEntry As New FENRIZA.Court.CivilTraffic.frmCitationEntry(Nothing)
                lEntry.Show()
                ' The row's UserData carries its cBatch. Assigning it as the current batch opens
                ' the batch's first citation.
                lEntry.CurrentBatch = CType(lGrid.Rows(1).UserData, cBatch)
                Dim lCurrent = CType(Friendly(lEntry, "CurrentCitation"), cCitation)
                Assert.Equal(lNumber & "1", lCurrent.CitationNumber)
                ' The first citation is item 1 of a batch of 2.
                Assert.Equal({1, 2}, {lCurrent.BatchItemNumber, lCurrent.BatchTotalCount})
                Dim lCitationTab = CType(Friendly(Friendly(lEntry, "_wizard"), "tabCitation"), Control)
                Assert.Contains(lCitationTab.Controls.Cast(Of Control), Function(c) TypeOf c Is FENRIZA.Court.CivilTraffic.ucCitationGrid)
                lEntry.CurrentBatch = Nothing
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OpenCitationFindsACitationByItsNumberAndCheckDigit()
        Dim lNumber As String = "C" & Environment.TickCount Mod 100000
        UploadedBatch(lNumber)
        Using lSearch As New FENRIZA.Court.CivilTraffic.frmCitationSearch
            lSearch.Show()
            ' The typed text is the number followed by its check digit. For example, "C12345" &
            ' "27" is found as citation C123452 with check digit 7.
            CType(Friendly(lSearch, "txtCitationNumber"), TextBox).Text = lNumber & "27"
            ' The citation is found with no message shown.
            Assert.Empty(CourtFixture.MessagesOf(Sub() CType(Friendly(lSearch, "btnOK"), Button).PerformClick()))
            Assert.Equal(lNumber & "2", lSearch.Citation.CitationNumber)
        End Using
    End Sub

End Class

' The citation and scanning screens as frmMain's Case menu opens them.
<Collection("Court")>
Public Class CaseMenuCitationScreensTests

    ''' <summary>The Case menu's item clicked, as its submenu hands the click on to frmMain.</summary>
    Private Shared Sub CaseMenu(ByVal pMenu As ToolStripItem, ByVal pItem As ToolStripItem)
        ' Invokes frmMain's private toolbar handler with the submenu as sender and the item as the
        ' clicked one, as the submenu hands the click on.
        Dim lMain As frmMain = CaseSearchTests.MainForm
        GetType(frmMain).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lMain, {pMenu, New ToolStripItemClickedEventArgs(pItem)})
    End Sub

    <Fact>
    Public Sub NewFromBatchOffersAndOpensTheCitationScanTransmitter()
        Dim lMain As frmMain = CaseSearchTests.MainForm
        Assert.True(lMain.btnCitationScanTransmitter.Available)
        CaseMenu(lMain.mnuNewCaseBatch, lMain.btnCitationScanTransmitter)
        ' Single throws unless exactly one MDI child has this title, so opening two windows or
        ' none fails the test.
        Dim lTransmitter As Form = lMain.MdiChildren.Single(Function(f) f.Text = "Citation Scan Transmitter")
        ' Under Mono the tab's window is disposed twice as it closes (by its MDI client, then by its close).
        Dim lErrors As Integer = 0
        ' Any error form shown during Close runs modally and pumps messages, so this timer can
        ' count and close it before Close returns.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    For Each f In Application.OpenForms.OfType(Of FENRIZA.DradaNo.frmShowError).ToList
                                        lErrors += 1
                                        f.Close()
                                    Next
                                End Sub
        lTimer.Start()
        lTransmitter.Close()
        lTimer.Dispose()
        Assert.Equal(0, lErrors)
        ' A non-modal form is disposed when closed, so a completed close leaves the transmitter
        ' disposed.
        Assert.True(lTransmitter.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheCitationTabOpensOnACitationWhoseChargeHasAStatute()
        ' A batch named STATUTE with one citation, T1, that has no document.
        CourtGlobal.Database.ExecuteNonQuery(CourtGlobal.Database.GetCommand("INSERT INTO tblBatch (Agency, CreateDate, Sequence, ScanCompleteDate) VALUES ('STATUTE', GETDATE(), 1, GETDATE()); " &
            "INSERT INTO tblCitation (BatchID, CitationNumber, CheckDigit, TemplateID) SELECT MAX(BatchID), 'T1', '7', (SELECT TemplateID FROM tblTemplate WHERE TemplateKey = 'UTC') FROM tblBatch"))
        Dim lBatch As New cBatch(CourtGlobal.Database, CourtGlobal.Globals)
        lBatch.Load(CInt(CourtGlobal.Database.ExecuteScalar(CourtGlobal.Database.GetCommand("SELECT MAX(BatchID) FROM tblBatch"))))
        Dim lFriend = Function(o As Object, n As String) o.GetType.GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(o, Nothing)
        Using lEntry As New FENRIZA.Court.CivilTraffic.frmCitationEntry(Nothing)
            lEntry.Show()
            lEntry.CurrentBatch = lBatch
            Dim lWizard = CType(lFriend(lEntry, "_wizard"), FENRIZA.Court.CivilTraffic.ucCitationWizard)
            ' The wizard is given the first statute in the global list.
            lWizard.Statute = CourtGlobal.Globals.Statutes.First
            ' Entering the citation grid takes the charge's statute and marks the speeds required or not by it.
            Dim lGrid = lFriend(lWizard, "_citationGrid")
            ' The grid's private Enter handler is invoked directly instead of moving focus to the
            ' grid.
            lGrid.GetType.GetMethod("ucCitationGrid_Enter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {lGrid, EventArgs.Empty})
            ' On entry the grid's citation takes the wizard's statute.
            Assert.Equal(lWizard.Statute.StatuteID, CType(lGrid, FENRIZA.Court.CivilTraffic.ucCitationGrid).Citation.StatuteID)
            lEntry.CurrentBatch = Nothing
        End Using
    End Sub

End Class

' The scan batch's viewer after Delete Page, and the citation template combo of citation entry.
<Collection("Court")>
Public Class DeletePageAndCitationTemplateTests

    ''' <summary>
    ''' Reads a public or non-public instance member, as a property if there is one and otherwise as
    ''' a field. If neither exists, GetField returns Nothing and the read throws.
    ''' </summary>
    Private Shared Function Friendly(ByVal pObject As Object, ByVal pName As String) As Object
        Dim lFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim lProperty = pObject.GetType.GetProperty(pName, lFlags)
        Return If(lProperty IsNot Nothing, lProperty.GetValue(pObject, Nothing), pObject.GetType.GetField(pName, lFlags).GetValue(pObject))
    End Function

    <Fact>
    Public Sub AfterDeletePageTheViewerShowsThePageThatTookTheRow()
        Using lScan As New frmScanBatch
            ScanningTests.ScanNewBatch(lScan)
            lScan.fg.Row = 2
            ' The viewer's image is captured while row 2 is selected, before its page is deleted.
            Dim lView = Friendly(Friendly(lScan, "_viewer"), "IXView")
            Dim lShown As Object = Friendly(lView, "Image")
            Dim lClick As Action = Sub() lScan.GetType.GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, {lScan.utmMain, New ToolStripItemClickedEventArgs(lScan.btnDeletePage)})
            CourtFixture.MessagesOf(lClick, DialogResult.Yes)
            Assert.NotNull(Friendly(lView, "Image"))
            ' NotSame compares references, so after the delete the viewer shows a different image:
            ' the page that moved up into row 2.
            Assert.NotSame(lShown, Friendly(lView, "Image"))
        End Using
    End Sub

    <Fact>
    Public Sub CitationEntryOffersTheCourtCitationTemplate()
        Using lEntry As New FENRIZA.Court.CivilTraffic.frmCitationEntry(Nothing)
            lEntry.Show()
            Dim lCombo = CType(Friendly(lEntry, "cboCitationType"), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
            ' At least one item in the citation type combo is the court's template, whose text
            ' starts with "Uniform Traffic Citation--".
            Assert.Contains(lCombo.ValueList.ValueListItems.Cast(Of Infragistics.Win.ValueListItem), Function(i) i.DisplayText.StartsWith("Uniform Traffic Citation--"))
        End Using
    End Sub

End Class

' Open Citation in citation entry (Case > New From Batch > Citation Entry).
<Collection("Court")>
Public Class OpenCitationAndEditTemplatesTests

    ''' <summary>
    ''' Reads a non-public instance property. A wrong name throws, because GetProperty returns
    ''' Nothing.
    ''' </summary>
    Private Shared Function Friendly(ByVal pObject As Object, ByVal pName As String) As Object
        Return pObject.GetType.GetProperty(pName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pObject, Nothing)
    End Function

    ''' <summary>Open Citation clicked on pEntry and pNumber found in its search; the toolbar's queue caption.</summary>
    Private Shared Function OpenCitation(ByVal pEntry As FENRIZA.Court.CivilTraffic.frmCitationEntry, ByVal pNumber As String) As String
        ' The tick fills the citation search that Open Citation shows modally: it types pNumber
        ' and clicks OK.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    Dim lSearch = Application.OpenForms.OfType(Of FENRIZA.Court.CivilTraffic.frmCitationSearch).FirstOrDefault(Function(f) f.Visible)
                                    If lSearch IsNot Nothing Then
                                        lTimer.Stop()
                                        CType(Friendly(lSearch, "txtCitationNumber"), TextBox).Text = pNumber
                                        CType(Friendly(lSearch, "btnOK"), Button).PerformClick()
                                    End If
                                End Sub
        lTimer.Start()
        Dim lTool = CType(Friendly(pEntry, "OpenCitation"), Infragistics.Win.UltraWinToolbars.ToolBase)
        ' The toolbar handler is invoked with the entry as sender and a click on the OpenCitation
        ' tool.
        pEntry.GetType.GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pEntry, {pEntry, New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(lTool, Nothing)})
        lTimer.Dispose()
        ' The QueueInfo caption gives the open citation's position in its batch, such as "1 of 2".
        Return CType(Friendly(pEntry, "QueueInfo"), Infragistics.Win.UltraWinToolbars.ToolBase).SharedProps.Caption
    End Function

    <Fact>
    Public Sub OpenCitationCountsTheCitationsOfItsBatch()
        Dim lNumber As String = "Q" & Environment.TickCount Mod 100000
        CitationEntryBatchTests.UploadedBatch(lNumber)
        Using lEntry As New FENRIZA.Court.CivilTraffic.frmCitationEntry(Nothing)
            lEntry.Show()
            ' The caption's total is the two citations of the uploaded batch.
            Assert.Equal("1 of 2", OpenCitation(lEntry, lNumber & "27"))
        End Using
    End Sub

    <Fact>
    Public Sub OpenCitationAfterABatchLeavesThatBatch()
        Dim lNumber As String = "R" & Environment.TickCount Mod 100000
        Dim lOpen As New cBatch(CourtGlobal.Database, CourtGlobal.Globals)
        ' Batch A is loaded and opened as the current batch, and then a citation of batch B is
        ' opened through the search.
        lOpen.Load(CitationEntryBatchTests.UploadedBatch(lNumber & "A"))
        CitationEntryBatchTests.UploadedBatch(lNumber & "B")
        Using lEntry As New FENRIZA.Court.CivilTraffic.frmCitationEntry(Nothing)
            lEntry.Show()
            lEntry.CurrentBatch = lOpen
            Assert.Equal("1 of 2", OpenCitation(lEntry, lNumber & "B27"))
            ' After Open Citation the entry no longer holds batch A as its current batch.
            Assert.Null(lEntry.CurrentBatch)
        End Using
    End Sub

    <Fact>
    Public Sub MoveToNewBatchOffersTheNewBatch()
        Using lScan As New frmScanBatch
            ScanningTests.ScanNewBatch(lScan)
            Dim lNew As Integer = ScanningTests.ScanNewBatch(lScan).ScanBatchID
            ' A queue opened with a batch ID has that batch selected.
            Using lQueue As New frmBatchQueue(lNew)
                Assert.Equal(lNew, lQueue.SelectedScanBatchID)
            End Using
        End Using
    End Sub

    ''' <summary>What pRead finds on Edit Templates opened for a new uploaded citation, as citation entry opens it.</summary>
    Private Shared Function OnEditTemplates(ByVal pRead As Func(Of Form, Object)) As Object
        Dim lCitation As New cCitation(CourtGlobal.Database, CourtGlobal.Globals)
        ' Loads the newest citation of a freshly uploaded batch, which is its second citation.
        lCitation.Load(CInt(CourtGlobal.Database.ExecuteScalar(CourtGlobal.Database.GetCommand("SELECT MAX(CitationID) FROM tblCitation WHERE BatchID = " & CitationEntryBatchTests.UploadedBatch("E" & Environment.TickCount Mod 100000)))))
        Dim lRead As Object = Nothing
        ' The edit form is shown and read inside MessagesOf, so any message boxes it raises are
        ' answered and do not block the test.
        CourtFixture.MessagesOf(Sub()
                                    Using lEdit As New FENRIZA.Court.CivilTraffic.frmEditTemplate(lCitation)
                                        lEdit.Show()
                                        lRead = pRead(lEdit)
                                    End Using
                                End Sub)
        Return lRead
    End Function

    <Fact>
    Public Sub EditTemplatesOpensOnTheCitationsPage()
        ' PageNumber is read late-bound from the viewer. Edit Templates opens on page 1.
        Assert.Equal(1, CInt(OnEditTemplates(Function(f) CallByName(Friendly(f, "_viewer"), "PageNumber", CallType.Get))))
    End Sub

    <Fact>
    Public Sub EditTemplatesShowsTheFirstHighlightsKey()
        ' Find with searchAllChildren True finds txtKey anywhere in the form. The citation's
        ' template opens on the highlight key CIT.
        Assert.Equal("CIT", OnEditTemplates(Function(f) f.Controls.Find("txtKey", True).Single.Text))
    End Sub

    <Fact>
    Public Sub EditTemplatesTakesDeleteAndOKOnceItsLastHighlightIsDeleted()
        ' A new template with exactly one highlight, ONE. The citation refers to this template but
        ' is never saved.
        Dim lTemplate As cTemplate = CourtGlobal.Globals.Templates.CreateNew()
        lTemplate.TemplateKey = "NH" & Environment.TickCount Mod 100000
        lTemplate.Save()
        With lTemplate.TemplateHighlights.CreateNew()
            .Initialize(lTemplate)
            .HighlightCode = "ONE"
            .Save()
        End With
        Dim lCitation As New cCitation(CourtGlobal.Database, CourtGlobal.Globals) With {.TemplateID = lTemplate.TemplateID}
        Dim lResult As DialogResult = DialogResult.None
        Assert.Equal({"Delete Template: Are you sure you want to delete template New Template?"},
                     CourtFixture.MessagesOf(Sub()
                                                 Using lEdit As New FENRIZA.Court.CivilTraffic.frmEditTemplate(lCitation)
                                                     lEdit.Show()
                                                     Dim lDelete = CType(Friendly(lEdit, "utmMain"), Infragistics.Win.UltraWinToolbars.UltraToolbarsManager).Tools("Delete")
                                                     ' Two Delete clicks show exactly one message, the
                                                     ' template delete confirmation, which is answered
                                                     ' Yes. With a key and description then filled, OK
                                                     ' must close the dialog with OK.
                                                     lDelete.PerformClick()
                                                     lDelete.PerformClick()
                                                     lEdit.Controls.Find("txtKey", True).Single.Text = "K"
                                                     lEdit.Controls.Find("txtDescription", True).Single.Text = "Key"
                                                     CType(lEdit.Controls.Find("btnOK", True).Single, Button).PerformClick()
                                                     lResult = lEdit.DialogResult
                                                 End Using
                                             End Sub, DialogResult.Yes))
        Assert.Equal(DialogResult.OK, lResult)
    End Sub

    ''' <summary>Citation entry rebuilds its template list, as after Edit Templates closes with OK, once the open citation's highlight is deleted.</summary>
    <Fact>
    Public Sub CitationEntryRefreshesItsTemplatesOnceTheCitationsHighlightIsDeleted()
        Dim lNumber As String = "D" & Environment.TickCount Mod 100000
        CitationEntryBatchTests.UploadedBatch(lNumber)
        Dim lTemplate As cTemplate = CourtGlobal.Globals.Templates.CreateNew()
        lTemplate.TemplateKey = "DH" & Environment.TickCount Mod 100000
        lTemplate.Save()
        Dim lHighlight As cTemplateHighlight = lTemplate.TemplateHighlights.CreateNew()
        lHighlight.Initialize(lTemplate)
        lHighlight.HighlightCode = "ONE"
        lHighlight.Save()
        Using lEntry As New FENRIZA.Court.CivilTraffic.frmCitationEntry(Nothing)
            lEntry.Show()
            OpenCitation(lEntry, lNumber & "27")
            Dim lCitation = CType(Friendly(lEntry, "CurrentCitation"), cCitation)
            lCitation.TemplateID = lTemplate.TemplateID
            lCitation.TemplateHighlightID = lHighlight.TemplateHighlightID
            ' RefreshTemplates is private. It runs once with the highlight in place and again
            ' after the highlight is deleted.
            Dim lRefresh = lEntry.GetType.GetMethod("RefreshTemplates", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            lRefresh.Invoke(lEntry, Nothing)
            lHighlight.Delete(True)
            lRefresh.Invoke(lEntry, Nothing)
            ' SelectedIndex -1 means no template is selected once the open citation's highlight is
            ' gone.
            Assert.Equal(-1, CType(Friendly(lEntry, "cboCitationType"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedIndex)
        End Using
    End Sub

End Class

' The libraries' screens as 010 and 001 reach them.
<Collection("Court")>
Public Class LibraryScreensTests

    <Fact>
    Public Sub TextAdministrationReplacesTheTextOfAControlOnTheFocusedForm()
        Dim lReplacement As String = "Bond No. " & Environment.TickCount
        ' The case search opens in Workspace mode, and focus is put on a text box so that the form
        ' is the focused one. DoEvents lets the focus change go through before the key is sent.
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            lSearch.Show()
            lSearch.txtSAOCaseNumber.Focus()
            Application.DoEvents()
            Dim lTimer As New Timer With {.Interval = 100}
            ' The tick fills the text replacement dialog: it selects the control BondNumberLabel,
            ' types the new text and clicks OK.
            AddHandler lTimer.Tick, Sub()
                                        Dim lText = Application.OpenForms.OfType(Of FENRIZA.DradaNo.frmTextReplacement2).FirstOrDefault(Function(f) f.Visible)
                                        If lText IsNot Nothing Then
                                            lTimer.Stop()
                                            Dim lList = CType(lText.Controls.Find("lstControls", True).Single, ListView)
                                            lList.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "BondNumberLabel").Selected = True
                                            lText.Controls.Find("txtReplace", True).Single.Text = lReplacement
                                            CType(lText.Controls.Find("btnOK", True).Single, Button).PerformClick()
                                        End If
                                    End Sub
            lTimer.Start()
            ' Ctrl+Shift+Alt+T is sent through the base form type's OnKeyDown, which opens the
            ' text replacement dialog modally.
            GetType(FENRIZA.DradaNo.FENRIZAForm).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lSearch, {New KeyEventArgs(Keys.Control Or Keys.Shift Or Keys.Alt Or Keys.T)})
            lTimer.Dispose()
            ' The label anywhere on the search form now shows the replacement text.
            Assert.Equal(lReplacement, lSearch.Controls.Find("BondNumberLabel", True).Single.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheEventSelectionOfACitationsStatuteNamesItsColumns()
        ' An event at 10:00 today, so that there is an event to list.
        PartiesEventsTests.NewEvent(Date.Today.AddHours(10))
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lCaptions As IEnumerable(Of String) = Nothing
        CourtFixture.MessagesOf(Sub()
                                    ' As StatuteCaseEvent opens it when a citation's statute requires an event.
                                    Using lEvents As New FENRIZA.Court.CivilTraffic.frmNextEvent2(lCase.Judge, CType(Nothing, cEventType), lCase.CourtTypeID) With {.CaseToScheduleEventFor = lCase, .DisplayMode = FENRIZA.Court.CivilTraffic.frmNextEvent2.eDisplayMode.SelectSingleEvent}
                                        lEvents.Show()
                                        Dim lGrid = CType(lEvents.GetType.GetProperty("fgEvents", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lEvents), C1.Win.C1FlexGrid.C1FlexGrid)
                                        lCaptions = Enumerable.Range(1, 7).Select(Function(c) lGrid.Cols(c).Caption).ToList
                                    End Using
                                End Sub, DialogResult.No)
        Assert.Equal({"Judge", "Event", "Start", "End", "Cases", "Pins", "Max Cases"}, lCaptions)
    End Sub

    <Fact>
    Public Sub AnEventTypeChosenForAJudgeWithNoEventsEndsOnTheJudgesMessage()
        PartiesEventsTests.NewEvent(Date.Today.AddHours(10))
        Dim lJudge As New cPartyJudge(CourtGlobal.Database, CourtGlobal.Globals)
        lJudge.Load(NewParty("JUDGE", "Noevents" & Environment.TickCount))
        Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub()
                                                                   ' A new judge has no events, so choosing the event
                                                                   ' type at index 1 ends on the judge's message.
                                                                   Using lEvents As New FENRIZA.Court.CivilTraffic.frmNextEvent2(lJudge, CType(Nothing, cEventType), 0)
                                                                       lEvents.Show()
                                                                       lEvents.Controls.Find("cboEventType", True).OfType(Of ComboBox).Single.SelectedIndex = 1
                                                                   End Using
                                                               End Sub, DialogResult.No)
        ' The last message names the judge, and 5 messages are shown in all.
        Assert.Equal("No Dates Available: There are no events scheduled for judge " & lJudge.DisplayName & ".", lShown.Last)
        Assert.Equal(5, lShown.Count)
    End Sub

    <Fact>
    Public Sub TheAdministratorChangesACitationsNumberWithNoOverride()
        Dim lCitation As New cCitation(CourtGlobal.Database, CourtGlobal.Globals) With {.CitationNumber = "N" & Environment.TickCount}
        Dim lOverrides As Integer = 0
        ' The timer counts each override-rights dialog shown and cancels it, so that a check
        ' asking for an override cannot block the test.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    For Each lOverride In Application.OpenForms.OfType(Of frmOverrideRights).Where(Function(f) f.Visible).ToList
                                        lOverrides += 1
                                        lOverride.DialogResult = DialogResult.Cancel
                                    Next
                                End Sub
        lTimer.Start()
        ' The number is changed by appending "1". It must be validated with no override dialog and
        ' must not be reverted.
        Dim lAnswer = FENRIZA.Court.CivilTraffic.ucCitationGrid.ValidateCitationNumber(lCitation, lCitation.CitationNumber & "1", Nothing, Nothing)
        lTimer.Dispose()
        Assert.Equal(0, lOverrides)
        Assert.NotEqual(FENRIZA.Court.CivilTraffic.ucCitationGrid.CitationNumberValidationAnswer.RevertCitationNumber, lAnswer)
    End Sub

End Class

' Image Docket Entry's Reject Document and Merge Docket.
<Collection("Court")>
Public Class RejectAndMergeDocketTests

    <Fact>
    Public Sub RejectDocumentMarksTheDocketWithTheChosenReason()
        Dim lBatch As Integer
        Using lScan As New frmScanBatch
            lBatch = ScanningTests.ScanNewBatch(lScan).ScanBatchID
        End Using
        Using lEntry As New frmBatchDocketEntry
            lEntry.Show()
            ScanningTests.WithDialog(Of frmOpenBatch)(Sub() lEntry.utmMain.Tools("openbatch").PerformClick(),
                Sub(o)
                    o.fg.Row = Enumerable.Range(1, o.fg.Rows.Count - 1).First(Function(r) CInt(o.fg(r, 0)) = lBatch)
                    o.GetType.GetMethod("fg_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o, {o.fg, EventArgs.Empty})
                End Sub)
            Dim lDocket As Integer = lEntry.CaseDocket.CaseDocketID
            ' The reject dialog is filled with reason REJ and OK. The batch's single docket is
            ' then done, so the only message is that all documents are complete.
            Assert.Equal({"All Documents Complete: No More Documents"}, ScanningTests.WithDialog(Of frmRejectDocument)(Sub() lEntry.utmMain.Tools("rejectdocument").PerformClick(),
                Sub(d)
                    d.luRejectReason.SelectedCode = "REJ"
                    d.cmdOk.PerformClick()
                End Sub))
            ' The docket's KeyedStatus takes the chosen reason's code.
            Assert.Equal("REJ", ExportsTests.Scalar("SELECT KeyedStatus FROM tblCaseDocket WHERE CaseDocketID = @ID", "@ID", lDocket))
        End Using
    End Sub

    <Fact>
    Public Sub MergeDocketJoinsADocketStartedAtAPageOntoTheOneBefore()
        Using lScan As New frmScanBatch
            Dim lBatch As Integer = ScanningTests.ScanNewBatch(lScan).ScanBatchID
            Dim lClick As Action(Of ToolStripItem) = Sub(t) lScan.GetType.GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, {lScan.utmMain, New ToolStripItemClickedEventArgs(t)})
            ' lDockets counts the batch's dockets each time it is called.
            Dim lDockets As Func(Of Integer) = Function() CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblCaseDocket WHERE ScanBatchID = @ID", "@ID", lBatch))
            lScan.fg.Row = 2
            ' Start Docket at row 2 splits the batch into two dockets, the second one starting at
            ' page 2.
            lClick(lScan.btnStartDocket)
            Assert.Equal(2, lDockets())
            lScan.fg.Row = 2
            ' DontShowError is set only around the merge and is cleared in the Finally, even if
            ' the merge throws.
            CourtGlobal.Globals.DontShowError = True
            Try
                lClick(lScan.btnMergeDocket)
            Finally
                CourtGlobal.Globals.DontShowError = False
            End Try
            ' Merging at row 2 joins the second docket back onto the first, leaving one.
            Assert.Equal(1, lDockets())
        End Using
    End Sub

End Class

' Start Docket moves pages from one docket's list to another's; saving the batch keeps them.
<Collection("Court")>
Public Class ScanPagesTests

    <Fact>
    Public Sub StartDocketKeepsEveryPageWhenTheBatchIsSaved()
        Using lScan As New frmScanBatch
            Dim lBatch As Integer = ScanningTests.ScanNewBatch(lScan).ScanBatchID
            lScan.fg.Row = 2
            lScan.GetType.GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, {lScan.utmMain, New ToolStripItemClickedEventArgs(lScan.btnStartDocket)})
            ' Saving writes the batch with its pages moved by Start Docket.
            lScan.ScanBatch.Save()
            ' lPages takes the expression to select. COUNT(DISTINCT d.SourceTableID) counts the
            ' dockets that hold pages.
            Dim lPages As Func(Of String, Integer) = Function(c) CInt(ExportsTests.Scalar("SELECT " & c & " FROM tblDocument d INNER JOIN tblCaseDocket cd ON cd.CaseDocketID = d.SourceTableID WHERE d.SourceTableName = 'tblCaseDocket' AND cd.ScanBatchID = @ID", "@ID", lBatch))
            Assert.Equal(3, lPages("COUNT(*)"))
            ' Three pages over two dockets: page 1 on the first docket, and pages 2 and 3 on the
            ' docket started at row 2.
            Assert.Equal(2, lPages("COUNT(DISTINCT d.SourceTableID)"))
        End Using
    End Sub

End Class

' Move To > New Batch files the selected docket under the other batch; saving this batch keeps it.
<Collection("Court")>
Public Class ScanMoveTests

    <Fact>
    Public Sub MoveToAnotherBatchKeepsTheDocketWithItsPages()
        Using lScan As New frmScanBatch
            ' The first batch is the target. The second scan leaves the form on a new batch, where
            ' Start Docket at row 2 makes a docket of pages 2 and 3.
            Dim lTarget As Integer = ScanningTests.ScanNewBatch(lScan).ScanBatchID
            ScanningTests.ScanNewBatch(lScan)
            lScan.fg.Row = 2
            lScan.GetType.GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, {lScan.utmMain, New ToolStripItemClickedEventArgs(lScan.btnStartDocket)})
            lScan.fg.Row = 2
            CourtFixture.MessagesOf(Sub() lScan.GetType.GetMethod("MoveDocToBatch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScan, {lTarget}), DialogResult.Yes)
            lScan.ScanBatch.Save()
            ' The target keeps its own three pages and gains the two moved, so 3 + 2 = 5.
            Assert.Equal(5, CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblDocument d INNER JOIN tblCaseDocket cd ON cd.CaseDocketID = d.SourceTableID WHERE d.SourceTableName = 'tblCaseDocket' AND cd.ScanBatchID = @ID", "@ID", lTarget)))
        End Using
    End Sub

End Class

' Citation entry's Party step: a party with no last or business name is refused (seeded required
' on tblPartyName), a named one is taken and the wizard moves on to the charge.
<Collection("Court")>
Public Class CitationPartyTests

    <Fact>
    Public Sub PartyStepRefusesAnEmptyLastNameAndTakesANamedParty()
        Dim lBatch As New cBatch(CourtGlobal.Database, CourtGlobal.Globals)
        lBatch.Load(CitationEntryBatchTests.UploadedBatch("P" & Environment.TickCount Mod 100000))
        Dim lFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using lEntry As New FENRIZA.Court.CivilTraffic.frmCitationEntry(Nothing)
            lEntry.Show()
            lEntry.CurrentBatch = lBatch
            Dim lWizard = CType(lEntry.GetType.GetProperty("_wizard", lFlags).GetValue(lEntry, Nothing), FENRIZA.Court.CivilTraffic.ucCitationWizard)
            ' With no last name, Next shows one message listing the missing field, and the wizard
            ' stays on the Party step.
            Assert.Equal({"Party Information Missing: Some fields are missing data." & vbLf & "Field LastOrBusinessName must have a value" & Environment.NewLine}, CourtFixture.MessagesOf(AddressOf lWizard.NextTab))
            Assert.Equal(FENRIZA.Court.CivilTraffic.ucCitationWizard.WizardStep.StepParty, lWizard.CurrentStep)
            ' The party grid is a non-public field and its LastName a non-public property, both
            ' set by reflection.
            Dim lGrid = lWizard.GetType.GetField("_partyGrid", lFlags).GetValue(lWizard)
            lGrid.GetType.GetProperty("LastName", lFlags).SetValue(lGrid, "CITED", Nothing)
            ' With a last name set, Next moves on to the Charge step.
            lWizard.NextTab()
            Assert.Equal(FENRIZA.Court.CivilTraffic.ucCitationWizard.WizardStep.StepCharge, lWizard.CurrentStep)
            lEntry.CurrentBatch = Nothing
        End Using
    End Sub

End Class

' Image Docket Entry: a document whose docket text is keyed before its case is found (Next
' Document's case search) takes its number of the day on the case, as one keyed case first does.
<Collection("Court")>
Public Class DocketEntryNumberTests

    <Fact>
    Public Sub ADocketKeyedBeforeItsCaseIsNumberedOnTheCase()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Using lScan As New frmScanBatch
            ScanningTests.ScanNewBatch(lScan)
        End Using
        Using lEntry As New frmBatchDocketEntry
            lEntry.Show()
            ' Next Document opens the batch's docket, and its text is keyed before any case is
            ' set.
            CourtFixture.MessagesOf(Sub() lEntry.utmMain.Tools("nextdocument").PerformClick())
            lEntry.fgNewDocket.StartEditing(1, 3)
            lEntry.fgNewDocket.Editor.Text = "Answer filed"
            lEntry.fgNewDocket.FinishEditing()
            ' As the case search's pick sets it.
            lEntry.CaseObject = lCase
            ' ISNULL reads an unnumbered docket as 0. The docket must take number 1, the first of
            ' the day on a new case.
            Assert.Equal(1, CInt(ExportsTests.Scalar("SELECT ISNULL(DocketSequenceNumber, 0) FROM tblCaseDocket WHERE CaseDocketID = @ID", "@ID", lEntry.CaseDocket.CaseDocketID)))
        End Using
    End Sub

End Class

<Collection("Court")>
Public Class EfileDocketTextTests

    <Fact>
    Public Sub DocketTextTypedInTheReviewIsTheAcceptedDocketsText()
        CaseSearchTests.MainForm()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lEfile As New cEfile(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = lCase.CaseID, .CaseNumber = lCase.CaseNumber, .CrossRefNumber = "EFD-" & lCase.CaseID, .FACCSubmissionDate = Date.Now}
        lEfile.Save()
        Dim lEntry As cEfileDocument = lEfile.EfileDocuments.CreateNew
        lEntry.Type = eImageOrText.Image : lEntry.FileType = "image/tiff" : lEntry.EFileDescription = "Motion" : lEntry.DocketCodeID = "2"
        lEfile.Save()
        ' A fresh cEfile is loaded from the saved ID, so the review works on the stored e-file and
        ' document.
        Dim lLoaded As New cEfile(Nothing, Nothing)
        lLoaded.Load(lEfile.ID)
        Using lReview As New frmEFileReview(lLoaded)
            lReview.Show()
            ' The single review control on the form holds the documents grid. Cell (1, 2) is the
            ' docket text of the first document.
            Dim lDocs = CaseDocumentsTests.Every(lReview).OfType(Of ucEfileReview).Single.fgDocs
            lDocs.StartEditing(1, 2)
            lDocs.Editor.Text = "Motion to continue"
            ' Free text, not a docket code: taken with no message.
            Assert.Empty(CourtFixture.MessagesOf(Sub() lDocs.FinishEditing()))
            CourtFixture.MessagesOf(Sub() lReview.btnAccept.PerformClick())
        End Using
        ' The accepted docket stores the typed text upper-cased: "Motion to continue" becomes
        ' "MOTION TO CONTINUE".
        Assert.Equal("MOTION TO CONTINUE", ExportsTests.Scalar("SELECT DocketText FROM tblCaseDocket WHERE CaseID = @CaseID AND DocketCodeID = 2", "@CaseID", lCase.CaseID))
    End Sub

End Class

' frmMain's case keys, seeded unset ('0', Keys.None) as the wizard keys are (NewCaseUnsetFinishKeyTests).
<Collection("Court")>
Public Class MainUnsetCaseKeyTests

    ''' <summary>A key of no code on the main window opens no case (Open Case's key, unset, would show its search).</summary>
    <Fact>
    Public Sub AKeyOfNoCodeOpensNoCase()
        ' Precondition: Open Case's key is unset.
        Assert.Equal(Keys.None, CourtGlobal.CourtKeys.OpenCase)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        Dim lCount As Integer = lMain.MdiChildren.Length
        Dim lShown As New List(Of Form)
        ' A key of Keys.None goes through the base Form's OnKeyDown. Any form shown is recorded
        ' and cancelled, and no message may be shown.
        Assert.Empty(CashierTests.Through(Sub() GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lMain, {New KeyEventArgs(Keys.None)}),
                                          Sub(f)
                                              lShown.Add(f)
                                              f.DialogResult = DialogResult.Cancel
                                          End Sub))
        Assert.Empty(lShown)
        ' No form was shown and no MDI child was added.
        Assert.Equal(lCount, lMain.MdiChildren.Length)
    End Sub

End Class
