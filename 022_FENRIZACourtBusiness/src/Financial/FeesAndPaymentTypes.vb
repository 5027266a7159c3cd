' Fees and payment types as the cashier uses them: a fee's quantity and base amount while it is
' added to a receipt (its temps), the fee settings the screens ask about, and payment types'
' cashier settings (taken alone, opening the cash drawer, kept for the application's own use).
Namespace FENRIZA.Court.Business

    Partial Public Class cFee

        <DBColumn("bit")>
        Public Overridable Property AllowFeeBaseOverride As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowFeeBaseOverride"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowFeeBaseOverride", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowPaymentPriorToDisposition As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowPaymentPriorToDisposition"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowPaymentPriorToDisposition", value)
            End Set
        End Property

        ''' <summary>A fee without a base amount: its amount must be given where it is assessed.</summary>
        Public ReadOnly Property RequiresFeeBaseAmountToCalculate As Boolean
            Get
                Return FeeBaseAmount = 0D
            End Get
        End Property

        ''' <summary>How many of the fee a receipt is adding (1 when reset).</summary>
        Public Property TempQuantity As Integer = 1
        ''' <summary>The base amount a receipt is adding the fee at; 0 when the fee's own.</summary>
        Public Property TempFeeBaseAmount As Decimal
        ''' <summary>What the receipt's quantity of the fee comes to.</summary>
        Public Property TempTotalFee As Decimal

        Public Sub ResetTemps()
            TempQuantity = 1
            TempFeeBaseAmount = 0D
            TempTotalFee = 0D
        End Sub

        ''' <summary>The temps' total: their base amount (or the fee's, or pBaseAmount when above 0) times their quantity.</summary>
        Public Sub ReCalculateTemps(ByVal pBaseAmount As Decimal)
            If pBaseAmount > 0 Then TempFeeBaseAmount = pBaseAmount
            TempTotalFee = If(TempFeeBaseAmount <> 0, TempFeeBaseAmount, FeeBaseAmount) * Math.Max(1, TempQuantity)
        End Sub

    End Class

    Partial Public Class cCaseFee

        ''' <summary>
        ''' A fee without a total takes its fee's base amount as its total; its disbursements
        ''' and what is outstanding are worked out again (ShareTotal).
        ''' </summary>
        Public Sub Recalculate(ByVal pSource As Object, ByVal pComment As String)
            If TotalFee <= 0 AndAlso Fee IsNot Nothing Then MyBase.TotalFee = Fee.FeeBaseAmount
            ShareTotal()
        End Sub

        ''' <summary>
        ''' The disbursements (interest aside) split again as their shares of the total, as
        ''' CreateDisbursements splits it, and what is outstanding worked out again.
        ''' </summary>
        Private Sub ShareTotal()
            Dim lLines As List(Of cCaseFeeDisbursement) = CaseFeeDisbursements.Where(Function(d) d.FeeDisbursementType <> FeeDisbursementTypes.Interest).OrderBy(Function(d) d.DisbursementPriority).ToList
            Dim lAmounts As List(Of Decimal) = Shares(TotalFee, lLines.Select(Function(d) If(Fee?.FeeDisbursements.GetByID(d.FeeDisbursementID)?.FeePercentage, 0D)).ToList)
            For i As Integer = 0 To lLines.Count - 1
                lLines(i).DisburseAmount = lAmounts(i)
                lLines(i).AmountOutstanding = lLines(i).DisburseAmount - lLines(i).AmountPaid - lLines(i).WaivedAmount
            Next
            Recalculate()
        End Sub

    End Class

    Partial Public Class cPaymentType

        <DBColumn("bit")>
        Public Overridable Property CashierAlone As Boolean
            Get
                Return CBoolFromObj(GetValue("CashierAlone"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CashierAlone", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property UseCashDrawer As Boolean
            Get
                Return CBoolFromObj(GetValue("UseCashDrawer"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UseCashDrawer", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ForApplicationUseOnly As Boolean
            Get
                Return CBoolFromObj(GetValue("ForApplicationUseOnly"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ForApplicationUseOnly", value)
            End Set
        End Property

        ''' <summary>Whether the type is pType, by its code or its category.</summary>
        Public Function PaymentTypeIs(ByVal pType As String) As Boolean
            Return String.Equals(PaymentType.Trim, pType, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(PaymentCategory.Trim, pType, StringComparison.OrdinalIgnoreCase)
        End Function

    End Class

    Partial Public Class cPaymentTypes

        ''' <summary>Whether some payment type takes checks that can come back NSF.</summary>
        Public ReadOnly Property IsNSFEnabled As Boolean
            Get
                Return Me.Any(Function(t) t.EnableNSF)
            End Get
        End Property

    End Class

End Namespace
