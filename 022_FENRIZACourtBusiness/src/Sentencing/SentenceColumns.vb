' The terms of a charge's sentence (tblCaseChargeSentence) that the sentencing screens of 010 set.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseChargeSentence
        ''' <summary>
        ''' Each duration in this class is held as separate Days, Months and Years columns. This
        ''' group has no Code column, and neither do the drug trafficking and suspended confinement
        ''' groups. The maximum and minimum confinement, credit time served, both license terms and
        ''' probation length each add one.
        ''' </summary>
        <DBColumn("int")>
        Public Property CommunityControlDays As Integer
            Get
                ' A property's getter and setter must use the same column key. If the two strings
                ' differ, a value that is set is never read back through the getter.
                Return CIntFromObj(GetValue("CommunityControlDays"))
            End Get
            Set(ByVal value As Integer)
                ' The value is stored exactly as given, and nothing carries between units. For
                ' example, 45 days stays 45 days and the months column is left untouched.
                SetValue("CommunityControlDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property CommunityControlMonths As Integer
            Get
                ' Months is read on its own. To get the whole community control term, a caller has
                ' to combine the days, months and years reads.
                Return CIntFromObj(GetValue("CommunityControlMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CommunityControlMonths", value)
            End Set
        End Property

        ''' <summary>
        ''' Years completes the three-part split. For example, a term of 1 year 3 months is stored
        ''' as Years = 1, Months = 3 and Days = 0, not as 15 months.
        ''' </summary>
        <DBColumn("int")>
        Public Property CommunityControlYears As Integer
            Get
                Return CIntFromObj(GetValue("CommunityControlYears"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CommunityControlYears", value)
            End Set
        End Property

        ''' <summary>
        ''' The Code column is a string kept next to the three amount columns of the same term.
        ''' Setting an amount leaves the code unchanged, and setting the code leaves the amounts
        ''' unchanged.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property MaxConfinementCode As String
            Get
                Return CStrFromObj(GetValue("MaxConfinementCode"))
            End Get
            Set(ByVal value As String)
                SetValue("MaxConfinementCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Maximum confinement days is one of three independent parts of the term. Setting 400 days
        ''' here does not roll over into months or years.
        ''' </summary>
        <DBColumn("int")>
        Public Property MaxConfinementDays As Integer
            Get
                Return CIntFromObj(GetValue("MaxConfinementDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MaxConfinementDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property MaxConfinementMonths As Integer
            Get
                Return CIntFromObj(GetValue("MaxConfinementMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MaxConfinementMonths", value)
            End Set
        End Property

        ''' <summary>
        ''' For example, a maximum of 2 years 6 months is held as MaxConfinementYears = 2,
        ''' MaxConfinementMonths = 6 and MaxConfinementDays = 0. Any total length has to be computed
        ''' by the caller from all three parts.
        ''' </summary>
        <DBColumn("int")>
        Public Property MaxConfinementYears As Integer
            Get
                Return CIntFromObj(GetValue("MaxConfinementYears"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MaxConfinementYears", value)
            End Set
        End Property

        ''' <summary>
        ''' The minimum confinement term repeats the maximum's layout: one Code column plus three
        ''' amount columns. This class never compares minimum with maximum, so any ordering between
        ''' them is up to callers.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property MinConfinementCode As String
            Get
                Return CStrFromObj(GetValue("MinConfinementCode"))
            End Get
            Set(ByVal value As String)
                SetValue("MinConfinementCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property MinConfinementDays As Integer
            Get
                Return CIntFromObj(GetValue("MinConfinementDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MinConfinementDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property MinConfinementMonths As Integer
            Get
                Return CIntFromObj(GetValue("MinConfinementMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MinConfinementMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property MinConfinementYears As Integer
            Get
                Return CIntFromObj(GetValue("MinConfinementYears"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MinConfinementYears", value)
            End Set
        End Property

        ''' <summary>
        ''' Credit for time served uses the same Code plus Days, Months and Years layout. Its
        ''' columns are separate from the confinement terms, and nothing here subtracts one from the
        ''' other.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property CreditTimeServedCode As String
            Get
                Return CStrFromObj(GetValue("CreditTimeServedCode"))
            End Get
            Set(ByVal value As String)
                SetValue("CreditTimeServedCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property CreditTimeServedDays As Integer
            Get
                Return CIntFromObj(GetValue("CreditTimeServedDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreditTimeServedDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property CreditTimeServedMonths As Integer
            Get
                Return CIntFromObj(GetValue("CreditTimeServedMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreditTimeServedMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property CreditTimeServedYears As Integer
            Get
                Return CIntFromObj(GetValue("CreditTimeServedYears"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreditTimeServedYears", value)
            End Set
        End Property

        ''' <summary>
        ''' License restricted and license suspended are two distinct terms. Each has its own code
        ''' and amounts, so writing one group never changes the other.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property LicenseRestrictedCode As String
            Get
                Return CStrFromObj(GetValue("LicenseRestrictedCode"))
            End Get
            Set(ByVal value As String)
                SetValue("LicenseRestrictedCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property LicenseRestrictedDays As Integer
            Get
                Return CIntFromObj(GetValue("LicenseRestrictedDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseRestrictedDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property LicenseRestrictedMonths As Integer
            Get
                Return CIntFromObj(GetValue("LicenseRestrictedMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseRestrictedMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property LicenseRestrictedYears As Integer
            Get
                Return CIntFromObj(GetValue("LicenseRestrictedYears"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseRestrictedYears", value)
            End Set
        End Property

        ''' <summary>
        ''' The suspended license code is kept apart from the restricted license code. Both can be
        ''' set on the same sentence at once.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property LicenseSuspendedCode As String
            Get
                Return CStrFromObj(GetValue("LicenseSuspendedCode"))
            End Get
            Set(ByVal value As String)
                SetValue("LicenseSuspendedCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property LicenseSuspendedDays As Integer
            Get
                Return CIntFromObj(GetValue("LicenseSuspendedDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseSuspendedDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property LicenseSuspendedMonths As Integer
            Get
                Return CIntFromObj(GetValue("LicenseSuspendedMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseSuspendedMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property LicenseSuspendedYears As Integer
            Get
                Return CIntFromObj(GetValue("LicenseSuspendedYears"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseSuspendedYears", value)
            End Set
        End Property

        ''' <summary>
        ''' The drug trafficking term has only the three amount columns and no Code column, so there
        ''' is no code to keep in step with its amounts.
        ''' </summary>
        <DBColumn("int")>
        Public Property DrugTraffickingTermDays As Integer
            Get
                Return CIntFromObj(GetValue("DrugTraffickingTermDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DrugTraffickingTermDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property DrugTraffickingTermMonths As Integer
            Get
                Return CIntFromObj(GetValue("DrugTraffickingTermMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DrugTraffickingTermMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property DrugTraffickingTermYears As Integer
            Get
                Return CIntFromObj(GetValue("DrugTraffickingTermYears"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DrugTraffickingTermYears", value)
            End Set
        End Property

        ''' <summary>
        ''' Probation length follows the Code plus three-amount layout. ProbationTypeCode further
        ''' down is a separate string column and is not derived from this code.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property ProbationLengthCode As String
            Get
                Return CStrFromObj(GetValue("ProbationLengthCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ProbationLengthCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ProbationLengthDays As Integer
            Get
                Return CIntFromObj(GetValue("ProbationLengthDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ProbationLengthDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ProbationLengthMonths As Integer
            Get
                Return CIntFromObj(GetValue("ProbationLengthMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ProbationLengthMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ProbationLengthYears As Integer
            Get
                Return CIntFromObj(GetValue("ProbationLengthYears"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ProbationLengthYears", value)
            End Set
        End Property

        ''' <summary>
        ''' The suspended confinement term has amounts only and no Code column. It does not read or
        ''' change the maximum or minimum confinement columns.
        ''' </summary>
        <DBColumn("int")>
        Public Property SuspendConfinementDays As Integer
            Get
                Return CIntFromObj(GetValue("SuspendConfinementDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SuspendConfinementDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property SuspendConfinementMonths As Integer
            Get
                Return CIntFromObj(GetValue("SuspendConfinementMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SuspendConfinementMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property SuspendConfinementYears As Integer
            Get
                Return CIntFromObj(GetValue("SuspendConfinementYears"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SuspendConfinementYears", value)
            End Set
        End Property

        ''' <summary>
        ''' Community service is a single whole count of hours, not split into units like the other
        ''' terms. For example, 40 hours is stored as 40.
        ''' </summary>
        <DBColumn("int")>
        Public Property CommunityServiceHours As Integer
            Get
                Return CIntFromObj(GetValue("CommunityServiceHours"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CommunityServiceHours", value)
            End Set
        End Property

        ''' <summary>
        ''' This is the one decimal column in the class. Its Decimal property type keeps a
        ''' fractional rate such as 12.5, which an Integer property would not hold.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property CostOfSupervisionRate As Decimal
            Get
                ' It converts with CDecFromObj rather than CIntFromObj, so the getter's type
                ' matches the decimal column.
                Return CDecFromObj(GetValue("CostOfSupervisionRate"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("CostOfSupervisionRate", value)
            End Set
        End Property

        ''' <summary>
        ''' The county is stored as an int column and exposed as an Integer, not as text.
        ''' </summary>
        <DBColumn("int")>
        Public Property CountyOfSupervision As Integer
            Get
                Return CIntFromObj(GetValue("CountyOfSupervision"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CountyOfSupervision", value)
            End Set
        End Property

        ''' <summary>
        ''' This is a free string column, independent of every Code column above. Setting it changes
        ''' no other property.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property ProbationTypeCode As String
            Get
                Return CStrFromObj(GetValue("ProbationTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ProbationTypeCode", value)
            End Set
        End Property

        ''' <summary>
        ''' The action is stored as an nvarchar string. The class does not check it against any
        ''' list, so whatever value is set is what is saved.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property SentenceAction As String
            Get
                Return CStrFromObj(GetValue("SentenceAction"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceAction", value)
            End Set
        End Property

    End Class

End Namespace
