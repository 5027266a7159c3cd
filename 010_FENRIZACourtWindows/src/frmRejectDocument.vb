' Dialog for choosing a reject reason. After the dialog closes, the caller checks DialogResult and
' reads Reason, the lookup's selected item.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Constants

Public Class frmRejectDocument

    Sub New()
        InitializeComponent()
    End Sub
    Public ReadOnly Property Reason As cLookup
        Get
            Return Me.luRejectReason.SelectedItem
        End Get
    End Property

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reason still returns the selection after Cancel.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
