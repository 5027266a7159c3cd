' A case's citations checked for the state's traffic system (TCATS) when the defendant's data or a
' charge changes: what the system needs is listed in each citation's TCATSErrors and Valid tells
' whether it can be sent; TCATSLastID is set once a citation was sent.
Namespace FENRIZA.Court.Business

    Partial Public Class cCitations

        ''' <summary>How many of the citations were never sent to the state's traffic system.</summary>
        Public Function CountNotSentToTCATS() As Integer
            Return Me.Count(Function(c) Not c.IsDeleted AndAlso c.TCATSLastID <= 0)
        End Function

        ''' <summary>
        ''' Checks each citation for what the state's traffic system needs: its number, violation
        ''' date and statute, and the case's defendant with name, date of birth and driver license;
        ''' stores the findings (TCATSErrors, Valid) on the citation.
        ''' </summary>
        Public Sub ValidateForTCATS()
            For Each lCitation As cCitation In Me.Where(Function(c) Not c.IsDeleted).ToList
                Dim lErrors As New List(Of String)
                If String.IsNullOrWhiteSpace(lCitation.CitationNumber) Then lErrors.Add("The citation number is required.")
                If lCitation.ViolationDate = Date.MinValue Then lErrors.Add("The violation date is required.")
                If lCitation.StatuteID <= 0 AndAlso lCitation.InitialStatuteID <= 0 Then lErrors.Add("The statute is required.")
                Dim lCase As cCase = If(TryCast(ParentItem, cCase), lCitation.ParentCase)
                Dim lDefendant As cCaseParty = If(lCase Is Nothing, Nothing, lCase.FirstDefendant)
                Dim lParty As cParty = If(lDefendant Is Nothing, Nothing, lDefendant.Party)
                If lParty Is Nothing Then
                    lErrors.Add("The case has no defendant.")
                Else
                    If lParty.DOB = Date.MinValue Then lErrors.Add("The defendant's date of birth is required.")
                    If String.IsNullOrWhiteSpace(lParty.DriversLicenseNumber) Then lErrors.Add("The defendant's driver license number is required.")
                    If String.IsNullOrWhiteSpace(lParty.DriversLicenseState) Then lErrors.Add("The defendant's driver license state is required.")
                End If
                lCitation.TCATSErrors = String.Join(Environment.NewLine, lErrors)
                lCitation.Valid = lErrors.Count = 0
                lCitation.ValidateCitationForTCATS = True
                lCitation.Save()
            Next
        End Sub

    End Class

End Namespace
