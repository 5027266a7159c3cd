' Finding bonds: those of a booking number, and those no case holds yet (all, or of a number).
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBonds

        Public Sub LoadByBookingNumber(ByVal pBookingNumber As String)
            LoadBySQL("SELECT * FROM tblCaseBond WHERE BookingNumber = @BookingNumber ORDER BY CaseBondID", _DB.Param("@BookingNumber", If(pBookingNumber, "").Trim))
        End Sub

        ''' <summary>Leaves out (without deleting them) the bonds that a case holds.</summary>
        Public Sub RemoveBondsAssignedToCases()
            For Each lBond As cCaseBond In Me.Where(Function(b) b.CaseID > 0).ToList
                Remove(lBond)
                lBond.IsDeleted = False
            Next
        End Sub

        Public Sub LoadUnassignedBonds()
            LoadBySQL("SELECT * FROM tblCaseBond WHERE (CaseID IS NULL OR CaseID = 0) ORDER BY CaseBondID")
        End Sub

        Public Sub LoadUnassignedBondsByBondNumber(ByVal pBondNumber As String)
            LoadBySQL("SELECT * FROM tblCaseBond WHERE (CaseID IS NULL OR CaseID = 0) AND BondNumber = @BondNumber ORDER BY CaseBondID", _DB.Param("@BondNumber", If(pBondNumber, "").Trim))
        End Sub

    End Class

End Namespace
