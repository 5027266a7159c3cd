''' <summary>
''' Exposes the utmUnassigned toolbar's tools and update batching to a host, and re-raises its tool
''' clicks with the original sender and arguments unchanged.
''' </summary>
Public Class ucutmUnassigned
    Public Event ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)

    Private Sub utmUnassigned_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmUnassigned.ToolClick
        RaiseEvent ToolClick(sender, e)
    End Sub
    Public ReadOnly Property Tools As Infragistics.Win.UltraWinToolbars.RootToolsCollection
        Get
            Return utmUnassigned.Tools
        End Get
    End Property
    ''' <summary>
    ''' Callers should pair this with EndUpdate, because both only forward to the toolbar's own
    ''' update methods.
    ''' </summary>
    Public Sub BeginUpdate()
        utmUnassigned.BeginUpdate()
    End Sub
    Public Sub EndUpdate()
        utmUnassigned.EndUpdate()
    End Sub
End Class
