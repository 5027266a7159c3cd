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

        ''' <summary>The items as a table of their columns, filtered and sorted (DataView expressions).</summary>
        Public Overloads Function GetDataViewSorted(ByVal pSort As String, ByVal pRowFilter As String) As DataView
            Dim lFields As New List(Of String) From {FENRIZABaseClassItem.GetTableInfo(GetType(T)).GetSingleName & "ID"}
            lFields.AddRange(GetType(T).GetProperties.Where(Function(p) Attribute.IsDefined(p, GetType(DBColumn))).Select(Function(p) p.Name))
            Return New DataView(GetDataTableWithSpecificFields(lFields.Distinct(StringComparer.OrdinalIgnoreCase)), If(pRowFilter, ""), If(pSort, ""), DataViewRowState.CurrentRows)
        End Function

        Public Function GetDataViewFiltered(ByVal pRowFilter As String) As DataView
            Return GetDataViewSorted("", pRowFilter)
        End Function

        Public Overloads Function Contains(ByVal pID As Integer) As Boolean
            Return GetByID(pID) IsNot Nothing
        End Function

    End Class

End Namespace
