' Generated layer of the court's business objects: the columns of tblTemplateHighlightTemplateObject as properties.
' The business rules of cTemplateHighlightTemplateObject, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Holds a rectangle and two row references for tblTemplateHighlightTemplateObject, each read
    ''' and written by its column name string.
    ''' </summary>
    <FENRIZATableInfo("tblTemplateHighlightTemplateObject")>
    Public Class cBaseTemplateHighlightTemplateObject
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets the shared GlobalClass only for a non-Nothing pGlobals, so omitting it keeps the
        ''' earlier value for all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Aliases the inherited ID, so it is the key of this link row.
        ''' </summary>
        Public Property TemplateHighlightTemplateObjectID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' X, Y, H and W are four separate int columns. Nothing here keeps width or height positive
        ''' or checks that they fit inside a page.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FieldLocationX As Integer
            Get
                Return CIntFromObj(GetValue("FieldLocationX"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FieldLocationX", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FieldLocationY As Integer
            Get
                Return CIntFromObj(GetValue("FieldLocationY"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FieldLocationY", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FieldLocationH As Integer
            Get
                Return CIntFromObj(GetValue("FieldLocationH"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FieldLocationH", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FieldLocationW As Integer
            Get
                Return CIntFromObj(GetValue("FieldLocationW"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FieldLocationW", value)
            End Set
        End Property

        ''' <summary>
        ''' Holds the TemplateHighlightID of a tblTemplateHighlight row; nothing here checks that
        ''' the row exists.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property TemplateHighlightID As Integer
            Get
                Return CIntFromObj(GetValue("TemplateHighlightID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TemplateHighlightID", value)
            End Set
        End Property

        ''' <summary>
        ''' Holds the TemplateObjectID of a tblTemplateObject row. Together with TemplateHighlightID
        ''' it ties one object to one highlight.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property TemplateObjectID As Integer
            Get
                Return CIntFromObj(GetValue("TemplateObjectID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TemplateObjectID", value)
            End Set
        End Property

    End Class

    Partial Public Class cTemplateHighlightTemplateObject
        Inherits cBaseTemplateHighlightTemplateObject

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cTemplateHighlightTemplateObjects
        Inherits FENRIZABaseClassCollection(Of cTemplateHighlightTemplateObject)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Puts the database into the inherited _DB field and updates the shared GlobalClass only
        ''' when pGlobals is supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to the FENRIZABaseClassCollection base.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
