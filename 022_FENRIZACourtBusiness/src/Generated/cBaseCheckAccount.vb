' Generated layer of the court's business objects: the columns of tblCheckAccount as properties.
' The business rules of cCheckAccount, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Item class for a tblCheckAccount row: besides the ID alias, it has nine column properties,
    ''' namely two bits, three strings and four integers.
    ''' </summary>
    <FENRIZATableInfo("tblCheckAccount")>
    Public Class cBaseCheckAccount
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' A non-Nothing pGlobals replaces the Shared GlobalClass for all items.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CheckAccountID is only an alias of ID here, while cBaseCheck and
        ''' cBaseCheckAccountApprovalLevel each have a CheckAccountID that is a real int column.
        ''' </summary>
        Public Property CheckAccountID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Active is only stored; nothing in this class filters out accounts whose Active is False.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        ''' <summary>
        ''' RightName is written verbatim; the setter does not trim or check it.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RightName As String
            Get
                Return CStrFromObj(GetValue("RightName"))
            End Get
            Set(ByVal value As String)
                SetValue("RightName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AccountName As String
            Get
                Return CStrFromObj(GetValue("AccountName"))
            End Get
            Set(ByVal value As String)
                SetValue("AccountName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FeeID As Integer
            Get
                Return CIntFromObj(GetValue("FeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' Bit column with no Nothing mapping, so False is written as False.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property RequirePrintApproval As Boolean
            Get
                Return CBoolFromObj(GetValue("RequirePrintApproval"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequirePrintApproval", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SequenceID As Integer
            Get
                Return CIntFromObj(GetValue("SequenceID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SequenceID", value)
            End Set
        End Property

        ''' <summary>
        ''' ReconcileAccountNumber is an nvarchar string, so leading zeros and non-digit characters
        ''' are kept as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ReconcileAccountNumber As String
            Get
                Return CStrFromObj(GetValue("ReconcileAccountNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ReconcileAccountNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' BankID and MasterGLID are independent int columns; writing 0 stores 0.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property BankID As Integer
            Get
                Return CIntFromObj(GetValue("BankID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BankID", value)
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

    End Class

    Partial Public Class cCheckAccount
        Inherits cBaseCheckAccount

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCheckAccounts
        Inherits cGlobalList(Of cCheckAccount)

        ''' <summary>
        ''' Like cCaseTypes, this collection derives from cGlobalList rather than
        ''' FENRIZABaseClassCollection, while keeping the same constructor signatures.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets the collection's _DB directly; the base parameterless constructor has run
            ' first.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Hands only the parent item to cGlobalList.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
