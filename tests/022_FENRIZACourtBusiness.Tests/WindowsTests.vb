' Tests of what the main program (010) calls of the business library (022_FENRIZACourtBusiness/src/Windows)
' against the SQL Server stand-in, through the fixture of BusinessTests.vb.
Imports FENRIZA.Court.Business

Public Class WindowsTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    ''' <summary>
    ''' Saves a case under a Guid-based number so no other test's case shares it.
    ''' </summary>
    Private Function NewCase() As cCase
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CaseNumber = "W-" & Guid.NewGuid.ToString("N").Substring(0, 12), .CourtTypeID = 1}
        lCase.Save()
        Return lCase
    End Function

    <Fact>
    Public Sub ACaseRaisesItsChangeEventsOnlyForRealChanges()
        Dim lCase As cCase = NewCase()
        Dim lRaised As New List(Of String)
        AddHandler lCase.CaseStatusChanged, Sub(s, e) lRaised.Add("status")
        AddHandler lCase.SchoolElectionChanged, Sub(s, e) lRaised.Add("school")
        ' The repeated OPEN raises no second status event.
        lCase.CaseStatus = "OPEN"
        lCase.CaseStatus = "OPEN"
        lCase.SchoolElection = "DS"
        lCase.Save()
        Dim lLoaded As New cCase(_DL.DataBase, _DL.Globals)
        ' Loading a case raises no CaseStatusChanged, which is why "loaded" is absent from the
        ' list.
        AddHandler lLoaded.CaseStatusChanged, Sub(s, e) lRaised.Add("loaded")
        lLoaded.Load(lCase.CaseID)
        Assert.Equal({"status", "school"}, lRaised.ToArray)
        Assert.Equal("DS", lLoaded.SchoolElection)
        Dim lReopened As cCaseReopen = Nothing
        AddHandler lLoaded.CaseReopened, Sub(r, e) lReopened = r
        ' ReopenCase returns the new reopen's ID, and the CaseReopened event hands over that same
        ' reopen record.
        Dim lID As Integer = lLoaded.ReopenCase(Date.Today, "RO", Nothing, Nothing, "")
        Assert.Equal(lID, lReopened.CaseReopenID)
    End Sub

    <Fact>
    Public Sub ACaseFileIsWhereItsLastMoveTookIt()
        Dim lFileRoom As New cCaseFileLocation(_DL.DataBase) With {.LocationDescription = "FILE ROOM"}
        lFileRoom.Save()
        Dim lJudge As New cCaseFileLocation(_DL.DataBase) With {.LocationDescription = "JUDGE'S CHAMBERS"}
        lJudge.Save()
        ' The cached location list is cleared so that the two new locations are found.
        _DL.Globals.ClearGlobals("tblCaseFileLocation")
        Dim lCase As cCase = NewCase()
        Dim lShown As String = Nothing
        AddHandler lCase.CaseFileLocation_Changed2, Sub(l, e) lShown = l
        Assert.Null(lCase.CurrentCaseFileLocation)
        ' The case moves from no location (0) into the file room. Then volume "2" alone moves on
        ' to the judge, while the unnamed volume stays in the file room.
        lCase.Tracker_TransferCase(0, lFileRoom.ID, "filed")
        lCase.Tracker_TransferCase(lFileRoom.ID, lJudge.ID, "to the judge", "2")
        Assert.Equal("JUDGE'S CHAMBERS", lShown)
        Assert.Equal(lJudge.ID, lCase.CurrentCaseFileLocationByVolume("2").ID)
        Assert.Equal(lFileRoom.ID, lCase.CurrentCaseFileLocationByVolume("").ID)
        Assert.Equal("2", lCase.GetLowestVolumeNumberForCase)
    End Sub

    <Fact>
    Public Sub AnOfficersSpansOfAvailabilityDoNotOverlap()
        Dim lOfficer As New cParty(_DL.DataBase, _DL.Globals) With {.PartyCode = "OFF" & Guid.NewGuid.ToString("N").Substring(0, 8), .BadgeNumber = "1042"}
        lOfficer.Save()
        Dim lConnection As String = _DL.DataBase.GetConnectionStringFull
        Dim lDay As New Date(2031, 5, 6)
        ' 8 to 12 saves with a positive ID. 11 to 13 overlaps it and returns −1. 12 to 17 only
        ' meets it at 12 and saves.
        Assert.True(New FENRIZAPartyAvailability(lDay.AddHours(8), lDay.AddHours(12), 0, lOfficer.ID).Save(lConnection, 1) > 0)
        Assert.Equal(-1, New FENRIZAPartyAvailability(lDay.AddHours(11), lDay.AddHours(13), 0, lOfficer.ID).Save(lConnection, 1))
        Assert.True(New FENRIZAPartyAvailability(lDay.AddHours(12), lDay.AddHours(17), 0, lOfficer.ID).Save(lConnection, 1) > 0)
        Dim lChanged As Boolean = False
        AddHandler lOfficer.PartyAvailabilityChanged, Sub(s, e) lChanged = True
        Dim lNode As Windows.Forms.TreeNode = lOfficer.TreeNode
        ' ResetDateRangeNodes raises PartyAvailabilityChanged and builds one node for each of the
        ' two saved spans.
        lOfficer.ResetDateRangeNodes()
        Assert.True(lChanged)
        Assert.Equal(2, lNode.Nodes.Count)
        Assert.True(lOfficer.PartyAvailability.Contains(lDay.AddHours(9), lDay.AddHours(10)))
        ' 7 to 9 starts before any span, so it is not contained. This availability is loaded fresh
        ' through the connection.
        Assert.False(New cPartyAvailability(lOfficer.ID, lConnection).Contains(lDay.AddHours(7), lDay.AddHours(9)))
    End Sub

    <Fact>
    Public Sub AnAppealRecordNumbersItsPagesByVolumeAndIsKeptOnItsAppeal()
        Dim lAppeal As New cAppeal(_DL.DataBase, _DL.Globals) With {.AppealCaseNumber = "A-1"}
        lAppeal.Save()
        Dim lRecord As cRecord = lAppeal.TheRecord
        Dim lFirst As New cIndexEntry(cIndexEntry.enumRecordEntryType.DocumentEntry, False) With {.Text = "Complaint", .CaseDocketID = 7}
        For i As Integer = 1 To 3
            ' The complaint gets three documents, and page 2 is then hidden.
            lFirst.AddDocument(New cRecordDocument(Nothing, Date.Today, "C-1", 1, False, i))
        Next
        lFirst.Documents.GetByPageNumber(2).Hide = True
        Dim lSecond As New cIndexEntry(cIndexEntry.enumRecordEntryType.Document, False) With {.Text = "Transcript", .AppealRecordEntryID = 42}
        lSecond.AddDocument(New cRecordDocument(Nothing, Date.Today, "C-1", 2, False, 0))
        ' Volume entries placed before the complaint and before the transcript number the entries'
        ' volumes 1, 1, 2, 2.
        lRecord.AddVolumeEntry(0)
        lRecord.AddIndexEntry(lFirst, False, False)
        lRecord.AddIndexEntry(lSecond, False, False)
        lRecord.AddVolumeEntry(2)
        ' With page 2 hidden, the complaint runs over pages 1-2 and the transcript takes page 3.
        ' The hidden page's record page number is −1.
        Assert.Equal({"", "1-2", "", "3"}, lRecord.IndexEntries.Select(Function(e) e.PageText).ToArray)
        Assert.Equal({1, 1, 2, 2}, lRecord.IndexEntries.Select(Function(e) e.VolNumber).ToArray)
        Assert.Equal(-1, lFirst.Documents.GetByPageNumber(2).RecordPageNumber)
        lAppeal.SaveRecord()

        Dim lLoaded As New cAppeal(_DL.DataBase, _DL.Globals)
        lLoaded.Load(lAppeal.ID)
        Dim lDeleted As Integer = 0
        AddHandler lLoaded.TheRecord.DeleteAppealRecordEntry, Sub(id) lDeleted = id
        ' The reloaded record names its volume entries in Roman numerals.
        Assert.Equal({"VOLUME I", "Complaint", "VOLUME II", "Transcript"}, lLoaded.TheRecord.IndexEntries.Select(Function(e) e.Text).ToArray)
        ' DeleteItem counts from 0, so 3 removes the transcript and passes its
        ' AppealRecordEntryID, 42.
        lLoaded.TheRecord.DeleteItem(3)
        Assert.Equal(42, lDeleted)
        Assert.Equal(3, lLoaded.TheRecord.IndexEntries.Count)
    End Sub

    <Fact>
    Public Sub ATemplateVersionKeepsItsDocumentAndPromptChoices()
        Dim lVersion As New cDocumentTemplateVersion(_DL.DataBase, _DL.Globals) With {.CaseNumber = "C-9"}
        ' The prompt choices are saved before the document content. On load, FileContent comes
        ' back as Base64 of the saved bytes.
        lVersion.SavePromptSelections(New DocumentTemplatePromptSelections From {New DocumentTemplatePromptSelection With {.DocumentTemplatePromptID = 3, .Selections = New List(Of Integer) From {5, 8}}})
        lVersion.UpdateDocumentTemplateVersion("Order", "", New Byte() {1, 2, 3}, "[]", DocumentType.Word.ToString)
        Dim lLoaded As New cDocumentTemplateVersion(_DL.DataBase, _DL.Globals)
        ' Load returns 1 when the version is found.
        Assert.Equal(1, lLoaded.Load(lVersion.ID))
        Assert.Equal(New Byte() {1, 2, 3}, Convert.FromBase64String(lLoaded.FileContent))
        Assert.Equal({5, 8}, lLoaded.PromptSelections.Single(Function(p) p.DocumentTemplatePromptID = 3).Selections.ToArray)
    End Sub

    <Fact>
    Public Sub QueriesAndKeyBindingsReadTheirSettings()
        ' ProgramControl is split on semicolons. Names match regardless of case, and a value is
        ' what follows the first "=", so "Filter=Active = 1" gives "Active = 1".
        Dim lQuery As New cQuery With {.ProgramControl = "NoAdd;Filter=Active = 1"}
        Assert.True(lQuery.ProgramControlExists("noadd"))
        Assert.False(lQuery.ProgramControlExists("NoDelete"))
        Assert.Equal("Active = 1", lQuery.GetProgramControlValue("Filter"))
        Dim lMap As New cCommandMap(_DL.DataBase) With {.CommandName = "DoLookup" & Guid.NewGuid.ToString("N"), .DefaultShortCut = "Control+L"}
        lMap.Save()
        Dim lMaps As New cCommandMaps(_DL.DataBase)
        lMaps.LoadAll()
        ' The shortcut "Control+L" is read as the Control and L key flags. An unknown command
        ' gives Keys.None.
        Assert.Equal(Windows.Forms.Keys.Control Or Windows.Forms.Keys.L, lMaps.KeysOf(lMap.CommandName))
        Assert.Equal(Windows.Forms.Keys.None, lMaps.KeysOf("NoSuchCommand"))
        ' The row goes again: the main program's key screen reads every command's ShortCut as a number.
        lMap.Delete()
    End Sub

End Class
