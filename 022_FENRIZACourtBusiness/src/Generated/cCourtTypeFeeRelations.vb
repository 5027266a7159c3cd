' Generated: the child collections (loaded by CourtTypeFeeID) and the referenced objects of cCourtTypeFee.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtTypeFee
        ''' <summary>The cCourtTypeFees that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCourtTypeFees As cCourtTypeFees
            Get
                Return TryCast(ParentCollection, cCourtTypeFees)
            End Get
        End Property

    End Class

End Namespace
