' Generated layer of the court's business objects: the columns of tblLookup as properties.
' The business rules of cLookup, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblLookup to one broad row type: string codes and descriptions, bit flags, ints and two
    ''' audit dates. Each value is stored under its own key through GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblLookup")>
    Public Class cBaseLookup
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' pGlobals is applied after the base constructor, and only when it is not Nothing.
        ''' GlobalClass is shared, so the change reaches every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' LookupID is the inherited ID under another name; there is no separate LookupID column.
        ''' </summary>
        Public Property LookupID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Code As String
            Get
                ' Code, LookupKey and LookupGroup are separate string columns; nothing here makes
                ' a Code unique within a group.
                Return CStrFromObj(GetValue("Code"))
            End Get
            Set(ByVal value As String)
                SetValue("Code", value)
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
        Public Overridable Property LookupKey As String
            Get
                Return CStrFromObj(GetValue("LookupKey"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupKey", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LookupGroup As String
            Get
                Return CStrFromObj(GetValue("LookupGroup"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupGroup", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                ' CBoolFromObj turns the stored object into a Boolean, so Active reads back only
                ' as True or False.
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                ' False is stored as False, not as Nothing; only the date setters clear a column
                ' to Nothing.
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DisplayOrder As Integer
            Get
                ' DisplayOrder is only stored and returned; nothing in this class sorts by it.
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayOrder", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property NoteTypeCode As String
            Get
                Return CStrFromObj(GetValue("NoteTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("NoteTypeCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RequestPriority As Integer
            Get
                ' Has the same key and type as cBaseItemCheckout.RequestPriority but belongs to a
                ' lookup row; no code here links the two.
                Return CIntFromObj(GetValue("RequestPriority"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RequestPriority", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ICPEnabled As Boolean
            Get
                Return CBoolFromObj(GetValue("ICPEnabled"))
            End Get
            Set(ByVal value As Boolean)
                ' ICPEnabled and AllowUndoAction are independent bit columns; setting one does not
                ' touch the other.
                SetValue("ICPEnabled", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowUndoAction As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowUndoAction"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowUndoAction", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision As String
            Get
                ' SentenceProvision and SpecialSentenceProvision are separate strings, and no
                ' check links them.
                Return CStrFromObj(GetValue("SentenceProvision"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProbationConditionCode As String
            Get
                Return CStrFromObj(GetValue("ProbationConditionCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ProbationConditionCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SRSCode As String
            Get
                Return CStrFromObj(GetValue("SRSCode"))
            End Get
            Set(ByVal value As String)
                ' SRSCode is stored as given, with no format check.
                SetValue("SRSCode", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue becomes Nothing, and CObj keeps it that way: without CObj,
                ' If(value = Date.MinValue, Nothing, value) would be typed Date, and Nothing would
                ' turn back into Date.MinValue.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                ' CreateByUserID is a plain int; nothing here ties it to a user record or fills it
                ' in automatically.
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' ModifyDate uses the same mapping; none of these setters fills in the current
                ' time.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' ModifyByUserID is stored as given; no value is taken from the current user here.
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RecordID As Integer
            Get
                ' RecordID is a separate int column, distinct from LookupID, which is the
                ' inherited ID.
                Return CIntFromObj(GetValue("RecordID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RecordID", value)
            End Set
        End Property

    End Class

    Partial Public Class cLookup
        Inherits cBaseLookup

        ''' <summary>
        ''' The generated part of cLookup adds only constructors that forward to cBaseLookup.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cLookups
        Inherits cGlobalList(Of cLookup)

        ''' <summary>
        ''' Like cJudgeDocketHighlights, cLookups takes its list behaviour from cGlobalList rather
        ''' than from FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Keeps the database in _DB directly instead of passing it to a base constructor.
            _DB = pDataBase
            ' A Nothing pGlobals leaves the shared GlobalClass unchanged.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Ties the list to a parent item through the cGlobalList constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
