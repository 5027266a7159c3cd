' A case's fees as the fee screens and the cashier read them: the case they belong to, adding a
' fee of the global list, the interest on a fee, and the totals (all fees, the assessed ones,
' restitution, a payment plan's share).
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFee

        <DBColumn("decimal")>
        Public Overridable Property InterestAccrued As Decimal
            Get
                Return CDecFromObj(GetValue("InterestAccrued"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("InterestAccrued", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property InterestPaid As Decimal
            Get
                Return CDecFromObj(GetValue("InterestPaid"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("InterestPaid", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property InterestAccruedDate As Date
            Get
                Return CDateFromObj(GetValue("InterestAccruedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("InterestAccruedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>What is outstanding with the interest that is not paid yet.</summary>
        Public ReadOnly Property EffectiveAmountOutstanding As Decimal
            Get
                Return AmountOutstanding + InterestAccrued - InterestPaid
            End Get
        End Property

        ''' <summary>The fee in one line: code, description, total and what is outstanding.</summary>
        Public ReadOnly Property SummaryText As String
            Get
                Dim lDescription As String = If(Fee Is Nothing, "", Fee.FeeDescription)
                Return String.Format("{0} {1} - Total {2:N2}, Outstanding {3:N2}", FeeCode, lDescription, TotalFee, EffectiveAmountOutstanding).Trim
            End Get
        End Property

        ''' <summary>The interest a day on what is outstanding: the fee's yearly rate (percent) over 365 days; 0 without interest.</summary>
        Public ReadOnly Property PerdiemRate As Decimal
            Get
                If InterestType = 0 OrElse InterestRate <= 0 OrElse AmountOutstanding <= 0 Then Return 0D
                Return Math.Round(AmountOutstanding * InterestRate / 100D / 365D, 4)
            End Get
        End Property

        ''' <summary>The day interest runs from: when it was last accrued, else the fee's effective date.</summary>
        Public ReadOnly Property InterestFrom As Date
            Get
                Return If(InterestAccruedDate <> Date.MinValue, InterestAccruedDate, If(EffectiveDate <> Date.MinValue, EffectiveDate, Date.Today)).Date
            End Get
        End Property

        ''' <summary>What a screen has counted paid on the fee before it is stored.</summary>
        Public Property TempAmountPaid As Decimal

    End Class

    Partial Public Class cCaseFees

        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property

        ''' <summary>
        ''' Adds a fee of the global list to the case, not assessed yet: its total is the fee's base
        ''' amount, all outstanding, on the charge when one is given, with the fee's disbursements.
        ''' </summary>
        Public Function AddCaseFee(ByVal pFeeID As Integer, Optional ByVal pCaseCharge As cCaseCharge = Nothing) As cCaseFee
            Dim lFee As cFee = Nothing
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            If lGlobals IsNot Nothing Then lFee = lGlobals.Fees.GetByID(pFeeID)
            Dim lCaseFee As New cCaseFee(_DB) With {.FeeID = pFeeID, .Assessed = False}
            If ParentCase IsNot Nothing AndAlso ParentCase.CaseID > 0 Then lCaseFee.CaseID = ParentCase.CaseID
            If pCaseCharge IsNot Nothing Then lCaseFee.CaseChargeID = pCaseCharge.CaseChargeID
            lCaseFee.TotalFee = If(lFee Is Nothing, 0D, lFee.FeeBaseAmount)
            lCaseFee.Recalculate()
            lCaseFee.CreateDisbursements(lFee)
            Add(lCaseFee)
            Return lCaseFee
        End Function

        Private Function Assessed() As IEnumerable(Of cCaseFee)
            Return Me.Where(Function(f) f.Assessed)
        End Function

        ''' <summary>What is outstanding on the fees (only those of pCaseFeeIDs when given), interest included.</summary>
        Public Function GetTotalAmountOutstanding(Optional ByVal pCaseFeeIDs As IEnumerable(Of Integer) = Nothing) As Decimal
            Return Me.Where(Function(f) pCaseFeeIDs Is Nothing OrElse pCaseFeeIDs.Contains(f.CaseFeeID)).Sum(Function(f) f.EffectiveAmountOutstanding)
        End Function

        Public Function GetTotalAmountPaid() As Decimal
            Return Me.Sum(Function(f) f.AmountPaid)
        End Function

        Public Function GetTotalFees() As Decimal
            Return Me.Sum(Function(f) f.TotalFee)
        End Function

        Public Function GetTotalBaseFineAmount() As Decimal
            Return Me.Sum(Function(f) f.BaseFineAmount)
        End Function

        ''' <summary>The fine: the total of the fees that are not restitution.</summary>
        Public Function GetTotalFine() As Decimal
            Return Me.Where(Function(f) f.RestitutionID = 0).Sum(Function(f) f.TotalFee)
        End Function

        Public Function TotalAmountWaived() As Decimal
            Return Me.Sum(Function(f) f.WaivedAmount)
        End Function

        Public Function TotalInterestDue() As Decimal
            Return Me.Sum(Function(f) f.InterestAccrued - f.InterestPaid)
        End Function

        Public Function GetTotalAssessedAmountPaid() As Decimal
            Return Assessed.Sum(Function(f) f.AmountPaid)
        End Function

        Public Function GetTotalAssessedBaseFineAmount() As Decimal
            Return Assessed.Sum(Function(f) f.BaseFineAmount)
        End Function

        Public Function TotalAssessedAmountWaived() As Decimal
            Return Assessed.Sum(Function(f) f.WaivedAmount)
        End Function

        ''' <summary>The fees' totals as the fee tab shows them: a restitution fee counts with this case's share.</summary>
        Public Function RestitutionGetTotalFees() As Decimal
            Return Me.Sum(Function(f) If(f.RestitutionID > 0, f.RestitutionTotalFee, f.TotalFee))
        End Function

        Public Function RestitutionGetTotalAmountPaid() As Decimal
            Return Me.Sum(Function(f) If(f.RestitutionID > 0, f.RestitutionAmountPaid, f.AmountPaid))
        End Function

        Public Function RestitutionGetTotalAmountOutstanding() As Decimal
            Return Me.Sum(Function(f) If(f.RestitutionID > 0, f.RestitutionAmountOutstanding, f.AmountOutstanding))
        End Function

        Public Function RestitutionGetTotalAssessedFees() As Decimal
            Return Assessed.Sum(Function(f) If(f.RestitutionID > 0, f.RestitutionTotalFee, f.TotalFee))
        End Function

        Public Function RestitutionGetTotalAssessedAmountPaid() As Decimal
            Return Assessed.Sum(Function(f) If(f.RestitutionID > 0, f.RestitutionAmountPaid, f.AmountPaid))
        End Function

        Public Function RestitutionGetTotalAssessedAmountOutstanding() As Decimal
            Return Assessed.Sum(Function(f) If(f.RestitutionID > 0, f.RestitutionAmountOutstanding, f.AmountOutstanding))
        End Function

        ''' <summary>What is outstanding on the assessed fees of a payment plan.</summary>
        Public Function PaymentPlanTotalAmountOutstanding(ByVal pPaymentPlanID As Integer) As Decimal
            Return Assessed.Where(Function(f) f.PaymentPlanID = pPaymentPlanID).Sum(Function(f) f.EffectiveAmountOutstanding)
        End Function

        Public ReadOnly Property HasInterest As Boolean
            Get
                Return Me.Any(Function(f) f.InterestType <> 0 OrElse f.InterestAccrued <> 0)
            End Get
        End Property

        Private Function HasFee(ByVal pFeeID As Integer) As Boolean
            Return pFeeID > 0 AndAlso Me.Any(Function(f) f.FeeID = pFeeID)
        End Function

        Private ReadOnly Property CourtType As cCourtType
            Get
                Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
                If ParentCase Is Nothing OrElse lGlobals Is Nothing Then Return Nothing
                Return lGlobals.CourtTypes.GetByID(ParentCase.CourtTypeID)
            End Get
        End Property

        ''' <summary>Whether the case has its court type's partial payment fee.</summary>
        Public ReadOnly Property HasPartialPaymentFee As Boolean
            Get
                Return CourtType IsNot Nothing AndAlso HasFee(CourtType.PartialPaymentFeeID)
            End Get
        End Property

        Public ReadOnly Property HasAffadavitFee As Boolean
            Get
                Return CourtType IsNot Nothing AndAlso HasFee(CourtType.AffidavitFeeID)
            End Get
        End Property

        Public ReadOnly Property HasExtensionFee As Boolean
            Get
                Return CourtType IsNot Nothing AndAlso HasFee(CourtType.ExtensionFeeID)
            End Get
        End Property

        Public ReadOnly Property ContainsAssessedCaseFeeWithNoEffectiveDate As Boolean
            Get
                Return Assessed.Any(Function(f) f.EffectiveDate = Date.MinValue)
            End Get
        End Property

        ''' <summary>The highest fee payment priority of the fees (0 without fees).</summary>
        Public Function MaxFeePaymentPriority() As Integer
            Return Me.Select(Function(f) f.FeePaymentPriority).DefaultIfEmpty(0).Max
        End Function

        Public Function MinFeePaymentPriority() As Integer
            Return Me.Select(Function(f) f.FeePaymentPriority).DefaultIfEmpty(0).Min
        End Function

        ''' <summary>The interest the fees accrue a day now.</summary>
        Public Function CurrentPerdiemRate() As Decimal
            Return Me.Sum(Function(f) f.PerdiemRate)
        End Function

        ''' <summary>What pays the fees off on pDate: what is outstanding with its interest, and the interest of each day after it was last accrued.</summary>
        Public Function Payoffamount(ByVal pDate As Date) As Decimal
            Return Me.Where(Function(f) f.Assessed).Sum(Function(f) f.EffectiveAmountOutstanding + Math.Round(f.PerdiemRate * Math.Max(0, (pDate.Date - f.InterestFrom).Days), 2))
        End Function

        ''' <summary>How many liens not yet satisfied hold the case fee (0: none).</summary>
        Public Shared Function CaseFeeHasLien(ByVal pCaseFeeID As Integer) As Integer
            Return CIntFromObj(Scalar(DB(), "SELECT COUNT(*) FROM tblCaseLienCaseFee WHERE CaseFeeID = @CaseFeeID AND SatisfyDate IS NULL", "@CaseFeeID", pCaseFeeID))
        End Function

    End Class

End Namespace
