' Generated layer of the court's business objects: the columns of tblCaseHoldingAccount as properties.
' The business rules of cCaseHoldingAccount, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseHoldingAccount: a MasterGLID, a text AmountToUse, and both CaseNumber and
    ''' CaseID, alongside a list property that has no column.
    ''' </summary>
    <FENRIZATableInfo("tblCaseHoldingAccount")>
    Public Class cBaseCaseHoldingAccount
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Replaces the shared GlobalClass only when pGlobals is given.
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, with no DBColumn attribute.
        ''' </summary>
        Public Property CaseHoldingAccountID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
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

        <DBColumn("nvarchar")>
        Public Overridable Property AmountToUse As String
            Get
                ' Held as nvarchar text, not Decimal, so code that uses it as an amount has to
                ' parse it first.
                Return CStrFromObj(GetValue("AmountToUse"))
            End Get
            Set(ByVal value As String)
                SetValue("AmountToUse", value)
            End Set
        End Property

        ''' <summary>The case fee disbursements (on the account's GL) that a payment from the account is drawn from; not kept in the table.</summary>
        Public Overridable Property DisbursementsToDrawFrom As List(Of cCaseFeeDisbursement)

        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumber As String
            Get
                ' CaseNumber and CaseID are stored side by side, and setting one does not update
                ' the other.
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseNumber", value)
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

    End Class

    Partial Public Class cCaseHoldingAccount
        Inherits cBaseCaseHoldingAccount

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseHoldingAccounts
        Inherits FENRIZABaseClassCollection(Of cCaseHoldingAccount)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly and, when given, the shared FENRIZABaseClassItem.GlobalClass.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
