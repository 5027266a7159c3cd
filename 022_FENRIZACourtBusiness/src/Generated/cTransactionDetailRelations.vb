' Generated: the child collections (loaded by TransactionDetailID) and the referenced objects of cTransactionDetail.
Namespace FENRIZA.Court.Business

    Partial Public Class cTransactionDetail
        Private _CaseBond As cCaseBond

        ''' <summary>The cCaseBond of CaseBondID, loaded on first use.</summary>
        Public Property CaseBond As cCaseBond
            Get
                If _CaseBond Is Nothing OrElse _CaseBond.ID <> CaseBondID Then
                    _CaseBond = New cCaseBond(_DB)
                    If CaseBondID <= 0 OrElse _CaseBond.Load(CaseBondID) = 0 Then _CaseBond = Nothing
                End If
                Return _CaseBond
            End Get
            Set(ByVal value As cCaseBond)
                _CaseBond = value
                CaseBondID = If(value Is Nothing, 0, value.CaseBondID)
            End Set
        End Property

        Private _CaseFee As cCaseFee

        ''' <summary>The cCaseFee of CaseFeeID, loaded on first use.</summary>
        Public Property CaseFee As cCaseFee
            Get
                If _CaseFee Is Nothing OrElse _CaseFee.ID <> CaseFeeID Then
                    _CaseFee = New cCaseFee(_DB)
                    If CaseFeeID <= 0 OrElse _CaseFee.Load(CaseFeeID) = 0 Then _CaseFee = Nothing
                End If
                Return _CaseFee
            End Get
            Set(ByVal value As cCaseFee)
                _CaseFee = value
                CaseFeeID = If(value Is Nothing, 0, value.CaseFeeID)
            End Set
        End Property

        ''' <summary>The cFee of FeeID, from the global list.</summary>
        Public ReadOnly Property Fee As cFee
            Get
                Return CType(GlobalClass, cGlobal).Fees.GetByID(FeeID)
            End Get
        End Property

        Private _GLDetails As cGLDetails

        <ForeignKeyTable("tblGLDetail")>
        Public ReadOnly Property GLDetails As cGLDetails
            Get
                Return ChildList(_GLDetails, Me)
            End Get
        End Property

        ''' <summary>The cTransactionDetails that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentTransactionDetails As cTransactionDetails
            Get
                Return TryCast(ParentCollection, cTransactionDetails)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
