''' <summary>
''' Maps each of the case's party types to a party type of the new court type. The given mapping
''' holds an empty value where no type of the same name exists; Mapping is the completed list.
''' </summary>
Public Class frmMapCasePartyTypes

    Private ReadOnly _mapping As SortedList(Of String, String)
    Private ReadOnly _combos As New Dictionary(Of String, ComboBox)

    Public Sub New(ByVal pMapping As SortedList(Of String, String), ByVal pNewTypes As List(Of String))
        InitializeComponent()
        _mapping = New SortedList(Of String, String)(pMapping)
        ' One auto-sized row a party type, and a last row that takes the space left.
        tlpMap.RowCount = _mapping.Count + 1
        For Each lPair As KeyValuePair(Of String, String) In _mapping
            Dim lCombo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
            lCombo.Items.AddRange(pNewTypes.ToArray)
            lCombo.SelectedItem = pNewTypes.FirstOrDefault(Function(t) String.Equals(t, lPair.Value, StringComparison.OrdinalIgnoreCase))
            tlpMap.Controls.Add(New Label With {.Text = lPair.Key, .AutoSize = True, .Anchor = AnchorStyles.Left})
            tlpMap.Controls.Add(lCombo)
            _combos.Add(lPair.Key, lCombo)
            tlpMap.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        Next
        tlpMap.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
    End Sub

    ''' <summary>Each of the case's party types with the new court type's party type chosen for it.</summary>
    Public ReadOnly Property Mapping As SortedList(Of String, String)
        Get
            Return _mapping
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If _combos.Values.Any(Function(c) c.SelectedItem Is Nothing) Then
            MessageBox.Show("Please choose a new case party type for each of the case's party types.", "Map Case Party Types", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        For Each lPair As KeyValuePair(Of String, ComboBox) In _combos
            _mapping(lPair.Key) = CStr(lPair.Value.SelectedItem)
        Next
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
