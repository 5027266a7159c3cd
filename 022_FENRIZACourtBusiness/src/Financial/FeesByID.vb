' The fee lists are read by the fee's ID (010: Globals.Fees(FeeID), a fee's
' FeeDisbursements(FeeDisbursementID) after Contains(ID)), not by position.
Namespace FENRIZA.Court.Business

    Partial Public Class cFees
        Default Public Shadows ReadOnly Property Item(ByVal pFeeID As Integer) As cFee
            Get
                Return GetByID(pFeeID)
            End Get
        End Property
    End Class

    Partial Public Class cFeeDisbursements
        Default Public Shadows ReadOnly Property Item(ByVal pFeeDisbursementID As Integer) As cFeeDisbursement
            Get
                Return GetByID(pFeeDisbursementID)
            End Get
        End Property
    End Class

End Namespace
