' A docket entered on the case screen's Dockets tab comes with sequence number 0, for the
' database to number: a new docket without a number takes the next one of its day as it is
' saved, so it is stored and told to the case's grids with it.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseDocket
        Public Overrides Sub Save()
            If IsNew AndAlso Not IsDeleted AndAlso DocketSequenceNumber = 0 AndAlso CaseID > 0 Then DocketSequenceNumber = cCase.SetGetNextDocketSequenceNumber(CaseID, DocketDate, 0, _DB)
            MyBase.Save()
        End Sub
    End Class

End Namespace
