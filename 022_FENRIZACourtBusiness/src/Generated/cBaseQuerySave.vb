' Generated layer of the court's business objects: the columns of tblQuerySave as properties.
' The business rules of cQuerySave, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The class maps the table named in the attribute. Every column below uses GetValue and
    ''' SetValue keyed by the property's own name.
    ''' </summary>
    <FENRIZATableInfo("tblQuerySave")>
    Public Class cBaseQuerySave
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A non-null pGlobals overwrites the Shared GlobalClass for all items, while Nothing
        ''' leaves the earlier value in place.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' QuerySaveID aliases the inherited ID rather than storing a column.
        ''' </summary>
        Public Property QuerySaveID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SignatureDescription As String
            Get
                Return CStrFromObj(GetValue("SignatureDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("SignatureDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ExpectedSignature As String
            Get
                Return CStrFromObj(GetValue("ExpectedSignature"))
            End Get
            Set(ByVal value As String)
                SetValue("ExpectedSignature", value)
            End Set
        End Property

        ''' <summary>
        ''' In the setter, Date.MinValue is mapped to Nothing so that an unset Date clears the
        ''' entry. For example, a new Date, which is 1/1/0001 00:00, is stored as Nothing, while
        ''' 3/5/2020 is stored as that date. CObj is required because If(cond, Nothing, value) would
        ''' otherwise be typed Date, and Nothing would turn back into Date.MinValue.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property SignedDate As Date
            Get
                Return CDateFromObj(GetValue("SignedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("SignedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' PartyID is an int column that is stored as given, 0 included.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' EnteredValue is kept as text whatever the field's type. The setter stores the string
        ''' unchanged.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property EnteredValue As String
            Get
                Return CStrFromObj(GetValue("EnteredValue"))
            End Get
            Set(ByVal value As String)
                SetValue("EnteredValue", value)
            End Set
        End Property

        ''' <summary>
        ''' SourceTableName and SourceTableID are independent columns. Nothing here keeps them
        ''' consistent with each other.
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
        ''' Here QueryFieldID is an ordinary stored column. This differs from cBaseQueryField, where
        ''' QueryFieldID is an alias of ID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property QueryFieldID As Integer
            Get
                Return CIntFromObj(GetValue("QueryFieldID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("QueryFieldID", value)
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
        ''' Unlike the other getters, this one casts directly with CType instead of using a
        ''' conversion helper. A stored Nothing comes back as Nothing, and a stored value of any
        ''' type other than Byte() throws InvalidCastException.
        ''' </summary>
        <DBColumn("varbinary")>
        Public Overridable Property Signature As Byte()
            Get
                Return CType(GetValue("Signature"), Byte())
            End Get
            Set(ByVal value As Byte())
                SetValue("Signature", value)
            End Set
        End Property

        ''' <summary>
        ''' QuerySaveHeaderID is a plain int column on this row. It is not this object's ID; this
        ''' row's key is QuerySaveID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property QuerySaveHeaderID As Integer
            Get
                Return CIntFromObj(GetValue("QuerySaveHeaderID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("QuerySaveHeaderID", value)
            End Set
        End Property

    End Class

    Partial Public Class cQuerySave
        Inherits cBaseQuerySave

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The call forwards the database and globals to cBaseQuerySave.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cQuerySaves
        Inherits FENRIZABaseClassCollection(Of cQuerySave)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set directly after the implicit base constructor runs. pGlobals is written to the
        ''' Shared GlobalClass only when it is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This constructor builds the collection from a parent item through the base constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
