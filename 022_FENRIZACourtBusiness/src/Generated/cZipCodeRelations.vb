' Generated: the child collections (loaded by ZipCodeID) and the referenced objects of cZipCode.
Namespace FENRIZA.Court.Business

    Partial Public Class cZipCode
        ''' <summary>The cZipCodes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentZipCodes As cZipCodes
            Get
                Return TryCast(ParentCollection, cZipCodes)
            End Get
        End Property

    End Class

End Namespace
