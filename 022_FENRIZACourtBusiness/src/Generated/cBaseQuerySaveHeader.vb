' Generated layer of the court's business objects: the columns of tblQuerySaveHeader as properties.
' The business rules of cQuerySaveHeader, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The class maps the table in the attribute. Each column property reads and writes the same
    ''' key string through GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblQuerySaveHeader")>
    Public Class cBaseQuerySaveHeader
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database is passed to the base constructor. A non-null pGlobals replaces the Shared
        ''' GlobalClass for every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' QuerySaveHeaderID is the inherited ID under another name, so writing either one changes
        ''' both.
        ''' </summary>
        Public Property QuerySaveHeaderID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' CaseID is an int column and is stored without any check, 0 included.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        ''' <summary>
        ''' SourceTableName and SourceTableID are separate columns, and each setter writes only its
        ''' own key.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SourceTableName As String
            Get
                Return CStrFromObj(GetValue("SourceTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("SourceTableName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SourceTableID As Integer
            Get
                Return CIntFromObj(GetValue("SourceTableID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SourceTableID", value)
            End Set
        End Property

        ''' <summary>
        ''' FinalizeStatus is a plain int. The code here gives no meaning to particular numbers and
        ''' stores whatever it is given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FinalizeStatus As Integer
            Get
                Return CIntFromObj(GetValue("FinalizeStatus"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FinalizeStatus", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property QueryID As Integer
            Get
                Return CIntFromObj(GetValue("QueryID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("QueryID", value)
            End Set
        End Property

        ''' <summary>
        ''' A Date.MinValue argument is stored as Nothing. For example, an unassigned Date clears
        ''' CreateDate, while 6/1/2021 is stored as is. The CObj keeps the If result typed Object so
        ''' that the Nothing branch stays a null reference and does not become Date.MinValue.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EventID As Integer
            Get
                Return CIntFromObj(GetValue("EventID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EventID", value)
            End Set
        End Property

        ''' <summary>
        ''' ClerkPartyID is its own int column, independent of the other user and party columns.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ClerkPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ClerkPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ClerkPartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' DocumentExtension is text and is stored exactly as passed. The setter adds or removes no
        ''' leading dot.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DocumentExtension As String
            Get
                Return CStrFromObj(GetValue("DocumentExtension"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentExtension", value)
            End Set
        End Property

        ''' <summary>
        ''' DocumentSequence and PageSequence are independent int columns. Nothing here orders them
        ''' or keeps them unique.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DocumentSequence As Integer
            Get
                Return CIntFromObj(GetValue("DocumentSequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentSequence", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PageSequence As Integer
            Get
                Return CIntFromObj(GetValue("PageSequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PageSequence", value)
            End Set
        End Property

        ''' <summary>
        ''' FinalizeByUserID is stored as given. Setting it does not touch FinalizeStatus or
        ''' FinalizeDate.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FinalizeByUserID As Integer
            Get
                Return CIntFromObj(GetValue("FinalizeByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FinalizeByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' FinalizeDate follows the same Date.MinValue-to-Nothing mapping as CreateDate, so passing
        ''' an unset Date clears the column value.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property FinalizeDate As Date
            Get
                Return CDateFromObj(GetValue("FinalizeDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("FinalizeDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cQuerySaveHeader
        Inherits cBaseQuerySaveHeader

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The call forwards to cBaseQuerySaveHeader.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cQuerySaveHeaders
        Inherits FENRIZABaseClassCollection(Of cQuerySaveHeader)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned directly, and pGlobals updates the Shared GlobalClass only when it is
        ''' non-null.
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
