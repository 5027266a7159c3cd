' Generated layer of the court's business objects: the columns of tblCaseMotion as properties.
' The business rules of cCaseMotion, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The attribute names tblCaseMotion. Each Overridable property below reads through GetValue
    ''' and a CIntFromObj or CStrFromObj converter and writes through SetValue, keyed by a literal
    ''' that matches the property name.
    ''' </summary>
    <FENRIZATableInfo("tblCaseMotion")>
    Public Class cBaseCaseMotion
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' The explicit empty constructor keeps New() callable, because declaring the parameterised
        ''' constructor removes the one Visual Basic would supply.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base constructor first. A non-Nothing pGlobals then replaces
        ''' the Shared GlobalClass for every item, and Nothing leaves it unchanged.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is just the inherited ID under another name, so it has no column key.
        ''' </summary>
        Public Property CaseMotionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' String columns are tagged nvarchar and read through CStrFromObj. The setter hands the
        ''' String to SetValue exactly as given, including Nothing.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Conditions As String
            Get
                Return CStrFromObj(GetValue("Conditions"))
            End Get
            Set(ByVal value As String)
                SetValue("Conditions", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MotionTypeID As Integer
            Get
                Return CIntFromObj(GetValue("MotionTypeID"))
            End Get
            Set(ByVal value As Integer)
                ' Each ID column stores the Integer as given. Nothing in this setter checks that
                ' the number refers to an existing row.
                SetValue("MotionTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MotionByID As Integer
            Get
                Return CIntFromObj(GetValue("MotionByID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MotionByID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MotionResultID As Integer
            Get
                Return CIntFromObj(GetValue("MotionResultID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MotionResultID", value)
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
        ''' This description is a separate stored column with its own key. Nothing here ties it to
        ''' MotionTypeID, so changing one does not update the other.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property MotionTypeDescription As String
            Get
                Return CStrFromObj(GetValue("MotionTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("MotionTypeDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property MotionByDescription As String
            Get
                Return CStrFromObj(GetValue("MotionByDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("MotionByDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property MotionResultDescription As String
            Get
                Return CStrFromObj(GetValue("MotionResultDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("MotionResultDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' The key string must stay CaseEventICPDescription in both accessors. A mismatch between
        ''' getter and setter would make reads miss what was written.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CaseEventICPDescription As String
            Get
                Return CStrFromObj(GetValue("CaseEventICPDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseEventICPDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseID is the last column property. Adding a column means adding another property with
        ''' its own attribute and a matching key in both accessors.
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

    Partial Public Class cCaseMotion
        Inherits cBaseCaseMotion

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments are forwarded, so the base constructor's database and globals handling
        ''' applies unchanged.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseMotions
        Inherits FENRIZABaseClassCollection(Of cCaseMotion)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' With no explicit MyBase call, the base collection's parameterless constructor runs, and
        ''' then _DB receives the database.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item is passed to the base collection constructor, and no database or globals
        ''' are set here.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
