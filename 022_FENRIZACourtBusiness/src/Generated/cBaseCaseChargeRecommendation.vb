' Generated layer of the court's business objects: the columns of tblCaseChargeRecommendation as properties.
' The business rules of cCaseChargeRecommendation, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseChargeRecommendation")>
    Public Class cBaseCaseChargeRecommendation
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Database to the base constructor, globals only when given, as in every item class here.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Reads and writes the inherited ID, so this name and ID always hold the same number.
        ''' </summary>
        Public Property CaseChargeRecommendationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                ' An Integer goes straight to SetValue, so 0 is stored as 0. There is no
                ' counterpart to the Date.MinValue-to-Nothing mapping used by date columns in this
                ' layer.
                SetValue("CaseChargeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeRecommendation
        Inherits cBaseCaseChargeRecommendation

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseChargeRecommendations
        Inherits FENRIZABaseClassCollection(Of cCaseChargeRecommendation)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Collections set _DB directly rather than through a base constructor. They assign
        ''' GlobalClass through the FENRIZABaseClassItem type name, which only works for a Shared
        ''' member, so globals given here apply to every item and not just to this collection.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Only the parent item is passed on; this constructor sets neither _DB nor GlobalClass
            ' itself.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
