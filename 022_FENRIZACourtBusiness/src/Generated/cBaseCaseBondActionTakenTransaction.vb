' Generated layer of the court's business objects: the columns of tblCaseBondActionTakenTransaction as properties.
' The business rules of cCaseBondActionTakenTransaction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseBondActionTakenTransaction. Each row holds a CheckID and a CaseBondActionTakenID
    ''' beside its own key.
    ''' </summary>
    <FENRIZATableInfo("tblCaseBondActionTakenTransaction")>
    Public Class cBaseCaseBondActionTakenTransaction
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Assigns straight to the inherited ID. Unlike the two columns below, it has no DBColumn
        ''' attribute.
        ''' </summary>
        Public Property CaseBondActionTakenTransactionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CheckID As Integer
            Get
                Return CIntFromObj(GetValue("CheckID"))
            End Get
            Set(ByVal value As Integer)
                ' Stored as given with no zero check, so CheckID = 0 writes 0 rather than clearing
                ' the column.
                SetValue("CheckID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseBondActionTakenID As Integer
            Get
                Return CIntFromObj(GetValue("CaseBondActionTakenID"))
            End Get
            Set(ByVal value As Integer)
                ' Shares its name with the key alias on cBaseCaseBondActionTaken. It is written
                ' with no equality check and raises no event.
                SetValue("CaseBondActionTakenID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseBondActionTakenTransaction
        Inherits cBaseCaseBondActionTakenTransaction

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseBondActionTakenTransactions
        Inherits FENRIZABaseClassCollection(Of cCaseBondActionTakenTransaction)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database goes into the inherited _DB field directly. The base's parameterless
            ' constructor has already run implicitly before this line.
            _DB = pDataBase
            ' GlobalClass is reached through the type name, so it is Shared. Setting it here
            ' changes it for every item object, not only this collection's items.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' The parent item is handed to the base constructor. No database or globals are set
            ' here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
