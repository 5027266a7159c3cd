' Generated layer of the court's business objects: the columns of tblCourtType as properties.
' The business rules of cCourtType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCourtType")>
    Partial Public Class cBaseCourtType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Passes the database up first. A non-Nothing pGlobals then replaces the Shared
        ''' GlobalClass for all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias of the inherited ID, by which court types are keyed. cBaseCourtTypeJudge and
        ''' cBaseCourtTypeProcessActionType instead carry an ordinary int column of this same name
        ''' through GetValue.
        ''' </summary>
        Public Property CourtTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' An int column returned through CIntFromObj; only the number is held, and no related
        ''' object is loaded here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property SequenceNumberID As Integer
            Get
                Return CIntFromObj(GetValue("SequenceNumberID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SequenceNumberID", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as a single Integer column; this property does no colour conversion.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property TabColorArgb As Integer
            Get
                Return CIntFromObj(GetValue("TabColorArgb"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TabColorArgb", value)
            End Set
        End Property

        ''' <summary>
        ''' The two AllowEdit flags are separate bit columns read through CBoolFromObj, so either
        ''' one can be set without the other.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AllowEditForConsolidatedCase As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowEditForConsolidatedCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowEditForConsolidatedCase", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowEditForTransferredCase As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowEditForTransferredCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowEditForTransferredCase", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtTypeDescription As String
            Get
                Return CStrFromObj(GetValue("CourtTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtTypeDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' UseBranch is a plain stored flag; setting it touches no cCountyBranch data in this
        ''' class.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property UseBranch As Boolean
            Get
                Return CBoolFromObj(GetValue("UseBranch"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UseBranch", value)
            End Set
        End Property

        ''' <summary>
        ''' Only stores the flag; this class produces no case number.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AutoAssignCaseNumber As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoAssignCaseNumber"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoAssignCaseNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DefaultJurisdictionID As Integer
            Get
                Return CIntFromObj(GetValue("DefaultJurisdictionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefaultJurisdictionID", value)
            End Set
        End Property

        ''' <summary>
        ''' A separate int column from SequenceNumberID, so the two can hold different values.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PurgeSequenceID As Integer
            Get
                Return CIntFromObj(GetValue("PurgeSequenceID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PurgeSequenceID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtTypeCode As String
            Get
                Return CStrFromObj(GetValue("CourtTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtTypeCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Active is a bit column like the others; nothing in these classes filters rows by it.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        ''' <summary>
        ''' Its name matches the key property of cBaseCourtTypePresentation, but here it is an
        ''' ordinary int column, so changing it leaves this court type's own ID as it was.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypePresentationID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypePresentationID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypePresentationID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property UseDefendantExtension As Boolean
            Get
                Return CBoolFromObj(GetValue("UseDefendantExtension"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UseDefendantExtension", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AssignReferenceNumbers As Boolean
            Get
                Return CBoolFromObj(GetValue("AssignReferenceNumbers"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AssignReferenceNumbers", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RegistryCheckAccountID As Integer
            Get
                Return CIntFromObj(GetValue("RegistryCheckAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RegistryCheckAccountID", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseNumberFormat and UniformCaseNumberFormat are kept as plain text; this class applies
        ''' neither format to anything.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumberFormat As String
            Get
                Return CStrFromObj(GetValue("CaseNumberFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseNumberFormat", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property UniformCaseNumberFormat As String
            Get
                Return CStrFromObj(GetValue("UniformCaseNumberFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("UniformCaseNumberFormat", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtType
        Inherits cBaseCourtType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCourtTypes
        Inherits cGlobalList(Of cCourtType)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The list gets the database through _DB rather than through a base constructor, and it
        ''' overwrites the Shared GlobalClass only for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Hands the parent item to the base list; unlike the database constructor, it sets neither
        ''' _DB nor GlobalClass itself.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
