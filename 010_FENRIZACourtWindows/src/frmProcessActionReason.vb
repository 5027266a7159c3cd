''' <summary>
''' Lists the active process action reasons (lookup group ProcessActionReason) to tick; Reasons
''' holds the codes ticked when the dialog closes with OK.
''' </summary>
Public Class frmProcessActionReason

    Private Const LookupGroup As String = "ProcessActionReason"

    Public Sub New()
        InitializeComponent()
        For Each lLookup As cLookup In Globals.Lookups.GetLookups(LookupGroup).Where(Function(l) l.Active).OrderBy(Function(l) l.DisplayOrder).ThenBy(Function(l) l.Code)
            clbReasons.Items.Add(New ReasonItem With {.Lookup = lLookup})
        Next
    End Sub

    Private Class ReasonItem
        Public Lookup As cLookup
        Public Overrides Function ToString() As String
            Return Lookup.Code & " - " & Lookup.Description
        End Function
    End Class

    ''' <summary>The codes of the ticked reasons, in list order.</summary>
    Public ReadOnly Property Reasons As List(Of String)
        Get
            Return clbReasons.CheckedItems.Cast(Of ReasonItem).Select(Function(r) r.Lookup.Code).ToList
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If clbReasons.CheckedItems.Count = 0 Then
            MessageBox.Show("Please check at least one reason.", "Process Action Reason", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
