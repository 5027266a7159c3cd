' The collections as data sources: combo boxes, lists and grids bind to their items, as the
' screens that set a collection as DataSource expect.
Namespace FENRIZA.SharedRemoting

    Partial Public Class FENRIZABaseClassCollection(Of T As {FENRIZABaseClassItem, New})
        Implements System.ComponentModel.IListSource

        Public ReadOnly Property ContainsListCollection As Boolean Implements System.ComponentModel.IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        Public Function GetList() As IList Implements System.ComponentModel.IListSource.GetList
            Return InnerList
        End Function
    End Class

End Namespace
