' User control that lists one party's login history in a flex grid, newest first by CreateDate.
' The grid is filled when the control loads and again whenever PartyID changes to a different
' value. An ID of zero or less leaves the grid empty.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo
Imports FENRIZA.Windows.WinFormUtilities

Public Class ucLoginHistoryGrid
    Inherits FENRIZAUserControl

    Protected _PartyID As Integer = 0

#Region " Properties "

    Public Property PartyID As Integer
        Set(value As Integer)
            If _PartyID <> value Then
                _PartyID = value
                Call PopulateGrid()
            End If
        End Set
        Get
            Return _PartyID
        End Get
    End Property

#End Region

    Private Sub ucLoginHistoryGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call PopulateGrid()
    End Sub

#Region " Methods "

    Protected Sub PopulateGrid()
        Call fgLoginHistory.Clear(ClearFlags.UserData)
        fgLoginHistory.DataSource = Nothing
        ' Only a positive ID queries the business layer, so the default of 0 shows a blank grid.
        If PartyID > 0 Then
            fgLoginHistory.DataSource = Business.cParty.LoginHistory(PartyID)
            fgLoginHistory.Sort(SortFlags.Descending, fgLoginHistory.Cols("CreateDate").Index)
        End If
    End Sub

#End Region

End Class
