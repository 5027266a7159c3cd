' Generated layer of the court's business objects: the columns of tblCourtTypeQuery as properties.
' The business rules of cCourtTypeQuery, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each row of tblCourtTypeQuery is represented by one item. Its properties read and write
    ''' named columns through the inherited GetValue and SetValue, and the row key is kept in the
    ''' inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblCourtTypeQuery")>
    Public Class cBaseCourtTypeQuery
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item constructor. GlobalClass is replaced only when
        ''' pGlobals is not Nothing, so passing Nothing keeps whatever value it already holds.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CourtTypeQueryID is another name for the inherited ID. It has no DBColumn attribute and
        ''' is not Overridable, and writing it changes ID itself.
        ''' </summary>
        Public Property CourtTypeQueryID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                ' The getter and setter use the same column-name literal. If one is renamed and
                ' the other is not, a value set here will not be read back.
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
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

        <DBColumn("bit")>
        Public Overridable Property ShowInCourt As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowInCourt"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowInCourt", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypeQuery
        Inherits cBaseCourtTypeQuery

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCourtTypeQueries
        Inherits FENRIZABaseClassCollection(Of cCourtTypeQuery)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' This overload does not forward its arguments to the base collection. The base
        ''' parameterless constructor runs implicitly, then _DB is set directly, and a non-Nothing
        ''' pGlobals is written to FENRIZABaseClassItem.GlobalClass, the same member the item
        ''' constructors set.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Building from a parent item is left wholly to the base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
