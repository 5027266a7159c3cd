''' <summary>
''' Edits a case's general notes in a dialog, copying them into the text box on load and back to the
''' case, trimmed, on OK. Closing by any route other than the Cancel button with changed text asks
''' whether to save, and every closing attempt calls Save on the case.
''' </summary>
Public Class frmGeneralNotes
    Private _Case As Business.cCase = Nothing
    Private _Canceled As Boolean = False

    Public Sub New(ByRef CaseObject As Business.cCase)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _Case = CaseObject

    End Sub

    Private Sub frmGeneralNotes_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The comparison trims and ignores case, so "Note " and "note" count as unchanged;
        ' _Canceled stops the prompt after the Cancel button.
        If (Me.DialogResult = System.Windows.Forms.DialogResult.Cancel AndAlso
            Me.txtGeneralNotes.Text.Trim.ToLower <> _Case.GeneralNotes.Trim.ToLower AndAlso
            Not _Canceled) Then
            Select Case MessageBox.Show("Do you want to save your changes?", "Save Changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case System.Windows.Forms.DialogResult.No
                    'Do Nothing
                Case System.Windows.Forms.DialogResult.Yes
                    _Case.GeneralNotes = Me.txtGeneralNotes.Text.Trim
                Case System.Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If

        ' Save runs even when the close was cancelled or No was chosen, writing whatever the case
        ' currently holds.
        _Case.Save()
    End Sub

    Private Sub frmGeneralNotes_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.txtGeneralNotes.Text = _Case.GeneralNotes
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        _Case.GeneralNotes = txtGeneralNotes.Text.Trim
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Globals.ExcludeFromBCCS(_Case)
        _Canceled = True
    End Sub
End Class
