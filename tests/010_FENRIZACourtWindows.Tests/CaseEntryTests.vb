' The case screen's tabs as a user fills them: a party, a charge, a docket and an event added on
' their tabs and saved; Case > Recent and Case > By Court Docket.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' The xUnit collection "Court" keeps these tests from running in parallel over the shared
''' database.
''' </summary>
<Collection("Court")>
Public Class CaseEntryTests

    Friend Shared Function Count(ByVal pSql As String, ByVal pCaseID As Integer) As Integer
        Dim lCmd = CourtGlobal.Database.GetCommand(pSql)
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseID", pCaseID))
        Return CInt(CourtGlobal.Database.ExecuteScalar(lCmd))
    End Function

    Private Shared Function Tab(Of T As Control)(ByVal pForm As frmCaseInformation, ByVal pKey As String) As T
        ' Selecting the tab and pumping messages lets the tab build its controls before they are
        ' searched.
        pForm.utcCase.Tabs(pKey).Selected = True
        Application.DoEvents()
        ' Breadth-first search: the list grows while it is read by index, each control adding its
        ' children. The loop ends when the index reaches the end of the list. The first control of
        ' type T in that order is returned, and First throws if there is none.
        Dim lAll As New List(Of Control) From {pForm.utcCase.Tabs(pKey).TabPage}
        For i As Integer = 0 To Integer.MaxValue
            If i >= lAll.Count Then Exit For
            lAll.AddRange(lAll(i).Controls.Cast(Of Control))
        Next
        Return lAll.OfType(Of T).First
    End Function

    <Fact>
    Public Sub ADocketTypedByItsCodesTitleIsSavedAndTextOfNoCodeRefused()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lGrid As ucCaseDocketGrid2 = Tab(Of ucCaseDocketGrid2)(CaseSearchTests.OpenCase(lCase.CaseID), "ucCaseDocketGridControl")
        ' Enter in the entry line: the title of the code MF is taken, text of no code refused.
        For Each lText As String In {"Hearing held", "Motion filed"}
            ' For each text, the entry line's cell at row 1, column 5 is edited and Return is
            ' pressed through CheckDocketCode. When that returns False, the edit is finished here.
            Dim lShown = CourtFixture.MessagesOf(Sub()
                                                     lGrid.fgNewDocket.Select(1, 5)
                                                     lGrid.fgNewDocket.StartEditing(1, 5)
                                                     lGrid.DocketTextBox.Text = lText
                                                     If Not lGrid.DocketTextBox.CheckDocketCode(New KeyEventArgs(Keys.Return)) Then lGrid.fgNewDocket.FinishEditing()
                                                 End Sub)
            ' "Motion filed" must show no message, and "Hearing held" must show one refusal.
            Assert.Equal(If(lText = "Motion filed", New String() {}, {"Cannot Add Docket: No docket code found."}), lShown)
        Next
        ' Exactly one docket with code MF and sequence 1 is stored, so the refused text added
        ' nothing and used no sequence number.
        Assert.Equal(1, Count("SELECT COUNT(*) FROM tblCaseDocket d JOIN tblDocketCode c ON c.DocketCodeID = d.DocketCodeID WHERE d.CaseID = @CaseID AND c.DocketCode = 'MF' AND d.DocketSequenceNumber = 1", lCase.CaseID))
    End Sub

    ''' <summary>A docket dated newer than three others moves to the top; the Counter column still counts down the rows.</summary>
    <Fact>
    Public Sub ADocketDatedNewerMovesToTheTopAndTheCounterStillCountsDown()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' With i running from 1 to 4, AddDays(i - 5) dates the dockets from four days ago to
        ' yesterday, so ENTRY 4 is the newest.
        For i As Integer = 1 To 4
            Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = lCase.CaseID, .DocketDate = Date.Today.AddDays(i - 5), .DocketText = "ENTRY " & i}
            lDocket.Save()
        Next
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        Dim lGrid As ucCaseDocketGrid2 = Tab(Of ucCaseDocketGrid2)(lForm, "ucCaseDocketGridControl")
        ' Only the in-memory docket is changed, not saved. The grid reorders from this change
        ' alone, moving ENTRY 1, now dated today, to the top.
        lForm.CaseObject.CaseDockets.Cast(Of cCaseDocket).Single(Function(d) d.DocketText = "ENTRY 1").DocketDate = Date.Today
        Dim lRows As IEnumerable(Of Integer) = Enumerable.Range(lGrid.fgDockets.Rows.Fixed, 4)
        Assert.Equal({"ENTRY 1", "ENTRY 4", "ENTRY 3", "ENTRY 2"}, lRows.Select(Function(r) CStr(lGrid.fgDockets(r, "DocketText"))))
        ' Counter follows row position, 4 down to 1, rather than staying with each docket.
        Assert.Equal({4, 3, 2, 1}, lRows.Select(Function(r) CInt(lGrid.fgDockets(r, "Counter"))))
    End Sub

    <Fact>
    Public Sub ChargesAddedOnTheChargesTabAreSaved()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lCharges As ucCharges = Tab(Of ucCharges)(CaseSearchTests.OpenCase(lCase.CaseID), "ucCharges")
        Dim lClick = GetType(ucCharges).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For i As Integer = 1 To 2
            ' Each click adds one charge.
            lClick.Invoke(lCharges, {lCharges.utmMain, New ToolStripItemClickedEventArgs(lCharges.AddCharge)})
        Next
        Assert.Equal(2, Count("SELECT COUNT(*) FROM tblCaseCharge WHERE CaseID = @CaseID", lCase.CaseID))
        Assert.Equal(2, lCharges.fgCharges.Rows.Count - lCharges.fgCharges.Rows.Fixed)
        ' Two charges numbered 1 and 2 sum to 3.
        Assert.Equal(3, Count("SELECT SUM(ChargeCount) FROM tblCaseCharge WHERE CaseID = @CaseID", lCase.CaseID))
    End Sub

    ''' <summary>The move-up key (Ctrl+Shift+Up) moves the charge up one count, as the tool strip's Move Up does.</summary>
    <Fact>
    Public Sub TheMoveUpKeyMovesAChargeUpOneCount()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lCharges As ucCharges = Tab(Of ucCharges)(CaseSearchTests.OpenCase(lCase.CaseID), "ucCharges")
        ' After two charges with counts 1 and 2, the current charge is the second one.
        lCharges.AddNewCharge()
        lCharges.AddNewCharge()
        Dim lLast As cCaseCharge = lCharges.CurrentCharge
        ' The key handler is called by reflection with Ctrl+Shift+Up, moving the charge from count
        ' 2 to count 1.
        GetType(ucCharges).GetMethod("fgCharges_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lCharges, {lCharges.fgCharges, New KeyEventArgs(Keys.Control Or Keys.Shift Or Keys.Up)})
        Assert.Equal(1, lLast.ChargeCount)
    End Sub

    ''' <summary>A copy count typed as 2.5 copies nothing, and the charges tab still rebinds afterwards.</summary>
    <Fact>
    Public Sub AChargeCopiedWithADecimalCountLeavesTheTabRebinding()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lCharges As ucCharges = Tab(Of ucCharges)(CaseSearchTests.OpenCase(lCase.CaseID), "ucCharges")
        lCharges.AddNewCharge()
        ' Set only around the copy and cleared in Finally, so later tests see it unset.
        CourtGlobal.Globals.DontShowError = True
        Try
            ' The copy dialog's single text box is given 2.5 and its accept button is clicked.
            WithDialog(Of Form)(Sub(f)
                                    f.Controls.OfType(Of TextBox).Single.Text = "2.5"
                                    f.AcceptButton.PerformClick()
                                End Sub, Sub() CaseTabsTests.ToolClick(lCharges, lCharges.CopyCharge))
        Finally
            CourtGlobal.Globals.DontShowError = False
        End Try
        ' A charge is added through the business object and the tab is refreshed. Two rows, the
        ' first charge and this new one, show that the copy added nothing and the tab still
        ' rebinds.
        lCase.CaseCharges.AddCharge(Nothing).Save()
        lCharges.RefreshControl(lCase)
        Assert.Equal(2, lCharges.fgCharges.Rows.Count - lCharges.fgCharges.Rows.Fixed)
    End Sub

    <Fact>
    Public Sub AForeclosureParcelTabOpensAndKeepsTheCountyChosen()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' A parcel and a foreclosure are created and saved so the tab has records to bind.
        lCase.CaseParcels.CreateNew()
        lCase.CaseForeclosures.CreateNew()
        lCase.Save()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As New ucForeclosureParcel(lCase) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lTab)
            ' The host form is shown so the control loads its lists.
            lHost.Show()
            ' Picks the last county in the list and saves the case. Count here returns the stored
            ' CountyID rather than a count.
            lTab.CourtComboBox1.SelectedIndex = lTab.CourtComboBox1.Items.Count - 1
            lCase.Save()
            Assert.Equal(CInt(lTab.CourtComboBox1.SelectedValue), Count("SELECT CountyID FROM tblCaseParcel WHERE CaseID = @CaseID", lCase.CaseID))
        End Using
    End Sub

    <Fact>
    Public Sub AForeclosureRedemptionTabLetsGoOfItsCaseWhenTheCaseIsCleared()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As New ucForeclosureRedemption(lCase) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lTab)
            lHost.Show()
            Assert.Empty(CourtFixture.MessagesOf(Sub()
                                                     ' Setting the case and then clearing it must show no
                                                     ' message and must leave no class object behind.
                                                     lTab.CaseObject = lCase
                                                     lTab.CaseObject = Nothing
                                                 End Sub))
            Assert.Null(lTab.ClassObject)
        End Using
    End Sub

    <Fact>
    Public Sub ALegalDescriptionUploadedTwiceKeepsOneDocketAndShowsReplace()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        lCase.CaseParcels.CreateNew()
        lCase.CaseForeclosures.CreateNew()
        lCase.Save()
        Dim lUpload = GetType(ucForeclosureParcel).GetMethod("GetOrCreateLegalDocketAndClearDocs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As New ucForeclosureParcel(lCase) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lTab)
            lHost.Show()
            ' The private upload helper is called twice; the second call must reuse the existing
            ' docket rather than add another.
            lUpload.Invoke(lTab, Nothing)
            lUpload.Invoke(lTab, Nothing)
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblCaseDocket WHERE CaseID = @CaseID AND DocketText = 'LEGAL DESCRIPTION'", lCase.CaseID))
            ' A new control over the same case finds the existing docket and labels its button
            ' Replace. It is never shown, so it is disposed here.
            Dim lAgain As New ucForeclosureParcel(lCase)
            Assert.Equal("Replace", lAgain.btnUpload.Text)
            lAgain.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub AnOlderDocketAddedToTheCaseLeavesTheGeneralDocketsNumberedInOrder()
        Dim lCase As cCase = CaseActionsTests.NewCaseWithDockets("FIRST ENTRY", "SECOND ENTRY")
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        Dim lDockets As ucGeneralDockets = Tab(Of ucGeneralDockets)(lForm, "General")
        ' An older docket is saved directly on the screen's case object, without going through the
        ' form.
        With lForm.CaseObject.CaseDockets.CreateNew()
            .DocketDate = Date.Today.AddDays(-10)
            .DocketText = "OLDER ENTRY"
            .Save()
        End With
        ' Pumps messages so the grid refreshes.
        Application.DoEvents()
        ' The three values read over all rows show that this grid has no fixed row, so row 2 is
        ' its last row. The older entry sorts there and is counted 1.
        Assert.Equal({"OLDER ENTRY", "1"}, {CStr(lDockets.fgDockets(2, "DocketText")), CStr(lDockets.fgDockets(2, "Counter"))})
        Assert.Equal({"3", "2", "1"}, lDockets.fgDockets.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Select(Function(r) CStr(r("Counter"))).ToArray)
    End Sub

    <Fact>
    Public Sub ANewCaseWithNoStatusYetIsClosedFromItsStatusBox()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' CaseStatus is set to null so the case starts with no status.
        lCase.FieldByName("CaseStatus") = DBNull.Value
        lCase.Save()
        Dim lHeader As ucCaseGeneralHeader = Tab(Of ucCaseGeneralHeader)(CaseSearchTests.OpenCase(lCase.CaseID), "General")
        ' Picking CLOS writes it to the case object at once, without a save.
        lHeader.luCaseStatus.SelectedValue = "CLOS"
        Assert.Equal("CLOS", lHeader.CaseObject.CaseStatus)
    End Sub

    <Fact>
    Public Sub ANewCaseHasNoWeaponsLicenseNumberUntilGetLicenseNumberGivesItOne()
        Dim lHeader As ucCaseGeneralHeader = Tab(Of ucCaseGeneralHeader)(CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID), "General")
        ' The Get License Number panel is enabled while the case has no number.
        Assert.True(lHeader.pnlGetLicenseNumber.Enabled)
        Assert.Equal({"Error: Cannot submit weapons license application before getting a license number."}, CourtFixture.MessagesOf(Sub() lHeader.btnPrintLicense.PerformClick()))
        Dim lShown = CourtFixture.MessagesOf(Sub() lHeader.btnGetLicenseNumber.PerformClick())
        Dim lNumber As String = lHeader.CaseObject.UniformCaseNumber
        Assert.Equal({"Success!: New license number: " & lNumber}, lShown)
        ' The case number is expected to be the current two-digit year, then "-F-", then the
        ' license number from its seventh character on.
        Assert.Equal(Date.Now.ToString("yy") & "-F-" & lNumber.Substring(6), lHeader.CaseObject.CaseNumber)
        Assert.True(lHeader.CaseObject.IsUCNValidWeaponsLicenseNumber)
    End Sub

    <Fact>
    Public Sub TheChargesGridShowsTheStatusOfTheChargesCurrentPhase()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        With lCase.CaseCharges.CreateNew()
            ' Phase C is given different initial and court statuses; the grid must show the court
            ' status DISP, not FILED.
            .ChargePhase = "C"
            .InitialChargeStatus = "FILED"
            .CourtChargeStatus = "DISP"
        End With
        lCase.Save()
        Dim lCharges As ucCharges = Tab(Of ucCharges)(CaseSearchTests.OpenCase(lCase.CaseID), "ucCharges")
        Assert.Equal("DISP", lCharges.fgCharges(lCharges.fgCharges.Rows.Fixed, "ChargeStatus"))
    End Sub

    ''' <summary>The charges grid of charges held by no case shows their row.</summary>
    <Fact>
    Public Sub TheChargesGridShowsAChargeHeldByNoCase()
        ' Charges are made through the collection alone, with no case behind them.
        Dim lCharges As New cCaseCharges(CourtGlobal.Database, CourtGlobal.Globals)
        lCharges.CreateNew()
        Dim lGrid As ucCharges = Nothing
        ' Set only while the grid is built, and reset in Finally.
        CourtGlobal.Globals.DontShowError = True
        Try
            lGrid = New ucCharges(lCharges)
        Finally
            CourtGlobal.Globals.DontShowError = False
        End Try
        ' The charge points column is the row's last one filled.
        Assert.Equal("0", Convert.ToString(lGrid.fgCharges(lGrid.fgCharges.Rows.Fixed, 13)))
        lGrid.Dispose()
    End Sub

End Class

' Two cases open side by side in the main window's tabs, a date typed on the first one's General page.
<Collection("Court")>
Public Class CaseSwitchDateTests

    ''' <summary>A Probation Start typed on a case's General page is stored when the user clicks another case's tab: the date box that holds the typed text is validated too, which writes its date to the case.</summary>
    <Fact>
    Public Sub AProbationStartTypedIsStoredWhenAnotherCasesTabIsClicked()
        Dim lA As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        Dim lB As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        CaseTabSwitchTests.ClickCaseTab(lA)
        lA.utcCase.Tabs("General").Selected = True
        ' The text box inside the Probation Start date box is found by walking A's controls.
        Dim lBox As TextBox = CaseDocumentsTests.Every(lA).OfType(Of ucCaseGeneralHeader).First.pdbProbationStartDate.Controls.OfType(Of TextBox).First
        ' Focusing the box and pumping messages makes it the focused box, so leaving it on the tab
        ' switch validates it.
        lBox.Focus()
        Application.DoEvents()
        lBox.Text = "01/05/2026"
        ' Clicking B's tab moves focus off the box, and the stored date is then read back from the
        ' database.
        CaseTabSwitchTests.ClickCaseTab(lB)
        Assert.Equal(Of Object)(#1/5/2026#, ExportsTests.Scalar("SELECT ProbationStartDate FROM tblCase WHERE CaseID = @Code", "@Code", lA.CaseID))
    End Sub

End Class

' A criminal charge disposed on the Charges tab, as a clerk enters it.
<Collection("Court")>
Public Class ChargeDispositionTests

    ''' <summary>The disposition name that the charge details show, when a charge with none is picked, is stored when the charge is disposed and saved (it was set while the charge loaded, and so never saved).</summary>
    <Fact>
    Public Sub TheDispositionNameShownIsStoredWithTheDisposedCharge()
        ' A saved defendant party named DOE gives the charge details a name to show.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "DOE"
        lParty.Save()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        lCase.CaseParties.CreateNew("DEF").Party = lParty
        ' Creates two charges with counts 1 and 2.
        lCase.CaseCharges.CreateNew().ChargeCount = 1
        lCase.CaseCharges.CreateNew().ChargeCount = 2
        lCase.Save()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCharges").Selected = True
        Application.DoEvents()
        Dim lCharges As ucCharges = lForm.Controls.Find("ucCharges", True).OfType(Of ucCharges).Single
        ' The details' phase tabs are used late bound through Object. The third tab is selected
        ' before the row is picked.
        Dim lPhases As Object = CType(lCharges.Details, Control).Controls.Find("utcCharge", True)(0)
        lPhases.Tabs(2).Selected = True
        ' Rows.Fixed + 1 is the second data row, the charge with count 2.
        lCharges.fgCharges.Row = lCharges.fgCharges.Rows.Fixed + 1
        Application.DoEvents()
        Dim lCharge As cCaseCharge = lCharges.Details.CaseCharge
        ' The shown name comes from the defendant, because the charge has none stored.
        Assert.Equal("DOE", CType(lCharges.Details, ucChargeDetails).cboDispositionPartyName.Text)
        ' Disposing the charge and saving the case must store the ID of the party's first name.
        lCharge.CourtChargeStatus = "DISP"
        lForm.CaseObject.Save()
        Assert.Equal(Of Object)(lParty.PartyNames.Items(0).PartyNameID, ExportsTests.Scalar("SELECT DispositionPartyNameID FROM tblCaseCharge WHERE CaseChargeID = @Code", "@Code", lCharge.CaseChargeID))
    End Sub

End Class
