' Generated: the child collections (loaded by PartyTestID) and the referenced objects of cPartyTest.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyTest
        ''' <summary>The cPartyTests that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyTests As cPartyTests
            Get
                Return TryCast(ParentCollection, cPartyTests)
            End Get
        End Property

    End Class

End Namespace
