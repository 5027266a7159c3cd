' Generated layer of the court's business objects: the columns of tblDivisionJudge as properties.
' The business rules of cDivisionJudge, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each row joins a judge to a division and records a CaseLoadPercent for that pairing. The row
    ''' key is kept in the inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblDivisionJudge")>
    Public Class cBaseDivisionJudge
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' pDataBase goes to the base constructor. GlobalClass is overwritten only by a non-Nothing
        ''' pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' DivisionJudgeID is an alias of the inherited ID, so setting either one sets both.
        ''' </summary>
        Public Property DivisionJudgeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property CaseLoadPercent As Decimal
            Get
                ' The Decimal is read through CDecFromObj and written unchanged. This class
                ' applies no range or total check, so rows for one division are not forced to add
                ' up to any figure.
                Return CDecFromObj(GetValue("CaseLoadPercent"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("CaseLoadPercent", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property JudgeID As Integer
            Get
                ' JudgeID and DivisionID are stored as independent Integer columns. Each getter
                ' reads back the same key its setter writes.
                Return CIntFromObj(GetValue("JudgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JudgeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DivisionID As Integer
            Get
                Return CIntFromObj(GetValue("DivisionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DivisionID", value)
            End Set
        End Property

    End Class

    Partial Public Class cDivisionJudge
        Inherits cBaseDivisionJudge

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Both arguments are forwarded unchanged to cBaseDivisionJudge.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cDivisionJudges
        Inherits FENRIZABaseClassCollection(Of cDivisionJudge)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base parameterless constructor runs implicitly before _DB is set. pGlobals, when
        ''' given, is written to FENRIZABaseClassItem.GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item goes straight to the base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
