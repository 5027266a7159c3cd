' Generated layer of the court's business objects: the columns of tblCheckDetail as properties.
' The business rules of cCheckDetail, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Item class for a tblCheckDetail row with fifteen column properties: nine ints, two decimals,
    ''' three strings and one bit. With no date columns, every setter passes its value to SetValue
    ''' unchanged.
    ''' </summary>
    <FENRIZATableInfo("tblCheckDetail")>
    Public Class cBaseCheckDetail
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' A non-Nothing pGlobals replaces the Shared GlobalClass for every item.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CheckDetailID is the inherited ID under another name.
        ''' </summary>
        Public Property CheckDetailID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' TransactionID and OriginatingTransactionID are separate int columns; setting one never
        ''' sets the other.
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

        ''' <summary>
        ''' Bit column written as given; False is stored as False.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Valid As Boolean
            Get
                Return CBoolFromObj(GetValue("Valid"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Valid", value)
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
        ''' BondID, RestitutionDetailID and the other id columns are plain ints, so a 0 is written
        ''' as 0, not as Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property BondID As Integer
            Get
                Return CIntFromObj(GetValue("BondID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BondID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RestitutionDetailID As Integer
            Get
                Return CIntFromObj(GetValue("RestitutionDetailID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RestitutionDetailID", value)
            End Set
        End Property

        ''' <summary>
        ''' PONumber is an nvarchar string, so it is stored exactly as entered, including leading
        ''' zeros.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PONumber As String
            Get
                Return CStrFromObj(GetValue("PONumber"))
            End Get
            Set(ByVal value As String)
                SetValue("PONumber", value)
            End Set
        End Property

        ''' <summary>
        ''' InvoiceAmount and NetAmount are independent: an invoice of 100.00 with a net of 90.00
        ''' stores both figures as set, and NetAmount is not computed from InvoiceAmount here.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property InvoiceAmount As Decimal
            Get
                Return CDecFromObj(GetValue("InvoiceAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("InvoiceAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property NetAmount As Decimal
            Get
                Return CDecFromObj(GetValue("NetAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("NetAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        ''' <summary>
        ''' RefundReason and Description are separate free-text columns, each stored verbatim.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RefundReason As String
            Get
                Return CStrFromObj(GetValue("RefundReason"))
            End Get
            Set(ByVal value As String)
                SetValue("RefundReason", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property OriginatingTransactionID As Integer
            Get
                Return CIntFromObj(GetValue("OriginatingTransactionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("OriginatingTransactionID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseHoldingAccountID As Integer
            Get
                Return CIntFromObj(GetValue("CaseHoldingAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseHoldingAccountID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PermanentVendorID As Integer
            Get
                Return CIntFromObj(GetValue("PermanentVendorID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PermanentVendorID", value)
            End Set
        End Property

        ''' <summary>
        ''' An int column; the same property name on cBaseCheck is its ID alias, not a column.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CheckID As Integer
            Get
                Return CIntFromObj(GetValue("CheckID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCheckDetail
        Inherits cBaseCheckDetail

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments to cBaseCheckDetail.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCheckDetails
        Inherits FENRIZABaseClassCollection(Of cCheckDetail)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stores the database in the collection's _DB after the implicit base constructor.
            _DB = pDataBase
            ' Changes the Shared GlobalClass for all items, only when pGlobals is given.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes just the parent item to FENRIZABaseClassCollection.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
