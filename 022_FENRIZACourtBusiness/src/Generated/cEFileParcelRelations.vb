' Generated: the child collections (loaded by EFileParcelID) and the referenced objects of cEFileParcel.
Namespace FENRIZA.Court.Business

    Partial Public Class cEFileParcel
        ''' <summary>The cEFileParcels that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentEFileParcels As cEFileParcels
            Get
                Return TryCast(ParentCollection, cEFileParcels)
            End Get
        End Property

    End Class

End Namespace
