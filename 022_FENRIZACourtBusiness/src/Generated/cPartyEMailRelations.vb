' Generated: the child collections (loaded by PartyEMailID) and the referenced objects of cPartyEMail.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyEMail
        ''' <summary>The cPartyEMails that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyEMails As cPartyEMails
            Get
                Return TryCast(ParentCollection, cPartyEMails)
            End Get
        End Property

    End Class

End Namespace
