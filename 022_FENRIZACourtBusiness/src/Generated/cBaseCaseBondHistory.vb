' Generated layer of the court's business objects: the columns of tblCaseBondHistory as properties.
' The business rules of cCaseBondHistory, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseBondHistory: each row has an ActionDate and a ClerkLogin, with the key in the
    ''' inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblCaseBondHistory")>
    Public Class cBaseCaseBondHistory
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is a Shared member of FENRIZABaseClassItem, so globals supplied here
            ' replace them for every item object. Nothing keeps the current value.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property CaseBondHistoryID As Integer
            Get
                ' Alias of the inherited ID, with no column name of its own.
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ActionDate As Date
            Get
                Return CDateFromObj(GetValue("ActionDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue becomes Nothing, so ActionDate = Date.MinValue clears the column.
                ' Other dates are stored as given.
                SetValue("ActionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ClerkLogin As String
            Get
                Return CStrFromObj(GetValue("ClerkLogin"))
            End Get
            Set(ByVal value As String)
                ' Written as given with no check. An empty string and Nothing are passed through
                ' unchanged, not converted into each other.
                SetValue("ClerkLogin", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseBondHistory
        Inherits cBaseCaseBondHistory

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseBondHistories
        Inherits FENRIZABaseClassCollection(Of cCaseBondHistory)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stored directly in the inherited _DB field, after the implicit parameterless base
            ' constructor.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Ties the collection to a parent item through the base constructor, with no database
            ' argument.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
