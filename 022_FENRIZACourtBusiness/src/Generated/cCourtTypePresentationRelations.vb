' Generated: the child collections (loaded by CourtTypePresentationID) and the referenced objects of cCourtTypePresentation.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtTypePresentation
        Private _CaseNotes As cCaseNotes

        <ForeignKeyTable("tblCaseNote")>
        Public ReadOnly Property CaseNotes As cCaseNotes
            Get
                Return ChildList(_CaseNotes, Me)
            End Get
        End Property

        Private _Fees As cFees

        <ForeignKeyTable("tblFee")>
        Public ReadOnly Property Fees As cFees
            Get
                Return ChildList(_Fees, Me)
            End Get
        End Property

        Private _Parties As cParties

        <ForeignKeyTable("tblParty")>
        Public ReadOnly Property Parties As cParties
            Get
                Return ChildList(_Parties, Me)
            End Get
        End Property

        ''' <summary>The cCourtTypePresentations that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCourtTypePresentations As cCourtTypePresentations
            Get
                Return TryCast(ParentCollection, cCourtTypePresentations)
            End Get
        End Property

    End Class

End Namespace
