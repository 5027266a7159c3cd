''' <summary>
''' Lists the import file layouts kept as lookups of the given group (for example
''' Imports.Payments); lookup is the layout chosen on OK, its description holding the layout.
''' </summary>
Public Class frmSelectImportFile

    Public Sub New(ByVal pLookupGroup As String)
        InitializeComponent()
        lstFiles.DisplayMember = "Code"
        For Each lLookup As cLookup In Globals.Lookups.GetLookups(pLookupGroup).Where(Function(l) l.Active).OrderBy(Function(l) l.DisplayOrder).ThenBy(Function(l) l.Code)
            lstFiles.Items.Add(lLookup)
        Next
        If lstFiles.Items.Count > 0 Then lstFiles.SelectedIndex = 0
    End Sub

    Public ReadOnly Property lookup As cLookup
        Get
            Return TryCast(lstFiles.SelectedItem, cLookup)
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If lookup Is Nothing Then
            MessageBox.Show("Please select an import file type.", "Select Import File", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub lstFiles_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstFiles.DoubleClick
        btnOK.PerformClick()
    End Sub

End Class
