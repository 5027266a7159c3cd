''' <summary>
''' Shows a case's judge assignment history (ucCaseJudgeHistory2), where the dates can be
''' edited by users with the right; each edit saves itself.
''' </summary>
Public Class frmCaseJudgeHistoryDialog

    Public Sub New(ByVal pCase As cCase)
        InitializeComponent()
        Me.Text = "Judge History for Case " & pCase.CaseNumber
        ucHistory.CaseObject = pCase
    End Sub

End Class
