' The lists that cGlobal holds (court types, fees, queries, users...): the screens index them by
' the item's ID, e.g. Globals.CourtTypes(CourtTypeID).
Namespace FENRIZA.Court.Business

    Public Class cGlobalList(Of T As {FENRIZABaseClassItem, New})
        Inherits FENRIZABaseClassCollection(Of T)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

        ''' <summary>The item with that ID; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pID As Integer) As T
            Get
                Return GetByID(pID)
            End Get
        End Property

        Public Overloads Function Contains(ByVal pID As Integer) As Boolean
            Return GetByID(pID) IsNot Nothing
        End Function

    End Class

End Namespace
