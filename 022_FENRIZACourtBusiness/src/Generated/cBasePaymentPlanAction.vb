' Generated layer of the court's business objects: the columns of tblPaymentPlanAction as properties.
' The business rules of cPaymentPlanAction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed view of one tblPaymentPlanAction row. It uses the same GetValue and SetValue key
    ''' pattern as the other generated classes, with the key held in the inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblPaymentPlanAction")>
    Public Class cBasePaymentPlanAction
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is assigned only when pGlobals is given. Because it is shared, the
            ' assignment affects all items.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID, with no DBColumn attribute.
        ''' </summary>
        Public Property PaymentPlanActionID As Integer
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

        <DBColumn("nvarchar")>
        Public Overridable Property UndoDescription As String
            Get
                Return CStrFromObj(GetValue("UndoDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("UndoDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AccessibleName As String
            Get
                Return CStrFromObj(GetValue("AccessibleName"))
            End Get
            Set(ByVal value As String)
                SetValue("AccessibleName", value)
            End Set
        End Property

        ''' <summary>
        ''' Visible is stored as nvarchar and exposed as a String, not a Boolean. Callers have to
        ''' interpret its text themselves.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Visible As String
            Get
                Return CStrFromObj(GetValue("Visible"))
            End Get
            Set(ByVal value As String)
                SetValue("Visible", value)
            End Set
        End Property

        ''' <summary>
        ''' PromptForDate is a bit column converted through CBoolFromObj, unlike Visible above.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property PromptForDate As Boolean
            Get
                Return CBoolFromObj(GetValue("PromptForDate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PromptForDate", value)
            End Set
        End Property

    End Class

    Partial Public Class cPaymentPlanAction
        Inherits cBasePaymentPlanAction

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards the database and optional globals unchanged to cBasePaymentPlanAction.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPaymentPlanActions
        Inherits cGlobalList(Of cPaymentPlanAction)

        ''' <summary>
        ''' Derives from cGlobalList instead of FENRIZABaseClassCollection, as the plan types and
        ''' payment types also do.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is set directly after the implicit base parameterless constructor. GlobalClass
            ' is set only when pGlobals is given.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
