' A control's saved screen layout, for screens that load it by name here: the loading is the
' program's own, which it registers in StaticInfo.delPersistLoadControlData.
Public NotInheritable Class PersistUI
    Private Sub New()
    End Sub

    ''' <summary>Applies the saved layout to the control and returns it; Nothing when the program registered no loader.</summary>
    Public Shared Function PersistLoadControlData(ByVal ptControl As Control, ByVal psOptions As String) As PersistUICollection
        If StaticInfo.delPersistLoadControlData Is Nothing Then Return Nothing
        Return StaticInfo.delPersistLoadControlData(ptControl, psOptions)
    End Function
End Class
