' Generated layer of the court's business objects: the columns of tblInterestType as properties.
' The business rules of cInterestType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblInterestType onto cBaseInterestType, whose InterestTypeID aliases the inherited ID
    ''' while Description and SynchronizeWithJudgmentDate read and write their columns by name
    ''' through GetValue and SetValue. cInterestType forwards its constructors, and cInterestTypes
    ''' keeps the items in a cGlobalList.
    ''' </summary>
    <FENRIZATableInfo("tblInterestType")>
    Public Class cBaseInterestType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property InterestTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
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

        <DBColumn("bit")>
        Public Overridable Property SynchronizeWithJudgmentDate As Boolean
            Get
                ' Bit column read with CBoolFromObj; only the flag is stored here, and no date is
                ' adjusted by this class.
                Return CBoolFromObj(GetValue("SynchronizeWithJudgmentDate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SynchronizeWithJudgmentDate", value)
            End Set
        End Property

    End Class

    Partial Public Class cInterestType
        Inherits cBaseInterestType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cInterestTypes
        Inherits cGlobalList(Of cInterestType)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB after the implicit base constructor; pGlobals, when given, replaces the
            ' shared GlobalClass for all items.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
