' Generated layer of the court's business objects: the columns of tblFieldDefault as properties.
' The business rules of cFieldDefault, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblFieldDefault")>
    Partial Public Class cBaseFieldDefault
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Runs only the parameterless base constructor; no database is attached and GlobalClass is
        ''' untouched. cBaseFieldDefault is declared Partial, so more of its members may be declared
        ''' in another part.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Passes the database to FENRIZABaseClassItem and replaces GlobalClass only when pGlobals
        ''' is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Maps onto the inherited ID instead of a tblFieldDefault column, which is why it has no
        ''' DBColumn attribute.
        ''' </summary>
        Public Property FieldDefaultID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Text columns like this one use CStrFromObj on read and hand the string to SetValue on
        ''' write; the value is held as one string, and nothing in this class splits or checks it.
        ''' </summary>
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
        Public Overridable Property FieldName As String
            Get
                Return CStrFromObj(GetValue("FieldName"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldFormat As String
            Get
                Return CStrFromObj(GetValue("FieldFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldFormat", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer column converted with CIntFromObj; the number is returned as stored, with no
        ''' check for order or uniqueness among rows.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DisplayOrder As Integer
            Get
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayOrder", value)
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

        <DBColumn("nvarchar")>
        Public Overridable Property LookupGroup As String
            Get
                Return CStrFromObj(GetValue("LookupGroup"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupGroup", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldTableName As String
            Get
                Return CStrFromObj(GetValue("FieldTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldTableName", value)
            End Set
        End Property

        ''' <summary>
        ''' LookupColumns and LookupSortOrder are kept as plain text; this class does not parse
        ''' them, so any structure in them is not checked here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property LookupColumns As String
            Get
                Return CStrFromObj(GetValue("LookupColumns"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupColumns", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LookupSortOrder As String
            Get
                Return CStrFromObj(GetValue("LookupSortOrder"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupSortOrder", value)
            End Set
        End Property

        ''' <summary>
        ''' A free string rather than an enumeration, so an unexpected value is stored without
        ''' complaint.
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
        Public Overridable Property ToolTipText As String
            Get
                Return CStrFromObj(GetValue("ToolTipText"))
            End Get
            Set(ByVal value As String)
                SetValue("ToolTipText", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property GridColumnName As String
            Get
                Return CStrFromObj(GetValue("GridColumnName"))
            End Get
            Set(ByVal value As String)
                SetValue("GridColumnName", value)
            End Set
        End Property

        ''' <summary>
        ''' The table and field names in these lookup properties are only stored; nothing here
        ''' checks that they name a real table or column.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property LookupTable As String
            Get
                Return CStrFromObj(GetValue("LookupTable"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupTable", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LookupDisplayField As String
            Get
                Return CStrFromObj(GetValue("LookupDisplayField"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupDisplayField", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LookupDescriptionField As String
            Get
                Return CStrFromObj(GetValue("LookupDescriptionField"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupDescriptionField", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LookupCaption As String
            Get
                Return CStrFromObj(GetValue("LookupCaption"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupCaption", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LookupGroupField As String
            Get
                Return CStrFromObj(GetValue("LookupGroupField"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupGroupField", value)
            End Set
        End Property

        ''' <summary>
        ''' Bit column read through CBoolFromObj; since the property is Boolean, the getter yields
        ''' only True or False.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property LookupRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("LookupRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("LookupRequired", value)
            End Set
        End Property

        ''' <summary>
        ''' A separate bit column from LookupRequired; the two are stored independently, and nothing
        ''' here keeps them consistent.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property LookupAllowNull As Boolean
            Get
                Return CBoolFromObj(GetValue("LookupAllowNull"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("LookupAllowNull", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer reference stored as given through SetValue; no lookup of the export type is done
        ''' here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ExportTypeID As Integer
            Get
                Return CIntFromObj(GetValue("ExportTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExportTypeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cFieldDefault
        Inherits cBaseFieldDefault

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Passes both arguments unchanged, so the GlobalClass rule of cBaseFieldDefault applies.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cFieldDefaults
        Inherits cGlobalList(Of cFieldDefault)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets the inherited _DB after the implicit parameterless base constructor; a non-Nothing
        ''' pGlobals replaces GlobalClass for every item, since it is reached through the type name.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Redeclared because constructors are not inherited; it passes the parent item on to
        ''' cGlobalList.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
