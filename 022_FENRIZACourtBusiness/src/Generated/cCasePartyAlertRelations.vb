' Generated: the child collections (loaded by CasePartyAlertID) and the referenced objects of cCasePartyAlert.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePartyAlert
        ''' <summary>The cCasePartyAlerts that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePartyAlerts As cCasePartyAlerts
            Get
                Return TryCast(ParentCollection, cCasePartyAlerts)
            End Get
        End Property

    End Class

End Namespace
