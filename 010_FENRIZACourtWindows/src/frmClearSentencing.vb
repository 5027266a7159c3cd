''' <summary>
''' Modal dialog that asks the user to revoke, reinstate or amend a sentencing, with revocation
''' preselected on load. On OK it records the choice in three read-only properties that the caller
''' reads once the dialog returns DialogResult.OK. Cancel leaves them at their defaults: False,
''' False and an empty action.
''' </summary>
Public Class frmClearSentencing

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    ' variables
    Private _docketChangesOnly As Boolean = False,
            _clearSentencing As Boolean = False,
            _action As String = String.Empty

    ' properties

    Public ReadOnly Property DocketSentencingChangesOnly() As Boolean
        Get
            Return Me._docketChangesOnly
        End Get
    End Property

    Public ReadOnly Property ClearSentencing() As Boolean
        Get
            Return Me._clearSentencing
        End Get
    End Property

    Public ReadOnly Property Action() As String
        Get
            Return Me._action
        End Get
    End Property

    ' events

    Private Sub frmClearSentencing_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.radRevocation.Checked = True
        Me.radRevocation.Refresh()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' When one choice is checked, exactly one flag is set: reinstatement or amendment mark
        ' docket-only changes, and revocation alone sets ClearSentencing.
        Me._docketChangesOnly = Me.radReinstatement.Checked OrElse Me.radAmend.Checked
        Me._clearSentencing = Me.radRevocation.Checked

        If Me.radRevocation.Checked Then
            Me._action = "REVOKED"
        ElseIf Me.radReinstatement.Checked Then
            Me._action = "REINSTATED"
        ElseIf Me.radAmend.Checked Then
            Me._action = "AMENDED"
        End If

        ' Setting DialogResult closes a dialog shown modally, so no Close call is needed.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
