' Generated layer of the court's business objects: the columns of tblOverride as properties.
' The business rules of cOverride, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblOverride. Each property is a typed view over one keyed column value held by the base
    ''' item.
    ''' </summary>
    <FENRIZATableInfo("tblOverride")>
    Public Class cBaseOverride
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Passes only the database to the base constructor. The globals are applied afterwards,
        ''' and only if given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias for ID; setting OverrideID changes the identity the base item uses.
        ''' </summary>
        Public Property OverrideID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' SourceTableID and SourceTableName are written independently, so nothing here keeps the
        ''' name in step with the ID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property SourceTableID As Integer
            Get
                Return CIntFromObj(GetValue("SourceTableID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SourceTableID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SourceTableName As String
            Get
                Return CStrFromObj(GetValue("SourceTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("SourceTableName", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer columns are passed to SetValue exactly as given, so zero is stored as zero
        ''' rather than as Nothing. Only the date setter below clears the value.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property OverrideByUserID As Integer
            Get
                Return CIntFromObj(GetValue("OverrideByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("OverrideByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property LoginHistoryID As Integer
            Get
                Return CIntFromObj(GetValue("LoginHistoryID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LoginHistoryID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OverrideType As String
            Get
                Return CStrFromObj(GetValue("OverrideType"))
            End Get
            Set(ByVal value As String)
                SetValue("OverrideType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OverrideReason As String
            Get
                Return CStrFromObj(GetValue("OverrideReason"))
            End Get
            Set(ByVal value As String)
                SetValue("OverrideReason", value)
            End Set
        End Property

        ''' <summary>
        ''' An unassigned Date equals Date.MinValue and is written as Nothing. For example, setting
        ''' New Date() clears CreateDate, while any other date is stored as given.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj makes both branches of If type Object. Without it, the Nothing branch would
                ' convert to a Date and MinValue itself would be stored.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cOverride
        Inherits cBaseOverride

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
