' Generated layer of the court's business objects: the columns of tblDepartment as properties.
' The business rules of cDepartment, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Department rows expose two stored columns, DepartmentDescription and Active, plus
    ''' DepartmentID, which maps to the inherited key.
    ''' </summary>
    <FENRIZATableInfo("tblDepartment")>
    Public Class cBaseDepartment
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' pDataBase always reaches the base item. GlobalClass changes only for a non-Nothing
        ''' pGlobals, so a one-argument call leaves it as an earlier constructor set it.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' DepartmentID reads and writes the inherited ID rather than a named column. For that
        ''' reason it carries no DBColumn attribute.
        ''' </summary>
        Public Property DepartmentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DepartmentDescription As String
            Get
                ' The key "DepartmentDescription" appears in both the getter and the setter and
                ' must stay identical in both.
                Return CStrFromObj(GetValue("DepartmentDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("DepartmentDescription", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

    End Class

    Partial Public Class cDepartment
        Inherits cBaseDepartment

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments are passed on unchanged, so a cDepartment is set up exactly as
        ''' cBaseDepartment would be.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cDepartments
        Inherits FENRIZABaseClassCollection(Of cDepartment)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned after the implicit parameterless base constructor has run. No parent
        ''' item is involved on this path.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
