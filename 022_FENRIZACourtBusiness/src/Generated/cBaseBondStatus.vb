' Generated layer of the court's business objects: the columns of tblBondStatus as properties.
' The business rules of cBondStatus, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds this class to tblBondStatus. It holds an int EnumBondStatus beside nvarchar status
    ''' text and description, all mapped by column name.
    ''' </summary>
    <FENRIZATableInfo("tblBondStatus")>
    Public Class cBaseBondStatus
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' BondStatusID is the inherited ID under another name.
        ''' </summary>
        Public Property BondStatusID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EnumBondStatus As Integer
            Get
                Return CIntFromObj(GetValue("EnumBondStatus"))
            End Get
            Set(ByVal value As Integer)
                ' EnumBondStatus is stored as a plain integer, and this class does not check it
                ' against any list of allowed values.
                SetValue("EnumBondStatus", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BondStatus As String
            Get
                Return CStrFromObj(GetValue("BondStatus"))
            End Get
            Set(ByVal value As String)
                ' BondStatus and BondStatusDescription are independent text columns with no rule
                ' linking them here.
                SetValue("BondStatus", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BondStatusDescription As String
            Get
                Return CStrFromObj(GetValue("BondStatusDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("BondStatusDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cBondStatus
        Inherits cBaseBondStatus

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards to cBaseBondStatus unchanged.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBondStatuses
        Inherits cGlobalList(Of cBondStatus)

        ''' <summary>
        ''' cBondStatuses is a cGlobalList, like cBondActions.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is set directly, and pGlobals is applied to the Shared GlobalClass only when it
            ' is not Nothing.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' This overload passes the parent item to cGlobalList and sets nothing else.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
