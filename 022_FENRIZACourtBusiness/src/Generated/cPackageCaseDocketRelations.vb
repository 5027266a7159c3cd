' Generated: the child collections (loaded by PackageCaseDocketID) and the referenced objects of cPackageCaseDocket.
Namespace FENRIZA.Court.Business

    Partial Public Class cPackageCaseDocket
        ''' <summary>The cPackageCaseDockets that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPackageCaseDockets As cPackageCaseDockets
            Get
                Return TryCast(ParentCollection, cPackageCaseDockets)
            End Get
        End Property

    End Class

End Namespace
