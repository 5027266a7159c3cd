' Generated layer of the court's business objects: the columns of tblBondAction as properties.
' The business rules of cBondAction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds this class to tblBondAction. The action code, its description and its undo description
    ''' are nvarchar text, and PromptForActionDate is a bit flag.
    ''' </summary>
    <FENRIZATableInfo("tblBondAction")>
    Public Class cBaseBondAction
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' A non-Nothing pGlobals replaces the Shared GlobalClass for all items, not just this
            ' one.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' BondActionID is another name for the inherited ID.
        ''' </summary>
        Public Property BondActionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property PromptForActionDate As Boolean
            Get
                Return CBoolFromObj(GetValue("PromptForActionDate"))
            End Get
            Set(ByVal value As Boolean)
                ' The flag is stored as a plain Boolean, so False is saved as False.
                SetValue("PromptForActionDate", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BondActionDescription As String
            Get
                Return CStrFromObj(GetValue("BondActionDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("BondActionDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property UndoBondActionDescription As String
            Get
                Return CStrFromObj(GetValue("UndoBondActionDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("UndoBondActionDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BondAction As String
            Get
                Return CStrFromObj(GetValue("BondAction"))
            End Get
            Set(ByVal value As String)
                ' BondAction is read and written as free text, and this class does no validation
                ' on it.
                SetValue("BondAction", value)
            End Set
        End Property

    End Class

    Partial Public Class cBondAction
        Inherits cBaseBondAction

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This passes both arguments through to cBaseBondAction.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBondActions
        Inherits cGlobalList(Of cBondAction)

        ''' <summary>
        ''' cBondActions derives from cGlobalList, not from FENRIZABaseClassCollection as
        ''' cApprovalLevels and cBatchs do, so it gets whatever cGlobalList adds.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is assigned after the implicit parameterless cGlobalList constructor has run.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Only the parent item is forwarded, and neither _DB nor GlobalClass is set by this
            ' overload.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
