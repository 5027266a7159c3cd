' Generated: the child collections (loaded by CloseoutID) and the referenced objects of cCloseout.
Namespace FENRIZA.Court.Business

    Partial Public Class cCloseout
        Private _TransactionPayments As cTransactionPayments

        <ForeignKeyTable("tblTransactionPayment")>
        Public ReadOnly Property TransactionPayments As cTransactionPayments
            Get
                Return ChildList(_TransactionPayments, Me)
            End Get
        End Property

        ''' <summary>The cCloseouts that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCloseouts As cCloseouts
            Get
                Return TryCast(ParentCollection, cCloseouts)
            End Get
        End Property

    End Class

End Namespace
