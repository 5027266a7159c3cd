' Generated layer of the court's business objects: the columns of tblBondType as properties.
' The business rules of cBondType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblBondType")>
    Partial Public Class cBaseBondType
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' cBaseBondType, unlike the other base classes shown, is declared Partial, so further
        ''' members of it may be declared elsewhere. The table binding is still tblBondType.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is Shared across items, and only a non-Nothing pGlobals overrides it.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' BondTypeID is an alias for the inherited ID.
        ''' </summary>
        Public Property BondTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property DefaultPostDateToIssueDate As Boolean
            Get
                Return CBoolFromObj(GetValue("DefaultPostDateToIssueDate"))
            End Get
            Set(ByVal value As Boolean)
                ' Each bond-type option is a bit column stored as a plain Boolean, so False is
                ' written as False and not as Nothing. This class only keeps the flags and does
                ' not act on them.
                SetValue("DefaultPostDateToIssueDate", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequireDepositorInfoToPost As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireDepositorInfoToPost"))
            End Get
            Set(ByVal value As Boolean)
                ' RequireDepositorInfoToPost is stored like the other flags. Nothing in this class
                ' enforces it when posting.
                SetValue("RequireDepositorInfoToPost", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequireDefendantParty As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireDefendantParty"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireDefendantParty", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property DefaultIssueDate As Boolean
            Get
                Return CBoolFromObj(GetValue("DefaultIssueDate"))
            End Get
            Set(ByVal value As Boolean)
                ' DefaultIssueDate is a Boolean flag, not a date, so it gets none of the
                ' Date.MinValue-to-Nothing handling.
                SetValue("DefaultIssueDate", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequireChargeLink As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireChargeLink"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireChargeLink", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property SuretyBondBehavior As Boolean
            Get
                Return CBoolFromObj(GetValue("SuretyBondBehavior"))
            End Get
            Set(ByVal value As Boolean)
                ' SuretyBondBehavior is only stored here, and any behaviour it selects lives
                ' outside this class.
                SetValue("SuretyBondBehavior", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BondTypeCode As String
            Get
                Return CStrFromObj(GetValue("BondTypeCode"))
            End Get
            Set(ByVal value As String)
                ' BondTypeCode is free nvarchar text with no uniqueness check in this class.
                SetValue("BondTypeCode", value)
            End Set
        End Property

    End Class

    Partial Public Class cBondType
        Inherits cBaseBondType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards both arguments to cBaseBondType.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBondTypes
        Inherits cGlobalList(Of cBondType)

        ''' <summary>
        ''' cBondTypes is a cGlobalList, like the other bond lookup lists in this group.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database is assigned directly after the implicit base constructor runs, and
            ' pGlobals is shared only when it is given.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Only the parent item goes to cGlobalList, and _DB stays unset by this overload.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
