' Generated: the child collections (loaded by TransactionPaymentID) and the referenced objects of cTransactionPayment.
Namespace FENRIZA.Court.Business

    Partial Public Class cTransactionPayment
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
                Return ReferenceNumber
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

        ''' <summary>The cPaymentType of PaymentTypeID, from the global list.</summary>
        Public ReadOnly Property PaymentType As cPaymentType
            Get
                Return CType(GlobalClass, cGlobal).PaymentTypes.GetByID(PaymentTypeID)
            End Get
        End Property

        ''' <summary>The cTransactionPayments that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentTransactionPayments As cTransactionPayments
            Get
                Return TryCast(ParentCollection, cTransactionPayments)
            End Get
        End Property

    End Class

End Namespace
