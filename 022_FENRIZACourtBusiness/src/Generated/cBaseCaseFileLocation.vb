' Generated layer of the court's business objects: the columns of tblCaseFileLocation as properties.
' The business rules of cCaseFileLocation, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseFileLocation: an ID and a LocationDescription. cBaseCaseFileTrail turns its
    ''' stored location values into items of this type through the CaseFileLocations of cGlobal.
    ''' </summary>
    <FENRIZATableInfo("tblCaseFileLocation")>
    Public Class cBaseCaseFileLocation
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID. cBaseCaseFileTrail writes this number, as text, into its
        ''' location columns.
        ''' </summary>
        Public Property CaseFileLocationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LocationDescription As String
            Get
                Return CStrFromObj(GetValue("LocationDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("LocationDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseFileLocation
        Inherits cBaseCaseFileLocation

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseFileLocations
        Inherits cGlobalList(Of cCaseFileLocation)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Unlike the other collections in these files, this list inherits cGlobalList. Its
        ''' constructors still set _DB and the shared GlobalClass the same way.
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
