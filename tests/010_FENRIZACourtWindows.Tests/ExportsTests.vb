' The jobs of 010 that run through the spreadsheet and PDF stand-ins: a list exported to a
' workbook (Case > Export List, Tools > Export To Excel), a workbook read into the import list's
' table (Case > Import List) and a mailing list read from a workbook into the case's mail list.
Imports System.IO
Imports System.IO.Compression
Imports System.Data
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Exercises the jobs that read or write workbooks, Word documents and PDFs, the tracking screens
''' and the case lists' actions, in the shared logged-in session. Workbooks are made through the
''' Excel.Application COM object by Workbook, their open-file dialogs answered by WithFile's timer,
''' and stored results read back with Scalar or MailedNames. Queries and court types from
''' CourtGlobal.Globals are shared by the whole session, so a test that changes one restores it in
''' Finally. EfiledPage builds the e-filing that the review tests fill and load, and list actions'
''' boxes are answered through CashierTests.Through.
''' </summary>
<Collection("Court")>
Public Class ExportsTests

    Private Shared Function QueryOf(ByVal pKey As String) As cQuery
        ' Single: exactly one query must have the key, else it throws.
        Return CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = pKey)
    End Function

    ''' <summary>A workbook of the rows given, each row's cells in the columns A, B, C, ... of its first sheet.</summary>
    Private Shared Function Workbook(ParamArray pRows As String()()) As String
        ' A fresh temp path per workbook, so no two calls share a file.
        Dim lFile As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xlsx")
        ' A late-bound COM object; its members below are resolved at run time.
        Dim lExcel = CreateObject("Excel.Application")
        Dim lBook = lExcel.Workbooks.Add()
        For r As Integer = 0 To pRows.Length - 1
            For c As Integer = 0 To pRows(r).Length - 1
                ' Cells are 1-based: pRows(0)(0) goes to A1; e.g. Workbook({"a","b"},{"c"}) gives
                ' A1 a, B1 b and A2 c.
                lBook.Worksheets(1).Cells(r + 1, c + 1) = pRows(r)(c)
            Next
        Next
        ' Saved under the .xlsx path that is returned for the import to read.
        lBook.SaveAs(lFile)
        Return lFile
    End Function

    Friend Shared Function Scalar(ByVal pSQL As String, ByVal pName As String, ByVal pValue As Object) As Object
        Dim lCmd = CourtGlobal.Database.GetCommand(pSQL)
        lCmd.Parameters.Add(CourtGlobal.Database.Param(pName, pValue))
        Return CourtGlobal.Database.ExecuteScalar(lCmd)
    End Function

    ''' <summary>Runs pAction, answering its open-file dialog with pFile.</summary>
    Private Shared Sub WithFile(ByVal pFile As String, ByVal pAction As Action)
        ' A Windows Forms timer ticks on the UI thread, so it runs while pAction's file dialog
        ' pumps messages.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    ' The first visible file dialog that has not yet been marked.
                                    Dim lForm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType.Name = "DialogForm" AndAlso f.Tag Is Nothing)
                                    If lForm Is Nothing Then Exit Sub
                                    ' Marked so later ticks leave it alone while it is still
                                    ' closing.
                                    lForm.Tag = "x"
                                    Dim lAll = CaseDocumentsTests.Every(lForm).ToList
                                    ' The first empty combo box is taken as the file-name box and
                                    ' given the path.
                                    lAll.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = pFile
                                    ' Open is then pressed to take the path.
                                    lAll.OfType(Of Button).First(Function(c) c.Text = "Open").PerformClick()
                                End Sub
        lTimer.Start()
        Try
            pAction()
        Finally
            ' Disposed so the timer stops once pAction returns, even when it throws.
            lTimer.Dispose()
        End Try
    End Sub

    ''' <summary>A mailing list of two members under its header row, in the 8 columns that the import reads.</summary>
    Private Shared Function MailingList() As String
        ' A header row, then two members; Jane's name has no space after its comma, and the bank's
        ' street has a comma inside the cell.
        Return Workbook({"File", "Type", "Name", "Address1", "Address2", "City", "State", "Zip"},
                        {"F-1", "OWNER", "Doe,Jane Ann", "1 Main St", "", "Springfield", "IL", "62701"},
                        {"F-2", "LIEN", "First Bank", "2 Oak Ave, Suite 5", "", "Salem", "OR", "97301"})
    End Function

    Private Shared Function MailedNames(ByVal pCaseID As Integer) As String
        ' Rows in insertion order, by MLPartyID.
        Dim lCmd = CourtGlobal.Database.GetCommand("SELECT LastOrBusinessName, FirstName, MiddleName, Address1, City FROM MLParty WHERE CaseID = @CaseID ORDER BY MLPartyID")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseID", pCaseID))
        ' Each row's five cells are joined by ";" and the rows by "|"; null cells give empty
        ' strings, so a business with no first or middle name reads "First Bank;;;".
        Return String.Join("|", CourtGlobal.Database.ExecuteDataSet(lCmd).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Join(";", r.ItemArray)))
    End Function

    ''' <summary>
    ''' "Doe,Jane Ann" is stored as last Doe, first Jane, middle Ann, while "First Bank" stays whole
    ''' in the last-name column; Address2, State and Zip are not selected.
    ''' </summary>
    Private Const Mailed As String = "Doe;Jane;Ann;1 Main St;Springfield|First Bank;;;2 Oak Ave, Suite 5;Salem"

    <Fact>
    Public Sub MailingListImportedOnTheCasePartiesTab()
        ' Logged in first, so the case window reads the same court type as the one changed here.
        CaseSearchTests.MainForm()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The tab offers the import for foreclosure cases only.
        lCase.CourtType.CourtTypePresentation.ForeclosureParcel = True
        ' The flag sits on a court type shared by the session, so the Finally resets it even if
        ' the test fails.
        Try
            Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
            lForm.utcCase.Tabs("ucCaseParties").Selected = True
            ' The parties tab control inside its panel.
            Dim lTab As ucCaseParties2 = lForm.pnlCaseParties.Controls.OfType(Of ucCaseParties2).Single
            ' The import button shows because of the flag set above.
            Assert.True(lTab.btnImportMailList.Visible)
            ' The toolbar's private handler is invoked by reflection with the import button as the
            ' clicked item; WithFile answers its file dialog with the mailing list.
            WithFile(MailingList, Sub() GetType(ucCaseParties2).GetMethod("utmMain_toolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lTab, {lTab.utmMain, New ToolStripItemClickedEventArgs(lTab.btnImportMailList)}))
            ' The members show on the tab as the case's mailing list recipients.
            Assert.Equal({"Doe, Jane Ann", "First Bank"}, lTab.pnlCasePartyType.Controls.OfType(Of ucCasePartiesGroup).Single(Function(g) CaseDocumentsTests.Every(g).Any(Function(c) c.Text = "Mailing List Recipient")).fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Select(Function(r) Split(CStr(r("PartyName")), " (")(0)))
        Finally
            lCase.CourtType.CourtTypePresentation.ForeclosureParcel = False
        End Try
        ' Checked after the flag is reset, from the stored MLParty rows.
        Assert.Equal(Mailed, MailedNames(lCase.CaseID))
    End Sub

    <Fact>
    Public Sub MailingListImportedOnTheNewCaseScreen()
        Using lForm As New frmNewCase(False)
            lForm.Show()
            ' DoEvents lets the new-case screen finish loading before its import is used.
            Application.DoEvents()
            ' The import label's private click handler, invoked by reflection inside WithFile.
            WithFile(MailingList, Sub() lForm.GetType.GetMethod("lblImportMailList_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm, EventArgs.Empty}))
            ' The import gives the new case an ID and stores its members under it.
            Assert.Equal(Mailed, MailedNames(lForm.CaseFile.CaseID))
            ' Only rows whose UserData is a cCaseParty; column 2 shows each name, "Doe, Jane Ann"
            ' with a space after the comma.
            Assert.Equal({"Doe, Jane Ann", "First Bank"}, lForm.fgParties.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Where(Function(r) TypeOf r.UserData Is cCaseParty).Select(Function(r) CStr(r(2))))
        End Using
    End Sub

    <Fact>
    Public Sub ListExportedToAWorkbook()
        ' Two cases that the exported sheet must contain.
        Dim lCases = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        Dim lMain As frmMain = CaseSearchTests.MainForm
        Dim lQuery As cQuery = QueryOf("ExportCases")
        Dim lFile As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xlsx")
        ' The file path goes into the query's DefaultProcessedDirectory; the workbook is then read
        ' from that path.
        lQuery.DefaultProcessedDirectory = lFile
        Try
            lMain.OpenList(lQuery.QueryID)
            ' The last MDI child, the list just opened.
            Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
            ' "Export Complete" may be the caption or the text; trimming colons and spaces accepts
            ' both, as ": Export Complete" and "Export Complete: " both become "Export Complete".
            Assert.Equal({"Export Complete"}, CourtFixture.MessagesOf(Sub() lList.btnExportToExcel.PerformClick()).Select(Function(m) m.Trim(":"c, " "c)))
        Finally
            ' Reset in Finally, as the query object is shared by the session.
            lQuery.DefaultProcessedDirectory = ""
        End Try
        Dim lSheet As String
        ' An .xlsx is a zip; its first sheet's XML is read as text.
        Using lZip = ZipFile.OpenRead(lFile), lReader As New StreamReader(lZip.GetEntry("xl/worksheets/sheet1.xml").Open)
            lSheet = lReader.ReadToEnd
        End Using
        ' The header CaseNumber must appear as an element's text inside the sheet itself.
        Assert.Contains(">CaseNumber<", lSheet)
        For Each lCase As cCase In lCases
            ' Each case's number must appear as a cell's text.
            Assert.Contains(">" & lCase.CaseNumber & "<", lSheet)
        Next
    End Sub

    <Fact>
    Public Sub ExportListWithoutAFileNameIsRefusedAndStaysOpen()
        Dim lMain As frmMain = CaseSearchTests.MainForm
        ' The export list opened again, as a new window.
        lMain.OpenList(QueryOf("ExportCases").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        Dim lResult As DialogResult
        Dim lShown = CourtFixture.MessagesOf(Sub() WithDialog(Of frmExportOptions)(Sub(d)
                                                                                               ' OK is pressed with the file name left empty.
                                                                                               d.btnOK.PerformClick()
                                                                                               ' Read right after OK: None means the dialog was not
                                                                                               ' closed.
                                                                                               lResult = d.DialogResult
                                                                                               ' Cancel then closes it, which brings the "Export
                                                                                               ' Canceled" box with an empty caption.
                                                                                               d.DialogResult = DialogResult.Cancel
                                                                                           End Sub, Sub() lList.btnExportList.PerformClick()))
        Assert.Equal(DialogResult.None, lResult)
        ' Both boxes, in the order shown.
        Assert.Equal({"Cannot Export List: Please select an export file name.", ": Export Canceled"}, lShown)
    End Sub

    <Fact>
    Public Sub ExportListToAMissingFolderIsRefusedAndAnotherFileNameThenExports()
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(QueryOf("ExportCases").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        ' The good file: a fresh .txt directly in the temp folder.
        Dim lFile As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".txt")
        Dim lResult As DialogResult
        Dim lWaiting As Boolean
        Dim lShown = CourtFixture.MessagesOf(Sub() WithDialog(Of frmExportOptions)(Sub(d)
                                                                                               ' A path inside a fresh guid folder, which does not
                                                                                               ' exist.
                                                                                               d.txtFileName.Text = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N"), "list.txt")
                                                                                               d.btnOK.PerformClick()
                                                                                               lResult = d.DialogResult
                                                                                               ' The wait cursor is read right after the refused
                                                                                               ' OK, next to the result.
                                                                                               lWaiting = Application.UseWaitCursor
                                                                                               ' Then a file in an existing folder, and OK again.
                                                                                               d.txtFileName.Text = lFile
                                                                                               d.btnOK.PerformClick()
                                                                                           End Sub, Sub() lList.btnExportList.PerformClick()))
        Assert.Equal(DialogResult.None, lResult)
        ' The refusal must not leave the wait cursor on.
        Assert.False(lWaiting)
        ' Two boxes: the refusal, then "Export Complete" with an empty caption.
        Assert.Equal(2, lShown.Count)
        Assert.StartsWith("Cannot Export List: ", lShown(0))
        Assert.Equal(": Export Complete", lShown(1))
        ' The second file was written with content.
        Assert.NotEmpty(File.ReadAllText(lFile))
    End Sub

    <Fact>
    Public Sub WorkbookImportedIntoTheImportListsTable()
        ' A header row and two rows; the names hold a comma and an apostrophe.
        Dim lFile As String = Workbook({"CaseNumber", "PartyName", "CaseStatus"}, {"IMP-1", "Doe, Jane", "OPEN"}, {"IMP-2", "Roe's Garage", "CLOS"})
        ' Two of the three rows are counted, so the header row is not.
        Assert.Equal(2, New cImportFile(QueryOf("tblImportedCase"), lFile).ImportFile())
        ' Rows are found by the FileName the import stores with them.
        Assert.Equal("Doe, Jane", Scalar("SELECT PartyName FROM tblImportedCase WHERE CaseNumber = 'IMP-1' AND FileName = @File", "@File", lFile))
        Assert.Equal("Roe's Garage", Scalar("SELECT PartyName FROM tblImportedCase WHERE CaseNumber = 'IMP-2' AND FileName = @File", "@File", lFile))
        ' The same file again is counted, not read twice.
        Assert.Equal(2, New cImportFile(QueryOf("tblImportedCase"), lFile).ImportFile())
        ' Still two rows for this file after the second import.
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM tblImportedCase WHERE FileName = @File", "@File", lFile)))
    End Sub

    ''' <summary>A column whose field is marked skip is left out of the row inserted.</summary>
    <Fact>
    Public Sub AWorkbookColumnMarkedSkipIsLeftOut()
        ' One row; column B holds a value that must not be stored.
        Dim lFile As String = Workbook({"IMP-3", "Not read", "OPEN"})
        ' The field named B is the workbook's second column; its FieldQuestion is normally
        ' "PartyName", as restored below.
        Dim lField As cQueryField = QueryOf("tblImportedCase").QueryFields.GetByFieldName("B")
        ' "skip" leaves the column out of the insert.
        lField.FieldQuestion = "skip"
        Try
            Assert.Equal(1, New cImportFile(QueryOf("tblImportedCase"), lFile).ImportFile())
        Finally
            ' Restored in Finally since the query is shared by the session.
            lField.FieldQuestion = "PartyName"
        End Try
        ' IMP-3 is stored with CaseStatus OPEN and PartyName null.
        Assert.Equal("OPEN", Scalar("SELECT CaseStatus FROM tblImportedCase WHERE CaseNumber = 'IMP-3' AND PartyName IS NULL AND FileName = @File", "@File", lFile))
    End Sub

    ''' <summary>A windowless spreadsheet process of another job still runs after a workbook is imported.</summary>
    <Fact>
    Public Sub AnotherWindowlessSpreadsheetProcessOutlivesAnImport()
        ' A fresh folder holding a file named Excel.
        Dim lExe As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N"), "Excel")
        Directory.CreateDirectory(Path.GetDirectoryName(lExe))
        ' A copy of /bin/sleep, which runs with no window.
        File.Copy("/bin/sleep", lExe)
        ' Given 120, it sleeps two minutes unless killed.
        Using lOther As Process = Process.Start(lExe, "120")
            Try
                ' One row imported while it runs.
                Assert.Equal(1, New cImportFile(QueryOf("tblImportedCase"), Workbook({"IMP-4", "Doe, John", "OPEN"})).ImportFile())
                ' Still running a second after the import.
                Assert.False(lOther.WaitForExit(1000))
            Finally
                ' Killed in Finally if it has not ended.
                If Not lOther.HasExited Then lOther.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>A Word document (.docx) of the paragraphs given.</summary>
    Private Shared Function WordFile(ParamArray pParagraphs As String()) As MemoryStream
        Dim lStream As New MemoryStream
        Using lWord = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Create(lStream, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            ' Each string given becomes one paragraph with a single run.
            lWord.AddMainDocumentPart.Document = New DocumentFormat.OpenXml.Wordprocessing.Document(New DocumentFormat.OpenXml.Wordprocessing.Body(
                pParagraphs.Select(Function(p) New DocumentFormat.OpenXml.Wordprocessing.Paragraph(New DocumentFormat.OpenXml.Wordprocessing.Run(New DocumentFormat.OpenXml.Wordprocessing.Text(p))))))
        End Using
        ' Rewound after the Using has disposed the package, which is when its parts are written to
        ' the stream; reading from 0 then gets the whole document.
        lStream.Position = 0
        Return lStream
    End Function

    ''' <summary>A new case's e-filing (pEfile) with one entry of the file type given and its first page, whose content is left to the caller.</summary>
    Private Shared Function EfiledPage(ByRef pEfile As cEfile, ByVal pCrossRefPrefix As String, ByVal pFileType As String, ByVal pDescription As String, ByVal pExtension As String) As cDocument
        ' The main window is opened before the case is made, as in the parties-tab import.
        CaseSearchTests.MainForm()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' CrossRefNumber is the prefix plus the case ID, so each call's filing is distinct.
        pEfile = New cEfile(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = lCase.CaseID, .CaseNumber = lCase.CaseNumber, .CrossRefNumber = pCrossRefPrefix & lCase.CaseID, .FACCSubmissionDate = Date.Now}
        ' Saved before the entry is added, then again after it.
        pEfile.Save()
        Dim lEntry As cEfileDocument = pEfile.EfileDocuments.CreateNew
        ' An image entry of the given file type; DocketCodeID 2 is the code checked after
        ' acceptance.
        lEntry.Type = eImageOrText.Image : lEntry.FileType = pFileType : lEntry.EFileDescription = pDescription : lEntry.DocketCodeID = "2"
        pEfile.Save()
        ' The entry's first page, linked to it by table name and ID, with the extension given.
        Dim lPage As cDocument = lEntry.Documents(False).CreateNew
        lPage.PageSequence = 1 : lPage.DocumentSequence = 1 : lPage.SourceTableName = lEntry.GetTableName : lPage.SourceTableID = lEntry.ID : lPage.DocumentExtension = pExtension
        ' Saved without content; the caller supplies the image.
        lPage.Save()
        Return lPage
    End Function

    <Fact>
    Public Sub EfiledWordDocumentReviewedAsAPdfAndAccepted()
        Dim lEfile As cEfile = Nothing
        ' A two-paragraph .docx is saved as the page's image.
        EfiledPage(lEfile, "EF-", "application/msword", "Motion", "docx").SaveImage(WordFile("Motion to continue", "Filed by the defendant"), False)
        ' As the case list's row opens it: the filing loaded by its ID, then the review.
        Dim lLoaded As New cEfile(Nothing, Nothing)
        lLoaded.Load(lEfile.ID)
        Dim lReview As frmEFileReview = Nothing
        ' Its text PDF has no scanned images to turn into TIFF pages, so it stays a PDF, stamped on its first page.
        Assert.StartsWith("PDF Conversion Failed:", CourtFixture.MessagesOf(Sub() lReview = New frmEFileReview(lLoaded)).Single)
        Using lReview
            Dim lEntryNow As cEfileDocument = lLoaded.EfileDocuments.Single
            ' Yet the entry is now a PDF: its type, extension, leading bytes "%PDF" and stamp all
            ' say so.
            Assert.Equal("application/pdf", lEntryNow.FileType)
            Assert.Equal("pdf", lEntryNow.Documents(False).Items(0).DocumentExtension)
            Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(lEntryNow.Documents(False).Items(0).DocumentBytes, 0, 4))
            Assert.True(lEntryNow.Documents(False).Items(0).ImageStamped)
            ' Shown before Accept is pressed.
            lReview.Show()
            ' Accept raises no box and sets OK.
            Assert.Empty(CourtFixture.MessagesOf(Sub() lReview.btnAccept.PerformClick()))
            Assert.Equal(DialogResult.OK, lReview.DialogResult)
        End Using
        ' The filing is no longer pending.
        Assert.False(cEfile.Pending(lEfile.ID))
        ' Accepted, its entry is docketed on the case with the code chosen (2), its page filed under that docket.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM tblDocument d JOIN tblCaseDocket k ON d.SourceTableName = 'tblCaseDocket' AND d.SourceTableID = k.CaseDocketID WHERE k.DocketCodeID = 2 AND k.CaseID = @CaseID", "@CaseID", lEfile.CaseID)))
    End Sub

    <Fact>
    Public Sub EfiledTiffPageShowsOnTheReviewsDocumentsTab()
        Dim lEfile As cEfile = Nothing
        Dim lPage As cDocument = EfiledPage(lEfile, "EFT-", "image/tiff", "Letter", "tif")
        Dim lTiff As New MemoryStream
        ' A blank 85 by 110 bitmap saved as TIFF.
        Using lBitmap As New Drawing.Bitmap(85, 110)
            lBitmap.Save(lTiff, Drawing.Imaging.ImageFormat.Tiff)
        End Using
        ' Rewound so SaveImage reads the whole stream.
        lTiff.Position = 0
        lPage.SaveImage(lTiff, False)
        Dim lLoaded As New cEfile(Nothing, Nothing)
        lLoaded.Load(lEfile.ID)
        Using lReview As New frmEFileReview(lLoaded)
            lReview.Show()
            ' The first tab control that has a "documents" tab.
            Dim lTabs = CaseDocumentsTests.Every(lReview).OfType(Of Infragistics.Win.UltraWinTabControl.UltraTabControl).First(Function(t) t.Tabs.Any(Function(b) b.Key = "documents"))
            lTabs.SelectedTab = lTabs.Tabs("documents")
            ' The image control shows the very entry object the loaded filing holds, as
            ' Assert.Same compares references.
            Assert.Same(lLoaded.EfileDocuments.Single, CaseDocumentsTests.Every(lReview).OfType(Of ucImage).Single.CurrentImageClass)
        End Using
    End Sub
End Class

' Tracking > Management and My Checkouts (setting CaseTrackerEnabled 2).
<Collection("Court")>
Public Class TrackingTests

    <Fact>
    Public Sub TheStorageDetailShowsALocationsContactAndPhone()
        ' A new location with a unique description, saved.
        Dim lLocation As cStorageLocation = CourtGlobal.Globals.StorageLocations.CreateNew
        lLocation.Description = "VAULT " & Now.Ticks
        lLocation.Contact = "Records clerk"
        lLocation.Phone = "555-0100"
        lLocation.Save()
        Using lDetail As New ucStorageDetail
            ' CreateControl gives the control its handles before the display object is set.
            lDetail.CreateControl()
            lDetail.DisplayObject = lLocation
            Assert.Equal("555-0100", lDetail.txtPhone.Text)
            Assert.Equal("Records clerk", lDetail.txtContact.Text)
        End Using
    End Sub

    ''' <summary>The biohazard warning of an evidence item goes when an item of neither evidence nor case is shown next.</summary>
    <Fact>
    Public Sub TheBiohazardWarningGoesWithTheNextItemShown()
        ' Evidence flagged biohazard, saved so it has an ID.
        Dim lEvidence As New cEvidence(CourtGlobal.Database, CourtGlobal.Globals) With {.Description = "Syringe", .Biohazard = True}
        lEvidence.Save()
        Using lHost As New Form, lDetail As New ucStorageDetail
            lHost.Controls.Add(lDetail)
            ' Hosted in a shown form, since a control's Visible reads false while its parent is
            ' hidden.
            lHost.Show()
            ' An item linked to that evidence shows the warning.
            lDetail.DisplayObject = New cStorageItem(CourtGlobal.Database, CourtGlobal.Globals) With {.Description = "Syringe", .EvidenceID = lEvidence.EvidenceID}
            Assert.True(lDetail.lblBioHazard.Visible)
            ' An item with no evidence and no case clears it.
            lDetail.DisplayObject = New cStorageItem(CourtGlobal.Database, CourtGlobal.Globals) With {.Description = "Box"}
            Assert.False(lDetail.lblBioHazard.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub MyCheckoutsListsTheCaseFilesCheckedOutToTheUser()
        Dim lNumber As String = "TRK-" & Now.Ticks
        CourtTestData.NewCase(lNumber, "OPEN")
        ' A case-file storage item, its type the one keyed CASEFILE.
        CourtTestData.Exec("INSERT INTO tblStorageItem (CaseID, CaseNumber, StorageDescription, StorageItemTypeID) SELECT c.CaseID, c.CaseNumber, 'Case file', t.StorageItemTypeID FROM tblCase c, tblStorageItemType t WHERE c.CaseNumber = @p0 AND t.ApplicationKey = 'CASEFILE'", lNumber)
        ' Checked out to admin, the user the fixture logged in.
        CourtTestData.Exec("INSERT INTO tblItemCheckout (StorageItemID, CheckOutDate, CheckOutTo_UserLogin) SELECT StorageItemID, GETDATE(), 'admin' FROM tblStorageItem WHERE CaseNumber = @p0", lNumber)
        Using lForm As New frmTrackingManagement(frmTrackingManagement.enumDisplayMode.MyCheckouts)
            lForm.Show()
            ' DoEvents lets the form load its grid.
            Application.DoEvents()
            Dim lGrid = lForm.tpcItemCheckout.Controls.OfType(Of ucCheckOutItem).Single.fgItems
            ' Searches column 1 from the first data row, case-insensitive, whole-cell, without
            ' wrapping; -1 if not found.
            Dim lRow As Integer = lGrid.FindRow(lNumber, lGrid.Rows.Fixed, 1, False, True, False)
            Assert.True(lRow > 0)
            ' Column 4 reads NotInGroup for the item.
            Assert.Equal("NotInGroup", lGrid(lRow, 4))
        End Using
    End Sub

    <Fact>
    Public Sub MyCheckoutsOfEvidenceListsOnlyTheItemCheckedOutToTheUser()
        Dim lNumber As String = "TRK-" & Now.Ticks
        CourtTestData.NewCase(lNumber, "OPEN")
        ' The evidence is described by the case number so it can be found again.
        CourtTestData.Exec("INSERT INTO tblEvidence (Description) VALUES (@p0)", lNumber)
        CourtTestData.Exec("INSERT INTO tblCaseEvidence (EvidenceID, CaseID, Exhibit) SELECT e.EvidenceID, c.CaseID, '1' FROM tblEvidence e, tblCase c WHERE e.Description = @p0 AND c.CaseNumber = @p0", lNumber)
        ' Two evidence storage items, Knife and Coat, from a cross join with a two-row derived
        ' table.
        CourtTestData.Exec("INSERT INTO tblStorageItem (CaseID, EvidenceID, CaseNumber, Description, StorageItemTypeID) SELECT c.CaseID, e.EvidenceID, c.CaseNumber, d.Description, t.StorageItemTypeID FROM tblCase c, tblEvidence e, tblStorageItemType t, (SELECT 'Knife' AS Description UNION ALL SELECT 'Coat') d WHERE c.CaseNumber = @p0 AND e.Description = @p0 AND t.ApplicationKey = 'EVIDENCE'", lNumber)
        ' Only Knife is checked out.
        CourtTestData.Exec("INSERT INTO tblItemCheckout (StorageItemID, CheckOutDate, CheckOutTo_UserLogin) SELECT StorageItemID, GETDATE(), 'admin' FROM tblStorageItem WHERE CaseNumber = @p0 AND Description = 'Knife'", lNumber)
        Using lForm As New frmTrackingManagement(frmTrackingManagement.enumDisplayMode.MyCheckouts)
            lForm.Show()
            Application.DoEvents()
            Dim lCheckOut As ucCheckOutItem = lForm.tpcItemCheckout.Controls.OfType(Of ucCheckOutItem).Single
            ' Clear resets the filters; the Evidence type is then chosen and events pumped to
            ' refill the grid.
            lCheckOut.btnClear.PerformClick()
            lCheckOut.cboStorageItemType.SelectedIndex = lCheckOut.cboStorageItemType.FindStringExact("Evidence")
            Application.DoEvents()
            ' Rows whose UserData is a storage item of this case.
            Dim lItems = lCheckOut.fgItems.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Select(Function(r) TryCast(r.UserData, cStorageItem)).Where(Function(i) i IsNot Nothing AndAlso i.CaseNumber = lNumber)
            ' Coat, not checked out, must be absent.
            Assert.Equal({"Knife"}, lItems.Select(Function(i) i.Description))
        End Using
    End Sub
End Class

' The case screen's lists and their actions: the payments imported from a workbook
' posted from their list (Case > By List > Imported payments, List Actions > Post Transactions In List).
<Collection("Court")>
Public Class CaseListActionsTests

    ''' <summary>The item of that text that the list's own toolbar offers under List Actions.</summary>
    Private Shared Function ListAction(ByVal pList As frmCaseInformation, ByVal pText As String) As ToolStripItem
        ' Single among available items of that text; throws if there are none or several.
        Return pList.mnuListActions2.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = pText AndAlso i.Available)
    End Function

    <Fact>
    Public Sub ImportedPaymentsPostedFromTheirListEachOnItsOwnReceipt()
        Dim lCases = {CashierTests.CaseOwing(), CashierTests.CaseOwing()}
        ' One file name for both rows.
        Dim lFile As String = "payments-" & Guid.NewGuid.ToString("N") & ".xlsx"
        For Each lCase As cCase In lCases
            ' 60 each, with an empty reference.
            Dim lCmd = CourtGlobal.Database.GetCommand("INSERT INTO ImportedPayment (CaseNumber, PaymentAmount, ReferenceNumber, FileName) VALUES (@CaseNumber, 60, '', @File)")
            lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseNumber", lCase.CaseNumber))
            lCmd.Parameters.Add(CourtGlobal.Database.Param("@File", lFile))
            CourtGlobal.Database.ExecuteNonQuery(lCmd)
        Next
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "ImportedPayments").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        Assert.True(lList.btnPostTransactionsInList.Available)
        ' Every row is selected before posting.
        lList.btnSelectAll.PerformClick()
        Dim lShown = CashierTests.Through(Sub() lList.btnPostTransactionsInList.PerformClick())
        ' A confirmation, then the completion notice.
        Assert.Equal({"Are you sure?: Post receipt for all selected payments?", "List Action: List Action 'Post Transactions In List' Complete"}, lShown)
        For Each lCase As cCase In lCases
            ' Each case's imported row points to its own transaction, whose payments add up to 60.
            Assert.Equal(60D, CDec(ExportsTests.Scalar("SELECT SUM(p.PaymentAmount) FROM ImportedPayment i INNER JOIN tblTransactionPayment p ON p.TransactionID = i.TransactionID WHERE i.CaseNumber = @CaseNumber", "@CaseNumber", lCase.CaseNumber)))
        Next
    End Sub

    <Fact>
    Public Sub ARecordAddedToImportedPaymentsAndCancelledLeavesNoRow()
        ' One row so the list is not empty.
        CourtTestData.Exec("INSERT INTO ImportedPayment (CaseNumber, PaymentAmount, ReferenceNumber) VALUES (@p0, 10, '')", CaseSearchTests.NewCase().CaseNumber)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "ImportedPayments").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        ' Counted after the list opens and before Add.
        Dim lCount As Object = CourtTestData.Exec("SELECT COUNT(*) FROM ImportedPayment")
        ' Add Case To List opens the detail dialog, which is cancelled at once.
        WithDialog(Of frmAdminDetail)(Sub(d) d.btnCancel.PerformClick(), Sub() CaseTabsTests.ToolClick(lList, lList.btnAddCaseToList, "ToolStrip_ItemClicked"))
        ' Same count: no row was added.
        Assert.Equal(lCount, CourtTestData.Exec("SELECT COUNT(*) FROM ImportedPayment"))
    End Sub

    <Fact>
    Public Sub TheImportPaymentAmountShowsOnlyOnAPostingList()
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "DocketDocuments").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        ' On a list that posts no payments the amount label is hidden.
        Assert.False(lList.lblImportPaymentAmount.Available)
    End Sub

    <Fact>
    Public Sub OfficerSchedulesImportedAsAvailableTimesAndAnEndBeforeItsStartRefused()
        Dim lPartyID As Integer = CourtTestData.NewParty("OFF", "Officer")
        ' Times are strings: '900' to '1130' on 12/20, and '1400' to '1300' on 12/21, where the
        ' end comes before the start.
        CourtTestData.Exec("INSERT INTO OfficerSchedule (PartyID, [Date], StartTime, EndTime) VALUES (@p0, '12/20/2026', '900', '1130'), (@p0, '12/21/2026', '1400', '1300')", lPartyID)
        ' The highest ID, the second row inserted, is the one to be refused.
        Dim lRefused As Integer = CInt(ExportsTests.Scalar("SELECT MAX(OfficerScheduleID) FROM OfficerSchedule WHERE PartyID = @PartyID", "@PartyID", lPartyID))
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "OfficerSchedules").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        lList.btnSelectAll.PerformClick()
        Dim lShown = CashierTests.Through(Sub() ListAction(lList, "Import Officer Schedule").PerformClick())
        ' Three boxes: confirmation, refusal, then the count; the first and third are compared
        ' here.
        Assert.Equal({"Are you sure?: Import these officer availability times?", "Records Imported: 1 records imported!"}, {lShown(0), lShown(2)})
        ' The refusal names the refused record by its ID.
        Assert.Contains("Record " & lRefused & ": StartdateTime > EndDateTime.", lShown(1))
        ' '900' to '1130' becomes 09:00 to 11:30 on 2026-12-20: one availability.
        Assert.Equal(1, CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblPartyAvailability WHERE PartyID = @PartyID AND StartDateTime = '2026-12-20 09:00' AND EndDateTime = '2026-12-20 11:30'", "@PartyID", lPartyID)))
        ' The refused row is still in OfficerSchedule.
        Assert.Equal(lRefused, CInt(ExportsTests.Scalar("SELECT MAX(OfficerScheduleID) FROM OfficerSchedule WHERE PartyID = @PartyID", "@PartyID", lPartyID)))
    End Sub

    <Fact>
    Public Sub CasesWithOverdueCompliancesSentToCollections()
        Dim lCases = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        For Each lCase As cCase In lCases
            ' Each case owes a PAY compliance due yesterday and not complete.
            CourtTestData.Exec("INSERT INTO tblCaseCompliance (CaseID, Complete, RequiredBy, ComplianceType) VALUES (@p0, 0, DATEADD(day, -1, GETDATE()), 'PAY')", lCase.CaseID)
        Next
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "OverdueCompliances").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        Assert.True(lList.btnSendAllToCollections.Available)
        lList.btnSelectAll.PerformClick()
        Assert.Equal({"Are you sure?: Send selected cases in this list to collections?", "List Action: List Action 'Send Cases to Collections' Complete"}, CashierTests.Through(Sub() lList.btnSendAllToCollections.PerformClick()))
        For Each lCase As cCase In lCases
            ' Each case now has a date in SentToCollectionDate.
            Assert.IsType(Of Date)(CourtTestData.Exec("SELECT SentToCollectionDate FROM tblCase WHERE CaseID = @p0", lCase.CaseID))
        Next
    End Sub

    <Fact>
    Public Sub ACompletedComplianceKeptWhenItsCaseIsSentToCollections()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' An overdue PAY compliance and a completed one with action PAID.
        CourtTestData.Exec("INSERT INTO tblCaseCompliance (CaseID, Complete, RequiredBy, ComplianceType, ComplianceAction) VALUES (@p0, 0, DATEADD(day, -1, GETDATE()), 'PAY', NULL), (@p0, 1, DATEADD(day, -2, GETDATE()), 'PAY', 'PAID')", lCase.CaseID)
        ' A COLLECTIONFEE lookup with code COL; the cached lookups are cleared so it is read.
        CourtTestData.Exec("INSERT INTO tblLookup (LookupGroup, Code, LookupKey, Active) VALUES ('ComplianceAction', 'COL', 'COLLECTIONFEE', 1)")
        CourtGlobal.Globals.ClearGlobals("tblLookup")
        Try
            Dim lMain As frmMain = CaseSearchTests.MainForm
            lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "OverdueCompliances").QueryID)
            Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
            ' Only this case's row is selected.
            lList.fgList.Rows(lList.fgList.FindRow(lCase.CaseNumber, 1, lList.fgList.Cols("CaseNumber").Index, False, True, False)).Selected = True
            CashierTests.Through(Sub() lList.btnSendAllToCollections.PerformClick())
            ' COL and PAID must each be found on exactly one compliance: the overdue one marked
            ' COL and the completed one still PAID.
            Assert.Equal({"COL", "PAID"}, {"COL", "PAID"}.Where(Function(a) CInt(CourtTestData.Exec("SELECT COUNT(*) FROM tblCaseCompliance WHERE CaseID = @p0 AND ComplianceAction = @p1", lCase.CaseID, a)) = 1))
        Finally
            ' The lookup is removed and the cache cleared again even on failure.
            CourtTestData.Exec("DELETE FROM tblLookup WHERE LookupKey = 'COLLECTIONFEE'")
            CourtGlobal.Globals.ClearGlobals("tblLookup")
        End Try
    End Sub

    <Fact>
    Public Sub TheOverdueCompliancesOfTheD6CasesReportedToTheState()
        Dim lCases = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        For Each lCase As cCase In lCases
            CourtTestData.Exec("INSERT INTO tblCaseCompliance (CaseID, Complete, RequiredBy, ComplianceType) VALUES (@p0, 0, DATEADD(day, -1, GETDATE()), 'PAY')", lCase.CaseID)
        Next
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "D6Cases").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        Assert.True(lList.btnD6CasesInList.Available)
        ' Processed for all cases on the list, with no selection made.
        Assert.Equal({"Are you sure?: Process D6 for all cases in this list?", "List Action: List Action 'Process D6 for All Cases' Complete"}, CashierTests.Through(Sub() lList.btnD6CasesInList.PerformClick()))
        For Each lCase As cCase In lCases
            ' Each case's compliance now has a DateActionIssued.
            Assert.IsType(Of Date)(CourtTestData.Exec("SELECT DateActionIssued FROM tblCaseCompliance WHERE CaseID = @p0", lCase.CaseID))
        Next
    End Sub

    <Fact>
    Public Sub FlaggedCitationsApprovedForTCATSAndTheSelectedOneUnApproved()
        Dim lCases = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        For Each lCase As cCase In lCases
            ' A citation flagged for TCATS but not yet sent; the next line ties a charge to it.
            CourtTestData.Exec("INSERT INTO tblCitation (CaseID, CitationNumber, TCATSFlag, SendToTCATS) VALUES (@p0, @p1, 1, 0)", lCase.CaseID, "TC-" & lCase.CaseID)
            CourtTestData.Exec("INSERT INTO tblCaseCharge (CaseID, ChargeCount, CitationID) SELECT @p0, 1, CitationID FROM tblCitation WHERE CitationNumber = @p1", lCase.CaseID, "TC-" & lCase.CaseID)
        Next
        ' Reads SendToTCATS of a case's citation.
        Dim lSent = Function(pCase As cCase) CBool(CourtTestData.Exec("SELECT SendToTCATS FROM tblCitation WHERE CaseID = @p0", pCase.CaseID))
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "CitationsForTCATS").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        ' The button authorises every citation on the list.
        Assert.Equal({"Send Citations to TCATS?: Authorize all citations to send to TCATS?", "List Action: List Action 'Send Citations to TCATS' Complete"}, CashierTests.Through(Sub() lList.btnSendCitationsToTCATS.PerformClick()))
        Assert.True(lCases.All(lSent))
        Dim lRow As Integer = lList.fgList.FindRow(lCases(0).CaseNumber, 1, lList.fgList.Cols("CaseNumber").Index, False, True, False)
        Assert.Equal("APPROVED TO SEND TO TCATS", lList.fgList(lRow, "TCATSApprovalStatus"))
        lList.fgList.Rows(lRow).Selected = True
        ' Un-approve touches only the selected row's case.
        lList.btnUnApproveSelectedCitations.PerformClick()
        Assert.False(lSent(lCases(0)))
        Assert.True(lSent(lCases(1)))
    End Sub

    <Fact>
    Public Sub TheSelectedPendingEmailsCancelled()
        Dim lCases = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        For Each lCase As cCase In lCases
            CourtTestData.Exec("INSERT INTO tblCaseEmail (CaseID, ToAddresses, Subject, Body, CreateDate) VALUES (@p0, 'clerk@example.org', 'Hearing', 'Notice', GETDATE())", lCase.CaseID)
        Next
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "PendingEmails").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        For Each lRow As C1.Win.C1FlexGrid.Row In lList.fgList.Rows
            ' Row 0, the header, is excluded; only the first two cases are selected.
            lRow.Selected = lRow.Index > 0 AndAlso lCases.Take(2).Any(Function(c) c.CaseNumber = CStr(lRow("CaseNumber")))
        Next
        Assert.Equal({"Are you sure?: Cancel Pending Emails for selected rows?", "List Action: List Action 'Cancel Pending Emails' Complete"}, CashierTests.Through(Sub() ListAction(lList, "Cancel Pending Email").PerformClick()))
        ' The third case keeps its e-mail.
        Assert.Equal({0, 0, 1}, lCases.Select(Function(c) CInt(CourtTestData.Exec("SELECT COUNT(*) FROM tblCaseEmail WHERE CaseID = @p0", c.CaseID))))
    End Sub

    <Fact>
    Public Sub ACustomCaseListsCasesMakeAPaymentPlan()
        Dim lCases = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "CustomCaseList").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        Dim lArgs As New CaseSearchEventArgs
        lArgs.CaseIDs.AddRange(lCases.Select(Function(c) c.CaseID))
        ' The cases are added through the private AddCasesToList, by reflection.
        GetType(frmCaseInformation).GetMethod("AddCasesToList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lList, {Nothing, lArgs})
        Dim lPlanCases As String() = Nothing
        CashierTests.Through(Sub() ListAction(lList, "Create Payment Plan").PerformClick(),
                             Sub(f)
                                 Dim lPlan = TryCast(f, frmManagePaymentPlan)
                                 ' The handler may be called on other forms and more than once;
                                 ' only the first plan window is read.
                                 If lPlan Is Nothing OrElse lPlanCases IsNot Nothing Then Return
                                 lPlanCases = lPlan.fgCases.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Where(Function(r) r.Index >= lPlan.fgCases.Rows.Fixed).Select(Function(r) CStr(r("CaseNumber"))).ToArray
                                 ' BeginInvoke sets Cancel after the handler returns, closing the
                                 ' plan.
                                 lPlan.BeginInvoke(New Action(Sub() lPlan.DialogResult = DialogResult.Cancel))
                             End Sub, "Unsaved Payment Plan")
        ' Compared as sorted lists, so order does not matter.
        Assert.Equal(lCases.Select(Function(c) c.CaseNumber).OrderBy(Function(n) n), lPlanCases.OrderBy(Function(n) n))
    End Sub
End Class

''' <summary>Case > By List > "Officer schedules" edited from the list.</summary>
<Collection("Court")>
Public Class OfficerSchedulesListTests

    ''' <summary>Edit Source Table on a row opens the detail dialog; its OK writes the times to the row (the dialog's UPDATE names the table's columns as they are), which the list then shows under the names Import Officer Schedule reads.</summary>
    <Fact>
    Public Sub AnOfficerScheduleRowEditedFromTheList()
        Dim lPartyID As Integer = CourtTestData.NewParty("OFF", "Officer")
        ' One row, 800 to 1000, times as strings.
        CourtTestData.Exec("INSERT INTO OfficerSchedule (PartyID, [Date], StartTime, EndTime) VALUES (@p0, '12/22/2026', '800', '1000')", lPartyID)
        Dim lID As Integer = CInt(ExportsTests.Scalar("SELECT MAX(OfficerScheduleID) FROM OfficerSchedule WHERE PartyID = @PartyID", "@PartyID", lPartyID))
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "OfficerSchedules").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        Try
            Assert.True(lList.btnEditSourceTable.Available)
            ' Found afresh on each call, so the check after OK reads whatever row the list then
            ' holds.
            Dim lRow = Function() lList.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) r.Index >= lList.fgList.Rows.Fixed AndAlso CInt(r("OfficerScheduleID")) = lID)
            lList.fgList.Row = lRow().Index
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              ' Times set as text, in the format inserted.
                                              SetField(d, "StartTime", "830") : SetField(d, "EndTime", "1200")
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() CaseTabsTests.ToolClick(lList, lList.btnEditSourceTable, "ToolStrip_ItemClicked"))
            ' Concatenated as text from the stored date and times.
            Assert.Equal("12/22/2026 830-1200", ExportsTests.Scalar("SELECT [Date] + ' ' + StartTime + '-' + EndTime FROM OfficerSchedule WHERE OfficerScheduleID = @ID", "@ID", lID))
            ' The list shows them under Start Time and End Time.
            Assert.Equal({"830", "1200"}, {CStr(lRow()("Start Time")), CStr(lRow()("End Time"))})
        Finally
            ' Closed and its row deleted even on failure.
            lList.Close()
            CourtTestData.Exec("DELETE FROM OfficerSchedule WHERE OfficerScheduleID = @p0", lID)
        End Try
    End Sub

    ''' <summary>The list shown again after Import Officer Schedule has fewer rows than the one the user stood on; it shows them with no error.</summary>
    <Fact>
    Public Sub TheListShrunkByAnImportShowsAgainWithoutAnError()
        Dim lPartyID As Integer = CourtTestData.NewParty("OFF", "Officer")
        CourtTestData.Exec("INSERT INTO OfficerSchedule (PartyID, [Date], StartTime, EndTime) VALUES (@p0, '12/23/2026', '800', '900'), (@p0, '12/24/2026', '800', '900')", lPartyID)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = "OfficerSchedules").QueryID)
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
        Try
            Dim lRows = lList.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Where(Function(r) r.Index >= lList.fgList.Rows.Fixed AndAlso CInt(r("PartyID")) = lPartyID).ToList
            ' The current row is the last of this party's rows, which the import removes.
            lList.fgList.Row = lRows.Last.Index
            lRows.ForEach(Sub(r) r.Selected = True)
            ' The row count before the import.
            Dim lCount As Integer = lList.fgList.Rows.Count
            Dim lShown = CashierTests.Through(Sub() lList.mnuListActions2.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Import Officer Schedule").PerformClick())
            ' Only these two boxes: no error.
            Assert.Equal({"Are you sure?: Import these officer availability times?", "Records Imported: 2 records imported!"}, lShown)
            ' Two rows fewer afterwards.
            Assert.Equal(lCount - 2, lList.fgList.Rows.Count)
        Finally
            lList.Close()
        End Try
    End Sub
End Class
