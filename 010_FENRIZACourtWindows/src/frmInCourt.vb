' Wraps a ucInCourt control, built from the given case charges, in a dialog that hosts it inside
' pnlMain. The OK and Cancel buttons only set the dialog result and close, leaving the caller to
' act on it.
Imports FENRIZA.Court.Business


Public Class frmInCourt
    Private _ctrl As ucInCourt

#Region "Standard Constructor"
    Public Sub New(ByVal charges As FENRIZA.Court.Business.cCaseCharges)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add _ctrl to the panel
        _ctrl = New ucInCourt(charges)
        ' Filling the panel lets the control resize with the form.
        _ctrl.Dock = DockStyle.Fill

        Me.pnlMain.Controls.Add(_ctrl)
    End Sub
#End Region

#Region "Private Event Handlers"
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Cursor = Cursors.WaitCursor

        Cursor = Cursors.Default
        ' The result is set before closing so the caller sees OK.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Exit without saving
        DialogResult = System.Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub
#End Region

End Class
