' The fee disbursement grid's and the waive screen's members (what each disbursement came to,
' was waived and holds in a lien, the last waives that touched it, the waive reason that waives
' the whole fee) and the payment plan screens' (plan types of a court type and their fees, the
' actions a user may take, totals, payees, installments outstanding, and its recurrence).
Namespace FENRIZA.Court.Business

    ''' <summary>The fee types the fee picker names: a fine figured from the group's default base fine.</summary>
    Public Enum FeeType
        FineCalculated = cBaseFee.FeeTypes.Fine
    End Enum

    Partial Public Class cWaiveReason
        ''' <summary>Whether the reason waives the fee itself (all its lines), not an amount of it.</summary>
        <DBColumn("bit")>
        Public Overridable Property WaiveFee As Boolean
            Get
                Return CBoolFromObj(GetValue("WaiveFee"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("WaiveFee", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseFeeWaive

        ''' <summary>A waive being previewed: not stored yet.</summary>
        Public ReadOnly Property WaivePreview As Boolean
            Get
                Return IsNew
            End Get
        End Property

        ''' <summary>What the waive took off the fee's disbursements.</summary>
        Public ReadOnly Property WaiveAmount_Article5 As Decimal
            Get
                Return CaseFeeWaiveDisbursements.Sum(Function(d) d.AmountWaived)
            End Get
        End Property

        ''' <summary>Waives what the cashier's figures applied to the fee (pro rata over its lines).</summary>
        Public Sub SetWaiveAmounts_Article5(ByVal pDisbursements As cCaseFeeDisbursements, ByVal pFee As cFeeThumbnail)
            SetWaiveAmounts_Article5(pDisbursements, pFee.AmountApplied)
        End Sub

    End Class

    Partial Public Class cCaseFeeWaiveDisbursement
        Public ReadOnly Property AmountWaived As Decimal
            Get
                Return CDecFromObj(AmountWaived_Article5)
            End Get
        End Property
    End Class

    Partial Public Class cCaseFeeWaives

        Private Function WaivedOn(ByVal pWaive As cCaseFeeWaive, ByVal pCaseFeeDisbursementID As Integer) As Decimal
            Return pWaive.CaseFeeWaiveDisbursements.Where(Function(d) d.CaseFeeDisbursementID = pCaseFeeDisbursementID).Sum(Function(d) d.AmountWaived)
        End Function

        Private Function Active() As IEnumerable(Of cCaseFeeWaive)
            Return Me.Where(Function(w) w.UnWaiveDate = Date.MinValue).OrderBy(Function(w) w.WaiveDate).ThenBy(Function(w) w.CaseFeeWaiveID)
        End Function

        ''' <summary>The last waive in force that took an amount off the disbursement.</summary>
        Public Function LastWaiveThatWaivedAnAmountForThisCaseFeeDisbursement(ByVal pCaseFeeDisbursementID As Integer) As cCaseFeeWaive
            Return Active.LastOrDefault(Function(w) WaivedOn(w, pCaseFeeDisbursementID) > 0)
        End Function

        ''' <summary>The last waive in force that took nothing off the disbursement.</summary>
        Public Function LastWaiveThatDoesNotWaiveFeeForThisDisbursement(ByVal pCaseFeeDisbursementID As Integer) As cCaseFeeWaive
            Return Active.LastOrDefault(Function(w) WaivedOn(w, pCaseFeeDisbursementID) = 0)
        End Function

    End Class

    Partial Public Class cCaseFeeDisbursement

        Public ReadOnly Property ParentCaseFee As cCaseFee
            Get
                Return If(ParentCaseFeeDisbursements Is Nothing, Nothing, ParentCaseFeeDisbursements.ParentCaseFee)
            End Get
        End Property

        Public ReadOnly Property WaiveAmount_Article5 As Decimal
            Get
                Return WaivedAmount
            End Get
        End Property

        ''' <summary>The GL account number the line is paid into.</summary>
        Public ReadOnly Property GLNumber As String
            Get
                Return If(MasterGL Is Nothing, "", MasterGL.GLCode)
            End Get
        End Property

        ''' <summary>The line's share of the fee by its fee disbursement's percentage; its amount when it has none.</summary>
        Public ReadOnly Property CalculatedAmount As Decimal
            Get
                Dim lFee As cCaseFee = ParentCaseFee
                Dim lLine As cFeeDisbursement = If(lFee Is Nothing OrElse lFee.Fee Is Nothing, Nothing, lFee.Fee.FeeDisbursements.GetByID(FeeDisbursementID))
                Return If(lLine Is Nothing OrElse lLine.FeePercentage = 0, DisburseAmount, Math.Round(lFee.TotalFee * lLine.FeePercentage / 100D, 2))
            End Get
        End Property

        ''' <summary>The line's share of its fee's lien amount.</summary>
        Public ReadOnly Property LienAmount As Decimal
            Get
                Dim lFee As cCaseFee = ParentCaseFee
                If lFee Is Nothing OrElse lFee.TotalFee = 0 Then Return 0D
                Return Math.Round(lFee.LienAmount * DisburseAmount / lFee.TotalFee, 2)
            End Get
        End Property

    End Class

    Partial Public Class cCaseFeeDisbursements
        Public ReadOnly Property HasInactiveDisbursements As Boolean
            Get
                Return Me.Any(Function(d) d.InactivePerStatuteFeeChange <> Date.MinValue)
            End Get
        End Property
    End Class

    Partial Public Class cCaseFeeInterest
        ''' <summary>The lien whose interest this is (0 when none).</summary>
        <DBColumn("int")>
        Public Overridable Property CaseLienID As Integer
            Get
                Return CIntFromObj(GetValue("CaseLienID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseLienID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseFeeInterests
        Public ReadOnly Property ParentCaseFee As cCaseFee
            Get
                Return TryCast(ParentItem, cCaseFee)
            End Get
        End Property

        Public Function GetByCaseLienID(ByVal pCaseLienID As Integer) As cCaseFeeInterest
            Return Me.FirstOrDefault(Function(i) i.CaseLienID = pCaseLienID)
        End Function
    End Class

#Region "Payment plans"
    Partial Public Class cPaymentPlan
        Implements IRecurrence

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>Monthly installments from pFirstDueDate for all that the plan holds outstanding.</summary>
        Public Function ForecastPayments2(ByVal pMonths As Integer, ByVal pAmount As Decimal, ByVal pFirstDueDate As Date) As cPaymentPlanForecast
            Return ForecastPayments(pMonths, pAmount, pFirstDueDate, Nothing)
        End Function

        ''' <summary>Who the plan's fees may be paid to: the parties of its cases (ID, name).</summary>
        Public Function GetPayeePartyCandidates() As List(Of KeyValuePair(Of Integer, String))
            Dim lCaseIDs As List(Of Integer) = PaymentPlanCases.Select(Function(c) c.CaseID).Union(PaymentPlanCaseFees.Select(Function(f) f.CaseID)).Where(Function(i) i > 0).Distinct.ToList
            If CaseID > 0 AndAlso Not lCaseIDs.Contains(CaseID) Then lCaseIDs.Add(CaseID)
            If lCaseIDs.Count = 0 Then Return New List(Of KeyValuePair(Of Integer, String))
            Return Table(_DB, "SELECT DISTINCT cp.PartyID FROM tblCaseParty cp WHERE cp.PartyID > 0 AND cp.CaseID IN (" & String.Join(",", lCaseIDs) & ")").Rows.Cast(Of DataRow).
                Select(Function(r) New KeyValuePair(Of Integer, String)(CIntFromObj(r(0)), cParty.GetPartyDisplayName(CIntFromObj(r(0)), _DB))).OrderBy(Function(p) p.Value).ToList
        End Function

        Private _Recurrence As cRecurrence
        Private _RecurrenceLoaded As Boolean

        Public ReadOnly Property Recurrence As cRecurrence Implements IRecurrence.Recurrence
            Get
                If Not _RecurrenceLoaded Then
                    _Recurrence = cRecurrence.LoadForSource(Me)
                    _RecurrenceLoaded = True
                End If
                Return _Recurrence
            End Get
        End Property

        Public Sub SetRecurrence(ByVal pRecurrence As cRecurrence) Implements IRecurrence.SetRecurrence
            _Recurrence = pRecurrence
            _RecurrenceLoaded = True
        End Sub

    End Class

    Partial Public Class cPaymentPlans

        ''' <summary>What all the plans still have to be paid.</summary>
        Public ReadOnly Property TotalOutstandingOnAllPlans As Decimal
            Get
                Return Me.Sum(Function(p) p.PaymentPlanCaseFees.Sum(Function(f) f.AmountOutstanding))
            End Get
        End Property

        ''' <summary>1 when the payment plan is stored, else 0.</summary>
        Public Shared Function PaymentPlanExists(ByVal pPaymentPlanID As Integer) As Integer
            Return CIntFromObj(Scalar(DB(), "SELECT COUNT(*) FROM tblPaymentPlan WHERE PaymentPlanID = @ID", "@ID", pPaymentPlanID))
        End Function

    End Class

    Partial Public Class cPaymentPlanCaseFees
        Public ReadOnly Property TotalAmount As Decimal
            Get
                Return Me.Sum(Function(f) f.TotalAmount)
            End Get
        End Property

        Public ReadOnly Property TotalAmountOutstanding As Decimal
            Get
                Return Me.Sum(Function(f) f.AmountOutstanding)
            End Get
        End Property
    End Class

    Partial Public Class cPaymentPlanCaseFee
        ''' <summary>Sets the share (percent) of its case fee's outstanding amount that the plan's amount is.</summary>
        Public Sub UpdatePercentageFromAmount()
            Dim lOutstanding As Decimal = If(CaseFee Is Nothing, 0D, CaseFee.AmountOutstanding)
            Percentage = If(lOutstanding = 0, 0D, Math.Round(TotalAmount / lOutstanding * 100D, 2))
        End Sub
    End Class

    Partial Public Class cPaymentPlanCase
        ''' <summary>What the cashier counts as owed on the plan for the case, not stored.</summary>
        Public Property MemoryAmountOwedOnPlan As Decimal
    End Class

    Partial Public Class cPaymentPlanSchedule
        Public ReadOnly Property AmountOutstanding As Decimal
            Get
                Return CDecFromObj(AmountDue) - PaidAmount
            End Get
        End Property
    End Class

    Partial Public Class cPaymentPlanType

        ''' <summary>The court type the plan type is offered in (0: all).</summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        ''' <summary>The fee a plan of this type adds to its case (0: none).</summary>
        <DBColumn("int")>
        Public Overridable Property FeeID As Integer
            Get
                Return CIntFromObj(GetValue("FeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cPaymentPlanTypes

        Private Function OfCase(ByVal pCase As cCase) As IEnumerable(Of cPaymentPlanType)
            Dim lCourtTypeID As Integer = If(pCase Is Nothing, 0, pCase.CourtTypeID)
            Return Me.Where(Function(t) t.CourtTypeID = 0 OrElse t.CourtTypeID = lCourtTypeID)
        End Function

        ''' <summary>The plan types offered in the case's court type.</summary>
        Public Function GetPaymentPlanTypes(ByVal pCase As cCase) As List(Of cPaymentPlanType)
            Return OfCase(pCase).ToList
        End Function

        ''' <summary>Whether the case already has a plan of the type.</summary>
        Public Function HasPaymentPlanTypeRecord(ByVal pCase As cCase, ByVal pPaymentPlanType As String) As Boolean
            If pCase Is Nothing OrElse pCase.CaseID <= 0 Then Return False
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblPaymentPlan WHERE CaseID = @CaseID AND PaymentPlanType = @Type", "@CaseID", pCase.CaseID, "@Type", pPaymentPlanType)) > 0
        End Function

        ''' <summary>The fees (IDs) a plan of the type adds to the case.</summary>
        Public Function PaymentPlanFees(ByVal pCase As cCase, ByVal pPaymentPlanType As String) As List(Of Integer)
            Return OfCase(pCase).Where(Function(t) String.Equals(If(t.PaymentPlanType, "").Trim, If(pPaymentPlanType, "").Trim, StringComparison.OrdinalIgnoreCase) AndAlso t.FeeID > 0).Select(Function(t) t.FeeID).Distinct.ToList
        End Function

    End Class

    Partial Public Class cPaymentPlanAction
        ''' <summary>The right a user needs to take the action ("" when none).</summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RightName As String
            Get
                Return CStrFromObj(GetValue("RightName"))
            End Get
            Set(ByVal value As String)
                SetValue("RightName", value)
            End Set
        End Property
    End Class

    Partial Public Class cPaymentPlanActions
        ''' <summary>The actions the user (the signed-in one when Nothing) has the right to take.</summary>
        Public Function GetPaymentPlanActionsForUser(ByVal pUser As FENRIZALib.FENRIZAUser) As List(Of cPaymentPlanAction)
            Dim lUser As FENRIZALib.FENRIZAUser = If(pUser, _DB.CurrentUser)
            Return Me.Where(Function(a) String.IsNullOrWhiteSpace(a.RightName) OrElse (lUser IsNot Nothing AndAlso lUser.Rights IsNot Nothing AndAlso lUser.Rights.CanAccess(a.RightName))).ToList
        End Function
    End Class
#End Region

End Namespace
