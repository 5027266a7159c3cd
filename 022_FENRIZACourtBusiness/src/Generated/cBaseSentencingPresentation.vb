' Generated layer of the court's business objects: the columns of tblSentencingPresentation as properties.
' The business rules of cSentencingPresentation, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' FENRIZATableInfo ties the class to tblSentencingPresentation. The code and description
    ''' columns go through GetValue and SetValue under their column names, and the ID alias goes
    ''' through the inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblSentencingPresentation")>
    Public Class cBaseSentencingPresentation
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database is given to the base. GlobalClass is set only when pGlobals is not Nothing,
        ''' which leaves the shared value untouched otherwise.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This has no DBColumn attribute: the key is carried by the inherited ID, not by a named
        ''' column.
        ''' </summary>
        Public Property SentencingPresentationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The code is stored as given, with no uniqueness check in this layer; two rows can hold
        ''' the same code.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SentencingPresentationCode As String
            Get
                Return CStrFromObj(GetValue("SentencingPresentationCode"))
            End Get
            Set(ByVal value As String)
                SetValue("SentencingPresentationCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentencingPresentationDescription As String
            Get
                Return CStrFromObj(GetValue("SentencingPresentationDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("SentencingPresentationDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cSentencingPresentation
        Inherits cBaseSentencingPresentation

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards both arguments so the base constructor applies the Nothing check on
            ' pGlobals.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cSentencingPresentations
        Inherits FENRIZABaseClassCollection(Of cSentencingPresentation)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Unlike the other lists in these files, this one derives from FENRIZABaseClassCollection
        ''' rather than cGlobalList. Its constructors still set _DB and the shared GlobalClass in
        ''' the same way.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' The parent goes to FENRIZABaseClassCollection unchanged; _DB and GlobalClass are
            ' left to that base constructor.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
