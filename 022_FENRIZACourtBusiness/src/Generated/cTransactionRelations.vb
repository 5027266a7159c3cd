' Generated: the child collections (loaded by TransactionID) and the referenced objects of cTransaction.
Namespace FENRIZA.Court.Business

    Partial Public Class cTransaction
        Implements IImageClass

        Private _DocumentCount As Integer?

        ''' <summary>The page count: as last set (callers keep it as they add pages), else counted; a negative count is counted again.</summary>
        Public Property DocumentCount As Integer Implements IImageClass.DocumentCount
            Get
                Return If(_DocumentCount, Documents.Count)
            End Get
            Set(ByVal value As Integer)
                _DocumentCount = If(value < 0, New Integer?, value)
                OnValueChanged("DocumentCount", "DocumentCount")
            End Set
        End Property

        Public ReadOnly Property ClassID As Integer Implements IImageClass.ClassID
            Get
                Return ID
            End Get
        End Property

        ''' <summary>The text the image screens list the record by.</summary>
        Public ReadOnly Property DisplayText As String Implements IImageClass.DisplayText
            Get
                Return ToString()
            End Get
        End Property

        Public Function ClassGetTableName() As String Implements IImageClass.ClassGetTableName
            Return GetTableName()
        End Function

        Private _Documents As cDocuments

        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments Implements IImageClass.Documents
            Get
                If _Documents Is Nothing Then
                    _Documents = New cDocuments(Me)
                    If Not IsNew Then _Documents.LoadBySourceTableIDSourceTableName(ID, GetTableName())
                End If
                Return _Documents
            End Get
        End Property

        Private _PaymentPlan As cPaymentPlan

        ''' <summary>The cPaymentPlan of PaymentPlanID, loaded on first use.</summary>
        Public ReadOnly Property PaymentPlan As cPaymentPlan
            Get
                If _PaymentPlan Is Nothing OrElse _PaymentPlan.ID <> PaymentPlanID Then
                    _PaymentPlan = New cPaymentPlan(_DB)
                    If PaymentPlanID <= 0 OrElse _PaymentPlan.Load(PaymentPlanID) = 0 Then _PaymentPlan = Nothing
                End If
                Return _PaymentPlan
            End Get
        End Property

        Private _TransactionDetails As cTransactionDetails

        <ForeignKeyTable("tblTransactionDetail")>
        Public ReadOnly Property TransactionDetails As cTransactionDetails
            Get
                Return ChildList(_TransactionDetails, Me)
            End Get
        End Property

        Private _TransactionPayments As cTransactionPayments

        <ForeignKeyTable("tblTransactionPayment")>
        Public ReadOnly Property TransactionPayments As cTransactionPayments
            Get
                Return ChildList(_TransactionPayments, Me)
            End Get
        End Property

        ''' <summary>The cTransactions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentTransactions As cTransactions
            Get
                Return TryCast(ParentCollection, cTransactions)
            End Get
        End Property

    End Class

End Namespace
