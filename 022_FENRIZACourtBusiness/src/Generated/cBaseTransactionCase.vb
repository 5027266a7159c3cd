' Generated layer of the court's business objects: the columns of tblTransactionCase as properties.
' The business rules of cTransactionCase, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps to tblTransactionCase, whose rows hold a CaseID, a TransactionID and an Amount. Each is
    ''' reached by name through GetValue and SetValue like the other tables.
    ''' </summary>
    <FENRIZATableInfo("tblTransactionCase")>
    Public Class cBaseTransactionCase
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' TransactionCaseID aliases the base ID, so it is the row key and always equals ID.
        ''' </summary>
        Public Property TransactionCaseID As Integer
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
        ''' Unlike cBaseTransaction.TransactionID, which is the key alias, this TransactionID is an
        ''' ordinary int column. The getter goes through CIntFromObj and the setter writes 0 as 0.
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
        ''' Amount is a Decimal per row. Nothing here sums it or compares it with the TotalAmount of
        ''' cBaseTransaction.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property Amount As Decimal
            Get
                Return CDecFromObj(GetValue("Amount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("Amount", value)
            End Set
        End Property

    End Class

    Partial Public Class cTransactionCase
        Inherits cBaseTransactionCase

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cTransactionCases
        Inherits FENRIZABaseClassCollection(Of cTransactionCase)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' As with cTransactions, _DB is set directly after the implicit parameterless base
        ''' constructor. A non-null pGlobals replaces the shared GlobalClass.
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
