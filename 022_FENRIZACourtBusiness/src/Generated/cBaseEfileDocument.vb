' Generated layer of the court's business objects: the columns of tblEfileDocument as properties.
' The business rules of cEfileDocument, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps a row of tblEfileDocument onto an object: docket code, docket text, type, description
    ''' and the EfileID it carries. The key goes through the inherited ID, and every other column
    ''' goes through GetValue and SetValue converted by CStrFromObj or CIntFromObj. cEfileDocument
    ''' only passes its constructors through to this base. cEfileDocuments is a typed collection
    ''' built either from a database with an optional shared cGlobal or from a parent item.
    ''' </summary>
    <FENRIZATableInfo("tblEfileDocument")>
    Public Class cBaseEfileDocument
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property EfileDocumentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Although it is named like an ID, this column is nvarchar and is returned as a String, so
        ''' codes compare as text and "07" and "7" are different values.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DocketCodeID As String
            Get
                Return CStrFromObj(GetValue("DocketCodeID"))
            End Get
            Set(ByVal value As String)
                SetValue("DocketCodeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketText As String
            Get
                Return CStrFromObj(GetValue("DocketText"))
            End Get
            Set(ByVal value As String)
                SetValue("DocketText", value)
            End Set
        End Property

        ''' <summary>
        ''' An unrestricted int; no set of allowed type values is enforced here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property Type As Integer
            Get
                Return CIntFromObj(GetValue("Type"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Type", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EFileDescription As String
            Get
                Return CStrFromObj(GetValue("EFileDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("EFileDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as a plain int with no check that a matching tblEfile row exists.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property EfileID As Integer
            Get
                Return CIntFromObj(GetValue("EfileID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EfileID", value)
            End Set
        End Property

    End Class

    Partial Public Class cEfileDocument
        Inherits cBaseEfileDocument

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cEfileDocuments
        Inherits FENRIZABaseClassCollection(Of cEfileDocument)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is assigned after the implicit parameterless base constructor has run; a
            ' non-Nothing pGlobals replaces the shared GlobalClass for all items.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
