' Generated: the child collections (loaded by ComplianceTypeID) and the referenced objects of cComplianceType.
Namespace FENRIZA.Court.Business

    Partial Public Class cComplianceType
        ''' <summary>The cComplianceTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentComplianceTypes As cComplianceTypes
            Get
                Return TryCast(ParentCollection, cComplianceTypes)
            End Get
        End Property

    End Class

End Namespace
