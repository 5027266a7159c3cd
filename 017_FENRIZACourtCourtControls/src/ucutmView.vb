' Wraps the utmView toolbars manager: it re-raises tool clicks as this control's own ToolClick
' event and exposes the tools and update batching, so owners handle and configure tools through
' this control alone.
Imports Infragistics.Win.UltraWinToolbars

Public Class ucutmView
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    Public Event ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)

#Region "EVENT HANDLERS - utmView"

    Private Sub utmView_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmView.ToolClick
        RaiseEvent ToolClick(sender, e)
    End Sub

#End Region

    Public ReadOnly Property Tools() As RootToolsCollection
        Get
            Return Me.utmView.Tools
        End Get
    End Property

    ''' <summary>
    ''' Pair each call with EndUpdate around bulk changes to Tools; both calls go straight to
    ''' utmView.
    ''' </summary>
    Public Sub BeginUpdate()
        Me.utmView.BeginUpdate()
    End Sub

    Public Sub EndUpdate()
        Me.utmView.EndUpdate()
    End Sub

End Class
