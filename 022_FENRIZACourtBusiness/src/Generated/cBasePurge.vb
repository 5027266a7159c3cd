' Generated layer of the court's business objects: the columns of tblPurge as properties.
' The business rules of cPurge, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each purge row is described by the string-named columns of tblPurge below, keyed through
    ''' PurgeID.
    ''' </summary>
    <FENRIZATableInfo("tblPurge")>
    Public Class cBasePurge
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A Nothing pGlobals leaves GlobalClass unchanged; any other value replaces the shared
        ''' one.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' PurgeID is an alias of the inherited ID, so assigning it sets the key the base class
        ''' uses.
        ''' </summary>
        Public Property PurgeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PurgeByPartyID As Integer
            Get
                Return CIntFromObj(GetValue("PurgeByPartyID"))
            End Get
            Set(ByVal value As Integer)
                ' PurgeByPartyID is stored unchanged, so 0 is kept as 0 and not as Nothing.
                SetValue("PurgeByPartyID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property PurgeDate As Date
            Get
                Return CDateFromObj(GetValue("PurgeDate"))
            End Get
            Set(ByVal value As Date)
                ' As with the other dates, Date.MinValue becomes Nothing; CObj stops If from
                ' turning that Nothing back into MinValue.
                SetValue("PurgeDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CubicFeet As String
            Get
                ' CubicFeet is kept as text, so a value such as "12.5" is neither parsed nor
                ' checked, and a caller that needs a number must convert it.
                Return CStrFromObj(GetValue("CubicFeet"))
            End Get
            Set(ByVal value As String)
                SetValue("CubicFeet", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ItemsMovedToTempLocation As Boolean
            Get
                Return CBoolFromObj(GetValue("ItemsMovedToTempLocation"))
            End Get
            Set(ByVal value As Boolean)
                ' The flag is stored exactly as given, including False.
                SetValue("ItemsMovedToTempLocation", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                ' CourtTypeID, QueryID and CaseID are each stored as plain integers; nothing here
                ' checks that they refer to existing rows.
                SetValue("CourtTypeID", value)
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

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                ' A CaseID of 0 is stored as 0, the same as any other integer.
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldTableName As String
            Get
                Return CStrFromObj(GetValue("FieldTableName"))
            End Get
            Set(ByVal value As String)
                ' FieldTableName and FieldName are free text, stored without any check against
                ' real table or field names.
                SetValue("FieldTableName", value)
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

    End Class

    Partial Public Class cPurge
        Inherits cBasePurge

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards to cBasePurge, since constructors are not inherited.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPurges
        Inherits FENRIZABaseClassCollection(Of cPurge)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly, and a non-Nothing pGlobals changes the Shared GlobalClass for
            ' every item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Builds the collection from its parent item.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
