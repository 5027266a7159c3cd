' Generated layer of the court's business objects: the columns of tblApprovalLevel as properties.
' The business rules of cApprovalLevel, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds this class to tblApprovalLevel. Each DBColumn-tagged property reads and writes the
    ''' column of the same name through the inherited GetValue and SetValue, so each string key must
    ''' match its column name exactly.
    ''' </summary>
    <FENRIZATableInfo("tblApprovalLevel")>
    Public Class cBaseApprovalLevel
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is Shared, since the collection constructors reach it through the type
            ' name. A non-Nothing pGlobals therefore replaces it for every item, and Nothing keeps
            ' whatever value is already set.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is another name for the inherited ID and has no DBColumn tag, so setting
        ''' ApprovalLevelID changes ID and the reverse.
        ''' </summary>
        Public Property ApprovalLevelID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ApprovalLevelText As String
            Get
                Return CStrFromObj(GetValue("ApprovalLevelText"))
            End Get
            Set(ByVal value As String)
                SetValue("ApprovalLevelText", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ApprovalLevel As Integer
            Get
                Return CIntFromObj(GetValue("ApprovalLevel"))
            End Get
            Set(ByVal value As Integer)
                ' Integers are stored as given, so 0 is saved as 0 and not mapped to Nothing the
                ' way default dates are elsewhere.
                SetValue("ApprovalLevel", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ApprovalLevelDescription As String
            Get
                Return CStrFromObj(GetValue("ApprovalLevelDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("ApprovalLevelDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cApprovalLevel
        Inherits cBaseApprovalLevel

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This only forwards both arguments, so cApprovalLevel is built exactly as
            ' cBaseApprovalLevel is.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cApprovalLevels
        Inherits FENRIZABaseClassCollection(Of cApprovalLevel)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This assigns the database field directly instead of chaining to a base constructor,
            ' so the parameterless base constructor runs first.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item goes to the base collection, which decides how it is used.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
