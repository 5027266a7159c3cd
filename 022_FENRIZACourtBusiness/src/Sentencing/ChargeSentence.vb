' The sentence fields of a charge that the sentencing panel (010: ucCriminalSentencing) binds:
' costs and restitution ordered, the failure term, guidelines waived, the licence received.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharge

        ''' <summary>
        ''' Marked as a decimal column. The getter and setter both reach the value by the field name
        ''' "CourtCostAmount", so renaming the column means changing both strings.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property CourtCostAmount As Decimal
            Get
                ' The stored object goes through CDecFromObj instead of a direct cast, so an unset
                ' field is left to that helper to convert.
                Return CDecFromObj(GetValue("CourtCostAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("CourtCostAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' This is restitution ordered at sentencing. It is kept apart from RestitutionAmount,
        ''' which SynchronizeCaseFees charges when the restitution has no details.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property RestitutionAmountSentencing As Decimal
            Get
                Return CDecFromObj(GetValue("RestitutionAmountSentencing"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("RestitutionAmountSentencing", value)
            End Set
        End Property

        ''' <summary>
        ''' Kept as its own column and not computed from CourtCostAmount here, so setting one leaves
        ''' the other unchanged.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property TotalCourtCostsAndFine As Decimal
            Get
                Return CDecFromObj(GetValue("TotalCourtCostsAndFine"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalCourtCostsAndFine", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property FailureTermDays As Integer
            Get
                Return CIntFromObj(GetValue("FailureTermDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FailureTermDays", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored apart from FailureTermDays; nothing here subtracts it from the term.
        ''' </summary>
        <DBColumn("int")>
        Public Property FailureTermCreditTimeServed As Integer
            Get
                Return CIntFromObj(GetValue("FailureTermCreditTimeServed"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FailureTermCreditTimeServed", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property GuidelinesWaived As Boolean
            Get
                Return CBoolFromObj(GetValue("GuidelinesWaived"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("GuidelinesWaived", value)
            End Set
        End Property

        ''' <summary>
        ''' A bit column, read back through CBoolFromObj like GuidelinesWaived.
        ''' </summary>
        <DBColumn("bit")>
        Public Property LicenseReceivedByCourt As Boolean
            Get
                Return CBoolFromObj(GetValue("LicenseReceivedByCourt"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("LicenseReceivedByCourt", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property SentenceStatusCaseNumber As String
            Get
                Return CStrFromObj(GetValue("SentenceStatusCaseNumber"))
            End Get
            Set(ByVal value As String)
                ' The string is stored as given, with no trimming or case change.
                SetValue("SentenceStatusCaseNumber", value)
            End Set
        End Property

    End Class

End Namespace
