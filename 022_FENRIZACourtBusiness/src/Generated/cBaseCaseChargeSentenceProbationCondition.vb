' Generated layer of the court's business objects: the columns of tblCaseChargeSentenceProbationCondition as properties.
' The business rules of cCaseChargeSentenceProbationCondition, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseChargeSentenceProbationCondition")>
    Public Class cBaseCaseChargeSentenceProbationCondition
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass is overwritten only when pGlobals is supplied; otherwise the previous shared
        ''' value stays.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID; both names share one value.
        ''' </summary>
        Public Property CaseChargeSentenceProbationConditionID As Integer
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
                ' The code is stored as the given string, with no trimming, case change or Nothing
                ' mapping.
                SetValue("ProbationConditionCode", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeSentenceProbationCondition
        Inherits cBaseCaseChargeSentenceProbationCondition

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes both arguments on, so construction follows the base class rule.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
