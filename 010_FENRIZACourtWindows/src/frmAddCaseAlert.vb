' Modal picker that asks the user for a case alert type from a lookup control. Callers should
' check DialogResult first and read SelectedItem only after OK, because the field stays Nothing
' otherwise.
Option Explicit On
Option Strict On

Imports FENRIZA.Court.Business

Public Class frmAddCaseAlert

    Private _selected As cLookup

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public ReadOnly Property SelectedItem() As cLookup
        Get
            Return _selected
        End Get
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If Me.luCaseAlertType.SelectedItem IsNot Nothing Then
            _selected = Me.luCaseAlertType.SelectedItem
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            ' OK with nothing picked is treated as a cancel, so OK always comes with a non-Nothing
            ' SelectedItem.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
