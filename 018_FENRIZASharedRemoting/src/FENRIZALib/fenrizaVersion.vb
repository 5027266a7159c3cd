' FENRIZALib: a program or database version
' (Major.Minor.Revision.DBRevision).
Namespace FENRIZALib

    Public Class fenrizaVersion
        Public Property Major As Integer
        Public Property Minor As Integer
        Public Property Revision As Integer
        Public Property DBRevision As Integer

        Public ReadOnly Property VersionString As String
            Get
                Return Major & "." & Minor & "." & Revision & "." & DBRevision
            End Get
        End Property

        ''' <summary>Reads "1.2.3.4"; missing or unreadable parts are 0.</summary>
        Public Shared Function Parse(ByVal pText As String) As fenrizaVersion
            ' Nothing is read as empty text. For "1.2" only indexes 0 and 1 exist, so Revision and
            ' DBRevision become 0, and any parts after the fourth are ignored.
            Dim lParts As String() = If(pText, "").Split("."c)
            Dim lPart As Func(Of Integer, Integer) = Function(i) If(i < lParts.Length, Conversion.CIntFromObj(lParts(i)), 0)
            Return New fenrizaVersion With {.Major = lPart(0), .Minor = lPart(1), .Revision = lPart(2), .DBRevision = lPart(3)}
        End Function

        ''' <summary>Below 0 when this version is older than pOther, 0 when equal, above 0 when newer.</summary>
        Public Function Compare(ByVal pOther As fenrizaVersion, ByVal pIgnoreDBRevision As Boolean) As Integer
            ' The first part that differs decides the result: 2.0.9 against 2.1.0 returns a
            ' negative value at Minor. pOther must not be Nothing.
            Dim lResult As Integer = Major.CompareTo(pOther.Major)
            If lResult = 0 Then lResult = Minor.CompareTo(pOther.Minor)
            If lResult = 0 Then lResult = Revision.CompareTo(pOther.Revision)
            If lResult = 0 AndAlso Not pIgnoreDBRevision Then lResult = DBRevision.CompareTo(pOther.DBRevision)
            Return lResult
        End Function

        Public Overrides Function ToString() As String
            Return VersionString
        End Function
    End Class

End Namespace
