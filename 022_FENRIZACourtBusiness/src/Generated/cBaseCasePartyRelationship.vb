' Generated layer of the court's business objects: the columns of tblCasePartyRelationship as properties.
' The business rules of cCasePartyRelationship, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds the class to tblCasePartyRelationship. Each row pairs CasePartyID with
    ''' RelatedCasePartyID and carries its own disposition, answer date, flags and style.
    ''' </summary>
    <FENRIZATableInfo("tblCasePartyRelationship")>
    Public Class cBaseCasePartyRelationship
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' A non-null pGlobals replaces the shared GlobalClass for all items. Nothing leaves it
            ' as it was.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key reads and writes the inherited ID, so CasePartyRelationshipID and ID always
        ''' agree.
        ''' </summary>
        Public Property CasePartyRelationshipID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' These disposition columns belong to the relationship row and are separate from the
        ''' same-named columns on cBaseCaseParty. Setting one here changes nothing on the case
        ''' party.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DispositionCode As String
            Get
                Return CStrFromObj(GetValue("DispositionCode"))
            End Get
            Set(ByVal value As String)
                SetValue("DispositionCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Uses the same rule as every date here: Date.MinValue becomes Nothing, and any other date
        ''' is stored unchanged.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property DispositionDate As Date
            Get
                Return CDateFromObj(GetValue("DispositionDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DispositionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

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
        ''' RelatedCasePartyID and CasePartyID are plain integers. Nothing here stops them from
        ''' being equal or requires a matching row in the reverse direction.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property RelatedCasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("RelatedCasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RelatedCasePartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' The type is free text, with no check against known relationship types in this class.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RelationshipType As String
            Get
                Return CStrFromObj(GetValue("RelationshipType"))
            End Get
            Set(ByVal value As String)
                SetValue("RelationshipType", value)
            End Set
        End Property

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
        ''' Holds a display name as text, not a user key, so it changes only when it is set.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ModifiedByDisplayName As String
            Get
                Return CStrFromObj(GetValue("ModifiedByDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("ModifiedByDisplayName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("CasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CasePartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored on the relationship itself, independent of AnswerDate on the case party.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property AnswerDate As Date
            Get
                Return CDateFromObj(GetValue("AnswerDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("AnswerDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' AllowMerging and AllowEditing are only stored here. No property in this class reads
        ''' them, so SetValue on the other columns goes through whatever they hold.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AllowMerging As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowMerging"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowMerging", value)
            End Set
        End Property

        ''' <summary>
        ''' Free nvarchar text, passed to SetValue as given, with no format check.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Style As String
            Get
                Return CStrFromObj(GetValue("Style"))
            End Get
            Set(ByVal value As String)
                SetValue("Style", value)
            End Set
        End Property

        ''' <summary>
        ''' Written as True or False and never as a null.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AllowEditing As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowEditing"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowEditing", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePartyRelationship
        Inherits cBaseCasePartyRelationship

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePartyRelationships
        Inherits FENRIZABaseClassCollection(Of cCasePartyRelationship)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Runs the implicit base constructor, then stores the database in _DB.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes only the parent item to the base. This overload sets neither _DB nor GlobalClass
        ''' itself.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
