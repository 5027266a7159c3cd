' Generated layer of the court's business objects: the columns of tblDocketDocument as properties.
' The business rules of cDocketDocument, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' A docket document row links one CaseDocketID to one DocumentID. No collection class is
    ''' declared alongside it.
    ''' </summary>
    <FENRIZATableInfo("tblDocketDocument")>
    Public Class cBaseDocketDocument
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item. A non-Nothing pGlobals replaces GlobalClass, and
        ''' Nothing keeps the current one.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' DocketDocumentID reads and writes the inherited ID directly.
        ''' </summary>
        Public Property DocketDocumentID As Integer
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
                ' The two link columns are stored independently. This class does not check that
                ' either ID refers to an existing row.
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocumentID As Integer
            Get
                Return CIntFromObj(GetValue("DocumentID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentID", value)
            End Set
        End Property

    End Class

    Partial Public Class cDocketDocument
        Inherits cBaseDocketDocument

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Both arguments are forwarded unchanged to cBaseDocketDocument.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
