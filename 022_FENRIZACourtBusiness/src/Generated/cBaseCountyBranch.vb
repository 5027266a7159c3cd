' Generated layer of the court's business objects: the columns of tblCountyBranch as properties.
' The business rules of cCountyBranch, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCountyBranch. CountyBranchID stands for the inherited ID, and the code and
    ''' description are nvarchar columns keyed by their names in GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblCountyBranch")>
    Public Class cBaseCountyBranch
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Assigning this changes ID itself, not a stored column.
        ''' </summary>
        Public Property CountyBranchID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The getter and setter both use the key "CountyBranchCode"; a rename must change both
        ''' strings, or they would address different entries.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CountyBranchCode As String
            Get
                Return CStrFromObj(GetValue("CountyBranchCode"))
            End Get
            Set(ByVal value As String)
                SetValue("CountyBranchCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CountyBranchDescription As String
            Get
                Return CStrFromObj(GetValue("CountyBranchDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CountyBranchDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cCountyBranch
        Inherits cBaseCountyBranch

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCountyBranches
        Inherits cGlobalList(Of cCountyBranch)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The item constructor hands the database to its base, but this list keeps it in _DB and
        ''' leaves the base list built without arguments.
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
