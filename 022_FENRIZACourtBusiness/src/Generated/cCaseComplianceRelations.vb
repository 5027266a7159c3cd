' Generated: the child collections (loaded by CaseComplianceID) and the referenced objects of cCaseCompliance.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCompliance
        ''' <summary>The cComplianceType of ComplianceTypeID, from the global list.</summary>
        Public ReadOnly Property ComplianceType As cComplianceType
            Get
                Return CType(GlobalClass, cGlobal).ComplianceTypes.GetByID(ComplianceTypeID)
            End Get
        End Property

    End Class

End Namespace
