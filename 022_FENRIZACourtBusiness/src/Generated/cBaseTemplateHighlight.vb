' Generated layer of the court's business objects: the columns of tblTemplateHighlight as properties.
' The business rules of cTemplateHighlight, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each column of tblTemplateHighlight is read and written by its name string through GetValue
    ''' and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblTemplateHighlight")>
    Public Class cBaseTemplateHighlight
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Replaces the shared GlobalClass only for a non-Nothing pGlobals, so this affects every
        ''' item and not just this one.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Aliases the inherited ID. TemplateHighlightTemplateObject rows refer to this number
        ''' through their TemplateHighlightID column.
        ''' </summary>
        Public Property TemplateHighlightID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property HighlightDescription As String
            Get
                Return CStrFromObj(GetValue("HighlightDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("HighlightDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property HighlightCode As String
            Get
                Return CStrFromObj(GetValue("HighlightCode"))
            End Get
            Set(ByVal value As String)
                SetValue("HighlightCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Kept as nvarchar text even though it names a number, so any parsing into a numeric zoom
        ''' value falls to the caller.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DefaultZoomFactor As String
            Get
                Return CStrFromObj(GetValue("DefaultZoomFactor"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultZoomFactor", value)
            End Set
        End Property

        ''' <summary>
        ''' Like DefaultZoomFactor, the scroll offsets are stored and returned as strings.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DefaultScrollX As String
            Get
                Return CStrFromObj(GetValue("DefaultScrollX"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultScrollX", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultScrollY As String
            Get
                Return CStrFromObj(GetValue("DefaultScrollY"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultScrollY", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as a separate int column that holds a template's TemplateID. It is not the same
        ''' as this row's own key, which is TemplateHighlightID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property TemplateID As Integer
            Get
                Return CIntFromObj(GetValue("TemplateID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TemplateID", value)
            End Set
        End Property

    End Class

    Partial Public Class cTemplateHighlight
        Inherits cBaseTemplateHighlight

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cTemplateHighlights
        Inherits FENRIZABaseClassCollection(Of cTemplateHighlight)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the database in _DB directly and sets the shared GlobalClass only when pGlobals
        ''' is given.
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
