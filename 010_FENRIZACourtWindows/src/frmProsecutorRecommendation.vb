''' <summary>
''' Shows a charge's current prosecutor recommendation in a question-and-answer grid laid out by
''' the court type's ProsecutorRecommendation template, for editing in court. On OK the caller
''' applies the recommendation to the sentence and saves the charge.
''' </summary>
Public Class frmProsecutorRecommendation

    Private Const TEMPLATE_KEY As String = "ProsecutorRecommendation"

    Public Sub New(ByVal cc As cCaseCharge)
        InitializeComponent()

        Me.Text = String.Format("Prosecutor Recommendation - {0}", cc.CurrentPhaseStatuteDescription)
        ' The court type's own template first, then the default one, then the plain key.
        Dim templ As cTemplate = Nothing
        For Each key As String In New String() {TEMPLATE_KEY & cc.ParentCase.CourtTypeCode, TEMPLATE_KEY & "Default", TEMPLATE_KEY}
            templ = CourtGlobal.Globals.Templates.GetByTemplateKey(key)
            If templ IsNot Nothing Then Exit For
        Next
        If templ Is Nothing Then
            MessageBox.Show("There are no Templates setup to handle this Prosecutor Recommendation.")
            Return
        End If
        qaRecommendation.TemplateKey = templ.TemplateKey
        qaRecommendation.SourceObjects.Add(cc.CurrentProsecutorRecommendation)
        qaRecommendation.RebuildQA(False)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If qaRecommendation.FinishEditing() Then Me.DialogResult = DialogResult.OK
    End Sub

End Class
