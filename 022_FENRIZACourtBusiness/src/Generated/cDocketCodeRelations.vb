' Generated: the child collections (loaded by DocketCodeID) and the referenced objects of cDocketCode.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocketCode
        ''' <summary>The cDocketCodes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentDocketCodes As cDocketCodes
            Get
                Return TryCast(ParentCollection, cDocketCodes)
            End Get
        End Property

    End Class

End Namespace
