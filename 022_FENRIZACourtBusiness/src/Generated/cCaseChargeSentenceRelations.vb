' Generated: the child collections (loaded by CaseChargeSentenceID) and the referenced objects of cCaseChargeSentence.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseChargeSentence
        ''' <summary>The cCaseChargeSentences that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseChargeSentences As cCaseChargeSentences
            Get
                Return TryCast(ParentCollection, cCaseChargeSentences)
            End Get
        End Property

    End Class

End Namespace
