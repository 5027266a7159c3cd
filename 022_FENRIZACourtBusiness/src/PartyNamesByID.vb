' A party's names are read by the name's ID (010: a charge's disposition and arrest names,
' PartyNames.Item(DispositionPartyNameID)), not by position.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyNames
        Default Public Shadows ReadOnly Property Item(ByVal pPartyNameID As Integer) As cPartyName
            Get
                Return GetByID(pPartyNameID)
            End Get
        End Property
    End Class

End Namespace
