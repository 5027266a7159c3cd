' Generated layer of the court's business objects: the columns of tblCasePetition as properties.
' The business rules of cCasePetition, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The FENRIZATableInfo attribute maps this class to tblCasePetition. Its two columns are a
    ''' date and a text type.
    ''' </summary>
    <FENRIZATableInfo("tblCasePetition")>
    Public Class cBaseCasePetition
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database is passed to the base. The shared GlobalClass is replaced only when
        ''' pGlobals is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key goes through the inherited ID, not through GetValue, so it carries no column
        ''' attribute.
        ''' </summary>
        Public Property CasePetitionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property PetitionDate As Date
            Get
                Return CDateFromObj(GetValue("PetitionDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value of an unset Date, is written as Nothing. CObj matters:
                ' without it, If(cond, Nothing, value) would infer Date, and Nothing would turn
                ' back into Date.MinValue. For example, New Date() is stored as Nothing, while a
                ' real date is stored as a boxed Date.
                SetValue("PetitionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PetitionType As String
            Get
                Return CStrFromObj(GetValue("PetitionType"))
            End Get
            Set(ByVal value As String)
                SetValue("PetitionType", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePetition
        Inherits cBaseCasePetition

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePetitions
        Inherits FENRIZABaseClassCollection(Of cCasePetition)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set directly, and the parameterless base collection constructor runs implicitly.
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
