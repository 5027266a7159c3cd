' Payment plans as the plan screens and the cashier use them: the case fees chosen for a plan
' while it is edited (by case), what the plan asks of a case now, sending a plan to collections,
' and its installments' edits.
Namespace FENRIZA.Court.Business

    ''' <summary>The case fees (their IDs, by CaseID) chosen for a plan while it is edited.</summary>
    Public Class cFakePaymentPlanCaseFees

        Public ReadOnly Property CaseFees As New Dictionary(Of Integer, List(Of Integer))

        ''' <summary>The chosen case fees of a case (an empty list when none); CaseFees holds only cases with chosen fees, so its Count = 0 when none is chosen.</summary>
        Public Function GetCaseFees(ByVal pCaseID As Integer) As List(Of Integer)
            Dim lList As List(Of Integer) = Nothing
            If Not CaseFees.TryGetValue(pCaseID, lList) Then lList = New List(Of Integer)
            Return lList
        End Function

        Public Sub AddCaseFee(ByVal pCaseID As Integer, ByVal pCaseFeeID As Integer)
            Dim lList As List(Of Integer) = GetCaseFees(pCaseID)
            CaseFees(pCaseID) = lList
            If Not lList.Contains(pCaseFeeID) Then lList.Add(pCaseFeeID)
        End Sub

        Public Sub RemoveCaseFee(ByVal pCaseID As Integer, ByVal pCaseFeeID As Integer)
            GetCaseFees(pCaseID).Remove(pCaseFeeID)
            If GetCaseFees(pCaseID).Count = 0 Then CaseFees.Remove(pCaseID)
        End Sub

        ''' <summary>Chooses the case's assessed fees that are on the plan.</summary>
        Public Sub AddCase(ByVal pCase As cCase, ByVal pPaymentPlanID As Integer)
            GetCaseFees(pCase.CaseID)
            For Each lFee As cCaseFee In pCase.CaseFees.Where(Function(f) f.Assessed AndAlso pPaymentPlanID > 0 AndAlso f.PaymentPlanID = pPaymentPlanID)
                AddCaseFee(pCase.CaseID, lFee.CaseFeeID)
            Next
        End Sub

    End Class

    Partial Public Class cPaymentPlan

        Private _Fake As cFakePaymentPlanCaseFees

        Public ReadOnly Property FakePaymentPlanCaseFees As cFakePaymentPlanCaseFees
            Get
                If _Fake Is Nothing Then _Fake = New cFakePaymentPlanCaseFees
                Return _Fake
            End Get
        End Property

        <DBColumn("bit")>
        Public Overridable Property SentToCollections As Boolean
            Get
                Return CBoolFromObj(GetValue("SentToCollections"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SentToCollections", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SentToCollectionsDate As Date
            Get
                Return CDateFromObj(GetValue("SentToCollectionsDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("SentToCollectionsDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property SentToCollectionsAmount As Decimal
            Get
                Return CDecFromObj(GetValue("SentToCollectionsAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("SentToCollectionsAmount", value)
            End Set
        End Property

        ''' <summary>The service fee the plan charges with each payment.</summary>
        <DBColumn("decimal")>
        Public Overridable Property ServiceFeeAmount As Decimal
            Get
                Return CDecFromObj(GetValue("ServiceFeeAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("ServiceFeeAmount", value)
            End Set
        End Property

        ''' <summary>What the plan's stored case fees (of the case, or all when 0) have outstanding, interest included.</summary>
        Private Function Outstanding(ByVal pCaseID As Integer) As Decimal
            Dim lFees As New cCaseFees(_DB)
            lFees.LoadBySQL("SELECT * FROM tblCaseFee WHERE PaymentPlanID = @ID", _DB.Param("@ID", PaymentPlanID))
            Return lFees.Where(Function(f) f.Assessed AndAlso (pCaseID = 0 OrElse f.CaseID = pCaseID)).Sum(Function(f) f.EffectiveAmountOutstanding)
        End Function

        ''' <summary>
        ''' What the plan asks of a case by pDate (today when Nothing): the installments due by
        ''' then that are not paid (else the next one), shared over the plan's cases by what each
        ''' has outstanding, never more than the case has outstanding; plus pAmount.
        ''' </summary>
        Public Function AmountToPay(ByVal pCaseID As Integer, ByVal pAmount As Decimal, ByVal pDate As Object) As Decimal
            Dim lDate As Date = If(pDate Is Nothing, Date.Today, CDate(pDate)).Date
            Dim lOpen = PaymentPlanSchedules.Select(Function(s) New With {s.PaymentDueDate, .Left = Math.Max(0D, CDecFromObj(s.AmountDue) - s.PaidAmount)}).Where(Function(s) s.Left > 0).OrderBy(Function(s) s.PaymentDueDate).ToList
            Dim lDue As Decimal = lOpen.Where(Function(s) s.PaymentDueDate.Date <= lDate).Sum(Function(s) s.Left)
            If lDue = 0 AndAlso lOpen.Count > 0 Then lDue = lOpen(0).Left
            Dim lAll As Decimal = Outstanding(0)
            Dim lCase As Decimal = Outstanding(pCaseID)
            If lAll <= 0 OrElse lCase <= 0 Then Return pAmount
            Return Math.Min(lCase, Math.Round(lDue * lCase / lAll, 2)) + pAmount
        End Function

        ''' <summary>The due date of the plan's first installment; MinValue without any.</summary>
        Public Function StartDate() As Date
            Return PaymentPlanSchedules.Select(Function(s) s.PaymentDueDate).DefaultIfEmpty(Date.MinValue).Min
        End Function

        ''' <summary>Marks the plan sent to collections today with what it has outstanding, and stores it.</summary>
        ''' <summary>Marks the plan as sent to collections on pDate (now when none is given).</summary>
        Public Sub SendToCollections(Optional ByVal pDate As Date = Nothing, Optional ByVal pAutoAssignAgency As Boolean = False)
            SentToCollections = True
            SentToCollectionsDate = If(pDate = Date.MinValue, _DB.GetCurrentDateTime, pDate)
            SentToCollectionsAmount = Outstanding(0)
            Save()
        End Sub

        Public Sub UndoSendToCollections()
            SentToCollections = False
            SentToCollectionsDate = Date.MinValue
            SentToCollectionsAmount = 0D
            Save()
        End Sub

        ''' <summary>Adds a fee's total to the oldest installment that is not paid in full (a new installment due today when none).</summary>
        Public Sub AddFeeToOldestOutstandingPaymentPlanSchedule(ByVal pCaseFee As cCaseFee)
            Dim lSchedule As cPaymentPlanSchedule = PaymentPlanSchedules.Where(Function(s) s.PaidAmount < CDecFromObj(s.AmountDue)).OrderBy(Function(s) s.PaymentDueDate).FirstOrDefault
            If lSchedule Is Nothing Then
                lSchedule = New cPaymentPlanSchedule(_DB) With {.PaymentDueDate = Date.Today, .BaseDueDate = Date.Today, .InterestRate = InterestRate}
                PaymentPlanSchedules.Add(lSchedule)
            End If
            lSchedule.AmountDue = (CDecFromObj(lSchedule.AmountDue) + pCaseFee.TotalFee).ToString("0.00")
        End Sub

        ''' <summary>
        ''' What an installment leaves unpaid goes to the installments after it, shared evenly
        ''' (the last takes the cents); the installment is then due only what it was paid.
        ''' </summary>
        Public Sub TakeBalanceAndApplyToRemainingSchedules(ByVal pSchedule As cPaymentPlanSchedule)
            Dim lLeft As Decimal = CDecFromObj(pSchedule.AmountDue) - pSchedule.PaidAmount
            Dim lLater As List(Of cPaymentPlanSchedule) = PaymentPlanSchedules.Where(Function(s) s.PaymentDueDate > pSchedule.PaymentDueDate).OrderBy(Function(s) s.PaymentDueDate).ToList
            If lLeft <= 0 OrElse lLater.Count = 0 Then Exit Sub
            Dim lShare As Decimal = Math.Floor(lLeft / lLater.Count * 100D) / 100D
            For i As Integer = 0 To lLater.Count - 1
                Dim lPart As Decimal = If(i = lLater.Count - 1, lLeft - lShare * (lLater.Count - 1), lShare)
                lLater(i).AmountDue = (CDecFromObj(lLater(i).AmountDue) + lPart).ToString("0.00")
            Next
            pSchedule.AmountDue = pSchedule.PaidAmount.ToString("0.00")
        End Sub

        ''' <summary>The installments not paid yet become those of the forecast.</summary>
        Public Sub EditSchedule(ByVal pForecast As cPaymentPlanForecast)
            SetPaymentPlanScheduleCollectionFromForecast(pForecast)
        End Sub

        ''' <summary>Takes the due dates and amounts of the edited installments.</summary>
        Public Sub EditDueDateAndAmountSchedule(ByVal pSchedules As IEnumerable(Of cPaymentPlanSchedule))
            For Each lEdited As cPaymentPlanSchedule In pSchedules
                Dim lSchedule As cPaymentPlanSchedule = If(lEdited.IsNew, Nothing, PaymentPlanSchedules.GetByID(lEdited.PaymentPlanScheduleID))
                If lSchedule Is Nothing Then
                    If Not PaymentPlanSchedules.Contains(lEdited) Then PaymentPlanSchedules.Add(lEdited)
                Else
                    lSchedule.PaymentDueDate = lEdited.PaymentDueDate
                    lSchedule.AmountDue = lEdited.AmountDue
                End If
            Next
        End Sub

        ''' <summary>What keeps the plan from being stored; "" when nothing does.</summary>
        Public Function ValidatePaymentPlan() As String
            Dim lMessages As New List(Of String)
            If FakePaymentPlanCaseFees.CaseFees.Values.All(Function(l) l.Count = 0) AndAlso Outstanding(0) = 0 Then lMessages.Add("The plan has no fees.")
            ' A new plan's schedule is stored from the screen after this check, so only a stored plan's is checked.
            If PaymentPlanID > 0 AndAlso PaymentPlanSchedules.Count = 0 Then lMessages.Add("The plan has no payment schedule.")
            If PaymentPlanSchedules.Any(Function(s) CDecFromObj(s.AmountDue) < 0) Then lMessages.Add("A scheduled payment is below zero.")
            Return String.Join(vbCrLf, lMessages)
        End Function

    End Class

    Partial Public Class cCaseFees

        ''' <summary>What is outstanding on the case fees of the list, interest included.</summary>
        Public Function PaymentPlanTotalAmountOutstanding(ByVal pCaseFeeIDs As IEnumerable(Of Integer)) As Decimal
            Return Me.Where(Function(f) pCaseFeeIDs.Contains(f.CaseFeeID)).Sum(Function(f) f.EffectiveAmountOutstanding)
        End Function

        ''' <summary>Puts the case fees of the list on the plan and takes the others of the plan off it.</summary>
        Public Sub SetPaymentPlanIDOnCaseFees(ByVal pCaseFeeIDs As IEnumerable(Of Integer), ByVal pPaymentPlanID As Integer)
            For Each lFee As cCaseFee In Me
                If pCaseFeeIDs.Contains(lFee.CaseFeeID) Then
                    lFee.PaymentPlanID = pPaymentPlanID
                ElseIf lFee.PaymentPlanID = pPaymentPlanID Then
                    lFee.PaymentPlanID = 0
                End If
            Next
        End Sub

    End Class

End Namespace
