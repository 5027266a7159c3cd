''' <summary>
''' Edits a case's re-openings: each one's reason, re-open and close dates and comment. Changes
''' are kept aside until OK, which checks them and saves the re-openings that changed.
''' </summary>
Public Class frmEditReopens

    ''' <summary>
    ''' Holds the pending values of one re-opening, so the cCaseReopen objects stay untouched until
    ''' OK passes every check.
    ''' </summary>
    Private Class ReopenEdit
        Public Reason As String
        Public ReopenDate As Date
        Public CloseDate As Date
        Public Comment As String
    End Class

    Private ReadOnly _case As cCase
    ''' <summary>
    ''' Keyed by re-opening object. It holds only the re-openings that were not deleted when the
    ''' form opened.
    ''' </summary>
    Private ReadOnly _edits As New Dictionary(Of cCaseReopen, ReopenEdit)
    ''' <summary>
    ''' The re-opening whose values the boxes currently show; it is Nothing until a row is first
    ''' selected.
    ''' </summary>
    Private _current As cCaseReopen

    Public Sub New(ByVal pCase As cCase)
        InitializeComponent()
        _case = pCase
        Me.Text = "Edit Re-Opens for Case " & _case.CaseNumber
        ' Rows are listed by re-open date, earliest first.
        For Each lReopen As cCaseReopen In _case.CaseReopens.Where(Function(r) Not r.IsDeleted).OrderBy(Function(r) r.ReopenDate)
            _edits.Add(lReopen, New ReopenEdit With {.Reason = lReopen.ReopenReason, .ReopenDate = lReopen.ReopenDate, .CloseDate = lReopen.ReopenCloseDate, .Comment = lReopen.ReopenComment})
            Dim lItem As New ListViewItem With {.Tag = lReopen}
            ' Two blank sub-items make SubItems(1) and SubItems(2) exist for ShowRow; index 0 is
            ' the item's own text.
            lItem.SubItems.AddRange(New String() {"", ""})
            lvReopens.Items.Add(lItem)
            ShowRow(lItem)
        Next
        ' Selecting the first row raises SelectedIndexChanged, which fills the boxes. With no
        ' rows, _current stays Nothing.
        If lvReopens.Items.Count > 0 Then lvReopens.Items(0).Selected = True
    End Sub

    Private Sub ShowRow(ByVal pItem As ListViewItem)
        Dim lEdit As ReopenEdit = _edits(CType(pItem.Tag, cCaseReopen))
        ' An unset date shows as blank rather than as the minimum date.
        pItem.Text = If(lEdit.ReopenDate = Date.MinValue, "", lEdit.ReopenDate.ToShortDateString)
        pItem.SubItems(1).Text = If(lEdit.Reason, "")
        pItem.SubItems(2).Text = If(lEdit.CloseDate = Date.MinValue, "", lEdit.CloseDate.ToShortDateString)
    End Sub

    ''' <summary>Keeps what the boxes hold for the re-opening being edited.</summary>
    Private Sub KeepEdits()
        If _current Is Nothing Then Exit Sub
        Dim lEdit As ReopenEdit = _edits(_current)
        ' Copies the boxes into the pending edit, then redraws that re-opening's row.
        lEdit.Reason = luReason.SelectedCode
        lEdit.ReopenDate = dtReopen.Value
        lEdit.CloseDate = dtClose.Value
        lEdit.Comment = txtComment.Text.Trim
        For Each lItem As ListViewItem In lvReopens.Items
            If lItem.Tag Is _current Then ShowRow(lItem)
        Next
    End Sub

    Private Sub lvReopens_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvReopens.SelectedIndexChanged
        ' Moving from one row to another can first raise this with nothing selected. The boxes are
        ' then left alone and kept on the next real selection or on OK.
        If lvReopens.SelectedItems.Count = 0 Then Exit Sub
        Dim lReopen As cCaseReopen = CType(lvReopens.SelectedItems(0).Tag, cCaseReopen)
        ' Choosing the same re-opening again must not reload the boxes over the values typed into
        ' them.
        If lReopen Is _current Then Exit Sub
        ' KeepEdits must run before _current changes, or the box values would be stored under the
        ' newly chosen re-opening.
        KeepEdits()
        _current = lReopen
        Dim lEdit As ReopenEdit = _edits(lReopen)
        luReason.SelectedCode = lEdit.Reason
        dtReopen.Value = lEdit.ReopenDate
        dtClose.Value = lEdit.CloseDate
        txtComment.Text = lEdit.Comment
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Picks up what was typed for the selected re-opening, which no selection change has
        ' stored yet.
        KeepEdits()
        For Each lPair As KeyValuePair(Of cCaseReopen, ReopenEdit) In _edits
            ' Every re-opening is checked before anything is saved, so one bad entry saves none of
            ' them.
            If String.IsNullOrEmpty(lPair.Value.Reason) OrElse lPair.Value.ReopenDate = Date.MinValue Then
                MessageBox.Show("Each re-open needs a reason and a re-open date.", "Edit Re-Opens", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If lPair.Value.CloseDate <> Date.MinValue AndAlso lPair.Value.CloseDate < lPair.Value.ReopenDate Then
                MessageBox.Show("A re-open cannot be closed before it was re-opened.", "Edit Re-Opens", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Try
            For Each lPair As KeyValuePair(Of cCaseReopen, ReopenEdit) In _edits
                Dim lReopen As cCaseReopen = lPair.Key
                ' The description is looked up only when the reason code changed. If no lookup
                ' matches, the old description stays.
                If lReopen.ReopenReason <> lPair.Value.Reason Then
                    lReopen.ReopenReason = lPair.Value.Reason
                    Dim lLookup As cLookup = Globals.Lookups.GetByLookupGroupCode("ReopenReason", lPair.Value.Reason)
                    If lLookup IsNot Nothing Then lReopen.ReopenReasonDescription = lLookup.Description
                End If
                lReopen.ReopenDate = lPair.Value.ReopenDate
                lReopen.ReopenCloseDate = lPair.Value.CloseDate
                lReopen.ReopenComment = lPair.Value.Comment
                ' Only changed re-openings are saved. If one save fails, those saved before it
                ' stay saved and the dialog stays open.
                If lReopen.IsDirty Then lReopen.Save()
            Next
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ShowError(ex, "The re-opens could not be saved.")
        End Try
    End Sub

End Class
