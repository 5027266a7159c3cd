' Lets the user choose a judge from the active judges list, starting on the judge passed in,
' matched by display name. The Judge property returns the current selection.
Imports FENRIZA.Court.Business

Public Class frmSelectJudge
    Private _judge As cParty

    ''' <summary>
    ''' Create a new form instance.
    ''' </summary>
    Private Sub New()

        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Create a new form instance.
    ''' </summary>
    ''' <param name="judge"></param>
    Public Sub New(ByVal judge As cparty)
        ' This runs InitializeComponent first, so the combo box exists before LoadJudges binds it.
        Me.New()
        _judge = judge
        LoadJudges()
    End Sub

#Region "Load"

    Private Sub LoadJudges()
        Dim ts As cParTyJudges = CourtGlobal.Globals.partyJudges_Active
        cboJudges.DataSource = ts

        If Not _judge Is Nothing Then
            ' FindStringExact returns -1 when no name matches, which leaves nothing selected.
            cboJudges.SelectedIndex = cboJudges.FindStringExact(_judge.DisplayName)
        End If
    End Sub

#End Region

#Region "Events"

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Properties"

    Public ReadOnly Property Judge As cPartyJudge
        Get
            ' Returns Nothing when nothing is selected.
            Return DirectCast(cboJudges.SelectedItem, cPartyJudge)
        End Get
    End Property

#End Region


End Class
