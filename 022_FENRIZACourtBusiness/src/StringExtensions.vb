' The text match that 010's docket code auto-complete uses on codes and descriptions.
Imports System.Runtime.CompilerServices

Namespace FENRIZA.Court.Business

    Public Module StringExtensions
        ''' <summary>Whether the value holds pText, case ignored; an empty pText matches nothing.</summary>
        <Extension()>
        Public Function IsSimilarTo(ByVal pValue As String, ByVal pText As String) As Boolean
            If String.IsNullOrEmpty(pValue) OrElse String.IsNullOrEmpty(pText) Then Return False
            Return pValue.IndexOf(pText.Trim, StringComparison.OrdinalIgnoreCase) >= 0
        End Function
    End Module

End Namespace
