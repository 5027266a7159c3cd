' The case screen's documents as frmMain opens them: a file attached to a docket on the Dockets
' (Documents) tab and shown; a Word form made from a template and filed on the case; My Documents
' Queue from the Case menu; Send Documents to the judge; Tools > View MyCourt.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Tests in the xUnit collection "Court" never run in parallel with one another. This matters
''' because they share one database, the open forms and the global flags that some of them set.
''' </summary>
<Collection("Court")>
Public Class CaseDocumentsTests

    ''' <summary>
    ''' Saves a docket on pCase through the business object, dated now and holding pText, so it is
    ''' in the database before any case screen opens. The saved object is returned so callers can
    ''' read its ID, or change it and save it again.
    ''' </summary>
    Friend Shared Function Docket(ByVal pCase As cCase, ByVal pText As String) As cCaseDocket
        Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = pCase.CaseID, .DocketDate = Now, .DocketText = pText}
        lDocket.Save()
        Return lDocket
    End Function

    ''' <summary>The viewer's Import tool clicked and its open-file dialog answered with pFile.</summary>
    Friend Shared Sub AttachFile(ByVal pViewer As ucImage, ByVal pFile As String)
        ' The open-file dialog is modal, so the Import click below does not return until the
        ' dialog closes. This WinForms timer ticks every 100 ms inside the dialog's message loop,
        ' and its handler answers the dialog.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    ' Any error window shown during the import is closed first, so
                                    ' it cannot sit in front of the dialog or hold up the call.
                                    For Each f In Application.OpenForms.OfType(Of FENRIZA.DradaNo.frmShowError).ToList
                                        f.Close()
                                    Next
                                    ' The dialog is found by its type name, and only when it is
                                    ' visible.
                                    Dim lForm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType.Name = "DialogForm")
                                    ' Tag marks a dialog that has already been answered. Later
                                    ' ticks that run before it finishes closing then leave it
                                    ' alone instead of typing and clicking a second time.
                                    If lForm Is Nothing OrElse lForm.Tag IsNot Nothing Then Exit Sub
                                    lForm.Tag = "x"
                                    ' The first empty combo box in a depth-first walk of the
                                    ' dialog is taken as the file name box. First throws if no
                                    ' combo box is empty.
                                    Every(lForm).OfType(Of ComboBox).First(Function(c) c.Text = "").Text = pFile
                                    Every(lForm).OfType(Of Button).First(Function(c) c.Text = "Open").PerformClick()
                                End Sub
        lTimer.Start()
        Try
            ' This blocks until the dialog has been answered and the file imported. Finally
            ' disposes the timer, which stops its ticks even if the click throws.
            pViewer.utmMain.Tools("import").PerformClick()
        Finally
            lTimer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Yields every descendant of pControl depth first, each control before its own children, but
    ''' never pControl itself. A control with no children yields nothing.
    ''' </summary>
    Friend Shared Iterator Function Every(ByVal pControl As Control) As IEnumerable(Of Control)
        For Each c As Control In pControl.Controls
            Yield c
            For Each d In Every(c)
                Yield d
            Next
        Next
    End Function

    <Fact>
    Public Sub AFileAttachedToADocketIsStoredAndShown()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Docket(lCase, "MOTION FILED")
        Docket(lCase, "ORDER ENTERED")
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        ' Selecting the tab lets it build its docket control, which is then found as the only
        ' control of that type in the page's first child.
        lForm.utcCase.Tabs("ucCaseDocketGridControl").Selected = True
        Dim lTab As ucCaseDocketGridControl = lForm.utcCase.Tabs("ucCaseDocketGridControl").TabPage.Controls(0).Controls.OfType(Of ucCaseDocketGridControl).Single
        Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lTab.CaseDocketGrid.fgDockets
        ' Two dockets were saved, so the grid must hold exactly two rows below its fixed header
        ' rows.
        Assert.Equal(2, lGrid.Rows.Count - lGrid.Rows.Fixed)
        ' Rows.Fixed is the index of the first data row. Selecting that row makes DocketSelection
        ' return its docket.
        lGrid.Row = lGrid.Rows.Fixed
        Dim lDocket As cCaseDocket = lTab.DocketSelection
        ' A blank 200 by 260 bitmap saved as a PNG in the temp folder serves as a one-page
        ' document to import.
        Dim lFile As String = IO.Path.Combine(IO.Path.GetTempPath, "CaseDocumentsTests.png")
        Using lPage As New Drawing.Bitmap(200, 260)
            lPage.Save(lFile, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' No message may be shown while the file is attached.
        Assert.Empty(CourtFixture.MessagesOf(Sub() AttachFile(lTab.ImageControl, lFile)))
        ' One imported PNG is one document of one page, hence "page 1 of 1".
        Assert.Equal("Document 1: page 1 of 1", lTab.ImageControl.lblPosition.Text)
        Assert.NotNull(lTab.ImageControl.IXView.Image)
        ' A fresh object is loaded by the docket's ID, so Documents reflects the stored rows
        ' rather than the screen's in-memory copy.
        Dim lStored As New cCaseDocket(CourtGlobal.Database)
        lStored.Load(lDocket.CaseDocketID)
        Assert.Equal(".png", Assert.Single(lStored.Documents).DocumentExtension)
    End Sub

    <Fact>
    Public Sub MyDocumentsQueueFromTheCaseMenuListsMyPendingDocuments()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Inserts one save header for each FinalizeStatus value, 2 and 6. The query crosses the
        ' report queries with those two values and groups by the value, so each row takes the
        ' lowest report QueryID. Both headers belong to the new case and the current user. If
        ' there is no report query, no row is inserted.
        Dim lCmd = CourtGlobal.Database.GetCommand("INSERT INTO tblQuerySaveHeader (CaseID, SourceTableName, SourceTableID, QueryID, FinalizeStatus, ClerkPartyID, CreateDate) SELECT @CaseID, 'tblCase', @CaseID, MIN(QueryID), s, @PartyID, GETDATE() FROM tblQuery, (SELECT 2 AS s UNION SELECT 6) t WHERE QueryType = 'Report' GROUP BY s")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseID", lCase.CaseID))
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@PartyID", CourtGlobal.Database.CurrentUser.PartyID))
        CourtGlobal.Database.ExecuteNonQuery(lCmd)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        Dim lItem As ToolStripItem = lMain.mnuCaseManagement.DropDownItems("MyDocumentsQueue")
        Assert.True(lItem.Enabled)
        Dim lListed As New List(Of Integer)
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    ' Each visible report window has its headers read from the
                                    ' rows' UserData, skipping the fixed rows and any row holding
                                    ' something else. The window is then closed so the menu click
                                    ' can return.
                                    For Each f In Application.OpenForms.OfType(Of frmReport).Where(Function(x) x.Visible).ToList
                                        For r As Integer = f.fgDocuments.Rows.Fixed To f.fgDocuments.Rows.Count - 1
                                            Dim lHeader = TryCast(f.fgDocuments.Rows(r).UserData, cQuerySaveHeader)
                                            If lHeader IsNot Nothing Then lListed.Add(lHeader.CaseID)
                                        Next
                                        f.Close()
                                    Next
                                    ' An error window is recorded as -1 so that the final assert
                                    ' fails if one appears.
                                    For Each f In Application.OpenForms.OfType(Of FENRIZA.DradaNo.frmShowError).ToList
                                        lListed.Add(-1)
                                        f.Close()
                                    Next
                                End Sub
        lTimer.Start()
        Try
            ' The private tool-click handler is called by reflection, with the menu as sender and
            ' the item as the clicked item, the same way a user's click reaches it.
            GetType(frmMain).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lMain, {lMain.mnuCaseManagement, New ToolStripItemClickedEventArgs(lItem)})
        Finally
            lTimer.Dispose()
        End Try
        ' Rows for other cases are filtered out. The case must be listed exactly once and no error
        ' may appear, so only one of the two headers inserted above is expected in the queue.
        Assert.Equal({lCase.CaseID}, lListed.Where(Function(id) id = lCase.CaseID OrElse id = -1))
    End Sub

    ''' <summary>The Dockets tab's tools follow the selected docket's view-on-request status, a number (eVORStatus): Reset VOR only for one submitted.</summary>
    <Fact>
    Public Sub DocketToolsFollowTheSelectedDocketsViewOnRequestStatus()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The docket is saved first, then marked as submitted and saved again.
        Dim lSubmitted As cCaseDocket = Docket(lCase, "ORDER ENTERED")
        lSubmitted.VORStatus = eVORStatus.VORSUBMITTED
        lSubmitted.Save()
        Docket(lCase, "MOTION FILED")
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCaseDocketGridControl").Selected = True
        Dim lTab As ucCaseDocketGridControl = lForm.utcCase.Tabs("ucCaseDocketGridControl").TabPage.Controls(0).Controls.OfType(Of ucCaseDocketGridControl).Single
        Dim lShown As New List(Of Boolean)
        ' Each data row is selected in turn. SetDocketToolMenus is called directly with that row's
        ' docket, and then the Available state of Reset VOR is recorded.
        For r As Integer = lTab.CaseDocketGrid.fgDockets.Rows.Fixed To lTab.CaseDocketGrid.fgDockets.Rows.Count - 1
            lTab.CaseDocketGrid.fgDockets.Row = r
            lTab.SetDocketToolMenus(lTab.DocketSelection)
            lShown.Add(lTab.btnResetVOR.Available)
        Next
        ' The expected order implies that the MOTION FILED docket, saved later, is listed above
        ' the submitted one. Reset VOR is hidden for MOTION FILED and shown for the submitted
        ' docket.
        Assert.Equal({False, True}, lShown)
    End Sub

    ''' <summary>Dockets tab > Tools > Send Documents: the judge (who has a login) gets the ticked docket to sign; Ok with none ticked is refused.</summary>
    <Fact>
    Public Sub SendDocumentsSendsTheTickedDocketToTheJudge()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lDocket As cCaseDocket = Docket(lCase, "MOTION FILED")
        ' A document row pointing at the docket gives it a page, so there is something to send.
        ExportsTests.Scalar("INSERT INTO tblDocument (SourceTableName, SourceTableID, DocumentExtension, DocumentSequence, PageSequence, CreateDate) VALUES ('tblCaseDocket', @ID, '.png', 1, 1, GETDATE())", "@ID", lDocket.CaseDocketID)
        ' Reads the seeded party with code JUDGE1. CInt throws if that party is missing.
        Dim lJudgeID As Integer = CInt(CourtGlobal.Database.ExecuteScalar("SELECT PartyID FROM tblParty WHERE PartyCode = 'JUDGE1'"))
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCaseDocketGridControl").Selected = True
        Dim lTab As ucCaseDocketGridControl = lForm.utcCase.Tabs("ucCaseDocketGridControl").TabPage.Controls(0).Controls.OfType(Of ucCaseDocketGridControl).Single
        Dim lRefused As List(Of String) = Nothing
        Dim lTo As Object = Nothing
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    For Each e In Application.OpenForms.OfType(Of FENRIZA.DradaNo.frmShowError).ToList
                                        e.Close()
                                    Next
                                    ' Until the send window is visible, the tick does nothing.
                                    ' Once it appears, the timer is stopped so the window is
                                    ' answered only once.
                                    Dim f As frmSendDocuments = Application.OpenForms.OfType(Of frmSendDocuments).FirstOrDefault(Function(x) x.Visible)
                                    If f Is Nothing Then Exit Sub
                                    lTimer.Stop()
                                    ' Captures the To party that is preselected when the window
                                    ' opens, before anything else is touched.
                                    lTo = f.cboToParty.SelectedValue
                                    ' Ok with no docket ticked must be refused, and the messages
                                    ' it shows are collected here.
                                    lRefused = CourtFixture.MessagesOf(Sub() f.cmdOk.PerformClick())
                                    ' Ticks the first column of row 1, which is the first data row
                                    ' under a single fixed row; the second Ok then sends the
                                    ' docket.
                                    f.fgDockets.Rows(1).Item(0) = True
                                    f.cmdOk.PerformClick()
                                End Sub
        lTimer.Start()
        Try
            ' Calls the private handler by reflection, as for the main menu. It returns only after
            ' the send window closes.
            GetType(ucCaseDocketGridControl).GetMethod("utmDockets_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lTab, {lTab.mnuTools, New ToolStripItemClickedEventArgs(lTab.btnSendDocuments)})
        Finally
            lTimer.Dispose()
        End Try
        Assert.Equal(lJudgeID, lTo)
        Assert.Contains("0 Documents Selected", String.Join(" ", lRefused))
        ' Exactly one package addressed to the judge must hold this docket marked for signing.
        Assert.Equal(1, CInt(CourtGlobal.Database.ExecuteScalar("SELECT COUNT(*) FROM tblPackage p JOIN tblPackageCaseDocket d ON d.PackageID = p.PackageID WHERE d.Sign = 1 AND p.ToPartyID = " & lJudgeID & " AND d.CaseDocketID = " & lDocket.CaseDocketID)))
    End Sub

    <Fact>
    Public Sub ViewMyCourtFromTheToolsMenuListsTheRecentCases()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Opening the case puts it among the recent cases that View MyCourt lists.
        CaseSearchTests.OpenCase(lCase.CaseID)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        Dim lItem As ToolStripItem = lMain.mnuTools.DropDownItems("View MyCourt")
        ' No message may be shown while the window opens.
        Assert.Empty(CourtFixture.MessagesOf(Sub() GetType(frmMain).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lMain, {lMain.mnuTools, New ToolStripItemClickedEventArgs(lItem)})))
        ' The window must be the only View MyCourt child of the main window. Using disposes it
        ' when the test ends.
        Using lMyCourt As frmMyCourt = lMain.MdiChildren.OfType(Of frmMyCourt).Single
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lMyCourt.pnlMyCases.Controls.OfType(Of ucMyCases).Single.fg
            ' The fixed header row is read as well; its captions do not affect whether the case
            ' number is present.
            Assert.Contains(lCase.CaseNumber, lGrid.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Select(Function(r) CStr(r("CaseNumber"))))
        End Using
    End Sub

    ''' <summary>A grid of single documents shows each row's page count, and the document of the row picked.</summary>
    <Fact>
    Public Sub AGridOfSingleDocumentsShowsTheRowPicked()
        ' Two sets of one page each, holding a three-byte image, give the grid two rows.
        Dim lSets As cDocuments() = {New cDocuments(CourtGlobal.Database), New cDocuments(CourtGlobal.Database)}
        For Each lSet As cDocuments In lSets
            lSet.Add(New cDocument(CourtGlobal.Database) With {.DocumentImage = {1, 2, 3}, .DocumentExtension = "tif", .DocumentSequence = 1, .PageSequence = 1})
        Next
        ' Only the first document of each set is passed in. The host form is shown so the control
        ' lays out and handles its grid events.
        Using lHost As New Form With {.Width = 1000, .Height = 700}, lControl As New ucImageWithGrid("Images", lSets.Select(Function(s) s.First).ToList) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lControl)
            lHost.Show()
            ' Moving to row 2 and then back to row 1 makes row 1 a real change of selection, so
            ' the viewer is loaded for it.
            lControl.fgDocsGrid.Row = 2
            lControl.fgDocsGrid.Row = 1
            ' The viewer must hold the whole set that the first document came from, as the same
            ' object.
            Assert.Same(lSets(0), lControl.SplitContainer1.Panel2.Controls.OfType(Of FENRIZA.Court.CivilTraffic.ImageViewer).Single.Documents)
            Assert.Equal("1", CStr(lControl.fgDocsGrid(1, "PageCount")))
        End Using
    End Sub

End Class

' The case screen's Case File Location (storage items, check out and in), note
' attachments, the Documents tab and process actions, as frmMain opens the case.
<Collection("Court")>
Public Class CaseFileLocationTests

    ''' <summary>Clicks the case toolbar's Case File Location and runs pAct on its Storage Items window, answering the check-out dialog with pLocation.</summary>
    Friend Shared Sub OnStorageItems(ByVal pForm As frmCaseInformation, ByVal pLocation As String, ByVal pAct As Action(Of ucCaseTracking))
        ' lBusy keeps pAct from running a second time if the storage items window is still found
        ' on a later tick before it closes.
        Dim lBusy As Boolean = False
        ' A second timer answers the dialogs, as Mono holds a timer's ticks while its handler runs.
        Dim lDialogs As New Timer With {.Interval = 100}
        AddHandler lDialogs.Tick, Sub()
                                      ' Any prompt asking to override rights is cancelled.
                                      For Each f In Application.OpenForms.OfType(Of frmOverrideRights).Where(Function(x) x.Visible).ToList
                                          f.DialogResult = DialogResult.Cancel
                                      Next
                                      ' The check-out dialog gets the location that exactly
                                      ' matches pLocation. With no match, FindStringExact returns
                                      ' -1 and the selection is cleared.
                                      For Each f In Application.OpenForms.OfType(Of frmCheckOutItem).Where(Function(x) x.Visible).ToList
                                          f.cboLocation.SelectedIndex = f.cboLocation.FindStringExact(pLocation)
                                          f.btnOK.PerformClick()
                                      Next
                                      ' The request dialog gets the Administrator person and the
                                      ' location pLocation, then is confirmed.
                                      For Each f In Application.OpenForms.OfType(Of frmRequestItem).Where(Function(x) x.Visible).ToList
                                          f.cboPerson.SelectedIndex = f.cboPerson.FindStringExact("Administrator")
                                          f.cboLocation.SelectedIndex = f.cboLocation.FindStringExact(pLocation)
                                          f.btnOK.PerformClick()
                                      Next
                                  End Sub
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    ' The handler acts only on a visible storage items window, and
                                    ' only once because of lBusy.
                                    Dim lItems As frmCaseStorageItems = Application.OpenForms.OfType(Of frmCaseStorageItems).FirstOrDefault(Function(x) x.Visible)
                                    If lItems Is Nothing OrElse lBusy Then Exit Sub
                                    lBusy = True
                                    Try
                                        ' Finally closes the window even when pAct throws, so the
                                        ' toolbar click below can still return.
                                        pAct(lItems.CaseTrackingControl)
                                    Finally
                                        lItems.Close()
                                    End Try
                                End Sub
        lTimer.Start()
        lDialogs.Start()
        Try
            ' This blocks while the storage items window is open. Both timers are disposed
            ' afterwards, which stops their ticks.
            PartiesEventsTests.ToolClick(pForm, pForm.btnCaseFileLocation, "ToolStrip_ItemClicked")
        Finally
            lTimer.Dispose()
            lDialogs.Dispose()
        End Try
    End Sub

    ''' <summary>Add Volume needs the right AddStorageItem (seeded), and the volume is listed by its description.</summary>
    <Fact>
    Public Sub AVolumeAddedToTheCaseFileIsListedByItsDescription()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lListed As String = Nothing
        ' An empty location is passed because no check-out dialog is expected in this test.
        OnStorageItems(CaseSearchTests.OpenCase(lCase.CaseID), "", Sub(t)
                                                                       t.utmMain.Tools("addvolume").PerformClick()
                                                                       ' Reads column 1 of the first data row, or an empty
                                                                       ' string when the list has no rows, so the assert
                                                                       ' reports a value instead of throwing.
                                                                       lListed = If(t.fgItems.Rows.Count > t.fgItems.Rows.Fixed, CStr(t.fgItems(t.fgItems.Rows.Fixed, 1)), "")
                                                                   End Sub)
        Assert.Equal(lCase.CaseNumber & " Volume 1", lListed)
    End Sub

    ''' <summary>Quick Check Out and Quick Check In: the volume's row shows where it went, and its checkouts list it out and back in.</summary>
    <Fact>
    Public Sub AVolumeCheckedOutAndInShowsItsLocationAndCheckouts()
        ' Creates a new active location whose description is made unique by the clock's ticks, so
        ' the dialog's exact match finds only this one.
        Dim lLocation As cStorageLocation = CourtGlobal.Globals.StorageLocations.CreateNew
        lLocation.Description = "DESK " & Now.Ticks
        lLocation.Active = True
        lLocation.Save()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lOut As String = Nothing, lOutRow As String = Nothing, lInRow As String = Nothing
        OnStorageItems(CaseSearchTests.OpenCase(lCase.CaseID), lLocation.Description, Sub(t)
                                                                                          t.utmMain.Tools("addvolume").PerformClick()
                                                                                          t.utmMain.Tools("quickcheckout").PerformClick()
                                                                                          ' Column 2 of the volume's row shows where the
                                                                                          ' volume now is.
                                                                                          lOut = CStr(t.fgItems(t.fgItems.Rows.Fixed, 2))
                                                                                          Dim g = t.DetailControl.fgCheckout
                                                                                          ' In the details' checkout grid, column 5 of the
                                                                                          ' first row holds the location while the volume is
                                                                                          ' out.
                                                                                          lOutRow = If(g.Rows.Count > g.Rows.Fixed, CStr(g(g.Rows.Fixed, 5)), "")
                                                                                          t.utmMain.Tools("quickcheckin").PerformClick()
                                                                                          ' The same grid is read again after check-in. Column
                                                                                          ' 4 of its first row is expected to hold the admin
                                                                                          ' login.
                                                                                          lInRow = If(g.Rows.Count > g.Rows.Fixed, CStr(g(g.Rows.Fixed, 4)), "")
                                                                                      End Sub)
        Assert.Equal(lLocation.Description, lOut)
        Assert.Equal(lLocation.Description, lOutRow)
        Assert.Equal("admin", lInRow)
    End Sub

    ''' <summary>Quick Request: the volume's checkouts list it as requested of the chosen person.</summary>
    <Fact>
    Public Sub AVolumeRequestedIsListedAsRequested()
        Dim lLocation As cStorageLocation = CourtGlobal.Globals.StorageLocations.CreateNew
        lLocation.Description = "ROOM " & Now.Ticks
        lLocation.Active = True
        lLocation.Save()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lListed As String = Nothing
        OnStorageItems(CaseSearchTests.OpenCase(lCase.CaseID), lLocation.Description, Sub(t)
                                                                                          t.utmMain.Tools("addvolume").PerformClick()
                                                                                          t.utmMain.Tools("QuickRequest").PerformClick()
                                                                                          Dim g = t.DetailControl.fgCheckout
                                                                                          ' Column 0 of the first checkout row holds the
                                                                                          ' request status.
                                                                                          lListed = If(g.Rows.Count > g.Rows.Fixed, CStr(g(g.Rows.Fixed, 0)), "")
                                                                                      End Sub)
        Assert.Equal("REQUESTED", lListed)
    End Sub

    ''' <summary>Deleting the only volume of the case file clears the details shown beside the list.</summary>
    <Fact>
    Public Sub DeletingTheOnlyVolumeClearsItsDetails()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Starts as a non-null value so the Null assert fails if pAct never ran.
        Dim lShown As Object = "none yet"
        OnStorageItems(CaseSearchTests.OpenCase(lCase.CaseID), "", Sub(t)
                                                                       t.utmMain.Tools("addvolume").PerformClick()
                                                                       ' DialogResult.Yes is passed as the answer to the
                                                                       ' delete confirmation.
                                                                       CourtFixture.MessagesOf(Sub() t.utmMain.Tools("deletevolume").PerformClick(), DialogResult.Yes)
                                                                       lShown = t.DetailControl.DisplayObject
                                                                   End Sub)
        Assert.Null(lShown)
    End Sub

End Class

''' <summary>
''' This class is in the same collection, so these tests also run one at a time over the shared
''' database.
''' </summary>
<Collection("Court")>
Public Class NoteAttachmentsTests

    ''' <summary>Notes tab: a file added from the file system to a note is listed by View Attachments under its name, not its class name.</summary>
    <Fact>
    Public Sub ANotesAttachedFileIsListedByItsName()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucNotes").Selected = True
        Dim lNotes As ucNotes = lForm.pnlNotes.Controls.OfType(Of ucNotes).Single
        Dim lClick = GetType(ucNotes).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Adds a note first, so the attached file has a note to belong to.
        lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnAdd)})
        Dim lFile As String = IO.Path.Combine(IO.Path.GetTempPath, "NoteLetter.png")
        Using lImage As New Drawing.Bitmap(20, 20)
            lImage.Save(lFile, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim lTexts As New List(Of String)
        Dim lTimer As New Timer With {.Interval = 100}
        ' One timer serves both windows that the two clicks below open: first the file dialog,
        ' then the attachments viewer.
        AddHandler lTimer.Tick, Sub()
                                    Dim lDialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType.Name = "DialogForm")
                                    If lDialog IsNot Nothing AndAlso lDialog.Tag Is Nothing Then
                                        lDialog.Tag = "x"
                                        ' Of the empty combo boxes, the one nearest the top is
                                        ' taken as the file name box.
                                        CaseDocumentsTests.Every(lDialog).OfType(Of ComboBox).Where(Function(c) c.Text = "").OrderBy(Function(c) c.Top).First.Text = lFile
                                        CaseDocumentsTests.Every(lDialog).OfType(Of Button).First(Function(c) c.Text = "Open").PerformClick()
                                    End If
                                    ' The viewer's items are read as their shown text, and then
                                    ' the viewer is closed so View Attachments can return.
                                    Dim lViewer As frmImageControl = Application.OpenForms.OfType(Of frmImageControl).FirstOrDefault(Function(f) f.Visible)
                                    If lViewer Is Nothing Then Exit Sub
                                    For Each lItem As Object In lViewer.cboParents.Items
                                        lTexts.Add(lViewer.cboParents.GetItemText(lItem))
                                    Next
                                    lViewer.Close()
                                End Sub
        lTimer.Start()
        Try
            lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnAddFile)})
            lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnViewAttachments)})
        Finally
            lTimer.Dispose()
        End Try
        ' Reads the stored name of the attachment on this case's notes. ExecuteScalar returns the
        ' first row's value.
        Dim lCmd = CourtGlobal.Database.GetCommand("SELECT d.DocumentName FROM tblCaseNoteDocument d JOIN tblCaseNote n ON n.CaseNoteID = d.CaseNoteID WHERE n.CaseID = @CaseID")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseID", lCase.CaseID))
        ' The viewer must list exactly one item, shown as that stored name.
        Assert.Equal({CStr(CourtGlobal.Database.ExecuteScalar(lCmd))}, lTexts)
    End Sub

    ''' <summary>Notes tab: after Delete Note, Add Attachment's From File opens its file dialog for the note left selected.</summary>
    <Fact>
    Public Sub AFileIsAskedForTheNoteLeftAfterADelete()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        lForm.utcCase.Tabs("ucNotes").Selected = True
        Dim lNotes As ucNotes = lForm.pnlNotes.Controls.OfType(Of ucNotes).Single
        Dim lClick = GetType(ucNotes).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Two notes are added and one is deleted, with Yes answering the confirmation, so one note
        ' is left selected.
        lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnAdd)})
        lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnAdd)})
        CourtFixture.MessagesOf(Sub() lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnDelete)}), DialogResult.Yes)
        Dim lAsked As Boolean = False
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    Dim lDialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType.Name = "DialogForm")
                                    ' No Tag guard is needed here because clicking Cancel closes
                                    ' the dialog.
                                    If lDialog Is Nothing Then Exit Sub
                                    lAsked = True
                                    CaseDocumentsTests.Every(lDialog).OfType(Of Button).First(Function(c) c.Text = "Cancel").PerformClick()
                                End Sub
        lTimer.Start()
        Try
            ' From File must open the dialog without showing any message; lAsked confirms the
            ' dialog appeared.
            Assert.Empty(CourtFixture.MessagesOf(Sub() lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnAddFile)})))
        Finally
            lTimer.Dispose()
        End Try
        Assert.True(lAsked)
    End Sub

End Class

' The Dockets tab's viewer as frmMain opens the case.
<Collection("Court")>
Public Class DocketViewerRedactionTests

    ''' <summary>A page redacted in the viewer keeps its original, so Tools > Send To Redaction warns of it.</summary>
    <Fact>
    Public Sub SendToRedactionWarnsOfAPageRedactedInTheViewer()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        CaseDocumentsTests.Docket(lCase, "MOTION FILED")
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCaseDocketGridControl").Selected = True
        Dim lTab As ucCaseDocketGridControl = lForm.utcCase.Tabs("ucCaseDocketGridControl").TabPage.Controls(0).Controls.OfType(Of ucCaseDocketGridControl).Single
        ' Selects the first data row, the only docket.
        lTab.CaseDocketGrid.fgDockets.Row = lTab.CaseDocketGrid.fgDockets.Rows.Fixed
        Dim lFile As String = IO.Path.Combine(IO.Path.GetTempPath, "DocketViewerRedactionTests.png")
        Using lPage As New Drawing.Bitmap(200, 260)
            lPage.Save(lFile, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' Attaches a blank page, the same way as the docket attachment test.
        CaseDocumentsTests.AttachFile(lTab.ImageControl, lFile)
        lTab.ImageControl.RubberBandEnabled = True
        ' The rubber band runs from (10,10) to (60,40), marking a 50 by 30 area of the page for
        ' Redact to act on.
        lTab.ImageControl.IXView.Rubberband.Start(New Drawing.Point(10, 10), False)
        lTab.ImageControl.IXView.Rubberband.Update(New Drawing.Point(60, 40))
        lTab.ImageControl.utmMain.Tools("redact").PerformClick()
        Dim lSend = GetType(ucCaseDocketGridControl).GetMethod("utmDockets_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' No answers the warning, and the messages shown are collected.
        Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub() lSend.Invoke(lTab, {lTab.mnuTools, New ToolStripItemClickedEventArgs(lTab.btnSendToRedaction)}), DialogResult.No)
        Assert.Contains("One or more images on this docket have originals.", String.Join(" ", lShown))
    End Sub

End Class
