''' <summary>
''' Lists the cases of the given IDs by case number; SelectedCaseID is the one chosen on OK.
''' </summary>
Public Class frmSelectCase

    ''' <summary>
    ''' Pairs each case ID with its case number; the list box shows ToString, so users see only the
    ''' number.
    ''' </summary>
    Private Class CaseItem
        Public CaseID As Integer
        Public CaseNumber As String
        Public Overrides Function ToString() As String
            Return CaseNumber
        End Function
    End Class

    Public Sub New(ByVal pCaseIDs As List(Of Integer))
        InitializeComponent()
        For Each lID As Integer In pCaseIDs
            ' Looks up one case number per ID, in the order given, so duplicate IDs appear twice.
            lstCases.Items.Add(New CaseItem With {.CaseID = lID, .CaseNumber = cCase.CaseNumberFromCaseID(lID, CourtGlobal.Database)})
        Next
        ' Preselecting the first case lets OK succeed at once; an empty list leaves nothing
        ' selected.
        If lstCases.Items.Count > 0 Then lstCases.SelectedIndex = 0
    End Sub

    Public ReadOnly Property SelectedCaseID As Integer
        Get
            Dim lItem As CaseItem = TryCast(lstCases.SelectedItem, CaseItem)
            ' No selection yields 0, which btnOK_Click treats as no case chosen.
            Return If(lItem Is Nothing, 0, lItem.CaseID)
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If SelectedCaseID <= 0 Then
            MessageBox.Show("Please select a case.", "Select Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub lstCases_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstCases.DoubleClick
        ' Runs the same selection check as OK.
        btnOK.PerformClick()
    End Sub

End Class
