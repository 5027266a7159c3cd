' Generated layer of the court's business objects: the columns of tblTransaction as properties.
' The business rules of cTransaction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The attribute ties the class to tblTransaction. Each DBColumn property reads and writes its
    ''' column through the base class's GetValue and SetValue. It uses a string key that here equals
    ''' the property name, so renaming a column means changing that string key as well as the
    ''' property.
    ''' </summary>
    <FENRIZATableInfo("tblTransaction")>
    Public Class cBaseTransaction
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Nothing is set here; only the base class's parameterless constructor runs, implicitly.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Attaches the item to a database through the base constructor. The optional pGlobals
        ''' replaces GlobalClass only when it is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is shared on FENRIZABaseClassItem, since the collections below set it
            ' through the type name. Passing a cGlobal here therefore changes it for every item,
            ' while passing Nothing keeps whatever was set last.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is not a DBColumn property: it reads and writes the base ID. TransactionID and
        ''' ID are therefore always the same value, and setting one changes the other.
        ''' </summary>
        Public Property TransactionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PaymentLocation As String
            Get
                ' The raw column value is fetched by name and converted by CStrFromObj. That
                ' helper decides what an absent or database-null value becomes.
                Return CStrFromObj(GetValue("PaymentLocation"))
            End Get
            Set(ByVal value As String)
                SetValue("PaymentLocation", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RefundReason As String
            Get
                Return CStrFromObj(GetValue("RefundReason"))
            End Get
            Set(ByVal value As String)
                SetValue("RefundReason", value)
            End Set
        End Property

        ''' <summary>
        ''' Date columns differ from the text and number columns only in their setter.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value of an unassigned Date, is sent to SetValue as Nothing
                ' instead of a boxed date. For example, CreateDate = New Date() stores Nothing,
                ' while a real date is boxed with CObj so both branches of If are Object. How
                ' Nothing reads back depends on CDateFromObj.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ReceiptNumber As String
            Get
                Return CStrFromObj(GetValue("ReceiptNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ReceiptNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CashierDate As Date
            Get
                Return CDateFromObj(GetValue("CashierDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CashierDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Status As String
            Get
                Return CStrFromObj(GetValue("Status"))
            End Get
            Set(ByVal value As String)
                SetValue("Status", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer setters pass the value straight through, so unlike the date columns there is no
        ''' mapping from 0 to Nothing. Setting PaymentPlanID = 0 writes 0.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PaymentPlanID As Integer
            Get
                Return CIntFromObj(GetValue("PaymentPlanID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentPlanID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property TransactionName As String
            Get
                Return CStrFromObj(GetValue("TransactionName"))
            End Get
            Set(ByVal value As String)
                SetValue("TransactionName", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property VoidDate As Date
            Get
                Return CDateFromObj(GetValue("VoidDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("VoidDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Address1 As String
            Get
                Return CStrFromObj(GetValue("Address1"))
            End Get
            Set(ByVal value As String)
                SetValue("Address1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Address2 As String
            Get
                Return CStrFromObj(GetValue("Address2"))
            End Get
            Set(ByVal value As String)
                SetValue("Address2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property City As String
            Get
                Return CStrFromObj(GetValue("City"))
            End Get
            Set(ByVal value As String)
                SetValue("City", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property State As String
            Get
                Return CStrFromObj(GetValue("State"))
            End Get
            Set(ByVal value As String)
                SetValue("State", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Zip As String
            Get
                Return CStrFromObj(GetValue("Zip"))
            End Get
            Set(ByVal value As String)
                SetValue("Zip", value)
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

        ''' <summary>
        ''' CreateByUserID, ModifyByUserID, VoidByUserID and CashierByUserID are plain integers. No
        ''' user object is loaded or checked in this class.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' TransactionStatus is an int column beside the nvarchar Status column. The two are stored
        ''' independently and nothing here keeps them consistent.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property TransactionStatus As Integer
            Get
                Return CIntFromObj(GetValue("TransactionStatus"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TransactionStatus", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CashierByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CashierByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CashierByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' TotalAmount is read through CDecFromObj and written as the given Decimal. This class
        ''' applies no rounding before SetValue.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property TotalAmount As Decimal
            Get
                Return CDecFromObj(GetValue("TotalAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalAmount", value)
            End Set
        End Property

    End Class

    Partial Public Class cTransaction
        Inherits cBaseTransaction

        ''' <summary>
        ''' Parameterless constructor of the partial class; the parameterless constructor of
        ''' cBaseTransaction runs implicitly.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged, so the GlobalClass rule of cBaseTransaction applies
        ''' here too.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cTransactions
        Inherits FENRIZABaseClassCollection(Of cTransaction)

        ''' <summary>
        ''' Collection of cTransaction items built on FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' This form calls no base constructor with arguments. The parameterless base constructor
        ''' runs first, and then the database is assigned straight to the inherited _DB field.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' Sets the same shared GlobalClass as the item constructors. It goes through the type
            ' name because the collection is not an item itself.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection around a parent item; what is done with the parent is left to the
        ''' base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
