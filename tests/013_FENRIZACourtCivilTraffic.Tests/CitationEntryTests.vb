' Tests of civil and traffic citation entry against the SQL Server stand-in with the schema of
' 022_FENRIZACourtBusiness/src/Schema/Court.sql loaded (COURT_TEST_DB, else 127.0.0.1:1433).
' The citation grid is shown on a form, so these run under Xvfb.
Public Class CourtDatabaseFixture
    Implements IDisposable

    ''' <summary>
    ''' Created once for CitationEntryTests through IClassFixture and handed to the class's
    ''' constructor, so the tests of the class share this one logged-in data layer.
    ''' </summary>
    Public ReadOnly DataLayer As CourtDataLayer

    Public Sub New()
        ' A non-empty COURT_TEST_DB environment variable is used; an empty or missing one falls
        ' back to the connection string on the next line.
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
        DataLayer = New CourtDataLayer(True, lConnection, False, 0)
        DataLayer.LoginUser("admin", "admin", True, False, False)
        ' Both static Globals fields point at the data layer's globals, so business objects and
        ' court controls created later work in the same logged-in session as _DL.
        CourtGlobals.Globals = DataLayer.Globals
        FENRIZA.Court.CourtControls.CourtControlsGlobals.Globals = DataLayer.Globals
    End Sub

    ''' <summary>
    ''' xUnit disposes a class fixture once the last test of the class has run.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        DataLayer.Dispose()
    End Sub
End Class

''' <summary>
''' Each test creates its rows under numbers or names built from a new GUID, so repeated runs
''' against one database do not collide on citation numbers, agencies or party names.
''' </summary>
Public Class CitationEntryTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    ''' <summary>The grid on a shown form, bound to a new citation.</summary>
    Private Function ShowGrid(ByVal pCitation As cCitation) As ucCitationGrid
        Dim lForm As New Form With {.ShowInTaskbar = False}
        Dim lGrid As New ucCitationGrid(pCitation)
        lForm.Controls.Add(lGrid)
        ' The form must be shown for Focus to take effect, because Control.Focus does nothing on a
        ' control that is not visible. DoEvents then lets the pending load and layout messages run
        ' before the test types.
        lForm.Show()
        Application.DoEvents()
        Return lGrid
    End Function

    ''' <summary>Types into a field and moves on to the next one, as a user does; leaving validates it.</summary>
    Private Shared Sub KeyAndLeave(ByVal pField As Control, ByVal pText As String, ByVal pNext As Control)
        ' Focusing the field first means that moving to pNext raises the field's Leave and
        ' Validating events, which is where the tests expect the text to be checked and
        ' reformatted.
        pField.Focus()
        pField.Text = pText
        pNext.Focus()
    End Sub

    ''' <summary>Closes the message box that the grid shows, once it is up.</summary>
    Private Shared Function CloseMessageBoxes() As Timer
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing while a modal dialog
        ' runs its own message loop. Each tick closes every open modal form, and the caller's
        ' Using block disposes the timer, which stops it.
        Dim lTimer As New Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                    ' The open forms are copied with ToList first, because closing
                                    ' a form removes it from Application.OpenForms while the loop
                                    ' is running.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                        If f.Modal Then f.Close()
                                    Next
                                End Sub
        lTimer.Start()
        Return lTimer
    End Function

    <Fact>
    Public Sub CitationKeyedInTheGridIsSavedAsACaseWithItsCharge()
        Dim lCitation As New cCitation(_DL.DataBase, _DL.Globals)
        Dim lGrid As ucCitationGrid = ShowGrid(lCitation)
        ' "T" plus the first ten hex digits of a new GUID, upper-cased, gives an eleven-character
        ' citation number unique to this run; it is used later to read the row back.
        Dim lNumber As String = "T" & Guid.NewGuid.ToString("N").Substring(0, 10).ToUpper
        lGrid.txtCitationNumber.Text = lNumber
        lGrid.txtViolationLocation.Text = "MAIN ST AND 5TH"
        lGrid.txtActualSpeed.Text = "80"
        lGrid.txtPostedSpeed.Text = "55"
        lGrid.chkCrash.Checked = True
        lGrid.txtVehicleTagNumber.Text = "ABC123"
        ' SaveCitation takes the grid's fields into the citation and stores it, so a positive
        ' CitationID is expected afterwards.
        Assert.True(lGrid.SaveCitation())
        Assert.True(lCitation.CitationID > 0)

        ' A statute as the statute screen adds it: to the court's list, with its court type.
        Dim lStatute As cStatute = _DL.Globals.Statutes.CreateNew()
        lStatute.StatuteCode = "316.183" : lStatute.DefaultCourtTypeCode = "CT" : lStatute.Active = True
        ' The court type ID is looked up by the same CT code, so DefaultCourtTypeID and
        ' DefaultCourtTypeCode agree.
        lStatute.DefaultCourtTypeID = _DL.Globals.CourtTypes.GetByCourtType("CT").CourtTypeID
        lStatute.Save()
        ' The charge names only the new statute. The final assert expects it on the case, linked
        ' to the citation.
        Dim lCharge As New cCaseCharge(_DL.DataBase, _DL.Globals) With {.InitialStatuteID = lStatute.StatuteID}
        Dim lParty As New cParty(_DL.DataBase, _DL.Globals)
        With lParty.PartyNames.CreateNew()
            .LastOrBusinessName = "DOE" : .FirstName = "JOHN" : .PartyNameType = CStr(cPartyName.enumPartyNameType.Person)
        End With
        lParty.Save()
        ' Builds the case from the saved citation, the charge and the new defendant, filed by the
        ' logged-in party. Both lists are empty here; the next test fills the charge list.
        Dim lCase As cCase = bCitation.SaveCitationAndCreateCase(lCharge, lParty, lCitation, _DL.Globals.LoggedInParty.PartyID, _DL.Globals, 0, New List(Of cPartyInfo), New List(Of cCaseCharge))

        Assert.NotNull(lCase)
        ' The citation is read back by its number, so the asserts check what was stored rather
        ' than the object in memory.
        Dim lStored As cCitation = cCitations.GetCitationByCitationNumber(lNumber)
        Assert.Equal(lCase.CaseID, lStored.CaseID)
        Assert.Equal("MAIN ST AND 5TH", lStored.ViolationLocation)
        ' 80 is the actual speed typed into the grid; the posted speed of 55 is not checked.
        Assert.Equal(80, lStored.ActualSpeed)
        Assert.True(lStored.Crash)
        ' One of the case's charges must link both the stored citation and the new statute.
        Assert.Contains(lCase.CaseCharges.Items, Function(c) c.CitationID = lStored.CitationID AndAlso c.InitialStatuteID = lStatute.StatuteID)
    End Sub

    <Fact>
    Public Sub ACitationOfTheSameStopJoinsTheCaseWithItsCharges()
        ' An officer with a badge, and the setting that lets one case take the citations of a stop.
        Dim lOfficer As New cParty(_DL.DataBase, _DL.Globals) With {.PrimaryPartyType = "OFF", .BadgeNumber = "B" & Guid.NewGuid.ToString("N").Substring(0, 8)}
        ' The officer gets a badge of "B" plus eight hex digits, unique to this run, and is given
        ' a last name before being saved.
        lOfficer.PartyNames.CreateNew().LastOrBusinessName = "OFFICER"
        lOfficer.Save()
        Dim lDefendant As New cParty(_DL.DataBase, _DL.Globals)
        With lDefendant.PartyNames.CreateNew()
            .LastOrBusinessName = "ROE" : .FirstName = "JANE" : .PartyNameType = CStr(cPartyName.enumPartyNameType.Person)
        End With
        lDefendant.Save()
        ' The setting row is inserted directly; the Finally block deletes it again.
        _DL.DataBase.ExecuteNonQuery(_DL.DataBase.GetCommand("INSERT INTO tblServiceSetting (SettingName, SettingValue) VALUES ('allowMultipleCitationsPerCase', 'true')"))
        ' Both tables are reloaded into the globals after the changes above, so the saves see the
        ' new setting and the new officer.
        _DL.Globals.ReloadGlobals("tblServiceSetting") : _DL.Globals.ReloadGlobals("tblParty")
        Dim lStatute As cStatute = _DL.Globals.Statutes.CreateNew()
        lStatute.StatuteCode = "316.074" : lStatute.DefaultCourtTypeCode = "CT" : lStatute.Active = True
        lStatute.DefaultCourtTypeID = _DL.Globals.CourtTypes.GetByCourtType("CT").CourtTypeID
        lStatute.Save()
        Dim lStatuteID As Integer = lStatute.StatuteID
        ' Each call saves a new citation with its own number but the same officer and today's
        ' violation date. Two calls therefore stand for two citations from one stop.
        Dim lCitation As Func(Of cCitation) = Function()
                                                  Dim c As New cCitation(_DL.DataBase, _DL.Globals) With {.CitationNumber = "J" & Guid.NewGuid.ToString("N").Substring(0, 10).ToUpper, .OfficerID = lOfficer.PartyID, .ViolationDate = Date.Today}
                                                  c.Save()
                                                  Return c
                                              End Function
        Try
            ' Any modal prompt raised during the saves is closed by the timer, so the test does
            ' not wait for a click.
            Using lCloser As Timer = CloseMessageBoxes()
                Dim lFirst As cCase = bCitation.SaveCitationAndCreateCase(New cCaseCharge(_DL.DataBase, _DL.Globals) With {.InitialStatuteID = lStatuteID}, lDefendant, lCitation(), _DL.Globals.LoggedInParty.PartyID, _DL.Globals, 0, New List(Of cPartyInfo), New List(Of cCaseCharge))
                Dim lSecondCitation As cCitation = lCitation()
                ' Two charges on the same statute. The first is also passed as the main charge,
                ' and the list carries both.
                Dim lCharges As New List(Of cCaseCharge) From {New cCaseCharge(_DL.DataBase, _DL.Globals) With {.InitialStatuteID = lStatuteID}, New cCaseCharge(_DL.DataBase, _DL.Globals) With {.InitialStatuteID = lStatuteID}}
                Dim lJoined As cCase = bCitation.SaveCitationAndCreateCase(lCharges(0), lDefendant, lSecondCitation, _DL.Globals.LoggedInParty.PartyID, _DL.Globals, 0, New List(Of cPartyInfo), lCharges)

                Assert.NotNull(lJoined)
                ' Joining means the second save returns the first save's case rather than a new
                ' one.
                Assert.Equal(lFirst.CaseID, lJoined.CaseID)
                ' Both charges in the list are expected on the case with the second citation's ID,
                ' so the count is 2.
                Assert.Equal(2, lJoined.CaseCharges.Items.Where(Function(c) c.CitationID = lSecondCitation.CitationID).Count)
            End Using
        Finally
            ' Runs even when an assert fails: it removes the setting and reloads it, so later
            ' tests run without it.
            _DL.DataBase.ExecuteNonQuery(_DL.DataBase.GetCommand("DELETE FROM tblServiceSetting WHERE SettingName = 'allowMultipleCitationsPerCase'"))
            _DL.Globals.ReloadGlobals("tblServiceSetting")
        End Try
    End Sub

    <Fact>
    Public Sub BatchSearchFindsTheAgencysScannedBatchesOnly()
        ' An agency of "AG" plus six hex digits means the search can find only the two batches
        ' created here.
        Dim lAgency As String = "AG" & Guid.NewGuid.ToString("N").Substring(0, 6)
        ' This batch has a ScanCompleteDate; the second one is saved without it.
        Dim lBatch As New cBatch(_DL.DataBase, _DL.Globals) With {.Agency = lAgency, .CreateDate = Date.Today, .ScanCompleteDate = Date.Now}
        lBatch.Save()
        Dim lUnscanned As New cBatch(_DL.DataBase, _DL.Globals) With {.Agency = lAgency, .CreateDate = Date.Today}
        lUnscanned.Save()

        ' A search from yesterday to today covers both batches' dates, so leaving out lUnscanned
        ' can only come from its missing scan date.
        Dim lFound As cBatchs = bCitation.GetBatchesForAgency(lAgency, Date.Today.AddDays(-1), Date.Today)
        Assert.Equal({lBatch.BatchID}, lFound.Items.Select(Function(b) b.BatchID).ToArray)
        ' An agency name that differs only by a prefix finds nothing.
        Assert.Empty(bCitation.GetBatchesForAgency("OTHER" & lAgency, Date.Today.AddDays(-1), Date.Today).Items)
    End Sub

    <Fact>
    Public Sub TagYearValidationRefusesABadYearAndCompletesAShortOne()
        Dim lCitation As New cCitation(_DL.DataBase, _DL.Globals)
        Dim lGrid As ucCitationGrid = ShowGrid(lCitation)
        Using lCloser As Timer = CloseMessageBoxes()
            ' 2999 is refused: the box is emptied and the citation's year stays 0.
            KeyAndLeave(lGrid.txtVehicleTagExpirationYear, "2999", lGrid.txtVehicleTagNumber)
            Assert.Equal("", lGrid.txtVehicleTagExpirationYear.Text)
            Assert.Equal(0, lCitation.VehicleTagExpirationYear)

            ' Text that is not a number is refused in the same way.
            KeyAndLeave(lGrid.txtVehicleTagExpirationYear, "abc", lGrid.txtVehicleTagNumber)
            Assert.Equal("", lGrid.txtVehicleTagExpirationYear.Text)

            ' A single digit is completed to a four-digit year, 7 to 2007, and written through to
            ' the citation.
            KeyAndLeave(lGrid.txtVehicleTagExpirationYear, "7", lGrid.txtVehicleTagNumber)
            Assert.Equal("2007", lGrid.txtVehicleTagExpirationYear.Text)
            Assert.Equal(2007, lCitation.VehicleTagExpirationYear)
        End Using
    End Sub

    <Fact>
    Public Sub InjuryBoxesAskForTheirCaseEventsAndClearThem()
        Dim lCitation As New cCitation(_DL.DataBase, _DL.Globals)
        Dim lGrid As ucCitationGrid = ShowGrid(lCitation)
        Dim lFatal As New List(Of Integer)
        Dim lSerious As New List(Of Integer)
        ' The handlers record the number each prompt event carries: checking a box sends its
        ' setting's case event, and unchecking sends 0.
        AddHandler lGrid.PromptForEventFatal, Sub(n, e) lFatal.Add(n)
        AddHandler lGrid.PromptForEventSerious, Sub(n, e) lSerious.Add(n)

        lGrid.chkFatalInjury.Checked = True
        lGrid.chkSeriousInjury.Checked = True
        ' Unchecking the fatal box prompts again with 0, so lFatal ends as the setting's value
        ' followed by 0. lSerious holds only the prompt raised by checking.
        lGrid.chkFatalInjury.Checked = False
        Assert.Equal({_DL.Globals.Settings.CitationCaseEventRequired_FatalInjury, 0}, lFatal.ToArray)
        Assert.Equal({_DL.Globals.Settings.CitationCaseEventRequired_SeriousInjury}, lSerious.ToArray)

        ' Inside a case the boxes ask for nothing.
        lGrid.In_Case = True
        ' With In_Case set, unchecking the serious box raises no prompt, so lSerious keeps its
        ' single entry.
        lGrid.chkSeriousInjury.Checked = False
        Assert.Single(lSerious)
    End Sub

    <Fact>
    Public Sub FieldsLightUpOnEnteringAndRestOnLeaving()
        Dim lCitation As New cCitation(_DL.DataBase, _DL.Globals)
        Dim lGrid As ucCitationGrid = ShowGrid(lCitation)
        Dim lHighlighted As New List(Of String)
        ' HighlightField is reached through the ICitationControl interface. The handler records
        ' each table.field name it carries, in order.
        AddHandler CType(lGrid, ICitationControl).HighlightField, Sub(f, e) lHighlighted.Add(f)

        lGrid.txtActualSpeed.Focus()
        ' A focused field turns LemonChiffon.
        Assert.Equal(Color.LemonChiffon, lGrid.txtActualSpeed.BackColor)
        lGrid.chkFatalInjury.Focus()
        ' Leaving a text box returns it to White. The check box returns to AliceBlue instead, as
        ' the assert after the next move shows.
        Assert.Equal(Color.White, lGrid.txtActualSpeed.BackColor)
        Assert.Equal(Color.LemonChiffon, lGrid.chkFatalInjury.BackColor)
        lGrid.txtViolationLocation.Focus()
        Assert.Equal(Color.AliceBlue, lGrid.chkFatalInjury.BackColor)
        ' One name for each field entered, in the order entered.
        Assert.Equal({"tblCitation.ActualSpeed", "tblCitation.FatalInjury", "tblCitation.ViolationLocation"}, lHighlighted.ToArray)

        ' Return in a field moves on to the next one, as Tab does.
        lGrid.txtDistanceFeet.Focus()
        ' OnKeyDown is protected, so it is called through reflection to deliver Return as if it
        ' were typed into the box.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lGrid.txtDistanceFeet, {New KeyEventArgs(Keys.Return)})
        Assert.True(lGrid.txtDistanceMiles.Focused)
        ' The field left through Return is back to White.
        Assert.Equal(Color.White, lGrid.txtDistanceFeet.BackColor)
    End Sub

    <Fact>
    Public Sub F8InTheStatuteBoxMovesOneStepOn()
        Dim lSteps As Integer = 0
        ' NextStep is a Shared event, so the handler is added on the type. It must be removed in
        ' Finally, or it would keep counting for later grids and tests.
        Dim lStep As ucChargeGrid.NextStepEventHandler = Sub(sender, e) lSteps += 1
        AddHandler ucChargeGrid.NextStep, lStep
        Try
            Using lGrid As New ucChargeGrid()
                ' F8 is delivered to the statute box through the protected OnKeyDown.
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lGrid.pttInitialStatuteCode, {New KeyEventArgs(Keys.F8)})
            End Using
        Finally
            RemoveHandler ucChargeGrid.NextStep, lStep
        End Try
        ' Exactly one step: a single F8 must not raise NextStep twice.
        Assert.Equal(1, lSteps)
    End Sub

    <Fact>
    Public Sub PartyKeyedInThePartyGridIsLookedUpAndPicked()
        ' "ZQ" plus eight upper-case hex digits gives a last name no other party has, so the
        ' search can only return this party.
        Dim lLast As String = "ZQ" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
        Dim lParty As New cParty(_DL.DataBase, _DL.Globals) With {.Active = True}
        lParty.PartyNames.CreateNew().LastOrBusinessName = lLast
        lParty.Save()
        Dim lForm As New Form With {.ShowInTaskbar = False}
        Dim lGrid As New ucPartyGrid, lLookup As New ucPartyLookup
        ' The grid and the lookup share one shown form. The test drives the search from the grid
        ' and the pick from the lookup.
        lForm.Controls.Add(lGrid) : lForm.Controls.Add(lLookup) : lForm.Show()
        Dim lPicked As cParty = Nothing
        ' PartySelected is also Shared, so its handler is removed in Finally.
        Dim lPick As ucPartyLookup.PartySelectedEventHandler = Sub(p, e) lPicked = p
        AddHandler ucPartyLookup.PartySelected, lPick
        Try
            ' The last name is typed into column 1 of the grid's last-name row.
            lGrid.fgParty.Rows(lGrid.PartyRow.LastName)(1) = lLast
            Dim lOn As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            ' Clicking the search label through the protected OnClick is expected to run the
            ' lookup by last name.
            GetType(Control).GetMethod("OnClick", lOn).Invoke(lGrid.lblSearchByLastName, {EventArgs.Empty})
            ' The results grid is not exposed by the lookup, so it is found by name among all of
            ' its child controls.
            Dim lResults As Control = lLookup.Controls.Find("fgResults", True)(0)
            lLookup.SelectParty()
            ' Enter on the results grid raises PartySelected with the chosen party.
            GetType(Control).GetMethod("OnKeyDown", lOn).Invoke(lResults, {New KeyEventArgs(Keys.Enter)})
            Assert.Equal(lParty.PartyID, lPicked.PartyID)
        Finally
            RemoveHandler ucPartyLookup.PartySelected, lPick
            lForm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ViolationTimeIsReadAsTyped()
        Dim lGrid As ucCitationGrid = ShowGrid(New cCitation(_DL.DataBase, _DL.Globals))
        ' "130p" is read as 1:30 in the afternoon, and "1745" as a 24-hour time, 5:45 PM.
        KeyAndLeave(lGrid.txtViolationTime, "130p", lGrid.txtViolationLocation)
        Assert.Equal("1:30 PM", lGrid.txtViolationTime.Text)
        KeyAndLeave(lGrid.txtViolationTime, "1745", lGrid.txtViolationLocation)
        Assert.Equal("5:45 PM", lGrid.txtViolationTime.Text)
    End Sub

    <Fact>
    Public Sub NoonTypedWithoutAmOrPmIsNoon()
        Dim lGrid As ucCitationGrid = ShowGrid(New cCitation(_DL.DataBase, _DL.Globals))
        ' 1230 with no suffix is taken as 12:30 PM, not 12:30 AM.
        KeyAndLeave(lGrid.txtViolationTime, "1230", lGrid.txtViolationLocation)
        Assert.Equal("12:30 PM", lGrid.txtViolationTime.Text)
    End Sub

    <Fact>
    Public Sub AnUnreadableViolationTimeFailsTheSaveWithItsReason()
        Dim lGrid As ucCitationGrid = ShowGrid(New cCitation(_DL.DataBase, _DL.Globals))
        lGrid.dtpViolationDate.Value = Date.Today
        Using lCloser As Timer = CloseMessageBoxes()
            ' Leaving an unreadable time shows a message, which the timer closes.
            KeyAndLeave(lGrid.txtViolationTime, "noon", lGrid.txtViolationLocation)
        End Using
        Dim lErrors As String = String.Empty
        ' SaveCitation(False, lErrors) returns False and fills lErrors; with the date already
        ' filled, the whole reason is the time, quoting the text typed.
        Assert.False(lGrid.SaveCitation(False, lErrors))
        Assert.Equal("Invalid Time (noon)", lErrors)
    End Sub

    ''' <summary>A page of known pixels: black and white squares of 4, shifted by the page number.</summary>
    Private Shared Function Squares(ByVal pPage As Integer) As Drawing.Bitmap
        ' Builds a 240 by 160 bitmap in which a pixel is black when (x + page) \ 4 + y \ 4 is
        ' even. On page 1, (0,0) gives 0 + 0, black, and (3,0) gives 4 \ 4 = 1, white. Page 2
        ' shifts the pattern one more pixel to the left.
        Dim lBitmap As New Drawing.Bitmap(240, 160)
        For y As Integer = 0 To 159
            For x As Integer = 0 To 239
                lBitmap.SetPixel(x, y, If(((x + pPage) \ 4 + y \ 4) Mod 2 = 0, Color.Black, Color.White))
            Next
        Next
        Return lBitmap
    End Function

    ''' <summary>The pixels of an image that are not as on the page of squares, with the box black.</summary>
    Private Shared Function Differing(ByVal pImage As Drawing.Image, ByVal pPage As Integer, ByVal pBlack As Rectangle) As Integer
        ' Counts mismatches over the same 240 by 160 area. A pixel is expected black when it lies
        ' in pBlack or is black in Squares(pPage), and it is read as black when its brightness is
        ' under 0.5. A result of 0 means the image matches exactly in black and white.
        Differing = 0
        ' Copying pImage into a new Bitmap allows GetPixel on any image passed in. Both bitmaps
        ' are disposed at the end.
        Using lImage As New Drawing.Bitmap(pImage), lSquares As Drawing.Bitmap = Squares(pPage)
            For y As Integer = 0 To 159
                For x As Integer = 0 To 239
                    If (pBlack.Contains(x, y) OrElse lSquares.GetPixel(x, y).R = 0) <> (lImage.GetPixel(x, y).GetBrightness < 0.5) Then Differing += 1
                Next
            Next
        End Using
    End Function

    <Fact>
    Public Sub RedactionSavedInTheViewerBlacksOutTheBoxOnlyAndTheNextPageOpens()
        ' "R" plus ten hex digits gives this test a citation of its own to attach the pages to.
        Dim lCitation As New cCitation(_DL.DataBase, _DL.Globals) With {.CitationNumber = "R" & Guid.NewGuid.ToString("N").Substring(0, 10).ToUpper}
        lCitation.Save()
        ' Two pages of one document, sequence 1 with pages 1 and 2, each a different shift of the
        ' squares, stored as TIFF.
        For lPage As Integer = 1 To 2
            Using lTiff As New IO.MemoryStream, lSquares As Drawing.Bitmap = Squares(lPage)
                lSquares.Save(lTiff, Drawing.Imaging.ImageFormat.Tiff)
                Dim lDocument As New cDocument(_DL.DataBase) With {.SourceTableName = "tblCitation", .SourceTableID = lCitation.CitationID, .DocumentExtension = ".tif", .DocumentSequence = 1, .PageSequence = lPage}
                Assert.True(lDocument.SaveImage(lTiff, True, 1, True, "", False, False))
            End Using
        Next
        Dim lDocuments As New cDocuments(_DL.DataBase)
        ' The documents are loaded back by their citation.
        lDocuments.LoadBySourceTableIDSourceTableName(lCitation.CitationID, "tblCitation")
        Using lForm As New Form With {.ShowInTaskbar = False, .Size = New Size(700, 600)}
            Dim lViewer As New ImageViewer With {.Dock = DockStyle.Fill}
            lForm.Controls.Add(lViewer)
            lForm.Show()
            ' Documents is set after Show, and DoEvents lets the viewer draw the first page before
            ' the tools are used.
            lViewer.Documents = lDocuments
            Application.DoEvents()

            ' Redact Image, a box dragged over the page, Save Redaction.
            lViewer.utmMain.Tools("btnRedact").PerformClick()
            ' The drag points are given in image pixels and multiplied by ZoomFactor to get screen
            ' positions; at a zoom of 0.5, the press at (50,40) would be sent at (25,20).
            Dim lZoom As Double = lViewer.IXView.ZoomFactor
            For Each lMouse In {("OnMouseDown", 50, 40), ("OnMouseMove", 130, 100), ("OnMouseUp", 130, 100)}
                GetType(Control).GetMethod(lMouse.Item1, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lViewer.IXView,
                    {New MouseEventArgs(MouseButtons.Left, 1, CInt(lMouse.Item2 * lZoom), CInt(lMouse.Item3 * lZoom), 0)})
            Next
            ' The box actually drawn is read from the first annotation element, so the checks use
            ' its real bounds rather than the intended ones.
            Dim lBox As Rectangle = lViewer.IXNotate.Layers(0).Elements(0).BoundingRectangle
            ' This second click on btnRedact, after the drag, saves the redaction; the first click
            ' started drawing the box.
            lViewer.utmMain.Tools("btnRedact").PerformClick()

            ' The stored page is black inside the box and as it was outside it; the original is kept.
            Dim lStored As New cDocument(_DL.DataBase)
            ' Page 1 is reloaded from the database, so the checks see what was stored.
            lStored.Load(lDocuments.GetByDocumentSequencePageSequence(1, 1).DocumentID)
            Assert.True(lStored.HasOriginalImage)
            Assert.Equal(0, Differing(Drawing.Image.FromStream(New IO.MemoryStream(lStored.DocumentImage)), 1, lBox))
            ' Rectangle.Empty contains no point, so the original must match page 1 with nothing
            ' blacked out.
            Assert.Equal(0, Differing(Drawing.Image.FromStream(New IO.MemoryStream(lStored.OriginalDocumentImage)), 1, Rectangle.Empty))

            ' The viewer shows the stored page, and the next page opens.
            Assert.Equal(0, Differing(lViewer.IXView.Image.ToBitmap(False), 1, lBox))
            ' The viewer must first show the stored, redacted page before moving on.
            lViewer.NextPage()
            Assert.Equal(2, lViewer.PageNumber)
            ' Page 2 was never redacted, so it must show its own squares unchanged.
            Assert.Equal(0, Differing(lViewer.IXView.Image.ToBitmap(False), 2, Rectangle.Empty))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteHighlightClearsTheWholeBoxOfATemplateField()
        Dim lCitation As New cCitation(_DL.DataBase, _DL.Globals) With {.CitationNumber = "H" & Guid.NewGuid.ToString("N").Substring(0, 10).ToUpper}
        lCitation.Save()
        Using lTiff As New IO.MemoryStream, lSquares As Drawing.Bitmap = Squares(1)
            lSquares.Save(lTiff, Drawing.Imaging.ImageFormat.Tiff)
            Dim lDocument As New cDocument(_DL.DataBase) With {.SourceTableName = "tblCitation", .SourceTableID = lCitation.CitationID, .DocumentExtension = ".tif", .DocumentSequence = 1, .PageSequence = 1}
            Assert.True(lDocument.SaveImage(lTiff, True, 1, True, "", False, False))
        End Using
        Dim lDocuments As New cDocuments(_DL.DataBase)
        lDocuments.LoadBySourceTableIDSourceTableName(lCitation.CitationID, "tblCitation")
        Using lForm As New Form With {.ShowInTaskbar = False, .Size = New Size(700, 600)}
            ' The highlight tools are used with EditTemplateMode on.
            Dim lViewer As New ImageViewer With {.Dock = DockStyle.Fill, .EditTemplateMode = True}
            lForm.Controls.Add(lViewer)
            lForm.Show()
            lViewer.Documents = lDocuments
            Application.DoEvents()

            ' Select Highlight, a box dragged over the field, then Delete Highlight.
            lViewer.utmMain.Tools("Select Highlight").PerformClick()
            Dim lZoom As Double = lViewer.IXView.ZoomFactor
            ' The same zoomed drag as in the redaction test, from (50,40) to (130,100) in image
            ' pixels.
            For Each lMouse In {("OnMouseDown", 50, 40), ("OnMouseMove", 130, 100), ("OnMouseUp", 130, 100)}
                GetType(Control).GetMethod(lMouse.Item1, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lViewer.IXView,
                    {New MouseEventArgs(MouseButtons.Left, 1, CInt(lMouse.Item2 * lZoom), CInt(lMouse.Item3 * lZoom), 0)})
            Next
            ' A drawn box leaves a nonzero X before the delete.
            Assert.NotEqual(0, lViewer.HighlightX)
            lViewer.utmMain.Tools("Delete Highlight").PerformClick()

            ' The field's box is stored from these once the field is left.
            Assert.True(lViewer.HighlightChanged)
            ' Delete Highlight clears all four values, X, Y, width and height, not just the
            ' position.
            Assert.Equal({0, 0, 0, 0}, {lViewer.HighlightX, lViewer.HighlightY, lViewer.HighlightW, lViewer.HighlightH})
        End Using
    End Sub

    <Fact>
    Public Sub AnEventGivenToTheEventDialogIsNotChosenAgainFromItsGrid()
        Dim lStart As Date = Date.Today.AddHours(9)
        ' A one-hour active event starting at 9:00 today, saved so that it has an EventID.
        Dim lEvent As New cEvent(_DL.DataBase, _DL.Globals) With {.EventTypeID = 1, .StartDateTime = lStart, .EndDateTime = lStart.AddHours(1), .Active = True, .CourtRoomCode = "A"}
        lEvent.Save()
        Using lForm As New frmNextEvent2(lEvent)
            lForm.Show()
            ' fgEvents is not public, so it is read through reflection and held as Object; the
            ' calls made on it below are late-bound.
            Dim lGrid As Object = GetType(frmNextEvent2).GetProperty("fgEvents", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lForm)
            For i As Integer = 0 To lGrid.Rows.Count - 1
                ' Selects the grid row whose UserData holds this event's ID.
                If lEvent.EventID.Equals(lGrid.Rows(i).UserData) Then lGrid.Row = i
            Next
            Using lTimer As Timer = CloseMessageBoxes()
                ' The private method that moves the current row into the selected events is
                ' invoked directly; any message it raises is closed by the timer.
                GetType(frmNextEvent2).GetMethod("AddfgEventsRowTofgSelectedEvents", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, Nothing)
            End Using
            ' The event given to the form stays in SelectedEvents exactly once: picking it again
            ' from the grid adds no second copy.
            Assert.Equal({lEvent.EventID}, lForm.SelectedEvents.Items.Select(Function(e) e.EventID).ToArray)
        End Using
    End Sub

End Class
