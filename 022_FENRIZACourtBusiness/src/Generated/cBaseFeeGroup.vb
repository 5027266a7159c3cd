' Generated layer of the court's business objects: the columns of tblFeeGroup as properties.
' The business rules of cFeeGroup, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblFeeGroup onto cBaseFeeGroup: FeeGroupID aliases the inherited ID, and the other two
    ''' properties read and write their columns by name through GetValue and SetValue. cFeeGroup
    ''' forwards both constructors to cBaseFeeGroup, and cFeeGroups keeps cFeeGroup items in a
    ''' cGlobalList.
    ''' </summary>
    <FENRIZATableInfo("tblFeeGroup")>
    Public Class cBaseFeeGroup
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property FeeGroupID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property DefaultBaseFineAmount As Decimal
            Get
                ' Decimal property over a decimal column; the getter and setter both use the name
                ' DefaultBaseFineAmount, and no range check is applied to the amount.
                Return CDecFromObj(GetValue("DefaultBaseFineAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("DefaultBaseFineAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FeeGroupDescription As String
            Get
                Return CStrFromObj(GetValue("FeeGroupDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeGroupDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cFeeGroup
        Inherits cBaseFeeGroup

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cFeeGroups
        Inherits cGlobalList(Of cFeeGroup)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The implicit parameterless base constructor runs first, then _DB is set; pGlobals,
            ' when given, replaces GlobalClass for all items.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
