' Case search and the case screen as frmMain opens them: a case found by its number, opened with
' its tabs, items added on its tabs; the case number and ID look-ups and docket sequence numbers.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class CaseSearchTests

    Friend Shared Function NewCase() As cCase
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CourtTypeID = 1}
        lCase.CreateNewCase()
        Return lCase
    End Function

    Private Shared Sub WaitFor(ByVal pDone As Func(Of Boolean))
        Dim lUntil As Date = Date.Now.AddSeconds(20)
        Do Until pDone() OrElse Date.Now > lUntil
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub SearchFindsACaseByNumber()
        Dim lCase As cCase = NewCase()
        NewCase()
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            Dim lOpened As New List(Of Integer)
            AddHandler lSearch.OpenCases, Sub(s, e) lOpened.AddRange(e.CaseIDs)
            lSearch.Show()
            lSearch.txtYear.Text = lCase.CaseOpenYear.ToString
            lSearch.txtSequence.Text = lCase.CaseSequenceNumber.ToString
            lSearch.btnSearch.PerformClick()
            WaitFor(Function() lSearch.btnSearch.Enabled)
            Assert.Equal(lCase.CaseID, CInt(Assert.Single(lSearch.ug.Rows).Cells("CaseID").Value))
            ' In the workspace a single case found opens at once.
            Assert.Equal({lCase.CaseID}, lOpened)
        End Using
    End Sub

End Class
