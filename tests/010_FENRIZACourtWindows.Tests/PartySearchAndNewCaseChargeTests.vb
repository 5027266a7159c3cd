' The party search that frmMain's Admin > Parties opens (maintenance and merging), the new case screens'
' charges and claim amount: on the SQL Server stand-in with the seed of 022_FENRIZACourtBusiness/src/Schema.
Imports System.Windows.Forms
Imports FENRIZA.Court.Windows
Imports FENRIZA.Court.Business
Imports Xunit

''' <summary>
''' Drives frmSearchParty, frmEditParty, frmProgress, frmNewCaseSimple and frmNewCase, calling their
''' non-public handlers through reflection where a click or keystroke cannot be made, and checks
''' what they store or show. Search fills in the last name, clicks Search and pumps the message loop
''' until the form's retrieve thread has ended, then pumps once more so the rows are bound before a
''' test reads the grid. The test that rebinds DeleteRow and the one that lowers a user right
''' restore them in Finally, clearing cached globals where needed, so later tests in the Court
''' collection see them as before.
''' </summary>
<Collection("Court")>
Public Class PartySearchAndNewCaseChargeTests

    ''' <summary>Runs the party search for a last name and waits until its background search has bound the rows.</summary>
    Friend Shared Sub Search(ByVal pForm As frmSearchParty, ByVal pLastName As String)
        pForm.txtLastOrBusinessName.Text = pLastName
        pForm.btnSearch.PerformClick()
        ' The thread field is read after the click, by which time the search has started the
        ' thread.
        Dim lThread = CType(GetType(frmSearchParty).GetField("_RetrieveThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pForm), Threading.Thread)
        While lThread.IsAlive
            Application.DoEvents()
        End While
        ' One more DoEvents after the thread ends runs work it queued to the UI thread, so the
        ' grid holds its rows.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub PartySearchFromTheAdminMenuListsThePartiesFound()
        Using lForm As New frmSearchParty(True, True)
            lForm.Show()
            Application.DoEvents()
            lForm.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
            lForm.ShowMerge = True
            Search(lForm, "DOE")
            ' The search was typed as "DOE", but the first row's Last/Business cell must read
            ' "Doe".
            Assert.Equal("Doe", lForm.ug.Rows(0).Cells("Last/Business").Value)
            Assert.True(lForm.btnEditParty.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EditStaysOffWhenThePartyTypeChangesBeforeAnySearch()
        Using lForm As New frmSearchParty(True, True)
            lForm.Show()
            Application.DoEvents()
            ' Whichever index is not current is chosen, so the party type always changes, and no
            ' search has run yet.
            lForm.cboPartyTypeCodes.SelectedIndex = If(lForm.cboPartyTypeCodes.SelectedIndex = 0, 1, 0)
            Assert.False(lForm.btnEditParty.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AnAliasTypedOnThePartyEditorsAkaTabIsSavedAsAnAka()
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "POE"
        lParty.Save()
        Using lForm As New frmEditParty(lParty, False, CourtGlobal.Globals)
            lForm.LoadPartyInformation()
            lForm.Show()
            Dim lGrid As ucCasePartyGrid = lForm.Controls.Find("pnlPartyAKAs", True).Single.Controls.OfType(Of ucCasePartyGrid).Single
            Dim lRow As Integer = lGrid.fgCaseParties.Rows.Count - 1
            ' The cell is set to POWE before each handler is called, and StartEdit and AfterEdit
            ' are called in the order a user edit raises them. Setting the cell in code raises
            ' neither.
            For Each lHandler As String In {"fgCaseParties_StartEdit", "fgCaseParties_AfterEdit"}
                lGrid.fgCaseParties(lRow, 3) = "POWE"
                GetType(ucCasePartyGrid).GetMethod(lHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {lGrid.fgCaseParties, New C1.Win.C1FlexGrid.RowColEventArgs(lRow, 3)})
            Next
            Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnOK.PerformClick))
        End Using
        Dim lSaved As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        lSaved.Load(lParty.PartyID)
        ' The new name must be saved with PartyNameType 1, and the party's display name must stay
        ' the primary name POE.
        Assert.Equal(1, lSaved.PartyNames.Single(Function(n) n.LastOrBusinessName = "POWE").PartyNameType)
        Assert.Equal("POE", lSaved.DisplayName)
    End Sub

    ''' <summary>Ctrl+Delete, where a site binds it to DeleteRow, on an alias in the AKA grid of a party opened read-only and answered Yes leaves the alias stored.</summary>
    <Fact>
    Public Sub DeleteOnAnAliasOfAReadOnlyPartyLeavesTheAlias()
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "ROE"
        With lParty.PartyNames.Add()
            .LastOrBusinessName = "ROWE"
            .PartyNameType = 1
        End With
        lParty.Save()
        ' DeleteRow's ShortCut is stored as the Keys value for Ctrl+Delete in text, and
        ' ClearGlobals drops the cached map so the editor reads the new binding. Finally sets it
        ' back to 0.
        ExportsTests.Scalar("UPDATE tblCommandMap SET ShortCut = @Keys WHERE CommandName = 'DeleteRow'", "@Keys", CInt(Keys.Control Or Keys.Delete).ToString)
        CourtGlobal.Globals.ClearGlobals("tblCommandMap")
        Try
            Using lForm As New frmEditParty(lParty, False, CourtGlobal.Globals) With {.ReadOnly = True}
                lForm.LoadPartyInformation()
                lForm.Show()
                Dim lGrid As ucCasePartyGrid = lForm.Controls.Find("pnlPartyAKAs", True).Single.Controls.OfType(Of ucCasePartyGrid).Single
                lGrid.fgCaseParties.Select(lGrid.fgCaseParties.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) TypeOf r.UserData Is cPartyName AndAlso CType(r.UserData, cPartyName).LastOrBusinessName = "ROWE").Index, 1)
                ' Ctrl+Delete reaches the grid through OnKeyDown, and any confirmation is answered
                ' Yes. Only the read-only state can then keep ROWE stored.
                CourtFixture.MessagesOf(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid.fgCaseParties, {New KeyEventArgs(Keys.Control Or Keys.Delete)}), DialogResult.Yes)
            End Using
        Finally
            ExportsTests.Scalar("UPDATE tblCommandMap SET ShortCut = @Keys WHERE CommandName = 'DeleteRow'", "@Keys", "0")
            CourtGlobal.Globals.ClearGlobals("tblCommandMap")
        End Try
        Dim lSaved As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        lSaved.Load(lParty.PartyID)
        Assert.Single(lSaved.PartyNames.Cast(Of cPartyName).Where(Function(n) n.LastOrBusinessName = "ROWE"))
    End Sub

    <Fact>
    Public Sub APrimaryPartyMergedInTheProgressWindowPointsToThePartyKept()
        Dim lParties = {"KEPT", "MERGED"}.Select(Function(n)
                                                     Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "OFF", .Active = True}
                                                     lParty.PartyNames.Add().LastOrBusinessName = n
                                                     lParty.Save()
                                                     Return lParty
                                                 End Function).ToList
        ' frmProgress runs cParty.MergePrimaryParty. StartPrimaryPartyMerge takes the merged
        ' party's ID first and the kept party's ID second, and must show no message.
        Using lForm As New frmProgress(AddressOf cParty.MergePrimaryParty)
            Assert.Empty(CourtFixture.MessagesOf(Sub() lForm.StartPrimaryPartyMerge(lParties(1).PartyID, lParties(0).PartyID)))
        End Using
        Dim lMerged As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        lMerged.Load(lParties(1).PartyID)
        Assert.Equal(lParties(0).PartyID, lMerged.MergedToPartyID)
    End Sub

    <Fact>
    Public Sub AChargeTypedOnTheSimpleNewCaseScreenTakesItsStatute()
        ' First throws if no court type has the code CT.
        Using lForm As New frmNewCaseSimple(False, CourtGlobal.Globals.CourtTypes.First(Function(t) t.CourtTypeCode = "CT").CourtTypeID)
            Assert.Empty(CourtFixture.MessagesOf(Sub()
                                                     lForm.Show()
                                                     Application.DoEvents()
                                                 End Sub))
            Dim lDefendant As cCaseParty = lForm.CaseFile.CaseParties.CreateNew("DEF")
            ' The case is given a defendant before a charge is typed.
            lDefendant.Party = CourtGlobal.Globals.OpenGlobalParty(2)
            ' Row 1, column 1 is the first charge cell. The text THEFT typed into the editor's
            ' TextBox must resolve, once editing finishes, to the statute whose user-defined code
            ' is THEFT.
            lForm.fgCaseCharges.StartEditing(1, 1)
            CType(lForm.fgCaseCharges.Editor, FENRIZA.Court.CourtControls.ucIndTranslatedTextBox).TextBox.Text = "THEFT"
            lForm.fgCaseCharges.FinishEditing()
            Assert.Equal("THEFT", CType(lForm.fgCaseCharges.Rows(1).UserData, cCaseCharge).InitialStatute.UserDefinedCode)
        End Using
    End Sub

    <Fact>
    Public Sub ChargeOfTheNewCaseScreenIsNumberedAndItsClaimAmountReadWithTheDollarSign()
        Using lForm As New frmNewCase(False)
            lForm.Show()
            Application.DoEvents()
            lForm.CaseFile.AgencyID = CourtGlobal.Globals.PartyAgencies.First.PartyID
            ' The cell is set to a statute's ID in code, so AfterEdit is called by hand and must
            ' number the new charge as count 1.
            lForm.fgCaseCharges(1, 1) = CourtGlobal.Globals.Statutes.First.StatuteID
            Dim lFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            GetType(frmNewCase).GetMethod("fgCaseCharges_AfterEdit", lFlags).Invoke(lForm, {lForm.fgCaseCharges, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1)})
            Assert.Equal(1, CType(lForm.fgCaseCharges.Rows(1).UserData, cCaseCharge).ChargeCount)

            ' The claim box is not public. "$12.50" with the dollar sign must pass Validating with
            ' no message and be stored by Validated as 12.5.
            CType(GetType(frmNewCase).GetProperty("txtClaimAmount", lFlags).GetValue(lForm), Control).Text = "$12.50"
            Assert.Empty(CourtFixture.MessagesOf(Sub() GetType(frmNewCase).GetMethod("txtClaimAmount_Validating", lFlags).Invoke(lForm, {Nothing, New System.ComponentModel.CancelEventArgs})))
            GetType(frmNewCase).GetMethod("txtClaimAmount_Validated", lFlags).Invoke(lForm, {Nothing, EventArgs.Empty})
            Assert.Equal(12.5D, lForm.CaseFile.ClaimAmount)
        End Using
    End Sub

    ''' <summary>A party whose type the user may only read, its tabs loaded once the editor is shown (as a merge reloads them), offers no Add or Remove on its images.</summary>
    <Fact>
    Public Sub ThePartyImagesOfATypeTheUserMayNotUpdateOfferNoAddOrRemove()
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "IMAGEREADER"
        lParty.Save()
        ' The user's right on DEF parties is lowered to ReadOnly, and the saved permission is put
        ' back in Finally.
        Dim lRight As FENRIZALib.FENRIZARight = CourtGlobal.CurrentUser.Rights("AccessPartyType_DEF")
        Dim lKept As FENRIZALib.FENRIZARight.PermissionEnum = lRight.RightPermission
        lRight.RightPermission = FENRIZALib.FENRIZARight.PermissionEnum.ReadOnly
        Try
            Using lForm As New frmEditParty(lParty, False, CourtGlobal.Globals)
                ' The form is shown before its party information is loaded, the order the summary
                ' gives for a merge reload.
                lForm.Show()
                lForm.LoadPartyInformation()
                Assert.False(lForm.Controls.Find("pnlPartyImages", True).Single.Controls.OfType(Of ucPartyImages).Single.ShowAddRemoveTools)
            End Using
        Finally
            lRight.RightPermission = lKept
        End Try
    End Sub

End Class
