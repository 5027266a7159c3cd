' Generated: the child collections (loaded by PartyResultID) and the referenced objects of cPartyResult.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyResult
        ''' <summary>The cPartyResults that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyResults As cPartyResults
            Get
                Return TryCast(ParentCollection, cPartyResults)
            End Get
        End Property

    End Class

End Namespace
