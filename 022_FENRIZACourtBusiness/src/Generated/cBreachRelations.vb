' Generated: the child collections (loaded by BreachID) and the referenced objects of cBreach.
Namespace FENRIZA.Court.Business

    Partial Public Class cBreach
        ''' <summary>The cBreaches that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentBreaches As cBreaches
            Get
                Return TryCast(ParentCollection, cBreaches)
            End Get
        End Property

    End Class

End Namespace
