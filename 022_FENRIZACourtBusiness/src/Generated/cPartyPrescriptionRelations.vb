' Generated: the child collections (loaded by PartyPrescriptionID) and the referenced objects of cPartyPrescription.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyPrescription
        ''' <summary>The cPartyPrescriptions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyPrescriptions As cPartyPrescriptions
            Get
                Return TryCast(ParentCollection, cPartyPrescriptions)
            End Get
        End Property

    End Class

End Namespace
