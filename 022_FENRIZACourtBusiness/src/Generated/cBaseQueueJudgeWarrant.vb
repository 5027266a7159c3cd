' Generated layer of the court's business objects: the columns of tblQueueJudgeWarrant as properties.
' The business rules of cQueueJudgeWarrant, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The class maps the table in the attribute. Every column property reads and writes through
    ''' GetValue and SetValue keyed by its own name.
    ''' </summary>
    <FENRIZATableInfo("tblQueueJudgeWarrant")>
    Public Class cBaseQueueJudgeWarrant
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A non-null pGlobals replaces the Shared GlobalClass for all items, and Nothing keeps the
        ''' previous value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' QueueJudgeWarrantID aliases the inherited ID, so both always read the same number.
        ''' </summary>
        Public Property QueueJudgeWarrantID As Integer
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

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' SignatureComplete is exposed as Boolean through CBoolFromObj. False is written as a
        ''' value and does not clear the entry.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property SignatureComplete As Boolean
            Get
                Return CBoolFromObj(GetValue("SignatureComplete"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SignatureComplete", value)
            End Set
        End Property

        ''' <summary>
        ''' ModifyByUserID is stored as given. Setting it does not update ModifyDate, so callers set
        ''' each separately.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' Date.MinValue is stored as Nothing. For example, a default Date clears ModifyDate, while
        ''' any other date is stored. CObj keeps the If expression typed Object so that the Nothing
        ''' branch is not converted back to Date.MinValue.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' gID is a text column. The property name and the key string are the same, so both must
        ''' change together.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property gID As String
            Get
                Return CStrFromObj(GetValue("gID"))
            End Get
            Set(ByVal value As String)
                SetValue("gID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

    End Class

    Partial Public Class cQueueJudgeWarrant
        Inherits cBaseQueueJudgeWarrant

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The call forwards the database and globals to cBaseQueueJudgeWarrant.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cQueueJudgeWarrants
        Inherits FENRIZABaseClassCollection(Of cQueueJudgeWarrant)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base parameterless constructor runs implicitly, then _DB is set. pGlobals is written
        ''' to the Shared GlobalClass only when given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This constructor builds the collection from a parent item through the base constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
