' The update actions that frmMain hands its tabs' controls (CreateUpdateActionForAllTabs and
' CreateUpdateActionForTab): a quick link button whose tab holds data changed for the first case
' at its event or today (IICPTab.IsModified) shows the check mark, as the sentencing tabs do.
Partial Public Class frmMain

    Private ReadOnly _icpTabs As New Dictionary(Of String, IICPTab) From {
        {"FeesButton", New FeesTab}, {"MotionsButton", New MotionsTab},
        {"MuniSentencingButton", New MuniSentencingTab}, {"ProcessActionsButton", New ProcessActionsTab},
        {"ProsecutorPhaseButton", New ProsecutorPhaseTab}, {"SentencingButton", New SentencingTab}}

    Private Sub UpdateForAllTabs(ByVal firstCase As FENRIZA.Court.Business.cCase, ByVal firstEvent As FENRIZA.Court.Business.cEvent, ByVal todayDate As DateTime)
        ' The controls' own actions carry no case: they stand for the selected case, as in CheckIfTabsUpdated.
        If firstCase Is Nothing Then
            CheckIfTabsUpdated()
            Return
        End If
        For Each tabButton In _tabButtons
            UpdateForTab(tabButton, firstCase, firstEvent, todayDate)
        Next
    End Sub

    Private Sub UpdateForTab(ByVal tabButton As CourtControls.Touch.GlassButton, ByVal firstCase As FENRIZA.Court.Business.cCase, ByVal firstEvent As FENRIZA.Court.Business.cEvent, ByVal todayDate As DateTime)
        Dim icpTab As IICPTab = Nothing
        If tabButton Is Nothing OrElse Not _icpTabs.TryGetValue(tabButton.Name, icpTab) Then Return
        If icpTab.IsModified(firstCase, firstEvent, todayDate) Then tabButton.Image = My.Resources.Check2_24
    End Sub

End Class
