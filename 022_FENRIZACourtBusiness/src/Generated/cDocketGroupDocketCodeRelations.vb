' Generated: the child collections (loaded by DocketGroupDocketCodeID) and the referenced objects of cDocketGroupDocketCode.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocketGroupDocketCode
        ''' <summary>The cDocketGroupDocketCodes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentDocketGroupDocketCodes As cDocketGroupDocketCodes
            Get
                Return TryCast(ParentCollection, cDocketGroupDocketCodes)
            End Get
        End Property

    End Class

End Namespace
