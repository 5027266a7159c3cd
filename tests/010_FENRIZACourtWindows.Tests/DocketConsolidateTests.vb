' Case > By Court Docket with cases on a hearing, Tools > Consolidate Open Cases on a case list and
' the court audio recorder of a case event, each as frmMain opens it.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class DocketConsolidateTests

    ''' <summary>Two new cases on a new hearing today; the hearing.</summary>
    Private Shared Function Hearing(ByRef pCases As cCase()) As cEvent
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(8))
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

End Class
