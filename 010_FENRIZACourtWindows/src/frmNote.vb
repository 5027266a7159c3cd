''' <summary>
''' Shows the notes of a case or docket entry, newest first, with the full text of the note
''' selected.
''' </summary>
Public Class frmNote

    Public Sub New(ByVal pNotes As cCaseNotes)
        InitializeComponent()
        For Each lNote As cCaseNote In pNotes.Where(Function(n) Not n.IsDeleted).OrderByDescending(Function(n) n.NoteDate)
            Dim lItem As New ListViewItem(If(lNote.NoteDate = Date.MinValue, "", lNote.NoteDate.ToString("g")))
            lItem.SubItems.Add(If(lNote.NoteText, "").Replace(vbCrLf, " "))
            lItem.Tag = lNote
            lvNotes.Items.Add(lItem)
        Next
        If lvNotes.Items.Count > 0 Then lvNotes.Items(0).Selected = True
    End Sub

    Private Sub lvNotes_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvNotes.SelectedIndexChanged
        If lvNotes.SelectedItems.Count = 0 Then
            txtNote.Text = String.Empty
        Else
            txtNote.Text = CType(lvNotes.SelectedItems(0).Tag, cCaseNote).NoteText
        End If
    End Sub

End Class
