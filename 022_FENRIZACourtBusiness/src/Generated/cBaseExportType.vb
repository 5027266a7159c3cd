' Generated layer of the court's business objects: the columns of tblExportType as properties.
' The business rules of cExportType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' ExportTypeID maps onto the inherited ID. The two string columns are read through CStrFromObj
    ''' and written through SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblExportType")>
    Public Class cBaseExportType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' A Nothing pGlobals leaves the shared globals as an earlier constructor set them.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property ExportTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' TableName is passed to SetValue as given; nothing in this class checks that it names an
        ''' existing table.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property TableName As String
            Get
                Return CStrFromObj(GetValue("TableName"))
            End Get
            Set(ByVal value As String)
                SetValue("TableName", value)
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

    End Class

    Partial Public Class cExportType
        Inherits cBaseExportType

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments reach cBaseExportType unchanged, so a Nothing pGlobals again leaves the
        ''' shared globals alone.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
