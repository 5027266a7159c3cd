' A citation, and a case's citations, checked for the state's traffic system (TCATS) when the
' defendant's data or a charge changes: what the system needs is listed in the citation's
' TCATSErrors and Valid tells whether it can be sent; TCATSLastID is set once it was sent.
Namespace FENRIZA.Court.Business

    Partial Public Class cCitations

        ''' <summary>How many of the citations were never sent to the state's traffic system.</summary>
        Public Function CountNotSentToTCATS() As Integer
            Return Me.Count(Function(c) Not c.IsDeleted AndAlso c.TCATSLastID <= 0)
        End Function

        ''' <summary>Checks each citation for the state's traffic system (ValidateTCATS) and saves it.</summary>
        Public Sub ValidateForTCATS()
            For Each lCitation As cCitation In Me.Where(Function(c) Not c.IsDeleted).ToList
                lCitation.ValidateTCATS(True)
            Next
        End Sub

    End Class

    Partial Public Class cCitation

        ''' <summary>
        ''' Checks what the state's traffic system needs: the number, violation date and statute,
        ''' and the case's defendant with date of birth and driver license; the findings go to
        ''' TCATSErrors and Valid (pSave stores them). True when nothing is missing.
        ''' </summary>
        Public Function ValidateTCATS(ByVal pSave As Boolean) As Boolean
            Dim lErrors As New List(Of String)
            If String.IsNullOrWhiteSpace(CitationNumber) Then lErrors.Add("The citation number is required.")
            If ViolationDate = Date.MinValue Then lErrors.Add("The violation date is required.")
            If StatuteID <= 0 AndAlso InitialStatuteID <= 0 Then lErrors.Add("The statute is required.")
            Dim lCitations As cCitations = TryCast(ParentCollection, cCitations)
            Dim lCase As cCase = If(lCitations Is Nothing, Nothing, TryCast(lCitations.ParentItem, cCase))
            If lCase Is Nothing Then lCase = ParentCase
            Dim lDefendant As cCaseParty = If(lCase Is Nothing, Nothing, lCase.FirstDefendant)
            Dim lParty As cParty = If(lDefendant Is Nothing, Nothing, lDefendant.Party)
            If lParty Is Nothing Then
                lErrors.Add("The case has no defendant.")
            Else
                If lParty.DOB = Date.MinValue Then lErrors.Add("The defendant's date of birth is required.")
                If String.IsNullOrWhiteSpace(lParty.DriversLicenseNumber) Then lErrors.Add("The defendant's driver license number is required.")
                If String.IsNullOrWhiteSpace(lParty.DriversLicenseState) Then lErrors.Add("The defendant's driver license state is required.")
            End If
            TCATSErrors = String.Join(Environment.NewLine, lErrors)
            Valid = lErrors.Count = 0
            ValidateCitationForTCATS = True
            If pSave Then Save()
            Return Valid
        End Function

    End Class

End Namespace
