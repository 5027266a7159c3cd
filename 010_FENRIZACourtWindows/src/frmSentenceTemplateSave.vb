Public Class frmSentenceTemplateSave

    Public Property TemplateName() As String
        Get
            Return _TemplateName
        End Get
        Set(ByVal value As String)
            _TemplateName = value
        End Set
    End Property

    Private _TemplateName As String

    Public Property JudgeId() As Integer
        Get
            Return _JudgeId
        End Get
        Set(ByVal value As Integer)
            _JudgeId = value
        End Set
    End Property

    Private _JudgeId As Integer

    Public Sub New()
        InitializeComponent()

        Dim _Judges = CourtGlobal.Globals.PartyJudges_Active
        Dim _JudgesList As List(Of Court.Business.cParty) = _Judges.OrderBy(Function(t) t.DisplayName).Cast(Of Court.Business.cParty).ToList()

        ' ToList copies references only, so item 0 is replaced rather than renamed, leaving
        ' PartyJudges_Active untouched. With no judges, no all option is added.
        If _JudgesList.Count > 0 AndAlso _JudgesList.Item(0).DisplayName.StartsWith("<--- ALL JUDGES --->") Then
            'When a template saves the id must change for the select all judges to None
            Dim _None As New Court.Business.cParty(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            Dim _NoneName As New Court.Business.cPartyName(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            _NoneName.LastOrBusinessName = "None"
            _None.PartyNames.Add(_NoneName)
            _JudgesList.Item(0) = _None
        ElseIf _JudgesList.Count > 0 Then
            'We need a select all judges option here it will save the partyid as 0 on the template
            Dim _Select1 As New Court.Business.cParty(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            Dim _SelectName As New Court.Business.cPartyName(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            _SelectName.LastOrBusinessName = "<< ALL >>"
            _Select1.PartyNames.Add(_SelectName)

            ' This goes in after sorting so the all option stays first, wherever its name would
            ' sort.
            _JudgesList.Insert(0, _Select1)
        End If

        cboJudge.DataSource = _JudgesList
        cboJudge.DisplayMember = "DisplayName"
        cboJudge.ValueMember = "PartyID"
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' No DialogResult is set here, so a modal caller gets Cancel and should ignore
        ' TemplateName and JudgeId.
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Me.TemplateName = txtTemplateName.Text
        Dim _Judge = CType(cboJudge.SelectedItem, Business.cParty)
        ' No selection, or any party without a positive PartyID, comes back as JudgeId 0.
        Me.JudgeId = If(_Judge IsNot Nothing AndAlso _Judge.PartyID > 0, _Judge.PartyID, 0)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub
End Class
