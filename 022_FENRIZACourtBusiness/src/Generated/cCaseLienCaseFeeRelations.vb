' Generated: the child collections (loaded by CaseLienCaseFeeID) and the referenced objects of cCaseLienCaseFee.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseLienCaseFee
        ''' <summary>The cCaseLienCaseFees that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseLienCaseFees As cCaseLienCaseFees
            Get
                Return TryCast(ParentCollection, cCaseLienCaseFees)
            End Get
        End Property

    End Class

End Namespace
