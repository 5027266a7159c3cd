' Generated layer of the court's business objects: the columns of tblTransactionPayment as properties.
' The business rules of cTransactionPayment, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps to tblTransactionPayment. Each column is read and written by name through the base
    ''' class, with no checks across columns.
    ''' </summary>
    <FENRIZATableInfo("tblTransactionPayment")>
    Public Class cBaseTransactionPayment
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' TransactionPaymentID here is the key alias over ID, unlike the int column of the same
        ''' name in cBaseTransactionDetail.
        ''' </summary>
        Public Property TransactionPaymentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Balance and PaymentAmount are Decimal columns written as given. Neither is computed from
        ''' the other in this class.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property Balance As Decimal
            Get
                Return CDecFromObj(GetValue("Balance"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("Balance", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ReferenceNumber As String
            Get
                Return CStrFromObj(GetValue("ReferenceNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ReferenceNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' PaymentTypeID is a plain integer; no payment type object is looked up here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PaymentTypeID As Integer
            Get
                Return CIntFromObj(GetValue("PaymentTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentTypeID", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property PaymentAmount As Decimal
            Get
                Return CDecFromObj(GetValue("PaymentAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("PaymentAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' Change, Refund and Overage are nvarchar columns exposed as String, not Decimal like
        ''' PaymentAmount. Arithmetic on them needs a conversion by the caller, and any assigned
        ''' text is stored as is.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Change As String
            Get
                Return CStrFromObj(GetValue("Change"))
            End Get
            Set(ByVal value As String)
                SetValue("Change", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Refund As String
            Get
                Return CStrFromObj(GetValue("Refund"))
            End Get
            Set(ByVal value As String)
                SetValue("Refund", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Overage As String
            Get
                Return CStrFromObj(GetValue("Overage"))
            End Get
            Set(ByVal value As String)
                SetValue("Overage", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseBondID and RestitutionID are independent int columns. Nothing here stops both being
        ''' set on one row.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseBondID As Integer
            Get
                Return CIntFromObj(GetValue("CaseBondID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseBondID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RestitutionID As Integer
            Get
                Return CIntFromObj(GetValue("RestitutionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RestitutionID", value)
            End Set
        End Property

        ''' <summary>
        ''' SignatureDescription and ExpectedSignature are free text. This class makes no comparison
        ''' between them.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SignatureDescription As String
            Get
                Return CStrFromObj(GetValue("SignatureDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("SignatureDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ExpectedSignature As String
            Get
                Return CStrFromObj(GetValue("ExpectedSignature"))
            End Get
            Set(ByVal value As String)
                SetValue("ExpectedSignature", value)
            End Set
        End Property

        ''' <summary>
        ''' CardName, CheckName and CheckPartyID are separate columns. No setter clears the card
        ''' field when check fields are set, or the reverse.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CardName As String
            Get
                Return CStrFromObj(GetValue("CardName"))
            End Get
            Set(ByVal value As String)
                SetValue("CardName", value)
            End Set
        End Property

        ''' <summary>
        ''' EscrowAccountID also appears in cBaseTransactionDetail. The two properties belong to
        ''' rows of different tables and are not kept in step.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property EscrowAccountID As Integer
            Get
                Return CIntFromObj(GetValue("EscrowAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EscrowAccountID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property VoidDate As Date
            Get
                Return CDateFromObj(GetValue("VoidDate"))
            End Get
            Set(ByVal value As Date)
                ' An unassigned VoidDate (Date.MinValue) is stored as Nothing; any other date is
                ' boxed with CObj and stored.
                SetValue("VoidDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property TransactionID As Integer
            Get
                Return CIntFromObj(GetValue("TransactionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TransactionID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CheckPartyID As Integer
            Get
                Return CIntFromObj(GetValue("CheckPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckPartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CheckName As String
            Get
                Return CStrFromObj(GetValue("CheckName"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckName", value)
            End Set
        End Property

        ''' <summary>
        ''' CloseoutID is a plain integer, and 0 is written as 0 rather than Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CloseoutID As Integer
            Get
                Return CIntFromObj(GetValue("CloseoutID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CloseoutID", value)
            End Set
        End Property

    End Class

    Partial Public Class cTransactionPayment
        Inherits cBaseTransactionPayment

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments, so the shared-globals rule applies to payments too.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cTransactionPayments
        Inherits FENRIZABaseClassCollection(Of cTransactionPayment)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned after the implicit parameterless base constructor; GlobalClass changes
        ''' only for a non-null pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
