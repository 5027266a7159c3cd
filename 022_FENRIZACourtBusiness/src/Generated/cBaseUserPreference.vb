' Generated layer of the court's business objects: the columns of tblUserPreference as properties.
' The business rules of cUserPreference, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps to tblUserPreference, whose rows hold a UserID and named element values. They are read
    ''' and written by column name through the base class.
    ''' </summary>
    <FENRIZATableInfo("tblUserPreference")>
    Public Class cBaseUserPreference
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Key alias over the base ID, so UserPreferenceID and ID are always the same value.
        ''' </summary>
        Public Property UserPreferenceID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' ElementData is a single nvarchar value. Any structure inside it is left to the code that
        ''' sets and reads it.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ElementData As String
            Get
                Return CStrFromObj(GetValue("ElementData"))
            End Get
            Set(ByVal value As String)
                SetValue("ElementData", value)
            End Set
        End Property

        ''' <summary>
        ''' UserID is a plain int. Nothing here checks that a matching user exists, and 0 is written
        ''' as 0.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property UserID As Integer
            Get
                Return CIntFromObj(GetValue("UserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("UserID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ElementName As String
            Get
                Return CStrFromObj(GetValue("ElementName"))
            End Get
            Set(ByVal value As String)
                SetValue("ElementName", value)
            End Set
        End Property

        ''' <summary>
        ''' NeedsAudit is kept as an nvarchar string rather than a Boolean, so whatever text is
        ''' assigned is stored unchanged.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property NeedsAudit As String
            Get
                Return CStrFromObj(GetValue("NeedsAudit"))
            End Get
            Set(ByVal value As String)
                SetValue("NeedsAudit", value)
            End Set
        End Property

        ''' <summary>
        ''' ElementType is free text beside ElementName. No combination of UserID, ElementName and
        ''' ElementType is checked for uniqueness here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ElementType As String
            Get
                Return CStrFromObj(GetValue("ElementType"))
            End Get
            Set(ByVal value As String)
                SetValue("ElementType", value)
            End Set
        End Property

    End Class

    Partial Public Class cUserPreference
        Inherits cBaseUserPreference

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cUserPreferences
        Inherits FENRIZABaseClassCollection(Of cUserPreference)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' As in the other collections, _DB is set directly and the shared GlobalClass changes only
        ''' when pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
