' Generated: the child collections (loaded by ProsecutorFinalActionID) and the referenced objects of cProsecutorFinalAction.
Namespace FENRIZA.Court.Business

    Partial Public Class cProsecutorFinalAction
        ''' <summary>The cProsecutorFinalActions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentProsecutorFinalActions As cProsecutorFinalActions
            Get
                Return TryCast(ParentCollection, cProsecutorFinalActions)
            End Get
        End Property

    End Class

End Namespace
