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

    ''' <summary>frmMain as the program starts it, its login answered with the test session's administrator.</summary>
    Friend Shared Function MainForm() As frmMain
        If CourtGlobal.HandleToMainForm Is Nothing Then
            Dim lTimer As New Timer With {.Interval = 50}
            AddHandler lTimer.Tick, Sub()
                                        For Each lLogin As frmLogin In Application.OpenForms.OfType(Of frmLogin).Where(Function(f) f.Visible AndAlso f.cboConnection.Items.Count > 0).ToList
                                            lTimer.Stop()
                                            Dim lSetting = CType(GetType(frmLogin).GetField("_Settings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lLogin), FENRIZALib.FENRIZAAppSettings)(0)
                                            lSetting.UrlOrConnectionString = CourtFixture.Setting.UrlOrConnectionString
                                            lSetting.SettingsGroup = CourtFixture.Setting.SettingsGroup
                                            lLogin.cboConnection.SelectedIndex = 0
                                            lLogin.txtUserCode.Text = "admin"
                                            lLogin.txtPassword.Text = "admin"
                                            lLogin.DoLogin()
                                        Next
                                    End Sub
            lTimer.Start()
            Dim lMain As New frmMain
            lTimer.Dispose()
            lMain.Show()
        End If
        Return CourtGlobal.HandleToMainForm
    End Function

    ''' <summary>Opens the case as frmMain opens a case found by the search; its case screen comes back.</summary>
    Friend Shared Function OpenCase(ByVal pCaseID As Integer) As frmCaseInformation
        MainForm.OpenSingleCase(pCaseID)
        Return MainForm.MdiChildren.OfType(Of frmCaseInformation).Single(Function(f) f.CaseID = pCaseID)
    End Function

    <Fact>
    Public Sub ACaseOpensWithItsTabs()
        Dim lCase As cCase = NewCase()
        Dim lForm As frmCaseInformation = OpenCase(lCase.CaseID)
        Assert.Equal(lCase.CaseNumber, lForm.CaseObject.CaseNumber)
        For Each lKey As String In {"ucCaseParties", "ucCharges", "ucCaseDocketGridControl", "ucNotes", "General"}
            lForm.utcCase.Tabs(lKey).Selected = True
            Assert.NotEmpty(lForm.utcCase.Tabs(lKey).TabPage.Controls(0).Controls)
        Next
    End Sub

    <Fact>
    Public Sub ANoteAddedOnTheNotesTabIsSaved()
        Dim lCase As cCase = NewCase()
        Dim lForm As frmCaseInformation = OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucNotes").Selected = True
        Dim lNotes As ucNotes = lForm.pnlNotes.Controls.OfType(Of ucNotes).Single
        ' The Add Note button, as its toolbar hands its click on.
        Dim lClick = GetType(ucNotes).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For i As Integer = 1 To 2
            lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnAdd)})
        Next
        Dim lCmd = CourtGlobal.Database.GetCommand("SELECT COUNT(*) FROM tblCaseNote WHERE CaseID = @CaseID AND NoteText = '<New Note>' AND NoteDate IS NOT NULL")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseID", lCase.CaseID))
        Assert.Equal(2, CInt(CourtGlobal.Database.ExecuteScalar(lCmd)))
    End Sub

    <Fact>
    Public Sub CaseNumberAndCaseIDLookUps()
        Dim lCase As cCase = NewCase()
        Assert.Equal(lCase.CaseNumber, cCase.CaseNumberFromCaseID(lCase.CaseID))
        Assert.Equal(lCase.CaseID, cCase.CaseIDByCaseNumber(" " & lCase.CaseNumber & " "))
        Assert.Equal("", cCase.CaseNumberFromCaseID(-1))
        Assert.Equal(0, cCase.CaseIDByCaseNumber("no such case"))
        Dim lFound As Integer
        Assert.True(cCase.CaseIDByCaseNumber(lCase.CaseOpenYear, lCase.CaseSequenceNumber.ToString, lCase.CourtTypeID, 0, lFound))
        Assert.Equal(lCase.CaseID, lFound)
        Assert.False(cCase.CaseIDByCaseNumber(0, lCase.CaseSequenceNumber.ToString, lCase.CourtTypeID, 0, lFound))
    End Sub

    <Fact>
    Public Sub DocketSequenceNumbersCountWithinTheDay()
        Dim lCase As cCase = NewCase()
        Dim lDay As New Date(2026, 3, 5, 9, 0, 0)
        Dim lNumbers As New List(Of Integer)
        For Each lTime As Date In {lDay, lDay.AddHours(5), lDay.AddDays(1)}
            Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = lCase.CaseID, .DocketDate = lTime, .DocketText = "ENTRY"}
            lDocket.Save()
            lNumbers.Add(cCase.SetGetNextDocketSequenceNumber(lCase.CaseID, lTime, lDocket.CaseDocketID))
        Next
        Assert.Equal({1, 2, 1}, lNumbers)
        Assert.Equal(3, cCase.SetGetNextDocketSequenceNumber(lCase.CaseID, lDay, 0))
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
            ' The year's cases are listed first, the last chosen: the search below binds fewer rows than that position.
            lSearch.btnSearch.PerformClick()
            WaitFor(Function() lSearch.btnSearch.Enabled)
            Assert.True(lSearch.ug.Rows.Count > 1)
            lSearch.ug.ActiveRow = lSearch.ug.Rows(lSearch.ug.Rows.Count - 1)
            lSearch.txtSequence.Text = lCase.CaseSequenceNumber.ToString
            lSearch.btnSearch.PerformClick()
            WaitFor(Function() lSearch.btnSearch.Enabled)
            Assert.Equal(lCase.CaseID, CInt(Assert.Single(lSearch.ug.Rows).Cells("CaseID").Value))
            ' In the workspace a single case found opens at once.
            Assert.Equal({lCase.CaseID}, lOpened)
        End Using
    End Sub

    <Fact>
    Public Sub SearchByPropertyFindsTheCaseOfTheStreet()
        Dim lCase As cCase = NewCase()
        lCase.CaseParcels.CreateNew().PropertyAddress1 = "77 Quarry Lane " & lCase.CaseID
        lCase.Save()
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            lSearch.Show()
            lSearch.utcSearchCase.Tabs("searchproperty").Selected = True
            lSearch.txtStreetAddress.Text = "77 Quarry Lane " & lCase.CaseID
            lSearch.btnSearch.PerformClick()
            WaitFor(Function() lSearch.btnSearch.Enabled)
            Assert.Equal(lCase.CaseID, CInt(Assert.Single(lSearch.ug.Rows).Cells("CaseID").Value))
        End Using
    End Sub

End Class
