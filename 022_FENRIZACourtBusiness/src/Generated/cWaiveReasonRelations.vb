' Generated: the child collections (loaded by WaiveReasonID) and the referenced objects of cWaiveReason.
Namespace FENRIZA.Court.Business

    Partial Public Class cWaiveReason
        ''' <summary>The cWaiveReasons that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentWaiveReasons As cWaiveReasons
            Get
                Return TryCast(ParentCollection, cWaiveReasons)
            End Get
        End Property

    End Class

End Namespace
