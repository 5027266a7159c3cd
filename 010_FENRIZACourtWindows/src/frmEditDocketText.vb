' Lets the user edit a piece of docket text. The caller sets DocketText before showing the form,
' and Load copies it into txtDT. Tab jumps to the first "@" placeholder and selects it; when no
' "@" remains, Tab accepts like OK. Only the OK paths copy the edited text into ReturnText.
Option Strict On
Imports System.Windows.Forms

Public Class frmEditDocketText

    Private _docketText As String = String.Empty
    Private _returnText As String = String.Empty

    Public Property DocketText() As String
        Get
            Return _docketText
        End Get
        Set(ByVal value As String)
            _docketText = value
        End Set
    End Property


    Public Property ReturnText() As String
        Get
            Return _returnText
        End Get
        Set(ByVal value As String)
            _returnText = value
        End Set
    End Property

    Private Sub frmEditDocketText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.txtDT.Text = Me.DocketText
        Me.txtDT.Focus()
        Me.txtDT.SelectionStart = 0
        Me.txtDT.SelectionLength = 0
    End Sub
    Public Sub frmEditDocketText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab
                Dim nIndex As Integer = Me.txtDT.Text.IndexOf("@")
                If nIndex <= 0 Then
                    nIndex = Me.txtDT.Text.IndexOf("@")
                End If

                If nIndex >= 0 Then
                    ' Converts the placeholder's character position to screen coordinates so the
                    ' mouse pointer can be moved onto it.
                    Dim asteriskPoint As System.Drawing.Point = Me.txtDT.PointToScreen(Me.txtDT.GetPositionFromCharIndex(nIndex))
                    Me.txtDT.SelectionStart = nIndex
                    Me.txtDT.SelectionLength = 1
                    Cursor.Position = asteriskPoint
                End If

                ' For example, "Set for @" puts nIndex at 8 and selects the "@"; once the user has
                ' typed over it, IndexOf gives -1 and Tab closes the form with OK.
                If nIndex < 0 Then
                    Me.ReturnText = Me.txtDT.Text
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                End If

                e.SuppressKeyPress = True  'so this won't bell
        End Select
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ReturnText = Me.txtDT.Text
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sendr As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' ReturnText keeps its earlier value, which is empty unless the caller set it.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
