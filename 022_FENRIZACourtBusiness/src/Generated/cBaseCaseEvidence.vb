' Generated layer of the court's business objects: the columns of tblCaseEvidence as properties.
' The business rules of cCaseEvidence, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each column property reads through GetValue and writes through SetValue under a literal
    ''' column name, so these strings must match the table's column names.
    ''' </summary>
    <FENRIZATableInfo("tblCaseEvidence")>
    Public Class cBaseCaseEvidence
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseEvidenceID is the base ID under another name. EvidenceID and ExhibitID below are
        ''' separate Integer columns, and this class does not tie them to it or to each other.
        ''' </summary>
        Public Property CaseEvidenceID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EvidenceID As Integer
            Get
                Return CIntFromObj(GetValue("EvidenceID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EvidenceID", value)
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

        <DBColumn("datetime")>
        Public Overridable Property ExhibitDate As Date
            Get
                Return CDateFromObj(GetValue("ExhibitDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue becomes Nothing here. CObj keeps the If typed as Object, so
                ' Nothing reaches SetValue as no value instead of being turned back into
                ' Date.MinValue.
                SetValue("ExhibitDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ExhibitIDDate As Date
            Get
                Return CDateFromObj(GetValue("ExhibitIDDate"))
            End Get
            Set(ByVal value As Date)
                ' ExhibitIDDate follows the same rule. It is set independently of ExhibitDate, and
                ' nothing here orders the two dates.
                SetValue("ExhibitIDDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseEventID As Integer
            Get
                Return CIntFromObj(GetValue("CaseEventID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseEventID", value)
            End Set
        End Property

        ''' <summary>
        ''' SubmitByCasePartyID is an Integer key, while SubmitFor below is free text. An Integer of
        ''' 0 is sent to SetValue as 0, not as Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property SubmitByCasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("SubmitByCasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SubmitByCasePartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SubmitFor As String
            Get
                Return CStrFromObj(GetValue("SubmitFor"))
            End Get
            Set(ByVal value As String)
                SetValue("SubmitFor", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Exhibit As String
            Get
                Return CStrFromObj(GetValue("Exhibit"))
            End Get
            Set(ByVal value As String)
                SetValue("Exhibit", value)
            End Set
        End Property

        ''' <summary>
        ''' ExhibitID is an Integer column, while Exhibit above is nvarchar text, and this class
        ''' does not keep the two consistent.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ExhibitID As Integer
            Get
                Return CIntFromObj(GetValue("ExhibitID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExhibitID", value)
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

        ''' <summary>
        ''' Description and Comment are stored as given, Nothing included, with no length limit
        ''' applied in this class.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseEvidence
        Inherits cBaseCaseEvidence

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseEvidences
        Inherits FENRIZABaseClassCollection(Of cCaseEvidence)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The base's parameterless constructor runs first, and then _DB is set directly.
            _DB = pDataBase
            ' The shared GlobalClass is replaced only when pGlobals is not Nothing.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' On the parent-item path, the parent goes to FENRIZABaseClassCollection, and no database
        ''' or globals are set.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
