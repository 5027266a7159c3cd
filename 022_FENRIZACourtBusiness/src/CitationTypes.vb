' What the citation entry screens share with the business layer: the contract of a citation
' entry control, and the rows that the citation search procedures list.
Namespace FENRIZA.Court.Business

    ''' <summary>A control that shows and edits one citation of a case (or of a charge).</summary>
    Public Interface ICitationControl
        Event CitationChanged(ByVal citation As cCitation, ByVal sender As EventArgs)
        Event CopyFromPrevious(ByVal citation As cCitation)
        Event HighlightField(ByVal pField As String, ByVal sender As EventArgs)
        Event CitationAdded(ByVal citation As cCitation, ByVal sender As EventArgs)
        Property Citation As cCitation
        Property ParentCase As cCase
        Property CaseCharge As cCaseCharge
        Property CopyAvailable As Boolean
        Property Enabled As Boolean
        Sub BringToFront()
        Sub Dispose()
        Sub Focus()
        Sub FocusField(ByVal pFieldName As String)
        Sub Populate()
        Function SaveCitation() As Boolean
    End Interface

    ''' <summary>An agency as win_GetAgenciesForCitationSearch_2_5 lists it.</summary>
    Public Class AgencyCitationResult
        Public Property PartyID As Integer
        Public Property PartyCode As String = ""
        Public Property DisplayName As String = ""
    End Class

    ''' <summary>A county branch as win_GetCountyBranchesForCitationSearch_2_5 lists it.</summary>
    Public Class CountyBranchCitationResult
        Public Property CountyBranchID As Integer
        Public Property CountyBranchCode As String = ""
        Public Property CountyBranchDescription As String = ""
    End Class

    ''' <summary>An active officer for citation entry.</summary>
    Public Class PartyOfficerCitationResult
        Public Property PartyID As Integer
        Public Property PartyCode As String = ""
        Public Property BadgeNumber As String = ""
        Public Property DisplayName As String = ""
    End Class

    Partial Public Class cParty

        ''' <summary>The active officers (parties of type OFF) with their badge numbers, by name.</summary>
        Public Shared Function GetPartyOfficersForCitationEntry(Optional ByVal pDB As FENRIZADataBase = Nothing) As List(Of PartyOfficerCitationResult)
            Dim lResult As New List(Of PartyOfficerCitationResult)
            For Each lRow As DataRow In Table(DB(pDB), "SELECT PartyID, PartyCode, BadgeNumber FROM tblParty WHERE PrimaryPartyType = @PartyType AND ISNULL(Active, 1) = 1", "@PartyType", "OFF").Rows
                lResult.Add(New PartyOfficerCitationResult With {.PartyID = CIntFromObj(lRow("PartyID")), .PartyCode = CStrFromObj(lRow("PartyCode")), .BadgeNumber = CStrFromObj(lRow("BadgeNumber")), .DisplayName = GetPartyDisplayName(CIntFromObj(lRow("PartyID")), pDB)})
            Next
            Return lResult.OrderBy(Function(o) o.DisplayName).ToList
        End Function

    End Class

End Namespace
