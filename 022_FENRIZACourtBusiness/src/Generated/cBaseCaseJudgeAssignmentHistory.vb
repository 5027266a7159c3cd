' Generated layer of the court's business objects: the columns of tblCaseJudgeAssignmentHistory as properties.
' The business rules of cCaseJudgeAssignmentHistory, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseJudgeAssignmentHistory. Each row carries a case, a judge, assignment and
    ''' unassignment dates with their reasons and comments, and who last modified it and when.
    ''' </summary>
    <FENRIZATableInfo("tblCaseJudgeAssignmentHistory")>
    Public Class cBaseCaseJudgeAssignmentHistory
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Replaces the shared GlobalClass only when pGlobals is given; Nothing keeps the value
            ' every item already shares.
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, with no DBColumn attribute.
        ''' </summary>
        Public Property CaseJudgeAssignmentHistoryID As Integer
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
        Public Overridable Property JudgeID As Integer
            Get
                ' JudgeID and JudgeDisplayName are both stored columns. The display name is not
                ' looked up from the ID here, so changing one leaves the other as it was.
                Return CIntFromObj(GetValue("JudgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JudgeID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property AssignedDate As Date
            Get
                Return CDateFromObj(GetValue("AssignedDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the default of an unassigned Date, is written as a null Object
                ' rather than as a date.
                SetValue("AssignedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property JudgeDisplayName As String
            Get
                Return CStrFromObj(GetValue("JudgeDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("JudgeDisplayName", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property UnassignedDate As Date
            Get
                Return CDateFromObj(GetValue("UnassignedDate"))
            End Get
            Set(ByVal value As Date)
                ' Same Date.MinValue rule, so a row can hold an AssignedDate with this column left
                ' empty. Nothing here checks that it falls after AssignedDate.
                SetValue("UnassignedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                ' ModifyByUserID and ModifiedByDisplayName are stored independently, in the same
                ' way as JudgeID and JudgeDisplayName.
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ModifiedByDisplayName As String
            Get
                Return CStrFromObj(GetValue("ModifiedByDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("ModifiedByDisplayName", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' Written only when set, with Date.MinValue stored as Nothing. Nothing in this
                ' property fills in the current time.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AssignedReason As String
            Get
                ' Reasons and comments for the assignment and the unassignment are four separate
                ' free-text columns, read through CStrFromObj.
                Return CStrFromObj(GetValue("AssignedReason"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedReason", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AssignedComment As String
            Get
                Return CStrFromObj(GetValue("AssignedComment"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedComment", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property UnassignedReason As String
            Get
                ' Pairs with UnassignedDate in the same way AssignedReason pairs with
                ' AssignedDate; none of these columns are required to be filled together.
                Return CStrFromObj(GetValue("UnassignedReason"))
            End Get
            Set(ByVal value As String)
                SetValue("UnassignedReason", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property UnassignedComment As String
            Get
                Return CStrFromObj(GetValue("UnassignedComment"))
            End Get
            Set(ByVal value As String)
                SetValue("UnassignedComment", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseJudgeAssignmentHistory
        Inherits cBaseCaseJudgeAssignmentHistory

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes both arguments on, so the shared-GlobalClass rule of the base constructor
            ' applies.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseJudgeAssignmentHistorys
        Inherits FENRIZABaseClassCollection(Of cCaseJudgeAssignmentHistory)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly and, when given, the shared FENRIZABaseClassItem.GlobalClass.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent item to the base collection constructor; no database or globals
            ' are set by this form.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
