' Generated layer of the court's business objects: the columns of tblCaseNoteDocument as properties.
' The business rules of cCaseNoteDocument, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The attribute names tblCaseNoteDocument. Apart from the aliased ID, CaseNoteID is its only
    ''' column, an Integer.
    ''' </summary>
    <FENRIZATableInfo("tblCaseNoteDocument")>
    Public Class cBaseCaseNoteDocument
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' MyBase.New receives only the database. pGlobals is handled here and, when it is not
        ''' Nothing, overwrites the Shared GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This property exposes the inherited ID under the table's key name and stores no separate
        ''' column.
        ''' </summary>
        Public Property CaseNoteDocumentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseNoteID As Integer
            Get
                Return CIntFromObj(GetValue("CaseNoteID"))
            End Get
            Set(ByVal value As Integer)
                ' The key CaseNoteID is shared by the getter and setter. Changing it in one place
                ' only would split reads from writes.
                SetValue("CaseNoteID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseNoteDocument
        Inherits cBaseCaseNoteDocument

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseNoteDocuments
        Inherits FENRIZABaseClassCollection(Of cCaseNoteDocument)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base's parameterless constructor runs implicitly before _DB is assigned, and globals
        ''' follow the same non-Nothing rule as the item constructor.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item is handed to the base collection without any database or globals.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
