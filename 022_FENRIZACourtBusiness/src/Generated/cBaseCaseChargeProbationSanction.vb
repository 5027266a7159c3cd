' Generated layer of the court's business objects: the columns of tblCaseChargeProbationSanction as properties.
' The business rules of cCaseChargeProbationSanction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseChargeProbationSanction")>
    Public Class cBaseCaseChargeProbationSanction
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Hands the database to the FENRIZABaseClassItem constructor first, then sets GlobalClass
        ''' only when pGlobals is not Nothing. Passing Nothing leaves the globals already held by
        ''' GlobalClass in place.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Another name for the inherited ID: reading or writing it reads or writes ID itself.
        ''' Unlike the column properties, it carries no DBColumn attribute.
        ''' </summary>
        Public Property CaseChargeProbationSanctionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ProbationOfficerID As Integer
            Get
                ' The string given to GetValue and SetValue is the column key. The getter and
                ' setter must use the same spelling, or reads and writes reach different values.
                Return CIntFromObj(GetValue("ProbationOfficerID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ProbationOfficerID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property IncentiveDate As Date
            Get
                Return CDateFromObj(GetValue("IncentiveDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, which is also what an unassigned Date holds, is handed to
                ' SetValue as Nothing instead of as a date. CObj makes the If expression type
                ' Object; with a Date result the Nothing would convert back to Date.MinValue and
                ' the marker would be lost.
                SetValue("IncentiveDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SanctionDate As Date
            Get
                Return CDateFromObj(GetValue("SanctionDate"))
            End Get
            Set(ByVal value As Date)
                ' Same rule as IncentiveDate: assigning New Date() here stores Nothing, while any
                ' other date is stored boxed.
                SetValue("SanctionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Notes As String
            Get
                Return CStrFromObj(GetValue("Notes"))
            End Get
            Set(ByVal value As String)
                ' The string is passed exactly as given, Nothing included. Unlike the date
                ' setters, there is no mapping to Nothing.
                SetValue("Notes", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeProbationSanction
        Inherits cBaseCaseChargeProbationSanction

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseChargeProbationSanctions
        Inherits FENRIZABaseClassCollection(Of cCaseChargeProbationSanction)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
