' Stand-in for the Base36 number library that bCitation calls to check predipod citation numbers.
Namespace Base36

    Public NotInheritable Class Base36
        Private Const Digits As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"

        Private Sub New()
        End Sub

        ''' <summary>The value of a base 36 number ("0000A" gives 10); throws on any other character.</summary>
        Public Shared Function Base36ToNumber(ByVal value As String) As Long
            Dim n As Long = 0
            For Each ch As Char In value.ToUpperInvariant()
                Dim d As Integer = Digits.IndexOf(ch)
                If d < 0 Then Throw New ArgumentException("Not a base 36 digit: " & ch)
                n = n * 36 + d
            Next
            Return n
        End Function
    End Class

End Namespace
