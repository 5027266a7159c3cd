' Generated layer of the court's business objects: the columns of tblCaseChargeProbationDosage as properties.
' The business rules of cCaseChargeProbationDosage, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds the class to tblCaseChargeProbationDosage; columns read and write through GetValue and
    ''' SetValue keyed by property name, as in the other generated classes.
    ''' </summary>
    <FENRIZATableInfo("tblCaseChargeProbationDosage")>
    Public Class cBaseCaseChargeProbationDosage
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Same value as the inherited ID; there is no separate column behind this name.
        ''' </summary>
        Public Property CaseChargeProbationDosageID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property InterventionDate As Date
            Get
                Return CDateFromObj(GetValue("InterventionDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the default of an unassigned Date, is stored as Nothing instead
                ' of as a date, so assigning it clears the column value; any other date is boxed
                ' with CObj so both branches of If are Object and the date itself reaches
                ' SetValue.
                SetValue("InterventionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property InterventionType As String
            Get
                Return CStrFromObj(GetValue("InterventionType"))
            End Get
            Set(ByVal value As String)
                SetValue("InterventionType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property InterventionStatus As String
            Get
                Return CStrFromObj(GetValue("InterventionStatus"))
            End Get
            Set(ByVal value As String)
                SetValue("InterventionStatus", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property Hours As Integer
            Get
                Return CIntFromObj(GetValue("Hours"))
            End Get
            Set(ByVal value As Integer)
                ' The value goes to SetValue as given: there is no range check, so 0 or a negative
                ' count of hours is stored unchanged.
                SetValue("Hours", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeProbationDosage
        Inherits cBaseCaseChargeProbationDosage

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseChargeProbationDosages
        Inherits FENRIZABaseClassCollection(Of cCaseChargeProbationDosage)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' Like the item constructors, this writes the shared GlobalClass only when pGlobals is
            ' non-null, so one collection built with globals changes them for all items.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
