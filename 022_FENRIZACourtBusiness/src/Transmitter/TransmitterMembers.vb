' What the citation scan transmitter (001) calls on the business library: the lists that its
' login preloads, and the check of a citation number against the court's citations.
Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal

        Public ReadOnly Property CourtTypeJudges As cCourtTypeJudges
            Get
                Return GetGlobalCollection(Of cCourtTypeJudges)()
            End Get
        End Property

        ''' <summary>Loads the field defaults now, so that later screens find them loaded.</summary>
        Public Sub InstantiateFieldDefaults()
            GetGlobalCollection(Of cFieldDefaults)()
        End Sub

    End Class

    Public Class cCourtTypeJudges
        Inherits cGlobalList(Of cCourtTypeJudge)
    End Class

    Partial Public Class cStatutes
        Implements IAutoCompleteSupport

        ''' <summary>The values of a column of the statutes (those the filter lets through), for a lookup box's auto-complete.</summary>
        Public Function GetAutoCompleteData(ByVal pDisplayMember As String, ByVal pFilter As FENRIZAFilterValue) As Windows.Forms.AutoCompleteStringCollection Implements IAutoCompleteSupport.GetAutoCompleteData
            Dim lList As New Windows.Forms.AutoCompleteStringCollection
            For Each lStatute As cStatute In Me
                If pFilter IsNot Nothing AndAlso GetItemByFieldValue(pDisplayMember, lStatute.FieldByName(pDisplayMember), pFilter) Is Nothing Then Continue For
                Dim lValue As String = CStrFromObj(lStatute.FieldByName(pDisplayMember))
                If lValue <> "" AndAlso Not lList.Contains(lValue) Then lList.Add(lValue)
            Next
            Return lList
        End Function

    End Class

    Partial Public Class cCitation

        ''' <summary>
        ''' Whether the court's database behind the connection string holds a citation of that number,
        ''' stored whole or, as the transmitter stores it, apart from its check digit.
        ''' </summary>
        Public Shared Function CheckForDuplicateCitationNumber(ByVal pCitationNumber As String, ByVal pConnectionString As String) As Boolean
            Using lDB As New FENRIZADataBase(pConnectionString, FENRIZADataBase.PTGDBPlatform.MSSQL, pAsDefault:=False)
                Return CIntFromObj(Scalar(lDB, "SELECT COUNT(*) FROM tblCitation WHERE CitationNumber = @CitationNumber OR CONCAT(CitationNumber, CheckDigit) = @CitationNumber", "@CitationNumber", If(pCitationNumber, "").Trim)) > 0
            End Using
        End Function

    End Class

End Namespace
