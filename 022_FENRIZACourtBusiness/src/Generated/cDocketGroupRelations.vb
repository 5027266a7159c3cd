' Generated: the child collections (loaded by DocketGroupID) and the referenced objects of cDocketGroup.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocketGroup
        Private _DocketGroupDocketCodes As cDocketGroupDocketCodes

        <ForeignKeyTable("tblDocketGroupDocketCode")>
        Public ReadOnly Property DocketGroupDocketCodes As cDocketGroupDocketCodes
            Get
                Return ChildList(_DocketGroupDocketCodes, Me)
            End Get
        End Property

    End Class

End Namespace
