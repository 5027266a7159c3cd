' Generated layer of the court's business objects: the columns of tblQueryField as properties.
' The business rules of cQueryField, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The class maps the table in the attribute. Every column property goes through GetValue and
    ''' SetValue, with a key string equal to the property name.
    ''' </summary>
    <FENRIZATableInfo("tblQueryField")>
    Public Class cBaseQueryField
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Only a non-null pGlobals is written. Because GlobalClass is Shared, that write is seen
        ''' by every item and collection, not just this one, and it lasts until the next non-null
        ''' write.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' QueryFieldID reads and writes the inherited ID, so the two always hold the same number.
        ''' </summary>
        Public Property QueryFieldID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' FieldType, FieldDBType and FieldSystemType are three separate nvarchar columns. Each one
        ''' is stored under its own key, so setting one leaves the other two unchanged.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property FieldType As String
            Get
                Return CStrFromObj(GetValue("FieldType"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldName As String
            Get
                Return CStrFromObj(GetValue("FieldName"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldName", value)
            End Set
        End Property

        ''' <summary>
        ''' The setter passes the string to SetValue unchanged. The getter returns whatever
        ''' CStrFromObj makes of the stored object.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property FieldValue As String
            Get
                Return CStrFromObj(GetValue("FieldValue"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldValue", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldDBType As String
            Get
                Return CStrFromObj(GetValue("FieldDBType"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldDBType", value)
            End Set
        End Property

        ''' <summary>
        ''' MultiPrintQueryFieldID is an ordinary int column of this row. It is separate from
        ''' QueryFieldID, which is the row's ID. A value of 0 is stored as 0 and is not turned into
        ''' Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property MultiPrintQueryFieldID As Integer
            Get
                Return CIntFromObj(GetValue("MultiPrintQueryFieldID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MultiPrintQueryFieldID", value)
            End Set
        End Property

        ''' <summary>
        ''' Bit columns are exposed as Boolean through CBoolFromObj. The setter stores False as a
        ''' real value rather than clearing the entry, so False and never-set can differ in the
        ''' store even though the getter's result for an unset entry depends on CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property FieldValueSet As Boolean
            Get
                Return CBoolFromObj(GetValue("FieldValueSet"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FieldValueSet", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AutoDocketSource As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoDocketSource"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoDocketSource", value)
            End Set
        End Property

        ''' <summary>
        ''' SignatureRequired follows the same bit pattern as FieldValueSet and AutoDocketSource.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property SignatureRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("SignatureRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SignatureRequired", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ObjectFieldName As String
            Get
                Return CStrFromObj(GetValue("ObjectFieldName"))
            End Get
            Set(ByVal value As String)
                SetValue("ObjectFieldName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ComboListValue As String
            Get
                Return CStrFromObj(GetValue("ComboListValue"))
            End Get
            Set(ByVal value As String)
                SetValue("ComboListValue", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldSystemType As String
            Get
                Return CStrFromObj(GetValue("FieldSystemType"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldSystemType", value)
            End Set
        End Property

        ''' <summary>
        ''' QueryID is stored as a plain int. Nothing here checks it against any query row, and 0 or
        ''' a negative number is written as given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property QueryID As Integer
            Get
                Return CIntFromObj(GetValue("QueryID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("QueryID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldQuestion As String
            Get
                Return CStrFromObj(GetValue("FieldQuestion"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldQuestion", value)
            End Set
        End Property

        ''' <summary>
        ''' Required is a separate bit column from SignatureRequired, and neither setter touches the
        ''' other.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Required As Boolean
            Get
                Return CBoolFromObj(GetValue("Required"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Required", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldObject As String
            Get
                Return CStrFromObj(GetValue("FieldObject"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldObject", value)
            End Set
        End Property

        ''' <summary>The object the field's value is read from while a report runs; not a column.</summary>
        Public Property SourceObject As FENRIZABaseClassItem

        ''' <summary>
        ''' MultiPrintOption is an int column. The code here gives no meaning to particular numbers
        ''' and simply stores and returns them.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property MultiPrintOption As Integer
            Get
                Return CIntFromObj(GetValue("MultiPrintOption"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MultiPrintOption", value)
            End Set
        End Property

        ''' <summary>
        ''' MultiPrintGlobalProperty, MultiPrintConditionalCompare and MultiPrintDisplayField are
        ''' free text columns. The setters do no validation, so any string, including an empty one,
        ''' is stored.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property MultiPrintGlobalProperty As String
            Get
                Return CStrFromObj(GetValue("MultiPrintGlobalProperty"))
            End Get
            Set(ByVal value As String)
                SetValue("MultiPrintGlobalProperty", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property MultiPrintConditionalCompare As String
            Get
                Return CStrFromObj(GetValue("MultiPrintConditionalCompare"))
            End Get
            Set(ByVal value As String)
                SetValue("MultiPrintConditionalCompare", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property MultiPrintDisplayField As String
            Get
                Return CStrFromObj(GetValue("MultiPrintDisplayField"))
            End Get
            Set(ByVal value As String)
                SetValue("MultiPrintDisplayField", value)
            End Set
        End Property

    End Class

    Partial Public Class cQueryField
        Inherits cBaseQueryField

        ''' <summary>
        ''' This is kept explicitly because declaring the database constructor removes the implicit
        ''' parameterless one.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The call forwards to the base, which applies the Shared GlobalClass rule.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cQueryFields
        Inherits FENRIZABaseClassCollection(Of cQueryField)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned after the base parameterless constructor runs implicitly. pGlobals is
        ''' written to the Shared GlobalClass only when it is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This variant hands the parent item to the collection base instead of taking a database
        ''' directly.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
