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

    End Class

End Namespace
