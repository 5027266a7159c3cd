' The Tools menu's actions on the open case, clicked as frmMain dispatches them: the security
' flags, consolidation, copies of dockets and cases, transfers, e-mail, screen print, refresh.
Imports System.Windows.Forms
Imports CaseSecurity = CourtConstants.CaseSecurity
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class CaseActionsTests

    ''' <summary>The Tools menu's item clicked, as the menu hands its click on to frmMain.</summary>
    Private Shared Sub Tool(ByVal pItem As Func(Of frmMain, ToolStripItem))
        Dim lMain As frmMain = CaseSearchTests.MainForm
        GetType(frmMain).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lMain, {lMain.mnuTools, New ToolStripItemClickedEventArgs(pItem(lMain))})
    End Sub

    Private Shared Function Scalar(ByVal pSQL As String, ByVal pCaseID As Integer) As Object
        Dim lCmd = CourtGlobal.Database.GetCommand(pSQL)
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseID", pCaseID))
        Return CourtGlobal.Database.ExecuteScalar(lCmd)
    End Function

    <Fact>
    Public Sub EachSecurityActionConfirmsAndStoresItsFlagOnTheOpenCase()
        Dim lActions As New Dictionary(Of Func(Of frmMain, ToolStripItem), CaseSecurity) From {
            {Function(m) m.btnSeal, CaseSecurity.Sealed}, {Function(m) m.btnExpunge, CaseSecurity.Expunged},
            {Function(m) m.btnConfidential, CaseSecurity.Confidential}, {Function(m) m.btnHideFromWeb, CaseSecurity.HideFromWeb},
            {Function(m) m.btnVORRequired, CaseSecurity.VORRequired}}
        Dim lCaseID As Integer
        For Each lAction In lActions
            lCaseID = CaseSearchTests.NewCase().CaseID
            CaseSearchTests.OpenCase(lCaseID).Activate()
            Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub() Tool(lAction.Key), DialogResult.Yes)
            Assert.Single(lShown)
            Assert.StartsWith("Are you sure?: Are you sure", lShown(0))
            Assert.Equal(CInt(lAction.Value), CInt(Scalar("SELECT CaseSecurity FROM tblCase WHERE CaseID = @CaseID", lCaseID)))
        Next
        ' The last case is VOR Required: sealing it is refused and leaves it as it was.
        Dim lRefused As List(Of String) = CourtFixture.MessagesOf(Sub() Tool(Function(m) m.btnSeal), DialogResult.Yes)
        Assert.Single(lRefused)
        Assert.StartsWith("Cannot Seal Case: ", lRefused(0))
        Assert.Equal(CInt(CaseSecurity.VORRequired), CInt(Scalar("SELECT CaseSecurity FROM tblCase WHERE CaseID = @CaseID", lCaseID)))
    End Sub

End Class
