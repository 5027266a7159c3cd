Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.FENRIZALib
Public Class ucSearchBox
    Private _SearchType As Type = Nothing
    <System.ComponentModel.Description("Label for Search Box")> _
    Public Property SearchLabel() As String
        Get
            Return lblLabel.Text
        End Get
        Set(ByVal value As String)
            lblLabel.Text = value
        End Set
    End Property
    Public Property SearchText() As String
        Get
            Return txtSearch.Text
        End Get
        Set(ByVal value As String)
            txtSearch.Text = value
        End Set
    End Property
    Public Property SearchType() As System.Type
        Get
            Return _SearchType
        End Get
        Set(ByVal value As System.Type)
            _SearchType = value
        End Set
    End Property
    Private _SearchField As String
    Public Property SearchField() As String
        Get
            Return _SearchField
        End Get
        Set(ByVal value As String)
            _SearchField = value
        End Set
    End Property
    Private _ComparisonType As FilterComparisionOperator = FilterComparisionOperator.StartsWith
    Public Property ComparisonType() As FilterComparisionOperator
        Get
            Return _ComparisonType
        End Get
        Set(ByVal value As FilterComparisionOperator)
            _ComparisonType = value
            ' Only pushed to the drop-down once it has a selection; with no search text the value
            ' is just stored. Setting the same item again ends the round trip through
            ' SelectedValueChanged.
            If ddlSearchType.SelectedIndex >= 0 Then
                ddlSearchType.SelectedItem = _ComparisonType
            End If
        End Set
    End Property
    Private _ColumnInfo As FENRIZAColumnInfo = Nothing
    Public Property ColumnInfo() As FENRIZAColumnInfo
        Get
            Return _ColumnInfo
        End Get
        Set(ByVal value As FENRIZAColumnInfo)
            _ColumnInfo = value
        End Set
    End Property
    Private Sub ucSearchBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'see if we are already set up and if so load up the search text
        If Not ColumnInfo Is Nothing Then
            ' Setting the text fires TextChanged, which fills the drop-down. This needs ColumnInfo
            ' set before Load.
            txtSearch.Text = ColumnInfo.SearchText
        End If

    End Sub
    Private Sub ddlSearchType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddlSearchType.SelectedValueChanged
        If ddlSearchType.SelectedIndex = -1 Then
            ' A cleared drop-down resets the comparison to the StartsWith default,
            ' so emptying the text leaves StartsWith.
            Me.ComparisonType = FilterComparisionOperator.StartsWith
            Exit Sub
        End If
        Me.ComparisonType = CType(ddlSearchType.SelectedItem, FilterComparisionOperator)

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        'if text has changed but is empty set our stuff to default values
        If txtSearch.Text = String.Empty Then
            ' This fires SelectedValueChanged, which sets ComparisonType to StartsWith.
            ddlSearchType.SelectedIndex = -1
            ddlSearchType.TabStop = False
            Exit Sub
        End If
        'else set the values appropriately
        Dim ct As Infragistics.Win.UltraWinGrid.FilterComparisionOperator = _ComparisonType
        If Not ColumnInfo Is Nothing AndAlso ddlSearchType.SelectedIndex = -1 Then
            ' The column's saved comparison wins over this control's own value when the
            ' drop-down has no selection yet.
            ct = ColumnInfo.ComparisonType
        End If
        ddlSearchType.DataSource = System.Enum.GetValues(GetType(Infragistics.Win.UltraWinGrid.FilterComparisionOperator))
        ' Selected after binding, because rebinding the enum list can change the selection.
        ddlSearchType.SelectedItem = ct
        ddlSearchType.TabStop = True
    End Sub
End Class
