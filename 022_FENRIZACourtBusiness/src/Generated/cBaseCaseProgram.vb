' Generated layer of the court's business objects: the columns of tblCaseProgram as properties.
' The business rules of cCaseProgram, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The attribute ties the class to its table by name. The column properties carry DBColumn
    ''' attributes with their SQL types. The key property has no such attribute and works through
    ''' the base ID instead.
    ''' </summary>
    <FENRIZATableInfo("tblCaseProgram")>
    Public Class cBaseCaseProgram
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Builds an item with no database attached. The parameterless base constructor runs
        ''' implicitly, and GlobalClass keeps whatever value it already had.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Hands the database to the base item. pGlobals is assigned only when given, so passing
        ''' Nothing keeps the current GlobalClass rather than clearing it. GlobalClass is Shared, so
        ''' the assignment affects every item that reads it.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseProgramID is an alias of the base ID: reading or writing it reads or writes ID, so
        ''' the two never differ. Unlike the column properties, it isn't Overridable.
        ''' </summary>
        Public Property CaseProgramID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProgramType As String
            Get
                Return CStrFromObj(GetValue("ProgramType"))
            End Get
            Set(ByVal value As String)
                SetValue("ProgramType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Status As String
            Get
                Return CStrFromObj(GetValue("Status"))
            End Get
            Set(ByVal value As String)
                SetValue("Status", value)
            End Set
        End Property

        ''' <summary>
        ''' A Boolean is stored as given, so False is written as False, not as Nothing as the date
        ''' setters do for Date.MinValue.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Complete As Boolean
            Get
                Return CBoolFromObj(GetValue("Complete"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Complete", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CompleteByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CompleteByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CompleteByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CompleteDate As Date
            Get
                Return CDateFromObj(GetValue("CompleteDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue stands for "no date" and is stored as Nothing. CObj is needed
                ' here. Without it the If operator types as Date, and Nothing turns back into
                ' Date.MinValue. Setting CompleteDate = Nothing would then store the minimum date
                ' instead of clearing the value.
                SetValue("CompleteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property RequiredBy As Date
            Get
                Return CDateFromObj(GetValue("RequiredBy"))
            End Get
            Set(ByVal value As Date)
                ' RequiredBy uses the same mapping as CompleteDate: Date.MinValue stores Nothing,
                ' and any other date is stored boxed.
                SetValue("RequiredBy", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property AssignedToPartyID As Integer
            Get
                Return CIntFromObj(GetValue("AssignedToPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AssignedToPartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProgramTypeDescription As String
            Get
                Return CStrFromObj(GetValue("ProgramTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("ProgramTypeDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AssignedToPartyDisplayName As String
            Get
                Return CStrFromObj(GetValue("AssignedToPartyDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("AssignedToPartyDisplayName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CompletedByDisplayName As String
            Get
                Return CStrFromObj(GetValue("CompletedByDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("CompletedByDisplayName", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseProgram
        Inherits cBaseCaseProgram

        ''' <summary>
        ''' Visual Basic doesn't inherit constructors, so the partial class repeats both and
        ''' forwards them to cBaseCaseProgram unchanged.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
