' Small objects the screens build from business data: an item of a combo box, a term of a
' sentence (years, months, days...) being entered in court, a user of the dashboard.
Namespace FENRIZA.Court.Business

    ''' <summary>A text shown in a combo box with the value it stands for.</summary>
    Partial Public Class cComboItem
        Public Property Display As String
        Public Property Value As Object

        Public Sub New(ByVal pDisplay As String, ByVal pValue As Object)
            Display = pDisplay
            Value = pValue
        End Sub

        Public Overrides Function ToString() As String
            Return Display
        End Function
    End Class

    ''' <summary>One term of a judgement: its length, and cost, hours, county or code where it has them.</summary>
    Public Class cInCourtJudgementTerm
        Public Enum eTermType
            Probation
            ProbationTerm
            CommunityControl
            MaxConfinement
            ConfinementMax
            MinConfinement
            ConfinementMin
            SuspendConfinement
            Suspended
            SuspendedTerm
            CreditTimeServed
            DrugTerm
            DrugTrafficking
            DrugTermTrafficking
            DLSuspension
            LicenseSuspended
            DLRestriction
            LicenseRestricted
            Restitution
            OTC
        End Enum

        Public Property TermType As eTermType
        Public Property Years As Integer
        Public Property Months As Integer
        Public Property Days As Integer
        Public Property Hours As Integer
        Public Property Cost As Decimal
        Public Property County As String = ""
        Public Property Code As String = ""
        Public Property TypeCode As String = ""

        Public Sub New(ByVal pTermType As eTermType)
            TermType = pTermType
        End Sub
    End Class

    ''' <summary>A user with a case list query open (a row of the dashboard's user list).</summary>
    Public Class UserResult
        Public Property UserLogin As String = ""
        Public Property QueryID As Integer
    End Class

End Namespace
