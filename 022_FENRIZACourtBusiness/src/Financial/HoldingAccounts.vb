' A case's holding account (money held in one GL account for the case): what it holds, what
' pending checks hold back of it, and what is left to use.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseHoldingAccount

        <DBColumn("decimal")>
        Public Overridable Property TotalAmount As Decimal
            Get
                Return CDecFromObj(GetValue("TotalAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property AmountInPendingChecks As Decimal
            Get
                Return CDecFromObj(GetValue("AmountInPendingChecks"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountInPendingChecks", value)
            End Set
        End Property

        Public ReadOnly Property AmountAvailable As Decimal
            Get
                Return TotalAmount - AmountInPendingChecks
            End Get
        End Property

    End Class

End Namespace
