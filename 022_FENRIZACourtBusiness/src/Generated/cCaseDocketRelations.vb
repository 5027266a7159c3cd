' Generated: the child collections (loaded by CaseDocketID) and the referenced objects of cCaseDocket.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseDocket
        Private _CaseNotes As cCaseNotes

        <ForeignKeyTable("tblCaseNote")>
        Public ReadOnly Property CaseNotes As cCaseNotes
            Get
                Return ChildList(_CaseNotes, Me)
            End Get
        End Property

        ''' <summary>The cDocketCode of DocketCodeID, from the global list.</summary>
        Public ReadOnly Property DocketCode As cDocketCode
            Get
                Return CType(GlobalClass, cGlobal).DocketCodes.GetByID(DocketCodeID)
            End Get
        End Property

        Private _Documents As cDocuments

        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments
            Get
                Return ChildList(_Documents, Me)
            End Get
        End Property

    End Class

End Namespace
