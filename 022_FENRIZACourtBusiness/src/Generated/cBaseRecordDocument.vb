' Generated layer of the court's business objects: the columns of tblRecordDocument as properties.
' The business rules of cRecordDocument, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The class maps the table in the attribute. Each property stores under a key equal to its
    ''' name through GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblRecordDocument")>
    Public Class cBaseRecordDocument
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base constructor. Only a non-null pGlobals overwrites the
        ''' Shared GlobalClass, and that change is seen by every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' RecordDocumentID reads and writes the inherited ID rather than a separate column.
        ''' </summary>
        Public Property RecordDocumentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' CaseDocketID is an int column stored without any check that the referenced row exists.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumber As String
            Get
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Date.MinValue maps to Nothing. For example, a default Date clears CaseDocketDate, while
        ''' a real date is stored. CObj is what keeps the Nothing branch from becoming Date.MinValue
        ''' again.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CaseDocketDate As Date
            Get
                Return CDateFromObj(GetValue("CaseDocketDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CaseDocketDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' CaseDocketSequence is a plain int, and 0 is stored as 0.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseDocketSequence As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketSequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketSequence", value)
            End Set
        End Property

        ''' <summary>
        ''' The underscore in the name is part of the column key. The getter and setter strings must
        ''' stay identical to this property's spelling.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DocumentRecord_DocumentExtension As String
            Get
                Return CStrFromObj(GetValue("DocumentRecord_DocumentExtension"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentRecord_DocumentExtension", value)
            End Set
        End Property

        ''' <summary>
        ''' DocumentID is a separate int column from RecordDocumentID, which is the row's own ID.
        ''' </summary>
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

    Partial Public Class cRecordDocument
        Inherits cBaseRecordDocument

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The call forwards the database and globals to cBaseRecordDocument.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cRecordDocuments
        Inherits FENRIZABaseClassCollection(Of cRecordDocument)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned directly, and pGlobals changes the Shared GlobalClass only when not
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This constructor builds the collection from a parent item instead of a database.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
