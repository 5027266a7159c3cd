' Generated layer of the court's business objects: the columns of tblCaseChargeProbationCondition as properties.
' The business rules of cCaseChargeProbationCondition, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds the class to tblCaseChargeProbationCondition; each column property below names its SQL
    ''' type with DBColumn and reads or writes through the inherited GetValue and SetValue, keyed by
    ''' the property's own name.
    ''' </summary>
    <FENRIZATableInfo("tblCaseChargeProbationCondition")>
    Public Class cBaseCaseChargeProbationCondition
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is shared, as the collection sets it through the type name, so a
            ' non-null pGlobals replaces it for every item while Nothing keeps the current one.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, not a column of its own, so it carries no DBColumn attribute
        ''' and both names read and write the same value.
        ''' </summary>
        Public Property CaseChargeProbationConditionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProbationConditionCode As String
            Get
                Return CStrFromObj(GetValue("ProbationConditionCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ProbationConditionCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeProbationCondition
        Inherits cBaseCaseChargeProbationCondition

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseChargeProbationConditions
        Inherits FENRIZABaseClassCollection(Of cCaseChargeProbationCondition)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets the base collection's _DB directly rather than chaining, so the parameterless
            ' base constructor runs first.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
