' Generated layer of the court's business objects: the columns of tblTransactionDetail as properties.
' The business rules of cTransactionDetail, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps to tblTransactionDetail. Every column property reads and writes by name through
    ''' GetValue and SetValue, and none validates a value or derives it from another column.
    ''' </summary>
    <FENRIZATableInfo("tblTransactionDetail")>
    Public Class cBaseTransactionDetail
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Key alias over the base ID, so TransactionDetailID and ID are the same value.
        ''' </summary>
        Public Property TransactionDetailID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        ''' <summary>
        ''' The removal is recorded as a date plus a party ID. They are written separately and
        ''' nothing here ties them together.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property RemovedFromReceiptDate As Date
            Get
                Return CDateFromObj(GetValue("RemovedFromReceiptDate"))
            End Get
            Set(ByVal value As Date)
                ' An unassigned Date (Date.MinValue) becomes Nothing before SetValue, and any
                ' other date is boxed and stored.
                SetValue("RemovedFromReceiptDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RemovedFromReceiptPartyID As Integer
            Get
                Return CIntFromObj(GetValue("RemovedFromReceiptPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RemovedFromReceiptPartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' FeeID and CaseFeeID are two separate int columns; 0 in either is written as 0 rather
        ''' than Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FeeID As Integer
            Get
                Return CIntFromObj(GetValue("FeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseFeeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' FeeBaseAmount, TotalFee, AmountOutstanding, AmountPaid and AllocationAmount are stored
        ''' independently. For example, a row with TotalFee 50 and AmountPaid 20 keeps whatever
        ''' AmountOutstanding was last set, since no getter computes 50 - 20 = 30.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property FeeBaseAmount As Decimal
            Get
                Return CDecFromObj(GetValue("FeeBaseAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("FeeBaseAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property TotalFee As Decimal
            Get
                Return CDecFromObj(GetValue("TotalFee"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalFee", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property AmountOutstanding As Decimal
            Get
                Return CDecFromObj(GetValue("AmountOutstanding"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountOutstanding", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property AmountPaid As Decimal
            Get
                Return CDecFromObj(GetValue("AmountPaid"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountPaid", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property AllocationAmount As Decimal
            Get
                Return CDecFromObj(GetValue("AllocationAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AllocationAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' DoNotModify is the only bit column in these tables. It is read through CBoolFromObj and
        ''' written as the given Boolean, and none of the setters here consult it.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property DoNotModify As Boolean
            Get
                Return CBoolFromObj(GetValue("DoNotModify"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DoNotModify", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EscrowAccountID As Integer
            Get
                Return CIntFromObj(GetValue("EscrowAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EscrowAccountID", value)
            End Set
        End Property

        ''' <summary>
        ''' VoidDate and VoidByUserID are separate columns. Setting VoidDate to Date.MinValue stores
        ''' Nothing, while VoidByUserID keeps its own value.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property VoidDate As Date
            Get
                Return CDateFromObj(GetValue("VoidDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("VoidDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property VoidByUserID As Integer
            Get
                Return CIntFromObj(GetValue("VoidByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("VoidByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RAR_DetailID As Integer
            Get
                Return CIntFromObj(GetValue("RAR_DetailID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RAR_DetailID", value)
            End Set
        End Property

        ''' <summary>
        ''' TransactionID and TransactionPaymentID are plain int columns named like the key aliases
        ''' of cBaseTransaction and cBaseTransactionPayment. They hold numbers only and load no
        ''' related object.
        ''' </summary>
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
        Public Overridable Property TransactionPaymentID As Integer
            Get
                Return CIntFromObj(GetValue("TransactionPaymentID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TransactionPaymentID", value)
            End Set
        End Property

        ''' <summary>
        ''' EntryType has no enumeration or range check in this class, so any Integer is accepted
        ''' and stored.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property EntryType As Integer
            Get
                Return CIntFromObj(GetValue("EntryType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EntryType", value)
            End Set
        End Property

        ''' <summary>
        ''' Quantity is an Integer while the money columns are Decimal. Nothing here multiplies it
        ''' into any amount.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property Quantity As Integer
            Get
                Return CIntFromObj(GetValue("Quantity"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Quantity", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MasterGLID As Integer
            Get
                Return CIntFromObj(GetValue("MasterGLID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MasterGLID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseBondID As Integer
            Get
                Return CIntFromObj(GetValue("CaseBondID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseBondID", value)
            End Set
        End Property

        ''' <summary>
        ''' This Comment lives in tblTransactionDetail and is a separate value from
        ''' cBaseTransaction.Comment, despite the shared name.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

    End Class

    Partial Public Class cTransactionDetail
        Inherits cBaseTransactionDetail

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards to cBaseTransactionDetail, so the optional globals follow the same rule as the
        ''' other items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cTransactionDetails
        Inherits FENRIZABaseClassCollection(Of cTransactionDetail)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same order as the other collections: parameterless base constructor, then _DB, then
        ''' GlobalClass only when pGlobals is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Parent-item form, handed on unchanged to FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
