' Generated layer of the court's business objects: the columns of tblQueryAction as properties.
' The business rules of cQueryAction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The attribute ties this class to the table named in its argument. Each column property below
    ''' reads with GetValue and writes with SetValue, using the column name as the key.
    ''' </summary>
    <FENRIZATableInfo("tblQueryAction")>
    Public Class cBaseQueryAction
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base constructor. GlobalClass is Shared, which is why the
        ''' collection classes can reach it through the type name. A non-null pGlobals therefore
        ''' replaces it for every item, and passing Nothing keeps whatever an earlier call set.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is not a column of its own but an alias of the inherited ID, so setting
        ''' QueryActionID changes ID and the reverse.
        ''' </summary>
        Public Property QueryActionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The getter and the setter use the same "QueryID" key. Changing one string without the
        ''' other would make the getter read an entry the setter never writes.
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
        Public Overridable Property ActionName As String
            Get
                Return CStrFromObj(GetValue("ActionName"))
            End Get
            Set(ByVal value As String)
                SetValue("ActionName", value)
            End Set
        End Property

    End Class

    Partial Public Class cQueryAction
        Inherits cBaseQueryAction

        ''' <summary>
        ''' This is declared explicitly because a class that declares any constructor gets no
        ''' implicit parameterless one.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cQueryActions
        Inherits FENRIZABaseClassCollection(Of cQueryAction)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base parameterless constructor runs implicitly first, and then _DB is assigned
        ''' directly. pGlobals follows the same Shared GlobalClass rule as the item constructors.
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
