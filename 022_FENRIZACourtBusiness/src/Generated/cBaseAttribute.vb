' Generated layer of the court's business objects: the columns of tblAttribute as properties.
' The business rules of cAttribute, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds this class to tblAttribute. ObjectType and FieldName are both nvarchar and round-trip
    ''' through the inherited value store, keyed by column name.
    ''' </summary>
    <FENRIZATableInfo("tblAttribute")>
    Public Class cBaseAttribute
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' The same shared GlobalClass rule applies as for every item here: only a non-Nothing
            ' pGlobals overrides it.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' AttributeID is the inherited ID under another name and is not a separate column
        ''' property.
        ''' </summary>
        Public Property AttributeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ObjectType As String
            Get
                Return CStrFromObj(GetValue("ObjectType"))
            End Get
            Set(ByVal value As String)
                SetValue("ObjectType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldName As String
            Get
                Return CStrFromObj(GetValue("FieldName"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldName", value)
            End Set
        End Property

    End Class

    Partial Public Class cAttribute
        Inherits cBaseAttribute

        Public Sub New()
        End Sub

        ''' <summary>
        ''' cAttribute has no collection class in this file. This constructor only forwards the
        ''' database and globals to cBaseAttribute.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
