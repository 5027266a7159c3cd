' A source of interest on a case fee: its type, its rate (a fraction), from when it runs,
' whether it is suspended, and whether it may be deleted (nothing accrued on the fee yet).
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFeeInterest

        <DBColumn("int")>
        Public Overridable Property InterestTypeID As Integer
            Get
                Return CIntFromObj(GetValue("InterestTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InterestTypeID", value)
            End Set
        End Property

        ''' <summary>The yearly rate as a fraction (0.05 is 5 percent).</summary>
        <DBColumn("decimal")>
        Public Overridable Property PercentageRate As Decimal
            Get
                Return CDecFromObj(GetValue("PercentageRate"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("PercentageRate", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property InterestStartDate As Date
            Get
                Return CDateFromObj(GetValue("InterestStartDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("InterestStartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Suspend As Boolean
            Get
                Return CBoolFromObj(GetValue("Suspend"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Suspend", value)
            End Set
        End Property

        ''' <summary>The interest type in the global list; Nothing when the source has none.</summary>
        Public ReadOnly Property InterestType As cInterestType
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing OrElse InterestTypeID <= 0, Nothing, lGlobals.InterestTypes.GetByID(InterestTypeID))
            End Get
        End Property

        ''' <summary>What keeps the source from being deleted: interest already accrued or paid on its fee.</summary>
        Public Function CanBeDeleted() As Text.StringBuilder
            Dim lReasons As New Text.StringBuilder
            Dim lFee As New cCaseFee(_DB)
            If CaseFeeID > 0 AndAlso lFee.Load(CaseFeeID) AndAlso (lFee.InterestAccrued <> 0 OrElse lFee.InterestPaid <> 0) Then
                lReasons.AppendLine("Interest has already accrued on this fee; suspend the interest instead.")
            End If
            Return lReasons
        End Function

    End Class

End Namespace
