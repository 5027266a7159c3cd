' Generated: the child collections (loaded by PartyNameID) and the referenced objects of cPartyName.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyName
        ''' <summary>The cPartyNames that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyNames As cPartyNames
            Get
                Return TryCast(ParentCollection, cPartyNames)
            End Get
        End Property

    End Class

End Namespace
