' Generated layer of the court's business objects: the columns of tblDocumentTemplatePromptLink as properties.
' The business rules of cDocumentTemplatePromptLink, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps a row of tblDocumentTemplatePromptLink onto an object. Each row holds a
    ''' DocumentTemplatePromptID and a DocumentTemplateID next to its own key, which goes through
    ''' the inherited ID. Both values are read and written with GetValue and SetValue and converted
    ''' by CIntFromObj. cDocumentTemplatePromptLink only passes its constructors through to this
    ''' base.
    ''' </summary>
    <FENRIZATableInfo("tblDocumentTemplatePromptLink")>
    Public Class cBaseDocumentTemplatePromptLink
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property DocumentTemplatePromptLinkID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Each ID is set on its own; nothing here checks that the other one is filled, that the
        ''' referenced rows exist, or that the same pair is already stored.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DocumentTemplatePromptID As Integer
            Get
                Return CIntFromObj(GetValue("DocumentTemplatePromptID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentTemplatePromptID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocumentTemplateID As Integer
            Get
                Return CIntFromObj(GetValue("DocumentTemplateID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentTemplateID", value)
            End Set
        End Property

    End Class

    Partial Public Class cDocumentTemplatePromptLink
        Inherits cBaseDocumentTemplatePromptLink

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
