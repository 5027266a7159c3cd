''' <summary>
''' Lists a document template prompt's rows under its columns to tick; SelectedItems holds the
''' IDs of the rows ticked on OK. A prompt for an individual value takes one row only.
''' </summary>
Public Class frmPromptSelectItems

    ''' <summary>
    ''' Set once from the prompt's selection type; when true, ticking a row unticks the others and
    ''' Select All does nothing.
    ''' </summary>
    Private ReadOnly _singleValue As Boolean

    Public Sub New(ByVal pPrompt As cDocumentTemplatePrompt)
        InitializeComponent()
        Me.Text = "Select " & CStr(pPrompt.PromptName)
        _singleValue = pPrompt.SelectionTypeEnum = DocumentTemplatePromptSelectionType.IndividualValue
        For Each lColumn As String In pPrompt.ColumnList
            lvItems.Columns.Add(lColumn, 150)
        Next
        ' With no rows only the columns are shown, and OK then stops at the select-at-least-one
        ' message.
        If pPrompt.Rows Is Nothing Then Exit Sub
        For Each lRow In pPrompt.Rows
            Dim lValues As String() = lRow.Values.ToArray
            ' The first value fills the main column and the rest become sub-items in order, so
            ' values A, B, C show A, B and C in columns one to three; a row with no values shows
            ' blank.
            Dim lItem As New ListViewItem(If(lValues.Length > 0, lValues(0), ""))
            For lIndex As Integer = 1 To lValues.Length - 1
                lItem.SubItems.Add(lValues(lIndex))
            Next
            ' SelectedItems reads this row ID back with CInt.
            lItem.Tag = lRow.ID
            lvItems.Items.Add(lItem)
        Next
    End Sub

    ''' <summary>The IDs of the ticked rows, in list order.</summary>
    Public ReadOnly Property SelectedItems As List(Of Integer)
        Get
            Return lvItems.CheckedItems.Cast(Of ListViewItem).Select(Function(i) CInt(i.Tag)).ToList
        End Get
    End Property

    Private Sub lvItems_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles lvItems.ItemChecked
        If Not _singleValue OrElse Not e.Item.Checked Then Exit Sub
        ' The loop walks a copy, because unticking removes items from CheckedItems; each untick
        ' raises this handler again but exits at the Checked test.
        For Each lItem As ListViewItem In lvItems.CheckedItems.Cast(Of ListViewItem).ToList
            If lItem IsNot e.Item Then lItem.Checked = False
        Next
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectAll.Click
        If _singleValue Then Exit Sub
        For Each lItem As ListViewItem In lvItems.Items
            lItem.Checked = True
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If lvItems.CheckedItems.Count = 0 Then
            MessageBox.Show("Please select at least one item.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
