' What the new case screens (010: frmNewCase, frmNewCaseSimple) and the case's charge grids need
' of the charges: a new charge is numbered after the others.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharges
        ''' <summary>A new charge, added to the collection and numbered last (ChargeCount).</summary>
        Public Overrides Function CreateNew() As cCaseCharge
            Dim lCharge As cCaseCharge = MyBase.CreateNew()
            lCharge.ChargeCount = Count
            Return lCharge
        End Function
    End Class

End Namespace
