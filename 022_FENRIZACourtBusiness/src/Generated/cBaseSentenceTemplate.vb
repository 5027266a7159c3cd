' Generated layer of the court's business objects: the columns of tblSentenceTemplate as properties.
' The business rules of cSentenceTemplate, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' FENRIZATableInfo ties the class to tblSentenceTemplate. The only property declared is the ID
    ''' alias; no DBColumn property is declared here.
    ''' </summary>
    <FENRIZATableInfo("tblSentenceTemplate")>
    Public Class cBaseSentenceTemplate
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass is replaced only when pGlobals is supplied, so passing Nothing keeps the
        ''' shared value already set.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This reads and writes the inherited ID with no conversion, so the alias and ID always
        ''' agree.
        ''' </summary>
        Public Property SentenceTemplateID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

    End Class

    Partial Public Class cSentenceTemplate
        Inherits cBaseSentenceTemplate

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards both arguments; the Nothing check lives in the base constructor.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cSentenceTemplates
        Inherits cGlobalList(Of cSentenceTemplate)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' GlobalClass is reached through the type name and is shared, so setting it here
            ' affects every item as well as this list.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
