' Generated: the fees (through tblFeeGroupFee) and the referenced objects of cFeeGroup.
Namespace FENRIZA.Court.Business

    Partial Public Class cFeeGroup
        Private _Fees As cFees

        ''' <summary>The fees of the group: those that its rows of tblFeeGroupFee name.</summary>
        Public ReadOnly Property Fees As cFees
            Get
                If _Fees Is Nothing Then
                    _Fees = New cFees With {._DB = _DB}
                    _Fees.LoadBySQL("SELECT f.* FROM tblFee f JOIN tblFeeGroupFee gf ON gf.FeeID = f.FeeID WHERE gf.FeeGroupID = @ID ORDER BY gf.FeeGroupFeeID", _DB.Param("@ID", ID))
                End If
                Return _Fees
            End Get
        End Property

        ''' <summary>The cFeeGroups that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentFeeGroups As cFeeGroups
            Get
                Return TryCast(ParentCollection, cFeeGroups)
            End Get
        End Property

    End Class

End Namespace
