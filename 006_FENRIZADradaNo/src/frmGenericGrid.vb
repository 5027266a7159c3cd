' Shows any object in an Infragistics grid. The caller sets DataSource, and optionally DateFormat,
' before the form loads. Load then binds the data, applies the format to DateTime columns of the
' first band, and auto-sizes every column in that band.
Imports Infragistics.Win.UltraWinGrid

Public Class frmGenericGrid

    Private _Datasource As Object
    Private _DateFormat As String = ""

    Public Property DataSource() As Object
        Get
            Return _Datasource
        End Get
        Set(ByVal value As Object)
            _Datasource = value
        End Set
    End Property

    Public Property DateFormat() As String
        Get
            Return _DateFormat
        End Get
        Set(value As String)
            _DateFormat = value
        End Set
    End Property

    ''' <summary>
    ''' Any key that reaches this handler closes the form, whatever the key is.
    ''' </summary>
    Private Sub frmGenericGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Me.Close()
    End Sub

    Private Sub frmGenericGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ugGeneric.DataSource = DataSource
        For Each vCol As UltraGridColumn In ugGeneric.DisplayLayout.Bands(0).Columns
            ' An empty DateFormat leaves DateTime columns with the grid's default display.
            If DateFormat <> "" AndAlso vCol.DataType Is GetType(DateTime) Then
                vCol.Format = DateFormat
            End If
            vCol.PerformAutoResize()
        Next
    End Sub

End Class
