' Generated layer of the court's business objects: the columns of tblCaseReopen as properties.
' The business rules of cCaseReopen, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Thirteen overridable column properties: eight text, two integer and three dates. All three
    ''' date setters use the Date.MinValue-to-Nothing mapping.
    ''' </summary>
    <FENRIZATableInfo("tblCaseReopen")>
    Public Class cBaseCaseReopen
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item. GlobalClass is Shared, so a non-Nothing pGlobals
        ''' here changes it for every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseReopenID and ID are the same storage. cCaseRearrest, cCaseReopenCaseCharge and
        ''' cCaseReopenCaseParty each expose their own int CaseReopenID column, which this class
        ''' neither fills nor reads.
        ''' </summary>
        Public Property CaseReopenID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' ReopenReason and its two description columns are stored independently; setting the
        ''' reason doesn't fill either description.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ReopenReason As String
            Get
                Return CStrFromObj(GetValue("ReopenReason"))
            End Get
            Set(ByVal value As String)
                SetValue("ReopenReason", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ReopenReasonDescription As String
            Get
                Return CStrFromObj(GetValue("ReopenReasonDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("ReopenReasonDescription", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ReopenDate As Date
            Get
                Return CDateFromObj(GetValue("ReopenDate"))
            End Get
            Set(ByVal value As Date)
                ' ReopenDate = Date.MinValue stores Nothing. For example, assigning Nothing gives
                ' Date.MinValue in the setter, so the If takes its first branch and SetValue
                ' receives Nothing.
                SetValue("ReopenDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ReopenCloseDate As Date
            Get
                Return CDateFromObj(GetValue("ReopenCloseDate"))
            End Get
            Set(ByVal value As Date)
                ' The close date isn't compared with ReopenDate, so a close date earlier than the
                ' reopen date is accepted.
                SetValue("ReopenCloseDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DispositionDate As Date
            Get
                Return CDateFromObj(GetValue("DispositionDate"))
            End Get
            Set(ByVal value As Date)
                ' DispositionDate follows the same mapping. It isn't checked against
                ' DispositionCode or DispositionJudgeID.
                SetValue("DispositionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DispositionCode As String
            Get
                Return CStrFromObj(GetValue("DispositionCode"))
            End Get
            Set(ByVal value As String)
                SetValue("DispositionCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ReopenComment As String
            Get
                Return CStrFromObj(GetValue("ReopenComment"))
            End Get
            Set(ByVal value As String)
                SetValue("ReopenComment", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SRSCategory As String
            Get
                Return CStrFromObj(GetValue("SRSCategory"))
            End Get
            Set(ByVal value As String)
                SetValue("SRSCategory", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer judge id; 0 is written as 0 rather than cleared.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DispositionJudgeID As Integer
            Get
                Return CIntFromObj(GetValue("DispositionJudgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DispositionJudgeID", value)
            End Set
        End Property

        ''' <summary>
        ''' This class doesn't build ChargeText or PartyText from cCaseReopenCaseCharge or
        ''' cCaseReopenCaseParty items; both are set like any other string.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ChargeText As String
            Get
                Return CStrFromObj(GetValue("ChargeText"))
            End Get
            Set(ByVal value As String)
                SetValue("ChargeText", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PartyText As String
            Get
                Return CStrFromObj(GetValue("PartyText"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyText", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ReopenReasonCivilDescription As String
            Get
                Return CStrFromObj(GetValue("ReopenReasonCivilDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("ReopenReasonCivilDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseID is stored as given. Unlike CaseReopenID, it is an ordinary column read through
        ''' GetValue.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseReopen
        Inherits cBaseCaseReopen

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseReopens
        Inherits FENRIZABaseClassCollection(Of cCaseReopen)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the database in _DB and, when pGlobals is given, in the Shared GlobalClass;
        ''' nothing else is initialised.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Parent-item constructor: the base collection receives pParentItem, and GlobalClass stays
        ''' as it is.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
