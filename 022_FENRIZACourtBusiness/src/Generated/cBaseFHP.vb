' Generated layer of the court's business objects: the columns of tblFHP as properties.
' The business rules of cFHP, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' FHPID over the inherited ID is the key, and the citation fields are string columns read
    ''' through CStrFromObj.
    ''' </summary>
    <FENRIZATableInfo("tblFHP")>
    Public Class cBaseFHP
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' This is skipped when pGlobals is Nothing, so the shared globals stay as an earlier
            ' constructor left them.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property FHPID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' CitationNumber, Section and SubSection are independent strings. Setting one does not
        ''' touch the others, and none is checked for format here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CitationNumber As String
            Get
                Return CStrFromObj(GetValue("CitationNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CitationNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Section As String
            Get
                Return CStrFromObj(GetValue("Section"))
            End Get
            Set(ByVal value As String)
                SetValue("Section", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SubSection As String
            Get
                Return CStrFromObj(GetValue("SubSection"))
            End Get
            Set(ByVal value As String)
                SetValue("SubSection", value)
            End Set
        End Property

    End Class

    Partial Public Class cFHP
        Inherits cBaseFHP

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments go to cBaseFHP unchanged; the parameterless constructor above sets
        ''' neither a database handle nor globals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
