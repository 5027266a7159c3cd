' Generated: the child collections (loaded by DocumentSignatureID) and the referenced objects of cDocumentSignature.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocumentSignature
        ''' <summary>The cDocumentSignatures that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentDocumentSignatures As cDocumentSignatures
            Get
                Return TryCast(ParentCollection, cDocumentSignatures)
            End Get
        End Property

    End Class

End Namespace
