' Generated layer of the court's business objects: the columns of tblCaseDocumentService as properties.
' The business rules of cCaseDocumentService, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Row of tblCaseDocumentService holding two Integer columns. Both are read and written by
    ''' column name through the inherited GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblCaseDocumentService")>
    Public Class cBaseCaseDocumentService
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base. The shared GlobalClass changes only when pGlobals is not
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Another name for the inherited ID, not a mapped column.
        ''' </summary>
        Public Property CaseDocumentServiceID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseEmailDocumentID As Integer
            Get
                Return CIntFromObj(GetValue("CaseEmailDocumentID"))
            End Get
            Set(ByVal value As Integer)
                ' 0 is stored as 0. Neither this setter nor the CaseEmailID setter checks that the
                ' number matches an existing row.
                SetValue("CaseEmailDocumentID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseEmailID As Integer
            Get
                Return CIntFromObj(GetValue("CaseEmailID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseEmailID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseDocumentService
        Inherits cBaseCaseDocumentService

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseDocumentServices
        Inherits FENRIZABaseClassCollection(Of cCaseDocumentService)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB itself, after the base collection's parameterless constructor has run
            ' implicitly, and follows the same GlobalClass rule as the item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent item to FENRIZABaseClassCollection; _DB and GlobalClass are not
            ' set here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
