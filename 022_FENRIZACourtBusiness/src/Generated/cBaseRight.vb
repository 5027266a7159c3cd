' Generated layer of the court's business objects: the columns of tblRight as properties.
' The business rules of cRight, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed access to tblRight: four text columns and a party ID, plus the ID alias.
    ''' </summary>
    <FENRIZATableInfo("tblRight")>
    Public Class cBaseRight
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base item takes the database. Passing globals overwrites the shared GlobalClass for
        ''' every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' RightID and the inherited ID are the same value under two names.
        ''' </summary>
        Public Property RightID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Text goes to SetValue untouched, with no trimming or length check, and the getter
        ''' converts back through CStrFromObj.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RightCategory As String
            Get
                Return CStrFromObj(GetValue("RightCategory"))
            End Get
            Set(ByVal value As String)
                SetValue("RightCategory", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RightDescription As String
            Get
                Return CStrFromObj(GetValue("RightDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("RightDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' Same string pattern. The literal "RightName" must match the column, whatever the
        ''' property is called.
        ''' </summary>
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
        Public Overridable Property RightType As String
            Get
                Return CStrFromObj(GetValue("RightType"))
            End Get
            Set(ByVal value As String)
                SetValue("RightType", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer stored as passed, and Overridable, so cRight can add rules over it.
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

    End Class

    Partial Public Class cRight
        Inherits cBaseRight

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards to the base constructor, which applies the GlobalClass-only-when-given rule.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cRights
        Inherits cGlobalList(Of cRight)

        ''' <summary>
        ''' cRights derives from cGlobalList rather than FENRIZABaseClassCollection, so its list
        ''' behaviour comes from that base.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set after the implicit parameterless base constructor runs. Globals are written
        ''' to the type-wide GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the list from an existing item through the cGlobalList constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
