''' <summary>
''' Picks the location filter of the request screen from the RequestFilter lookups: each shows its
''' Code and filters on its Description, which requests' locations must contain. Filter is the
''' chosen Description, or an empty string for no filter.
''' </summary>
Public Class frmRequestFilter

    Public Sub New(ByVal currentFilter As String)
        InitializeComponent()

        Dim items As New List(Of cComboItem) From {New cComboItem("(No Filter)", String.Empty)}
        For Each lu As cLookup In CourtGlobal.Globals.Lookups.GetLookups("RequestFilter", "", "")
            items.Add(New cComboItem(lu.Code, lu.Description))
        Next
        cboFilter.DisplayMember = "Display"
        cboFilter.ValueMember = "Value"
        cboFilter.DataSource = items
        cboFilter.SelectedIndex = Math.Max(0, items.FindIndex(Function(x) CStr(x.Value) = currentFilter))
    End Sub

    Public ReadOnly Property Filter As String
        Get
            Return CStr(DirectCast(cboFilter.SelectedItem, cComboItem).Value)
        End Get
    End Property

End Class
