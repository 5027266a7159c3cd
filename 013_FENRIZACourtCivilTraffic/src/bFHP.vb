#Region "references"

Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Data
Imports FENRIZA.Court.Constants
Imports FENRIZA.SharedRemoting

#End Region

''' <summary>
''' Shared helpers only. The private constructor prevents instances.
''' </summary>
Public NotInheritable Class bFHP

    Private Sub New()
        'Do not let this class be constructed
    End Sub

    ''' <summary>
    ''' Check to see if the citation number has any data in this table
    ''' </summary>
    ''' <param name="citationNumber">string - citation number</param>
    ''' <param name="checkDigit">string - check digit</param>
    ''' <returns>Integer - ID of the matching data</returns>
    Public Shared Function eCitaionDataExists(ByVal citationNumber As String, ByVal checkDigit As String) As Integer
        Dim oFHP As cFHP

        ' Both values pass through SqlText so a quote inside them stays inside the literal.
        oFHP = New cFHP(Nothing, Nothing)
        oFHP.Load("SELECT * FROM tblFHP WITH(NOLOCK) WHERE CitationNumber = '" & SqlText(citationNumber) & "' AND CheckDigit = '" & SqlText(checkDigit) & "'")

        Return oFHP.ID

    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can stand inside a SQL string literal
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        ' Nothing comes back unchanged. Concatenated into the query, it becomes an empty
        ' literal.
        If value Is Nothing Then Return value
        ' For example, AB'12 becomes AB''12.
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns a new cFHP loaded by ID on every call.
    ''' </summary>
    Public Shared Function GetData(id As Integer) As cFHP
        Dim ofhp = New cFHP(Nothing, Nothing)
        ofhp.Load(id)

        Return ofhp
    End Function

End Class
