' Docket rules that the main program's (010) reports call: the reference number a docket entry
' is given (the next of tblDocketRefNumber, stored on the docket), and the condition of an auto
' docket field that decides which items a multi-print run keeps.
Namespace FENRIZA.Court.Business

    Public NotInheritable Class cDocketRefNumber

        ''' <summary>Gives the docket entry the next reference number, stores it on the docket and returns it.</summary>
        Public Shared Function UpdateCaseDocketRefNum(ByVal pCaseID As Integer, ByVal pCaseDocketID As Integer, ByVal pDocketDate As Date, ByVal pDocketSequenceNumber As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As String
            Dim lNumber As Integer = CIntFromObj(Scalar(DB(pDB), "INSERT INTO tblDocketRefNumber (CaseID, CaseDocketID, DocketDate, DocketSequenceNumber) VALUES (@CaseID, @CaseDocketID, @DocketDate, @Sequence); SELECT CAST(SCOPE_IDENTITY() AS int)",
                                                        "@CaseID", pCaseID, "@CaseDocketID", pCaseDocketID, "@DocketDate", If(pDocketDate = Date.MinValue, CObj(DBNull.Value), pDocketDate), "@Sequence", pDocketSequenceNumber))
            Dim lReference As String = lNumber.ToString("00000000")
            Scalar(DB(pDB), "UPDATE tblCaseDocket SET ReferenceNumber = @ReferenceNumber WHERE CaseDocketID = @CaseDocketID", "@ReferenceNumber", lReference, "@CaseDocketID", pCaseDocketID)
            Return lReference
        End Function

    End Class

    Public NotInheritable Class cAutoDocketField

        ''' <summary>
        ''' Whether the item meets the condition (an expression over its [fields], computed by the
        ''' parser that has the item as owner); an empty condition is always met, one that cannot
        ''' be computed never.
        ''' </summary>
        Public Shared Function Compare(ByVal pCondition As String, ByVal pItem As Object, ByVal pCase As cCase, ByVal pGlobals As Object, ByVal pQueryField As cQueryField, ByVal pParser As FENRIZALib.FENRIZAParser) As Boolean
            If String.IsNullOrWhiteSpace(pCondition) Then Return True
            pParser.Text = pCondition.Trim
            If pParser.OwnerObject Is Nothing Then pParser.OwnerObject = If(pItem, CObj(pCase))
            Dim lMessage As String = ""
            Return CBoolFromObj(pParser.Eval(False, lMessage, False))
        End Function

    End Class

End Namespace
