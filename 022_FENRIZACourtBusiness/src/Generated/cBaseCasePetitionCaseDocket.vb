' Generated layer of the court's business objects: the columns of tblCasePetitionCaseDocket as properties.
' The business rules of cCasePetitionCaseDocket, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The FENRIZATableInfo attribute maps this class to tblCasePetitionCaseDocket. Each row pairs
    ''' one docket key with one petition key.
    ''' </summary>
    <FENRIZATableInfo("tblCasePetitionCaseDocket")>
    Public Class cBaseCasePetitionCaseDocket
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base. A non-Nothing pGlobals replaces the shared GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The row's own key is the inherited ID, kept apart from the two column keys below.
        ''' </summary>
        Public Property CasePetitionCaseDocketID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The key is stored as given, with no mapping of 0 to Nothing and no check against the
        ''' docket table in this layer.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketID", value)
            End Set
        End Property

        ''' <summary>
        ''' The same column name as in cBaseCasePetitionAttribute; the string must match
        ''' tblCasePetitionCaseDocket's own column.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CasePetitionID As Integer
            Get
                Return CIntFromObj(GetValue("CasePetitionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CasePetitionID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePetitionCaseDocket
        Inherits cBaseCasePetitionCaseDocket

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePetitionCaseDockets
        Inherits FENRIZABaseClassCollection(Of cCasePetitionCaseDocket)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set directly. GlobalClass is changed only when pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' With a parent item, all setup is left to FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
