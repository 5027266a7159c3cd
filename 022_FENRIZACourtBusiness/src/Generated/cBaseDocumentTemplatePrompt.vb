' Generated layer of the court's business objects: the columns of tblDocumentTemplatePrompt as properties.
' The business rules of cDocumentTemplatePrompt, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps a row of tblDocumentTemplatePrompt onto an object. The key goes through the inherited
    ''' ID, and the four data columns go through GetValue and SetValue with the bit, int or nvarchar
    ''' helper that matches each column. cDocumentTemplatePrompt only passes its constructors
    ''' through to this base.
    ''' </summary>
    <FENRIZATableInfo("tblDocumentTemplatePrompt")>
    Public Class cBaseDocumentTemplatePrompt
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID; it has no DBColumn attribute, unlike the columns below.
        ''' </summary>
        Public Property DocumentTemplatePromptID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Although it is called a name, this column is a bit and is read through CBoolFromObj, so
        ''' it only ever yields True or False.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property PromptName As Boolean
            Get
                Return CBoolFromObj(GetValue("PromptName"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PromptName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ActionID As Integer
            Get
                Return CIntFromObj(GetValue("ActionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ActionID", value)
            End Set
        End Property

        ''' <summary>
        ''' A plain int column: setting it performs no lookup, so any integer is accepted and stored
        ''' as given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DocumentTemplatePromptLinkID As Integer
            Get
                Return CIntFromObj(GetValue("DocumentTemplatePromptLinkID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentTemplatePromptLinkID", value)
            End Set
        End Property

        ''' <summary>
        ''' The prompt type is free nvarchar text; nothing here limits which strings are allowed.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PromptType As String
            Get
                Return CStrFromObj(GetValue("PromptType"))
            End Get
            Set(ByVal value As String)
                SetValue("PromptType", value)
            End Set
        End Property

    End Class

    Partial Public Class cDocumentTemplatePrompt
        Inherits cBaseDocumentTemplatePrompt

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
