' Generated layer of the court's business objects: the columns of tblCaseEmailDocument as properties.
' The business rules of cCaseEmailDocument, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Row of tblCaseEmailDocument with four columns read and written by literal name. None of them
    ''' is a date, so none of these setters turns a value into Nothing.
    ''' </summary>
    <FENRIZATableInfo("tblCaseEmailDocument")>
    Public Class cBaseCaseEmailDocument
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same wiring as the other items: the database goes to the base, and the shared
        ''' GlobalClass is replaced only for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Another name for the inherited ID, separate from the CaseDocketID column below.
        ''' </summary>
        Public Property CaseEmailDocumentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                ' CaseDocketID is a plain Integer here, and it is not checked against any row when
                ' set.
                SetValue("CaseDocketID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketNumber As String
            Get
                Return CStrFromObj(GetValue("DocketNumber"))
            End Get
            Set(ByVal value As String)
                ' DocketNumber and CaseDocketID are written independently, and nothing in this
                ' class keeps them consistent.
                SetValue("DocketNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseEmailUID As Integer
            Get
                Return CIntFromObj(GetValue("CaseEmailUID"))
            End Get
            Set(ByVal value As Integer)
                ' CaseEmailUID is an Integer column of its own, set separately from the key and
                ' from CaseID.
                SetValue("CaseEmailUID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseEmailDocument
        Inherits cBaseCaseEmailDocument

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseEmailDocuments
        Inherits FENRIZABaseClassCollection(Of cCaseEmailDocument)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly and, for a non-Nothing pGlobals, the shared GlobalClass that every
            ' item sees.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Forwards the parent item to the base collection without setting _DB here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
