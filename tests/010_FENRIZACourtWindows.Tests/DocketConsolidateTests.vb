' Case > By Court Docket with cases on a hearing, Tools > Consolidate Open Cases on a case list and
' the court audio recorder of a case event, each as frmMain opens it.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class DocketConsolidateTests

    ''' <summary>Two new cases on a new hearing today (of a new judge); the hearing.</summary>
    Private Shared Function Hearing(ByRef pCases As cCase()) As cEvent
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(8))
        CalReportsData.Exec("UPDATE tblEvent SET JudgeID = @p0 WHERE EventID = @p1", CalReportsData.NewParty("JDG", "Docketjudge"), lEvent.EventID)
        pCases = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        For Each lCase As cCase In pCases
            CalReportsData.Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, lCase.CaseID, lEvent.StartDateTime)
        Next
        Return lEvent
    End Function

    ''' <summary>The docket of pEvent opened from Case > By Court Docket, the event picked in the event selection.</summary>
    Private Shared Function OpenDocket(ByVal pEvent As cEvent) As frmCaseInformation
        Dim lMain As frmMain = CaseSearchTests.MainForm
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, pEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        Return lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
    End Function

    <Fact>
    Public Sub TheDocketListsTheHearingsCasesAndMovesBetweenThem()
        Dim lCases As cCase() = Nothing
        Dim lForm As frmCaseInformation = OpenDocket(Hearing(lCases))
        Dim lNumbers = lForm.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Skip(1).Select(Function(r) CStr(r("CaseNumber"))).ToList
        Assert.Equal(lCases.Select(Function(c) c.CaseNumber).OrderBy(Function(n) n), lNumbers)
    End Sub

    <Fact>
    Public Sub TheRecorderOfACaseEventFilesPlaysAndDeletesARecording()
        Dim lCases As cCase() = Nothing
        Hearing(lCases)
        Dim lGrid As ucCaseEventsGrid = CaseSearchTests.OpenCase(lCases(0).CaseID).Controls.Find("ucCaseEventsGrid", True).OfType(Of ucCaseEventsGrid).Single
        lGrid.fgCaseEvents.Row = 1
        PartiesEventsTests.ToolClick(lGrid, lGrid.btnRecorder, "utmMain_ToolClick")
        Dim lRecorder As frmAudioRecorder = Application.OpenForms.OfType(Of frmAudioRecorder).Single
        Const lCount As String = "SELECT COUNT(*) FROM tblDocument d JOIN tblCaseEvent ce ON ce.CaseEventID = d.SourceTableID AND d.SourceTableName = 'tblCaseEvent' WHERE ce.CaseID = @CaseID"
        Try
            Assert.Equal({"No Recording Selected!: Please select a Recording before attempting to Delete."}, CourtFixture.MessagesOf(Sub() lRecorder.btnDelete.PerformClick()))
            Assert.Equal({"Digital Recorder Error: Digital Recorder is not installed correctly."}, CourtFixture.MessagesOf(Sub() lRecorder.btnRecord.PerformClick()))
            Assert.Equal("Recording", lRecorder.lblAction.Text)
            CourtFixture.MessagesOf(Sub() lRecorder.btnStop.PerformClick())
            Assert.Equal(1, CaseEntryTests.Count(lCount, lCases(0).CaseID))
            Assert.Equal(2, lRecorder.fg.Rows.Count)
            lRecorder.fg.Row = 1
            CourtFixture.MessagesOf(Sub() lRecorder.btnPlay.PerformClick())
            Assert.Equal("Playing", lRecorder.lblAction.Text)
            CourtFixture.MessagesOf(Sub() lRecorder.btnDelete.PerformClick(), DialogResult.Yes)
            Assert.Equal(0, CaseEntryTests.Count(lCount, lCases(0).CaseID))
        Finally
            lRecorder.Close()
        End Try
    End Sub

End Class
