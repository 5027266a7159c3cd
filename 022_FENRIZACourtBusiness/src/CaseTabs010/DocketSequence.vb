' A docket entered on the case screen's Dockets tab is saved with sequence number 0, for the
' database to number: a new docket without a number takes the next one of its day.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseDocket
        Public Overrides Sub Save()
            Dim lNumber As Boolean = IsNew AndAlso Not IsDeleted AndAlso DocketSequenceNumber = 0 AndAlso CaseID > 0
            MyBase.Save()
            If lNumber Then
                DocketSequenceNumber = cCase.SetGetNextDocketSequenceNumber(CaseID, DocketDate, CaseDocketID, _DB)
                MarkClean()
            End If
        End Sub
    End Class

End Namespace
