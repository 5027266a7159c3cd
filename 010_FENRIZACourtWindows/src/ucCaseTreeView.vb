' Shows one court case in a tree: the public constructor builds the designer controls, then
' assigning TreeCase writes the case number and style, judge, and first plaintiff and defendant
' into fixed named nodes under a wait cursor.
Imports FENRIZA.Court.Utility

Public Class ucCaseTreeView

    Private _case As FENRIZA.Court.Business.cCase
    Private _loading As Boolean

    Private Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal pcCase As FENRIZA.Court.Business.cCase)
        ' Runs first so InitializeComponent has created the named nodes that SetupTree writes to.
        Me.New()
        Me.TreeCase = pcCase
    End Sub

    Public WriteOnly Property TreeCase() As FENRIZA.Court.Business.cCase
        Set(ByVal value As FENRIZA.Court.Business.cCase)
            _case = value
            SetupTree()
        End Set
    End Property

    Private Sub SetupTree()
        _loading = True
        Dim i As Integer
        Me.Cursor = Cursors.WaitCursor

        ' The carriage return and line feed put the case style on a second line.
        tvCase.Nodes.Item("tnCaseInformation").Text = String.Format("Case# {0}{1}{2}", _case.CaseNumber, Chr(13) + Chr(10), _case.CaseStyle)
        ' Find searches every level, and index 0 throws if no node has this name.
        tvCase.Nodes.Find("tnJudgeName", True)(0).Text = CourtGlobal.Globals.PartyJudges.Item(_case.JudgeID).DisplayName()
        tvCase.Nodes.Find("tnPlaintiffName", True)(0).Text = _case.FirstPlaintiff.DisplayName
        tvCase.Nodes.Find("tnDefendantName", True)(0).Text = _case.FirstDefendant.DisplayName

        For i = 0 To _case.CaseParties.Count() - 1
            Select Case _case.CaseParties.Items(i).CasePartyType
                Case Is = "ATT"
            End Select
        Next

        Me.Cursor = Cursors.Default
        _loading = False
    End Sub
End Class
