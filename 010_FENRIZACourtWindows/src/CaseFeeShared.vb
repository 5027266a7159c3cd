''' <summary>
''' Sealed class with no members, so it holds no state or behavior.
''' </summary>
Public NotInheritable Class CaseFeeShared

End Class
