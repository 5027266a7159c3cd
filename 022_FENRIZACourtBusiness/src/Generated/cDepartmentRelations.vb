' Generated: the child collections (loaded by DepartmentID) and the referenced objects of cDepartment.
Namespace FENRIZA.Court.Business

    Partial Public Class cDepartment
        ''' <summary>The cDepartments that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentDepartments As cDepartments
            Get
                Return TryCast(ParentCollection, cDepartments)
            End Get
        End Property

    End Class

End Namespace
