' Generated layer of the court's business objects: the columns of tblJudgeDocketHighlight as properties.
' The business rules of cJudgeDocketHighlight, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblJudgeDocketHighlight to two string columns.
    ''' </summary>
    <FENRIZATableInfo("tblJudgeDocketHighlight")>
    Public Class cBaseJudgeDocketHighlight
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database is set first; GlobalClass is replaced only if pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Uses the inherited ID; DocketCodeID below is a separate column typed as a string.
        ''' </summary>
        Public Property JudgeDocketHighlightID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketCodeID As String
            Get
                ' Although named like an ID, DocketCodeID is read and written as a String, so
                ' comparing it with integer IDs needs a conversion.
                Return CStrFromObj(GetValue("DocketCodeID"))
            End Get
            Set(ByVal value As String)
                SetValue("DocketCodeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property HighlightArgb As String
            Get
                ' Returns the stored string as it is; nothing here parses it or checks its format.
                Return CStrFromObj(GetValue("HighlightArgb"))
            End Get
            Set(ByVal value As String)
                SetValue("HighlightArgb", value)
            End Set
        End Property

    End Class

    Partial Public Class cJudgeDocketHighlight
        Inherits cBaseJudgeDocketHighlight

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cJudgeDocketHighlights
        Inherits cGlobalList(Of cJudgeDocketHighlight)

        ''' <summary>
        ''' The list's behaviour comes from cGlobalList, not from FENRIZABaseClassCollection as in
        ''' cItemCheckouts; this constructor sets nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stores the database in _DB directly; the base's parameterless constructor runs
            ' implicitly.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the list from a parent item through the cGlobalList constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
