' Generated layer of the court's business objects: the columns of tblCaseUCR as properties.
' The business rules of cCaseUCR, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Item class for a tblCaseUCR row with four column properties, three integer and one date,
    ''' next to the ID alias, each keyed by its column name in GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblCaseUCR")>
    Public Class cBaseCaseUCR
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' Only a non-Nothing pGlobals replaces the Shared GlobalClass.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseUCRID and ID are one value under two names.
        ''' </summary>
        Public Property CaseUCRID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Integer columns have no sentinel mapping: a JudgeID of 0 is written as 0.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property JudgeID As Integer
            Get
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

        <DBColumn("datetime")>
        Public Overridable Property EventDate As Date
            Get
                Return CDateFromObj(GetValue("EventDate"))
            End Get
            Set(ByVal value As Date)
                ' An EventDate equal to Date.MinValue, for example one left at New Date(), is
                ' written as Nothing; any other date is boxed by CObj and stored.
                SetValue("EventDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseUCR
        Inherits cBaseCaseUCR

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes both arguments up, so the base constructor keeps its GlobalClass check.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseUCRs
        Inherits FENRIZABaseClassCollection(Of cCaseUCR)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Keeps the database on the collection itself through _DB, after the base
            ' parameterless constructor has run.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Only the parent item goes to the base; _DB is not assigned here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
