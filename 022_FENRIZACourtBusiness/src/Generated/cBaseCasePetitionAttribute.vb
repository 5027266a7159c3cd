' Generated layer of the court's business objects: the columns of tblCasePetitionAttribute as properties.
' The business rules of cCasePetitionAttribute, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The FENRIZATableInfo attribute maps this class to tblCasePetitionAttribute. Its only column
    ''' besides the key is the petition it belongs to.
    ''' </summary>
    <FENRIZATableInfo("tblCasePetitionAttribute")>
    Public Class cBaseCasePetitionAttribute
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base. GlobalClass is shared, so a non-Nothing pGlobals replaces
        ''' it for all objects.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key reads and writes the inherited ID directly, so it has no DBColumn attribute.
        ''' </summary>
        Public Property CasePetitionAttributeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' This is a plain integer, stored as given: 0 is stored as 0, and nothing here checks that
        ''' the petition exists.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CasePetitionID As Integer
            Get
                Return CIntFromObj(GetValue("CasePetitionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CasePetitionID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePetitionAttribute
        Inherits cBaseCasePetitionAttribute

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePetitionAttributes
        Inherits FENRIZABaseClassCollection(Of cCasePetitionAttribute)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned here because the base constructor called implicitly is the parameterless
        ''' one.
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
