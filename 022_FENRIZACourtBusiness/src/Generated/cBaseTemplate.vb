' Generated layer of the court's business objects: the columns of tblTemplate as properties.
' The business rules of cTemplate, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each column of tblTemplate is reached through GetValue and SetValue by a name string that
    ''' must match the column.
    ''' </summary>
    <FENRIZATableInfo("tblTemplate")>
    Public Class cBaseTemplate
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Hands the database to the base, and GlobalClass changes only when pGlobals is passed. It
        ''' is shared by all items, so the last value given anywhere applies.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Aliases the inherited ID. TemplateHighlight and TemplateObject rows store this number in
        ''' their own TemplateID columns.
        ''' </summary>
        Public Property TemplateID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ControlName As String
            Get
                Return CStrFromObj(GetValue("ControlName"))
            End Get
            Set(ByVal value As String)
                SetValue("ControlName", value)
            End Set
        End Property

        ''' <summary>
        ''' Free text in an nvarchar column, and nothing in this class keeps the key unique.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property TemplateKey As String
            Get
                Return CStrFromObj(GetValue("TemplateKey"))
            End Get
            Set(ByVal value As String)
                SetValue("TemplateKey", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property TemplateDescription As String
            Get
                Return CStrFromObj(GetValue("TemplateDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("TemplateDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cTemplate
        Inherits cBaseTemplate

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cTemplates
        Inherits cGlobalList(Of cTemplate)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Writes the inherited _DB field directly and sets the shared GlobalClass only when
        ''' pGlobals is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to the cGlobalList base.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
