' The new case screens that frmMain's Case menu opens (New Case, New Pending Case), the party search
' and editor that they open, and the case number rules: on the SQL Server stand-in with the seed of
' 022_FENRIZACourtBusiness/src/Schema (court type CT, numbered {YYYY}-{CT}-{SEQ6}{ID}).
Imports System.Windows.Forms
Imports FENRIZA.Court.Windows
Imports FENRIZA.Court.Business
Imports Xunit

''' <summary>
''' Exercises the new case screens (frmNewCase and frmNewCaseSimple), the party search and editor,
''' and the case number rules. Each test shows a real form and calls its private grid handlers and
''' FinishCase through reflection, as the grid events or buttons would. Modal dialogs that a form
''' opens are answered by Windows Forms timers. Their Tick runs on the UI thread while the dialog's
''' modal loop pumps, finds the dialog in Application.OpenForms and fills or closes it. Message
''' boxes are captured as text lists by CourtFixture.MessagesOf, and results are checked on the
''' in-memory CaseFile or read back from tblCase and related tables. Every class shares the "Court"
''' collection, and the Finally blocks restore what a test changed: required flags, event dates and
''' opened MDI windows.
''' </summary>
<Collection("Court")>
Public Class NewCaseTests

    ''' <summary>Calls the form's own (private) handler or method by name.</summary>
    Private Shared Function Run(ByVal pForm As Object, ByVal pName As String, ParamArray pArgs As Object()) As Object
        ' Looks up a non-public instance method by name alone. A misspelled name yields Nothing
        ' and then a NullReferenceException. The method's return value comes back boxed, hence the
        ' CBool around FinishCase.
        Return pForm.GetType.GetMethod(pName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pForm, pArgs)
    End Function

    ''' <summary>A new case screen as frmMain's AddNewCase opens it, shown.</summary>
    Private Shared Function OpenNewCase(ByVal pPending As Boolean) As frmNewCase
        Dim lForm As New frmNewCase(pPending)
        lForm.Show()
        ' DoEvents lets the Load and Shown handlers and any queued layout run before the test
        ' touches the grids.
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>Runs pAction, answering the party search it opens with a new party of that name, saved in the party editor.</summary>
    Friend Shared Function WithNewParty(ByVal pName As String, ByVal pAction As Action) As List(Of String)
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing while the party
        ' search's modal loop runs inside pAction. 100 ms is only the polling interval.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    ' The Tag marks a form as answered, so later ticks skip it,
                                    ' and forms that carry their own Tag are never answered.
                                    ' ToList copies OpenForms first, because forms open and close
                                    ' while the ticks run.
                                    For Each lForm As Form In Application.OpenForms.Cast(Of Form).ToList.Where(Function(f) f.Visible AndAlso f.Tag Is Nothing)
                                        If TypeOf lForm Is frmSearchParty Then
                                            lForm.Tag = "answered"
                                            CType(lForm, frmSearchParty).txtLastOrBusinessName.Text = pName
                                            ' BeginInvoke posts the click to run after this tick
                                            ' returns. A click made inline would open the modal
                                            ' party editor inside the Tick handler.
                                            lForm.BeginInvoke(New Action(AddressOf CType(lForm, frmSearchParty).btnNewParty.PerformClick))
                                        ElseIf TypeOf lForm Is frmEditParty Then
                                            lForm.Tag = "answered"
                                            ' Accepts the party editor as it opened, again posted
                                            ' so the tick returns at once.
                                            lForm.BeginInvoke(New Action(AddressOf CType(lForm, frmEditParty).btnOK.PerformClick))
                                        End If
                                    Next
                                End Sub
        lTimer.Start()
        Try
            Return CourtFixture.MessagesOf(pAction)
        Finally
            ' Disposing stops the timer even when pAction throws, so it cannot answer dialogs
            ' opened by a later test.
            lTimer.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Reads a saved case back by its number. If no row matches, ExecuteScalar's Nothing becomes 0
    ''' through CInt, and Load is given ID 0.
    ''' </summary>
    Private Shared Function CaseOf(ByVal pCaseNumber As String) As cCase
        Dim lCmd = CourtGlobal.Database.GetCommand("SELECT CaseID FROM tblCase WHERE CaseNumber = @CaseNumber")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseNumber", pCaseNumber))
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lCase.Load(CInt(CourtGlobal.Database.ExecuteScalar(lCmd)))
        Return lCase
    End Function

    <Fact>
    Public Sub NewCaseSavedWithItsDefendantChargeAndNumber()
        Using lForm As frmNewCase = OpenNewCase(False)
            ' The first seeded agency is set before any charge, since charges are refused without
            ' one (ChargesRefusedWithoutAnAgency).
            lForm.CaseFile.AgencyID = CourtGlobal.Globals.PartyAgencies.First.PartyID
            ' Setting the party type cell in code does not raise AfterEdit, so the handler is
            ' invoked by hand with the same row and column.
            lForm.fgParties(1, 1) = "DEF"
            Assert.Empty(WithNewParty("Doe", Sub() Run(lForm, "fgParties_AfterEdit", lForm.fgParties, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1))))
            ' The address is saved on the defendant's party before FinishCase. The last assertion
            ' expects it as the defendant's address on the case.
            With CType(lForm.CaseFile.FirstDefendant.Party.PartyAddresses.CreateNew(), cPartyAddress)
                .Address1 = "1 Main St" : .Active = True
                .Save()
            End With
            lForm.fgCaseCharges(1, 1) = CourtGlobal.Globals.Statutes.First(Function(s) s.UserDefinedCode = "THEFT").StatuteID
            Run(lForm, "fgCaseCharges_AfterEdit", lForm.fgCaseCharges, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1))
            Assert.True(CBool(Run(lForm, "FinishCase")))

            Dim lNumber As String = lForm.CaseFile.CaseNumber
            ' From {YYYY}-{CT}-{SEQ6}{ID} with no defendant identifier set, {ID} adds nothing,
            ' giving a number such as 2024-CT-000001; hence the anchored six digits.
            Assert.Matches("^\d{4}-CT-\d{6}$", lNumber)
            Dim lCase As cCase = CaseOf(lNumber)
            ' The name typed as Doe is stored uppercased.
            Assert.Equal("DOE", lCase.FirstDefendant.Party.PartyNames.Items(0).LastOrBusinessName)
            Assert.Equal(lCase.FirstDefendant.PartyID, lCase.FirstDefendantID)
            Assert.Equal("THEFT", Assert.Single(lCase.CaseCharges).InitialStatute.UserDefinedCode)
            ' The address made for the new party is its address on the case, which Print License reads.
            Assert.Equal("1 Main St", lCase.FirstDefendant.CasePartyAddress.Address1)
        End Using
    End Sub

    <Fact>
    Public Sub SimpleNewCaseTakesAChargeTypedBeforeItsDefendant()
        Using lForm As New frmNewCaseSimple(False, 0)
            lForm.Show()
            Application.DoEvents()
            ' The simple screen opens without a court type. No defendant row is filled, so the
            ' charge alone must reach CaseCharges.
            lForm.CaseFile.CourtTypeID = CourtGlobal.Globals.CourtTypes.First(Function(t) t.CourtTypeCode = "CT").CourtTypeID
            lForm.fgCaseCharges(1, 1) = CourtGlobal.Globals.Statutes.First(Function(s) s.UserDefinedCode = "DUI").StatuteID
            Run(lForm, "fgCaseCharges_AfterEdit", lForm.fgCaseCharges, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1))
            Assert.Equal("DUI", Assert.Single(lForm.CaseFile.CaseCharges).InitialStatute.UserDefinedCode)
        End Using
    End Sub

    <Fact>
    Public Sub SimpleNewCaseRefusedWithoutACourtTypeStaysOpen()
        Using lForm As New frmNewCaseSimple(False, 0)
            lForm.Show()
            Application.DoEvents()
            ' A refused Create shows exactly one message and must leave the form undisposed, so
            ' the user can still finish the case.
            Assert.Equal({"Create Case Canceled: You must select a court type before creating a case."}, CourtFixture.MessagesOf(AddressOf lForm.btnFinishAdd.PerformClick))
            Assert.False(lForm.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub PendingCaseSavedAsPending()
        Using lForm As frmNewCase = OpenNewCase(True)
            Assert.True(CBool(Run(lForm, "FinishCase")))
            ' Reading the status back from tblCase checks what was stored, not only the in-memory
            ' case.
            Assert.Equal("PEND", CaseOf(lForm.CaseFile.CaseNumber).CaseStatus)
        End Using
    End Sub

    <Fact>
    Public Sub ChargesRefusedWithoutAnAgency()
        Using lForm As frmNewCase = OpenNewCase(False)
            ' Passing True searches all descendants, wherever the tab control is nested.
            Dim lTabs As Infragistics.Win.UltraWinTabControl.UltraTabControl = lForm.Controls.Find("utcNewCase", True).Cast(Of Infragistics.Win.UltraWinTabControl.UltraTabControl).First
            ' Selecting the charges tab with no agency must give exactly this message, and another
            ' tab must stay selected.
            Assert.Equal({"Need Agency First!: You must select an agency before entering charges."}, CourtFixture.MessagesOf(Sub() lTabs.Tabs("charges").Selected = True))
            Assert.NotEqual("charges", lTabs.SelectedTab.Key.ToLower)
        End Using
    End Sub

    <Fact>
    Public Sub PartyNameAndAddressEditedAndSaved()
        ' The party is saved first, so the editor works on an existing record and its OK saves the
        ' edits over it.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "ROE"
        lParty.Save()
        Using lForm As New frmEditParty(lParty, False, CourtGlobal.Globals)
            lForm.LoadPartyInformation()
            lForm.Show()
            lForm.Party.PartyNames.Items(0).LastOrBusinessName = "ROWE"
            Dim lAddress As cPartyAddress = lForm.Party.PartyAddresses.Add()
            lAddress.Address1 = "1 MAIN ST"
            lAddress.City = "SPRINGFIELD"
            ' An empty list means OK saved the party without any validation message.
            Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnOK.PerformClick))
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
        End Using
        Dim lSaved As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        lSaved.Load(lParty.PartyID)
        Assert.Equal("ROWE", lSaved.PartyNames.Items(0).LastOrBusinessName)
        ' Single proves the new address was added once and nothing else was stored.
        Assert.Equal("1 MAIN ST", Assert.Single(lSaved.PartyAddresses).Address1)
    End Sub

    <Fact>
    Public Sub CaseNumbersFormedFromYearSequenceAndIdentifierAndCheckedForDuplicates()
        ' Worked example: year 2024, court code CT, sequence 42 padded to six digits as 000042,
        ' then identifier B, gives 2024-CT-000042B.
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CourtTypeID = CourtGlobal.Globals.CourtTypes.First(Function(t) t.CourtTypeCode = "CT").CourtTypeID, .CaseOpenYear = 2024, .CaseSequenceNumber = 42, .DefendantIdentifier = "B"}
        Assert.Equal("2024-CT-000042B", lCase.CourtType.AssignCaseNumber(lCase, False))
        ' Creating the case stores the number in tblCase for the counts below.
        lCase.CreateNewCase()
        ' The case number editor (frmEditCaseNumber) refuses a number that another case has.
        Dim lTaken As Integer = cCase.CaseNumberCount("2024-CT-000042B", 0)
        ' Passing ID 0 counts every case that has the number, this one included.
        Assert.NotEqual(0, lTaken)
        ' Passing the case's own ID leaves that case out, so the count is exactly one fewer. That
        ' is how an editor can allow a case to keep its own number.
        Assert.Equal(lTaken - 1, cCase.CaseNumberCount("2024-CT-000042B", lCase.CaseID))
    End Sub

    ''' <summary>A copy count with decimals is refused, as the simple new case screen refuses it, and no charge is copied.</summary>
    <Fact>
    Public Sub DuplicateChargesRefusesACountWithDecimals()
        Using lForm As frmNewCase = OpenNewCase(False)
            lForm.CaseFile.AgencyID = CourtGlobal.Globals.PartyAgencies.First.PartyID
            lForm.fgCaseCharges(1, 1) = CourtGlobal.Globals.Statutes.First(Function(s) s.UserDefinedCode = "THEFT").StatuteID
            Run(lForm, "fgCaseCharges_AfterEdit", lForm.fgCaseCharges, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1))
            lForm.fgCaseCharges.Select(1, 1)
            ' The copy count prompt is found by a title beginning "Duplicate " and given 2.5. The
            ' timer is stopped inside the tick, so the prompt is answered once.
            Dim lTimer As New Timer With {.Interval = 100}
            AddHandler lTimer.Tick, Sub()
                                        For Each lBox As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.Text.StartsWith("Duplicate ")).ToList
                                            lTimer.Stop()
                                            lBox.Controls.OfType(Of TextBox).Single.Text = "2.5"
                                            ' Setting DialogResult on a modal form closes it and
                                            ' returns OK, with the decimal text, to
                                            ' DuplicateCharges.
                                            lBox.DialogResult = DialogResult.OK
                                        Next
                                    End Sub
            lTimer.Start()
            Try
                Assert.Equal({"Invalid Value: Value Must Be Numeric"}, CourtFixture.MessagesOf(AddressOf lForm.DuplicateCharges))
            Finally
                lTimer.Dispose()
            End Try
            ' Still exactly one charge: the refused count copied none.
            Assert.Single(lForm.CaseFile.CaseCharges)
        End Using
    End Sub

End Class

<Collection("Court")>
Public Class NewCaseChargesAndPartiesTests

    <Fact>
    Public Sub ANewCaseIsOpen()
        Using lForm As New frmNewCase(False)
            lForm.Show()
            Application.DoEvents()
            ' FinishCase runs with no party, charge or agency. A plain new case must still be
            ' saved and read back as OPEN.
            Assert.True(CBool(lForm.GetType.GetMethod("FinishCase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, Nothing)))
            Dim lCmd = CourtGlobal.Database.GetCommand("SELECT CaseStatus FROM tblCase WHERE CaseNumber = @CaseNumber")
            lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseNumber", lForm.CaseFile.CaseNumber))
            Assert.Equal("OPEN", CStr(CourtGlobal.Database.ExecuteScalar(lCmd)))
        End Using
    End Sub

    <Fact>
    Public Sub LeavingTheChargesWarnsOnlyOfFieldsThatTheFieldDefaultsRequire()
        Using lForm As New frmNewCase(False)
            lForm.Show()
            Application.DoEvents()
            lForm.CaseFile.AgencyID = CourtGlobal.Globals.PartyAgencies.First.PartyID
            Dim lTabs As Infragistics.Win.UltraWinTabControl.UltraTabControl = lForm.Controls.Find("utcNewCase", True).Cast(Of Infragistics.Win.UltraWinTabControl.UltraTabControl).First
            lTabs.Tabs("charges").Selected = True
            ' The case has no case type, branch, judge or jurisdiction, which its field defaults look up but don't require.
            Assert.Empty(CourtFixture.MessagesOf(Sub() lTabs.Tabs("fees").Selected = True, DialogResult.No))
            ' No blocking warning was shown, so leaving the charges lets the fees tab become
            ' selected.
            Assert.Equal("fees", lTabs.SelectedTab.Key.ToLower)
        End Using
    End Sub

    <Fact>
    Public Sub LeavingTheFirstTabWithARequiredPartyTypeMissingCreatesNoCase()
        ' Counting the table before and after shows that the refused step saved no case.
        Dim lCount As Integer = CInt(CourtTestData.Exec("SELECT COUNT(*) FROM tblCase"))
        Using lForm As New frmNewCase(False)
            lForm.Show()
            Application.DoEvents()
            lForm.CaseFile.AgencyID = CourtGlobal.Globals.PartyAgencies.First.PartyID
            Dim lType As cCasePartyType = lForm.CaseFile.CourtType.CasePartyTypes.First(Function(t) t.Active AndAlso t.CasePartyType = "DEF")
            ' The seeded defendant party type is made required for this test only. The Finally
            ' sets it back even when an assertion fails.
            lType.Required = True
            Try
                Dim lTabs As Infragistics.Win.UltraWinTabControl.UltraTabControl = lForm.Controls.Find("utcNewCase", True).Cast(Of Infragistics.Win.UltraWinTabControl.UltraTabControl).First
                ' The message is followed by the party search, which the user closes.
                Assert.StartsWith("Missing Required Parties: ", Assert.Single(ScanningTests.WithDialog(Of frmSearchParty)(Sub() lTabs.Tabs("charges").Selected = True, Sub(d) d.BeginInvoke(New Action(AddressOf d.Close)))))
                Assert.Equal(lCount, CInt(CourtTestData.Exec("SELECT COUNT(*) FROM tblCase")))
            Finally
                lType.Required = False
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub APlaintiffEnteredOnTheNewCaseIsItsFirstPlaintiff()
        Using lForm As New frmNewCase(False)
            lForm.Show()
            Application.DoEvents()
            lForm.fgParties(1, 1) = "PLTF"
            ' A PLTF row goes through the same search-and-editor answering as a defendant row.
            NewCaseTests.WithNewParty("Roe", Sub() lForm.GetType.GetMethod("fgParties_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm.fgParties, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1)}))
            Assert.True(CBool(lForm.GetType.GetMethod("FinishCase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, Nothing)))
            Assert.Equal("ROE", lForm.CaseFile.FirstPlaintiff.Party.PartyNames.Items(0).LastOrBusinessName)
            ' The stored first plaintiff ID must agree with the party on the first plaintiff
            ' record.
            Assert.Equal(lForm.CaseFile.FirstPlaintiff.PartyID, lForm.CaseFile.FirstPlaintiffID)
        End Using
    End Sub

    <Fact>
    Public Sub APhoneTypeTypedInThePartyEditorIsKept()
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "PHONER"
        lParty.PartyPhones.Add().PhoneNumber = "(555) 000-1111"
        lParty.Save()
        Using lForm As New frmEditParty(lParty, False, CourtGlobal.Globals)
            lForm.LoadPartyInformation()
            lForm.Show()
            ' The phone grid is the first control in the panel, and row 1 is the one seeded phone.
            Dim lPhones As C1.Win.C1FlexGrid.C1FlexGrid = CType(lForm.pnlPartyPhone.Controls(0), ucCasePartyPhoneGrid).fgCasePhones
            ' StartEditing and FinishEditing drive the grid's own editor, so the value goes
            ' through the same commit path as a typed value.
            Assert.True(lPhones.StartEditing(1, 1))
            lPhones.Editor.Text = "PRIMARY"
            Assert.True(lPhones.FinishEditing())
            Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnOK.PerformClick))
        End Using
        Dim lSaved As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        lSaved.Load(lParty.PartyID)
        ' Single shows the edit set the type on the existing phone instead of adding another.
        Assert.Equal("PRIMARY", Assert.Single(lSaved.PartyPhones).PhoneType)
    End Sub

    <Fact>
    Public Sub CaseSearchByAChargeBondCitationForeclosureOrPartyNumberFindsItsCase()
        ' Each search box is tried on a fresh search form, so a match can only come from that one
        ' field.
        Dim lCase As cCase = CaseSearchTests.NewCase()
        With lCase.CaseCharges.CreateNew()
            .InitialStatuteID = CourtGlobal.Globals.Statutes.First(Function(s) s.UserDefinedCode = "DUI").StatuteID
            .ArrestingCaseNumber = "AR-" & lCase.CaseID
        End With
        lCase.Save()
        For Each lBox As String In {"txtStatuteNumber", "txtArrestingCaseNumber"}
            ' The statute box is searched by statute number. The arresting box is searched by the
            ' AR- text made unique by the case ID.
            FindCase(lCase.CaseID, lBox, If(lBox = "txtStatuteNumber", "316.193", "AR-" & lCase.CaseID))
        Next
        lCase.CaseBonds.Add(New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals) With {.BondNumber = "BN-" & lCase.CaseID, .BondAmount = 100})
        lCase.Save()
        ' Citation, foreclosure and party rows are inserted directly, with values built from the
        ' case ID. The new party is linked to the case by MAX(PartyID), the row just inserted.
        ExportsTests.Scalar("INSERT INTO tblCitation (CaseID, VehicleTagNumber) VALUES (@CaseID, 'TG-' + CAST(@CaseID AS VARCHAR(9))); " &
            "INSERT INTO tblCaseForeclosure (CaseID, AttorneyFileNumber) VALUES (@CaseID, 'AF-' + CAST(@CaseID AS VARCHAR(9))); " &
            "INSERT INTO tblParty (DOCNumber, DriversLicenseNumber) VALUES ('DC-' + CAST(@CaseID AS VARCHAR(9)), 'DL-' + CAST(@CaseID AS VARCHAR(9))); " &
            "INSERT INTO tblCaseParty (CaseID, PartyID) SELECT @CaseID, MAX(PartyID) FROM tblParty", "CaseID", lCase.CaseID)
        For Each lBox As String In {"CitationVehicleTagNumber:TG", "BondNumber:BN", "AttorneyFileNumber:AF", "DOCNumber:DC", "DriversLicenseNumber:DL"}
            ' Each entry splits at the colon into a box name suffix and a prefix. For case 57,
            ' DOCNumber:DC types DC-57 into txtDOCNumber.
            FindCase(lCase.CaseID, "txt" & lBox.Split(":"c)(0), lBox.Split(":"c)(1) & "-" & lCase.CaseID)
        Next
    End Sub

    ''' <summary>
    ''' Opens a workspace-mode case search, types into one box and requires the case among the
    ''' results with no message shown.
    ''' </summary>
    Private Shared Sub FindCase(ByVal pCaseID As Integer, ByVal pBox As String, ByVal pText As String)
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            lSearch.Show()
            ' The DOC and driver's license boxes are on the party search tab, so that tab is
            ' selected before typing.
            If pBox = "txtDOCNumber" OrElse pBox = "txtDriversLicenseNumber" Then lSearch.utcSearchCase.Tabs("searchparty").Selected = True
            lSearch.Controls.Find(pBox, True)(0).Text = pText
            Assert.Empty(CourtFixture.MessagesOf(Sub()
                                                     lSearch.btnSearch.PerformClick()
                                                     ' The search disables its button while it runs.
                                                     ' Pumping messages until the button is enabled again
                                                     ' waits for the results grid to fill.
                                                     Do Until lSearch.btnSearch.Enabled
                                                         Application.DoEvents()
                                                     Loop
                                                 End Sub))
            ' Contains allows other matching cases in the results beside this one.
            Assert.Contains(pCaseID, lSearch.ug.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Select(Function(r) CInt(r.Cells("CaseID").Value)))
        End Using
    End Sub

End Class

<Collection("Court")>
Public Class NewCaseEventsAndRelationshipsTests

    ''' <summary>Types an event type in the events grid; the messages come back, and the event selection it may open is cancelled.</summary>
    Private Shared Function EditEvent(ByVal pForm As frmNewCase, ByVal pType As Object) As List(Of String)
        ' Each tick cancels any visible event selection form, so the AfterEdit handler never waits
        ' on it.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    For Each lForm As frmNextEvent2 In Application.OpenForms.OfType(Of frmNextEvent2).Where(Function(f) f.Visible).ToList
                                        lForm.DialogResult = DialogResult.Cancel
                                    Next
                                End Sub
        lTimer.Start()
        Try
            ' The cell is set before the handler is invoked, because setting it in code raises no
            ' AfterEdit of its own.
            pForm.fgCaseEvents(1, 1) = pType
            Return CourtFixture.MessagesOf(Sub() pForm.GetType.GetMethod("fgCaseEvents_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pForm, {pForm.fgCaseEvents, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1)}))
        Finally
            lTimer.Dispose()
        End Try
    End Function

    <Fact>
    Public Sub AnEventTypeOnAnEmptyCalendarSaysSoAndSearchesAllJudges()
        ' The calendar is emptied for the test: every event is moved back out of the search's two months.
        ExportsTests.Scalar("UPDATE tblEvent SET StartDateTime = DATEADD(year, -20, StartDateTime) WHERE @Years = 20", "@Years", 20)
        Try
            Using lForm As New frmNewCase(False)
                lForm.Show()
                Application.DoEvents()
                ' JudgeID 0 leaves the case without a judge, which is why the expected message
                ' names an empty judge.
                lForm.CaseFile.JudgeID = 0
                Dim lHearing As cEventType = CourtGlobal.Globals.EventTypes.Cast(Of cEventType).First(Function(t) t.EventTypeCode = "HRG")
                Assert.Contains("No Events Scheduled: There are no events scheduled for event type ""HRG"" AND Judge """" All Judges will be searched now.",
                                EditEvent(lForm, lHearing.EventTypeID))
            End Using
        Finally
            ' Moves every event forward again, even when the test fails.
            ExportsTests.Scalar("UPDATE tblEvent SET StartDateTime = DATEADD(year, 20, StartDateTime) WHERE @Years = 20", "@Years", 20)
        End Try
    End Sub

    <Fact>
    Public Sub FinishDropsTheEventRowOfARefusedEventType()
        Using lForm As New frmNewCase(False)
            lForm.Show()
            Application.DoEvents()
            ' The grid makes a case event for the row it is typed on; a type that is not found leaves it without an event.
            EditEvent(lForm, "ZZZ")
            Assert.Equal(0, Assert.Single(lForm.CaseFile.CaseEvents).EventID)
            Assert.True(CBool(lForm.GetType.GetMethod("FinishCase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, Nothing)))
            ' FinishCase must leave out that eventless row, so no tblCaseEvent row is saved for
            ' the case.
            Assert.Equal(0, CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblCaseEvent WHERE CaseID = @CaseID", "@CaseID", lForm.CaseFile.CaseID)))
        End Using
    End Sub

    <Fact>
    Public Sub APartyRelationshipTakesATypeFromItsList()
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "KIN"
        ' A relationship to the first seeded agency gives the grid one row to edit.
        lParty.PartyRelationships.CreateNew().RelatedPartyID = CourtGlobal.Globals.PartyAgencies.First.PartyID
        lParty.Save()
        Using lForm As New frmEditParty(lParty, False, CourtGlobal.Globals)
            lForm.LoadPartyInformation()
            lForm.Show()
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = CType(lForm.pnlPartyRelationship.Controls(0), ucPartyRelationshipGrid).fgPartyRelationships
            ' The type column's DataMap holds the allowed types, and PARENT must be among them
            ' before it is typed.
            Assert.Contains("PARENT", CType(lGrid.Cols("RelationshipType").DataMap, Collections.IDictionary).Keys.Cast(Of String))
            Assert.True(lGrid.StartEditing(1, 3))
            lGrid.Editor.Text = "PARENT"
            Assert.True(lGrid.FinishEditing())
            Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnOK.PerformClick))
        End Using
        ' Read straight from the table, to prove the typed type was saved.
        Assert.Equal("PARENT", CStr(ExportsTests.Scalar("SELECT RelationshipType FROM tblPartyRelationship WHERE PartyID = @ID", "@ID", lParty.PartyID)))
    End Sub

End Class

<Collection("Court")>
Public Class NewCaseFinishAddTests

    ''' <summary>
    ''' Finish/Add with "Open in tabs" on a later page opens the case in its tab over the new case screen,
    ''' which starts the next case on its Case Information page: that page is drawn once the New Case
    ''' tab is brought back.
    ''' </summary>
    <Fact>
    Public Sub TheNextCasesInformationPageIsDrawnWhenItsTabIsBroughtBack()
        Dim lMain As frmMain = CaseSearchTests.MainForm()
        lMain.AddNewCase()
        Application.DoEvents()
        ' Last picks the new case screen that AddNewCase just opened.
        Dim lForm As frmNewCase = lMain.MdiChildren.OfType(Of frmNewCase).Last
        Dim lTabs As Infragistics.Win.UltraWinTabControl.UltraTabControl = lForm.Controls.Find("utcNewCase", True).Cast(Of Infragistics.Win.UltraWinTabControl.UltraTabControl).First
        ' The case windows open before the test are noted, so the Finally closes only those this
        ' test opens.
        Dim lCases As Form() = lMain.MdiChildren.OfType(Of frmCaseInformation).ToArray
        Try
            lForm.CaseFile.AgencyID = CourtGlobal.Globals.PartyAgencies.First.PartyID
            ' Moving to the events tab puts the screen on a later page before Finish/Add.
            Assert.Empty(CourtFixture.MessagesOf(Sub() lTabs.Tabs("events").Selected = True))
            Application.DoEvents()
            ' The test relies on Open in tabs already being checked.
            Assert.True(lForm.chkOpenInTabs.Checked)
            Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnFinishAdd.PerformClick))
            Application.DoEvents()
            ' The saved case's window becomes the active MDI child over the new case screen.
            Assert.IsType(Of frmCaseInformation)(lMain.ActiveMdiChild)

            ' What the screen shows of the court type group: its caption and labels are drawn in dark text.
            lMain.Activate()
            lForm.Activate()
            ' Two seconds of pumping with short sleeps give the returned New Case tab time to
            ' repaint before the screen is captured.
            Dim lUntil As Date = Date.Now.AddSeconds(2)
            Do Until Date.Now > lUntil
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal("caseinfo", lTabs.SelectedTab.Key)
            Dim lStep As Control = lForm.Controls.Find("ugbStep1", True).First
            Using lShot As New Drawing.Bitmap(lStep.Width, lStep.Height)
                Using lGraphics As Drawing.Graphics = Drawing.Graphics.FromImage(lShot)
                    ' CopyFromScreen reads what is actually on screen, so a page that was never
                    ' painted gives a light, blank image.
                    lGraphics.CopyFromScreen(lStep.PointToScreen(Drawing.Point.Empty), Drawing.Point.Empty, lStep.Size)
                End Using
                ' Any pixel with brightness under 0.3 counts as dark text. A step group with no
                ' such pixel fails as blank.
                Assert.True(Enumerable.Range(0, lShot.Width * lShot.Height).Any(Function(i) lShot.GetPixel(i Mod lShot.Width, i \ lShot.Width).GetBrightness < 0.3), "The Case Information page is blank.")
            End Using
        Finally
            ' Closes the new case screen and only the case windows opened here, each under
            ' MessagesOf so any message shown while closing is captured.
            For Each lOpened As Form In lMain.MdiChildren.Where(Function(f) f Is lForm OrElse (TypeOf f Is frmCaseInformation AndAlso Not lCases.Contains(f))).ToList
                CourtFixture.MessagesOf(AddressOf lOpened.Close)
            Next
        End Try
    End Sub

End Class

''' <summary>The simple new case screen that the setting NewCaseStyle 1 opens.</summary>
<Collection("Court")>
Public Class NewCaseSimpleTests

    ''' <summary>Create saves the case with its defendant; the case questions, drawn again as the defendant is set, show no error.</summary>
    <Fact>
    Public Sub ASimpleNewCaseIsCreatedWithItsDefendant()
        Dim lMain As frmMain = CaseSearchTests.MainForm()
        ' The open windows are recorded, so the Finally closes only those that Create opened.
        Dim lCases As Form() = lMain.MdiChildren
        Try
            Using lForm As New frmNewCaseSimple(False, 0)
                lForm.Show()
                Application.DoEvents()
                lForm.CaseFile.CourtTypeID = CourtGlobal.Globals.CourtTypes.First(Function(t) t.CourtTypeCode = "CT").CourtTypeID
                ' DoCourtType applies the court type to the screen after CaseFile.CourtTypeID is
                ' set directly.
                lForm.DoCourtType()
                lForm.fgParties(1, 1) = "DEF"
                Assert.Empty(NewCaseTests.WithNewParty("Simpledefendant", Sub() GetType(frmNewCaseSimple).GetMethod("fgParties_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm.fgParties, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1)})))
                Dim lCase As cCase = lForm.CaseFile
                Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnFinishAdd.PerformClick))
                ' The saved case's FirstDefendantID leads to the party name, stored uppercased.
                Assert.Equal("SIMPLEDEFENDANT", CStr(CourtTestData.Exec("SELECT n.LastOrBusinessName FROM tblCase c JOIN tblPartyName n ON n.PartyID = c.FirstDefendantID WHERE c.CaseID = @p0", lCase.CaseID)))
            End Using
        Finally
            For Each lOpened As Form In lMain.MdiChildren.Except(lCases).ToList
                CourtFixture.MessagesOf(AddressOf lOpened.Close)
            Next
        End Try
    End Sub

    ''' <summary>Create on a co-defendant case, which takes its base case's sequence number, creates the case.</summary>
    <Fact>
    Public Sub ACodefendantCaseIsCreated()
        Dim lBase As cCase = CaseSearchTests.NewCase()
        Dim lMain As frmMain = CaseSearchTests.MainForm()
        Dim lCases As Form() = lMain.MdiChildren
        Try
            ' The base case's ID makes this a co-defendant case.
            Using lForm As New frmNewCaseSimple(False, 0) With {.CodefendentBaseCaseID = lBase.CaseID}
                lForm.Show()
                Application.DoEvents()
                lForm.fgParties(1, 1) = "DEF"
                Assert.Empty(NewCaseTests.WithNewParty("Codefendant", Sub() GetType(frmNewCaseSimple).GetMethod("fgParties_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm.fgParties, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1)})))
                ' The number is read before Create, because the saved case is looked up by it
                ' afterwards.
                Dim lNumber As String = lForm.CaseFile.CaseNumber
                Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnFinishAdd.PerformClick))
                Assert.Equal("CODEFENDANT", CStr(CourtTestData.Exec("SELECT n.LastOrBusinessName FROM tblCase c JOIN tblPartyName n ON n.PartyID = c.FirstDefendantID WHERE c.CaseNumber = @p0", lNumber)))
            End Using
        Finally
            For Each lOpened As Form In lMain.MdiChildren.Except(lCases).ToList
                CourtFixture.MessagesOf(AddressOf lOpened.Close)
            Next
        End Try
    End Sub

End Class

''' <summary>The charges grid names the arresting agency that a charge takes from the case.</summary>
<Collection("Court")>
Public Class NewCaseChargeAgencyTests

    ''' <summary>The Agency cell is drawn with the agency's code and name (its field default names a party group, not a lookup group).</summary>
    <Fact>
    Public Sub AChargeShowsTheCaseAgencyAsItsArrestingAgency()
        Dim lFlags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using lForm As New frmNewCase(False)
            lForm.Show()
            Application.DoEvents()
            Dim lAgency As cPartyAgency = CourtGlobal.Globals.PartyAgencies.First
            lForm.CaseFile.AgencyID = lAgency.PartyID
            lForm.fgCaseCharges.Row = 1
            lForm.fgCaseCharges(1, 1) = CourtGlobal.Globals.Statutes.First(Function(s) s.UserDefinedCode = "THEFT").StatuteID
            GetType(frmNewCase).GetMethod("fgCaseCharges_AfterEdit", lFlags).Invoke(lForm, {lForm.fgCaseCharges, New C1.Win.C1FlexGrid.RowColEventArgs(1, 1)})
            ' The event arguments are built through a non-public constructor: the grid, row 1,
            ' column 7 (the Agency cell), empty bounds and empty text. The handler's text can then
            ' be read back.
            Dim lDraw As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs = CType(Activator.CreateInstance(GetType(C1.Win.C1FlexGrid.OwnerDrawCellEventArgs), lFlags, Nothing, {lForm.fgCaseCharges, Nothing, 1, 7, Drawing.Rectangle.Empty, Nothing, "", Nothing}, Nothing), C1.Win.C1FlexGrid.OwnerDrawCellEventArgs)
            GetType(frmNewCase).GetMethod("fgCaseCharges_OwnerDrawCell", lFlags).Invoke(lForm, {lForm.fgCaseCharges, lDraw})
            ' The expected text is the agency's code, a spaced dash, then its display name.
            Assert.Equal(lAgency.PartyCode & " - " & lAgency.DisplayName, lDraw.Text)
        End Using
    End Sub

End Class

' The party search's own instruction, Enter on a highlighted row.
<Collection("Court")>
Public Class PartySearchEnterTests

    ''' <summary>Enter in the found parties' grid picks the highlighted party (StartEdit is Enter).</summary>
    <Fact>
    Public Sub EnterOnAFoundPartyPicksIt()
        Using lForm As New frmSearchParty(True, True)
            lForm.Show()
            Application.DoEvents()
            PartySearchAndNewCaseChargeTests.Search(lForm, "DOE")
            lForm.ug.Focus()
            Application.DoEvents()
            ' Form.OnKeyDown is protected, so it is invoked by reflection to deliver Enter as the
            ' form's own key handling receives it.
            GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {New KeyEventArgs(Keys.Return)})
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
            ' The picked party is the active row's PartyID, and it is the only one selected.
            Assert.Equal(CInt(lForm.ug.ActiveRow.Cells("PartyID").Value), lForm.SelectedParties.Single)
        End Using
    End Sub
End Class

' A charge typed straight into the simple new case screen's charge cell.
<Collection("Court")>
Public Class NewCaseSimpleChargeTypedTests

    ''' <summary>The key that starts the edit and the keys after it reach the charge box inside the cell's editor.</summary>
    <Fact>
    Public Sub AChargeTypedIntoTheChargeCellIsTheCasesCharge()
        Using lForm As New frmNewCaseSimple(False, 0)
            lForm.Show()
            Application.DoEvents()
            lForm.CaseFile.CourtTypeID = CourtGlobal.Globals.CourtTypes.First(Function(t) t.CourtTypeCode = "CT").CourtTypeID
            lForm.DoCourtType()
            lForm.fgCaseCharges.Select(1, 1)
            lForm.fgCaseCharges.Focus()
            ' D is sent as the key press that starts editing the charge cell.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm.fgCaseCharges, {New KeyPressEventArgs("D"c)})
            ' The keys after the first go to the control that has the focus.
            Dim lFocused As Control = lForm.ActiveControl
            ' Follows nested containers' active controls down to the innermost focused control,
            ' the charge box inside the cell editor.
            While TypeOf lFocused Is ContainerControl AndAlso CType(lFocused, ContainerControl).ActiveControl IsNot Nothing
                lFocused = CType(lFocused, ContainerControl).ActiveControl
            End While
            ' Setting SelectedText inserts UI at the caret after the D, so the box holds DUI.
            Assert.IsAssignableFrom(Of TextBoxBase)(lFocused).SelectedText = "UI"
            ' Finishing the edit commits DUI as the case's single charge.
            lForm.fgCaseCharges.FinishEditing()
            Assert.Equal("DUI", Assert.Single(lForm.CaseFile.CaseCharges).InitialStatute.UserDefinedCode)
        End Using
    End Sub

End Class

' The wizard keys, seeded unset ('0', Keys.None); Mono raises KeyDown with Keys.None for keys
' that it cannot map, such as the Windows key.
<Collection("Court")>
Public Class NewCaseUnsetFinishKeyTests

    ''' <summary>The key pressed on a button (a field would show its own field information, also bound to no key).</summary>
    Private Shared Function KeyNone(ByVal pForm As Form, ByVal pButton As Button) As List(Of String)
        ' Focus is put on a button, so the key does not reach a field.
        pButton.Focus()
        Application.DoEvents()
        ' Keys.None is the code for a key that cannot be mapped.
        Return CourtFixture.MessagesOf(Sub() GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pForm, {New KeyEventArgs(Keys.None)}))
    End Function

    ''' <summary>On the simple new case screen a key of no code does not create the case (Create would refuse it with no court type).</summary>
    <Fact>
    Public Sub AKeyOfNoCodeDoesNotCreateTheSimpleNewCase()
        ' The test only holds while the finish key is unset, as Keys.None.
        Assert.Equal(Keys.None, CourtGlobal.CourtKeys.WizardFinish)
        Using lForm As New frmNewCaseSimple(False, 0)
            lForm.Show()
            Application.DoEvents()
            ' No message and the form still open show that the key did not run Create.
            Assert.Empty(KeyNone(lForm, lForm.btnClear))
            Assert.False(lForm.IsDisposed)
        End Using
    End Sub

    ''' <summary>On New Case a key of no code does not finish the case, which would save it and close the screen.</summary>
    <Fact>
    Public Sub AKeyOfNoCodeDoesNotFinishTheNewCase()
        Dim lCount As Integer = CInt(CourtTestData.Exec("SELECT COUNT(*) FROM tblCase"))
        Using lForm As New frmNewCase(False)
            lForm.Show()
            Application.DoEvents()
            ' btnCancel is only focused here, never clicked.
            KeyNone(lForm, lForm.btnCancel)
            Assert.False(lForm.IsDisposed)
            ' An unchanged case count shows that nothing was saved.
            Assert.Equal(lCount, CInt(CourtTestData.Exec("SELECT COUNT(*) FROM tblCase")))
        End Using
    End Sub

End Class

<Collection("Court")>
Public Class FeesTabStatuteFeesTests

    ''' <summary>The fees ticked in Add Statute Fees show in the Fees grid at once, as those of Add Fee do.</summary>
    <Fact>
    Public Sub StatuteFeesAddedShowInTheFeesGrid()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew
        lCharge.InitialStatuteID = CourtGlobal.Globals.Statutes.First(Function(s) s.UserDefinedCode = "THEFT").StatuteID
        lCharge.Save()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = CaseTabsTests.Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
            ' Clicks Add Statute Fees and fills the dialog that opens before it returns.
            CaseTabsTests.OnDialog(Of frmAddStatuteFees)(Sub() lGrid.mnuAddFees.DropDownItems("AddStatuteFees").PerformClick(),
                                    Sub(f)
                                        ' The charge is set on the dialog before its rows are
                                        ' ticked.
                                        f.CurrentCharge = lCharge
                                        ' Row 0 is the header. Each data row's column 0 is ticked
                                        ' and its AfterEdit run, as a click would.
                                        For r As Integer = 1 To f.fg.Rows.Count - 1
                                            f.fg(r, 0) = True
                                            f.GetType.GetMethod("fg_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.fg, New C1.Win.C1FlexGrid.RowColEventArgs(r, 0)})
                                        Next
                                        f.btnOK.PerformClick()
                                    End Sub)
            Assert.Equal(2, lCase.CaseFees.Count)
            ' Grid rows are counted only where UserData holds a cCaseFee, and there must be as
            ' many as the case's fees.
            Assert.Equal(2, lGrid.fgFees.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Count(Function(r) TypeOf r.UserData Is cCaseFee))
        End Using
    End Sub

End Class
