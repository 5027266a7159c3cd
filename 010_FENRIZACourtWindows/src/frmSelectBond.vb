''' <summary>
''' Lists the unassigned bonds that share a bond number so the user can pick the one to link to a
''' charge. CaseBond is the chosen bond after OK.
''' </summary>
Public Class frmSelectBond

    Public Sub New(ByVal bonds As cCaseBonds)
        InitializeComponent()

        For Each bond As cCaseBond In bonds
            Dim item As New ListViewItem(bond.BondNumber)
            item.SubItems.Add(bond.BondAmount.ToString("C"))
            item.SubItems.Add(If(bond.PostDate = Date.MinValue, String.Empty, bond.PostDate.ToShortDateString))
            item.SubItems.Add(If(bond.BondType Is Nothing, String.Empty, bond.BondType.Description))
            item.SubItems.Add(If(bond.Defendant Is Nothing, String.Empty, bond.Defendant.DisplayName))
            item.SubItems.Add(If(bond.Depositor Is Nothing, String.Empty, bond.Depositor.DisplayName))
            item.Tag = bond
            lvBonds.Items.Add(item)
        Next
    End Sub

    Public ReadOnly Property CaseBond As cCaseBond
        Get
            If lvBonds.SelectedItems.Count = 0 Then Return Nothing
            Return DirectCast(lvBonds.SelectedItems(0).Tag, cCaseBond)
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click, lvBonds.DoubleClick
        If CaseBond Is Nothing Then
            MessageBox.Show("Please select a bond.", "No Bond Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
