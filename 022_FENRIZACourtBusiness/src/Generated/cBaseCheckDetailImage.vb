' Generated layer of the court's business objects: the columns of tblCheckDetailImage as properties.
' The business rules of cCheckDetailImage, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each column property below reads through GetValue and writes through SetValue under a key
    ''' string equal to its own name, so renaming a property means changing both strings inside it
    ''' too.
    ''' </summary>
    <FENRIZATableInfo("tblCheckDetailImage")>
    Public Class cBaseCheckDetailImage
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Hands the database to the base item and replaces GlobalClass only when pGlobals is
        ''' given; the collection classes set GlobalClass by type name, so it is shared, and a
        ''' non-Nothing argument here changes it for every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, so reading or writing either name gives the same value.
        ''' </summary>
        Public Property CheckDetailImageID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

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

        <DBColumn("int")>
        Public Overridable Property CheckDetailID As Integer
            Get
                Return CIntFromObj(GetValue("CheckDetailID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckDetailID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCheckDetailImage
        Inherits cBaseCheckDetailImage

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCheckDetailImages
        Inherits FENRIZABaseClassCollection(Of cCheckDetailImage)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The base collection's parameterless constructor runs first, then the inherited _DB
            ' is set directly instead of passing the database to a base constructor.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
