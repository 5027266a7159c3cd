' Generated layer of the court's business objects: the columns of tblTemplateObject as properties.
' The business rules of cTemplateObject, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each stored column of tblTemplateObject is reached through GetValue and SetValue by its name
    ''' string. FieldType is the only member computed instead of stored, and it has no DBColumn
    ''' attribute.
    ''' </summary>
    <FENRIZATableInfo("tblTemplateObject")>
    Public Class cBaseTemplateObject
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Hands the database to the base item and replaces the shared GlobalClass only when
        ''' pGlobals is not Nothing. FieldType depends on that shared value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Aliases the inherited ID. Link rows in tblTemplateHighlightTemplateObject use this
        ''' number as their TemplateObjectID.
        ''' </summary>
        Public Property TemplateObjectID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FontName As String
            Get
                Return CStrFromObj(GetValue("FontName"))
            End Get
            Set(ByVal value As String)
                SetValue("FontName", value)
            End Set
        End Property

        ''' <summary>
        ''' FontSize and FontSizeQuestion are int columns, while the font names and styles are
        ''' stored as nvarchar text.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FontSize As Integer
            Get
                Return CIntFromObj(GetValue("FontSize"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FontSize", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FontStyle As String
            Get
                Return CStrFromObj(GetValue("FontStyle"))
            End Get
            Set(ByVal value As String)
                SetValue("FontStyle", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored in a SQL bit column and converted to Boolean by CBoolFromObj. Nothing in this
        ''' class acts on it.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property IsRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("IsRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IsRequired", value)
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

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultValue As String
            Get
                Return CStrFromObj(GetValue("DefaultValue"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultValue", value)
            End Set
        End Property

        ''' <summary>The type of the field FieldName in the class of FieldTableName; String when either is unknown.</summary>
        Public ReadOnly Property FieldType As Type
            Get
                ' TryCast yields Nothing when the shared GlobalClass is unset or is not a cGlobal,
                ' and the next line then gives String.
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                ' Two cases skip the lookup and leave lClass as Nothing: when there is no cGlobal,
                ' or when FieldTableName is Nothing or empty (If(FieldTableName, "") makes Nothing
                ' compare as empty). Otherwise the data layer maps the table name to a class type.
                Dim lClass As Type = If(lGlobals Is Nothing OrElse If(FieldTableName, "") = "", Nothing, lGlobals.DataLayer.GetClassTypeByTableName(FieldTableName))
                ' Searches for a public instance property whose name matches FieldName in any
                ' letter case, with Nothing treated as empty. For example, if the mapped class
                ' derives from cBaseStorageLocation, FieldName "acceptscontainers" finds
                ' AcceptsContainers.
                Dim lProp As Reflection.PropertyInfo = If(lClass Is Nothing, Nothing, lClass.GetProperty(If(FieldName, ""), Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase))
                ' Falls back to String whenever no property was found. In the example above, the
                ' Boolean type of AcceptsContainers is returned.
                Return If(lProp Is Nothing, GetType(String), lProp.PropertyType)
            End Get
        End Property

        ''' <summary>
        ''' Stored as its own column. Setting FieldTableName or FieldName does not update it, and
        ''' setting it does not update them.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property FieldTableNameDotFieldName As String
            Get
                Return CStrFromObj(GetValue("FieldTableNameDotFieldName"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldTableNameDotFieldName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DisplayFilter As String
            Get
                Return CStrFromObj(GetValue("DisplayFilter"))
            End Get
            Set(ByVal value As String)
                SetValue("DisplayFilter", value)
            End Set
        End Property

        ''' <summary>
        ''' FieldType reads this value, so changing it changes the type FieldType reports.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property FieldTableName As String
            Get
                Return CStrFromObj(GetValue("FieldTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldTableName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DisplayValueField As String
            Get
                Return CStrFromObj(GetValue("DisplayValueField"))
            End Get
            Set(ByVal value As String)
                SetValue("DisplayValueField", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DisplayDescriptionField As String
            Get
                Return CStrFromObj(GetValue("DisplayDescriptionField"))
            End Get
            Set(ByVal value As String)
                SetValue("DisplayDescriptionField", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LookupClass As String
            Get
                Return CStrFromObj(GetValue("LookupClass"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupClass", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DisplayClass As String
            Get
                Return CStrFromObj(GetValue("DisplayClass"))
            End Get
            Set(ByVal value As String)
                SetValue("DisplayClass", value)
            End Set
        End Property

        ''' <summary>
        ''' The getter converts the stored object with CDateFromObj, and the setter maps
        ''' Date.MinValue to an empty value.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property RestrictionMaxDate As Date
            Get
                Return CDateFromObj(GetValue("RestrictionMaxDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, which is also the value of an unassigned Date, is written as
                ' Nothing instead of a date. For example, assigning New Date() stores Nothing,
                ' while assigning a real date stores that date boxed as an object.
                SetValue("RestrictionMaxDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property RestrictionMinDate As Date
            Get
                Return CDateFromObj(GetValue("RestrictionMinDate"))
            End Get
            Set(ByVal value As Date)
                ' Follows the same rule as RestrictionMaxDate: Date.MinValue is stored as Nothing.
                ' Nothing in this class checks that the minimum date is no later than the maximum
                ' date.
                SetValue("RestrictionMinDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ObjectType As String
            Get
                Return CStrFromObj(GetValue("ObjectType"))
            End Get
            Set(ByVal value As String)
                SetValue("ObjectType", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property FieldReadOnly As Boolean
            Get
                Return CBoolFromObj(GetValue("FieldReadOnly"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FieldReadOnly", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RightName As String
            Get
                Return CStrFromObj(GetValue("RightName"))
            End Get
            Set(ByVal value As String)
                SetValue("RightName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LookupValueField As String
            Get
                Return CStrFromObj(GetValue("LookupValueField"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupValueField", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DataFormat As String
            Get
                Return CStrFromObj(GetValue("DataFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("DataFormat", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property FieldVisible As Boolean
            Get
                Return CBoolFromObj(GetValue("FieldVisible"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FieldVisible", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FontNameQuestion As String
            Get
                Return CStrFromObj(GetValue("FontNameQuestion"))
            End Get
            Set(ByVal value As String)
                SetValue("FontNameQuestion", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FontSizeQuestion As Integer
            Get
                Return CIntFromObj(GetValue("FontSizeQuestion"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FontSizeQuestion", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FontStyleQuestion As String
            Get
                Return CStrFromObj(GetValue("FontStyleQuestion"))
            End Get
            Set(ByVal value As String)
                SetValue("FontStyleQuestion", value)
            End Set
        End Property

        ''' <summary>
        ''' RowSequence and ColumnSequence are independent int columns. Nothing here keeps them
        ''' unique or gap-free within a template.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property RowSequence As Integer
            Get
                Return CIntFromObj(GetValue("RowSequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RowSequence", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored in a SQL bit column; what it does is decided outside this class.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property UniqueOn As Boolean
            Get
                Return CBoolFromObj(GetValue("UniqueOn"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UniqueOn", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ColumnSequence As Integer
            Get
                Return CIntFromObj(GetValue("ColumnSequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ColumnSequence", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ToolTipText As String
            Get
                Return CStrFromObj(GetValue("ToolTipText"))
            End Get
            Set(ByVal value As String)
                SetValue("ToolTipText", value)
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
        Public Overridable Property FieldQuestion As String
            Get
                Return CStrFromObj(GetValue("FieldQuestion"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldQuestion", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property IsLookupButtonLookup As Boolean
            Get
                Return CBoolFromObj(GetValue("IsLookupButtonLookup"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IsLookupButtonLookup", value)
            End Set
        End Property

        ''' <summary>
        ''' Holds the TemplateID of the owning tblTemplate row as a plain int. This is separate from
        ''' the object's own key, TemplateObjectID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property TemplateID As Integer
            Get
                Return CIntFromObj(GetValue("TemplateID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TemplateID", value)
            End Set
        End Property

    End Class

    Partial Public Class cTemplateObject
        Inherits cBaseTemplateObject

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cTemplateObjects
        Inherits FENRIZABaseClassCollection(Of cTemplateObject)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the database in the inherited _DB field and sets the shared GlobalClass only when
        ''' pGlobals is not Nothing. That shared value is the one FieldType reads.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to the FENRIZABaseClassCollection base.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
