' Generated: the child collections (loaded by CourtTypeProcessActionTypeID) and the referenced objects of cCourtTypeProcessActionType.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtTypeProcessActionType
        ''' <summary>The cCourtTypeProcessActionTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCourtTypeProcessActionTypes As cCourtTypeProcessActionTypes
            Get
                Return TryCast(ParentCollection, cCourtTypeProcessActionTypes)
            End Get
        End Property

    End Class

End Namespace
