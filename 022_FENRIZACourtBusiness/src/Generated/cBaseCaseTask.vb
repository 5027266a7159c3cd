' Generated layer of the court's business objects: the columns of tblCaseTask as properties.
' The business rules of cCaseTask, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Item class for one tblCaseTask row. Each Overridable property passes its column name as a
    ''' string to GetValue or SetValue, and that string is the only link to the column, so it must
    ''' match the column name exactly. DBColumn records the column's SQL type.
    ''' </summary>
    <FENRIZATableInfo("tblCaseTask")>
    Public Class cBaseCaseTask
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Leaves the database unset; only the overload below passes one to the base class.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is Shared, since the collection constructors reach it through the type
            ' name, so this assignment replaces it for every item. A Nothing pGlobals keeps
            ' whatever was set before.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' A second name for the inherited ID member: getting or setting CaseTaskID gets or sets ID
        ''' itself. Unlike the column properties, it has no DBColumn attribute and is not
        ''' Overridable.
        ''' </summary>
        Public Property CaseTaskID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property TaskTypeID As Integer
            Get
                Return CIntFromObj(GetValue("TaskTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TaskTypeID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property StartDate As Date
            Get
                Return CDateFromObj(GetValue("StartDate"))
            End Get
            Set(ByVal value As Date)
                ' A default Date such as New Date() equals Date.MinValue and is written as
                ' Nothing, not as a date. CObj is needed because If(cond, Nothing, value) with a
                ' Date operand would be typed Date, and Nothing would turn back into
                ' Date.MinValue.
                SetValue("StartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DueDate As Date
            Get
                Return CDateFromObj(GetValue("DueDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DueDate", If(value = Date.MinValue, Nothing, CObj(value)))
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

        ''' <summary>
        ''' A bit column with no Nothing substitution: False is passed to SetValue as False.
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

        <DBColumn("datetime")>
        Public Overridable Property CompleteDate As Date
            Get
                Return CDateFromObj(GetValue("CompleteDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CompleteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Only the Date setters map a default value to Nothing, so an Amount of 0D is written as 0
        ''' and 12.50 as 12.50.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property Amount As Decimal
            Get
                Return CDecFromObj(GetValue("Amount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("Amount", value)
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

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        ''' <summary>
        ''' String columns pass the value straight through, so Nothing or an empty string reaches
        ''' SetValue as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SourceTableName As String
            Get
                Return CStrFromObj(GetValue("SourceTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("SourceTableName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SourceTableID As Integer
            Get
                Return CIntFromObj(GetValue("SourceTableID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SourceTableID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property TaskTypeCode As String
            Get
                Return CStrFromObj(GetValue("TaskTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("TaskTypeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BondTypeCode As String
            Get
                Return CStrFromObj(GetValue("BondTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("BondTypeCode", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseTask
        Inherits cBaseCaseTask

        ''' <summary>
        ''' Adds only constructors and inherits every column property; because those properties are
        ''' Overridable, cCaseTask can change their Get or Set with Overrides.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments, so the GlobalClass check in the base constructor still
            ' applies.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseTasks
        Inherits FENRIZABaseClassCollection(Of cCaseTask)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stores the database in the collection's own _DB field; the base class's
            ' parameterless constructor has already run implicitly.
            _DB = pDataBase
            ' This is the same Shared GlobalClass the items use, so setting it here affects every
            ' item.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Only passes the parent item on; this overload sets neither _DB nor GlobalClass.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
