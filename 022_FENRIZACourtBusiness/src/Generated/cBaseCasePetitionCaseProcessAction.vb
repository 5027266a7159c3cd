' Generated layer of the court's business objects: the columns of tblCasePetitionCaseProcessAction as properties.
' The business rules of cCasePetitionCaseProcessAction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The FENRIZATableInfo attribute maps this class to tblCasePetitionCaseProcessAction. Each row
    ''' pairs a process action key with a petition key.
    ''' </summary>
    <FENRIZATableInfo("tblCasePetitionCaseProcessAction")>
    Public Class cBaseCasePetitionCaseProcessAction
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base, and a non-Nothing pGlobals replaces the shared
        ''' GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The row key comes from the inherited ID rather than GetValue, so it is not declared as a
        ''' column.
        ''' </summary>
        Public Property CasePetitionCaseProcessActionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The key is stored unchanged, so 0 is stored as 0. Loading the action it points to is not
        ''' done here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseProcessActionID As Integer
            Get
                Return CIntFromObj(GetValue("CaseProcessActionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseProcessActionID", value)
            End Set
        End Property

        ''' <summary>
        ''' This matches the petition key column on the other link tables; the string key must match
        ''' this table's column name.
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

    Partial Public Class cCasePetitionCaseProcessAction
        Inherits cBaseCasePetitionCaseProcessAction

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePetitionCaseProcessActions
        Inherits FENRIZABaseClassCollection(Of cCasePetitionCaseProcessAction)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The implicit parameterless base constructor leaves _DB unset, so it is assigned here.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item goes to the base collection, which handles all setup for this path.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
