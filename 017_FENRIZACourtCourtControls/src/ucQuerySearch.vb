' Lists stored queries of one type in a grid and passes the query on the selected row to the
' embedded QAQueryGrid; set QueryType before calling PopulateGrid.
#Region " Imports "

Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

#End Region

Public Class ucQuerySearch

#Region " Class Variables "

    Protected _QueryType As String = String.Empty

#End Region

#Region " Public Properties "
    Public Property QueryType() As String
        Get
            Return _QueryType
        End Get
        Set(ByVal Value As String)
            _QueryType = Value
        End Set
    End Property

    Public ReadOnly Property SelectedQuery As cQuery
        Get
            ' Rows below Rows.Fixed are header rows with no data, so selecting one yields Nothing.
            If fgQueries.Row >= fgQueries.Rows.Fixed Then
                Dim QueryRow As System.Data.DataRowView = fgQueries.Rows(fgQueries.Row).DataSource
                Dim QueryID As Integer = CIntFromObj(QueryRow("QueryID"))
                ' An ID of zero or less is treated as no query instead of being looked up.
                If QueryID > 0 Then
                    Return Globals.Queries(QueryID)
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        End Get
    End Property
#End Region

#Region " Public Methods "

    Public Sub PopulateGrid()
        ' Cleared first so the detail grid drops the query from the previous list.
        QAQueryGrid.Query = Nothing 'reset

        fgQueries.DataSource = Globals.Queries.GetDataViewFiltered("QueryType='" & QueryType & "'")

    End Sub

    Private Sub fgQueries_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgQueries.SelChange
        Dim mQuery As cQuery = SelectedQuery
        ' A header or ID-less selection leaves the last shown query in place rather than clearing
        ' it.
        If mQuery IsNot Nothing Then
            QAQueryGrid.Query = mQuery
        End If
    End Sub

#End Region

End Class
