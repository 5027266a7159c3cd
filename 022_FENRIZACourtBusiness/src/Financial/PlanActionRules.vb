' A payment plan's actions (taken and undone, kept in tblPaymentPlanActionTaken: the status
' before, the days a plan was extended), its case fees edited, a case's fees put on or taken off
' its plan, the case's receipts, a charge's latest bond status, a GL entry split in two, and a
' check detail's images.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlanAction
        ''' <summary>Whether taking the action extends the plan's unpaid installments by a number of days.</summary>
        <DBColumn("bit")>
        Public Overridable Property ExtendPlan As Boolean
            Get
                Return CBoolFromObj(GetValue("ExtendPlan"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ExtendPlan", value)
            End Set
        End Property
    End Class

    Partial Public Class cPaymentPlan

        ''' <summary>How often the action was taken on the plan (pNotUndone: only those not undone).</summary>
        Public Function ActionCount(ByVal pAction As cPaymentPlanAction, ByVal pNotUndone As Boolean) As Integer
            If pAction Is Nothing OrElse PaymentPlanID <= 0 Then Return 0
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblPaymentPlanActionTaken WHERE PaymentPlanID = @Plan AND PaymentPlanActionID = @Action" & If(pNotUndone, " AND UndoDate IS NULL", ""),
                "@Plan", PaymentPlanID, "@Action", pAction.PaymentPlanActionID))
        End Function

        ''' <summary>Whether the action may be taken now: the plan is stored and, for an extension, has unpaid installments.</summary>
        Public Function CanPerformAction(ByVal pAction As cPaymentPlanAction) As Boolean
            If pAction Is Nothing OrElse PaymentPlanID <= 0 Then Return False
            Return Not pAction.ExtendPlan OrElse PaymentPlanSchedules.Any(Function(s) s.AmountOutstanding > 0)
        End Function

        ''' <summary>
        ''' Takes the action on pDate (its name becomes the plan's status; DELETE deletes the plan;
        ''' an extension moves the unpaid installments pDaysToExtend days on), or undoes the last
        ''' one taken (the status before comes back, an extension is moved back). Stored.
        ''' </summary>
        Public Sub PerformAction(ByVal pAction As cPaymentPlanAction, ByVal pUndo As Boolean, ByVal pDate As Date, ByVal pDaysToExtend As Integer)
            Dim lDate As Date = If(pDate = Date.MinValue, _DB.GetCurrentDateTime, pDate)
            If pUndo Then
                Dim lLast As DataTable = Table(_DB, "SELECT TOP 1 PaymentPlanActionTakenID, PriorStatus, DaysExtended FROM tblPaymentPlanActionTaken WHERE PaymentPlanID = @Plan AND PaymentPlanActionID = @Action AND UndoDate IS NULL ORDER BY PaymentPlanActionTakenID DESC",
                    "@Plan", PaymentPlanID, "@Action", pAction.PaymentPlanActionID)
                If lLast.Rows.Count = 0 Then Exit Sub
                ExtendUnpaidInstallments(-CIntFromObj(lLast.Rows(0)("DaysExtended")))
                Status = CStrFromObj(lLast.Rows(0)("PriorStatus"))
                _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblPaymentPlanActionTaken SET UndoDate = @Date WHERE PaymentPlanActionTakenID = @ID", "@Date", lDate, "@ID", CIntFromObj(lLast.Rows(0)("PaymentPlanActionTakenID"))))
                Save()
                Exit Sub
            End If
            Dim lDays As Integer = If(pAction.ExtendPlan, Math.Max(0, pDaysToExtend), 0)
            _DB.ExecuteNonQuery(Command(_DB, "INSERT INTO tblPaymentPlanActionTaken (PaymentPlanID, PaymentPlanActionID, ActionDate, PriorStatus, DaysExtended) VALUES (@Plan, @Action, @Date, @Status, @Days)",
                "@Plan", PaymentPlanID, "@Action", pAction.PaymentPlanActionID, "@Date", lDate, "@Status", Status, "@Days", lDays))
            If String.Equals(pAction.Action, "DELETE", StringComparison.OrdinalIgnoreCase) Then
                _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCaseFee SET PaymentPlanID = NULL WHERE PaymentPlanID = @Plan", "@Plan", PaymentPlanID))
                For Each lTable As String In {"tblPaymentPlanCaseFee", "tblPaymentPlanSchedule", "tblPaymentPlanCase"}
                    _DB.ExecuteNonQuery(Command(_DB, "DELETE FROM " & lTable & " WHERE PaymentPlanID = @Plan", "@Plan", PaymentPlanID))
                Next
                Delete(True)
                Exit Sub
            End If
            ExtendUnpaidInstallments(lDays)
            If Not String.IsNullOrWhiteSpace(pAction.Action) Then Status = pAction.Action.Trim.ToUpper
            Save()
        End Sub

        Private Sub ExtendUnpaidInstallments(ByVal pDays As Integer)
            If pDays = 0 Then Exit Sub
            For Each lSchedule As cPaymentPlanSchedule In PaymentPlanSchedules.Where(Function(s) s.AmountOutstanding > 0)
                lSchedule.PaymentDueDate = lSchedule.PaymentDueDate.AddDays(pDays)
            Next
            PaymentPlanSchedules.Save()
        End Sub

        ''' <summary>Puts the fees on the plan (pAdding) or takes them off it, and sets what the plan is for.</summary>
        Public Sub EditCaseFees(ByVal pCaseFees As IEnumerable(Of cCaseFee), ByVal pAdding As Boolean)
            For Each lFee As cCaseFee In pCaseFees.ToList
                If pAdding Then AddCaseFee(lFee) Else RemoveCaseFee(lFee)
            Next
            SetTotalAmountDue()
        End Sub

        Friend Sub AddCaseFee(ByVal pCaseFee As cCaseFee)
            If PaymentPlanCaseFees.Any(Function(f) f.CaseFeeID = pCaseFee.CaseFeeID) Then Exit Sub
            PaymentPlanCaseFees.Add(New cPaymentPlanCaseFee(_DB) With {.CaseFeeID = pCaseFee.CaseFeeID, .CaseID = pCaseFee.CaseID, .PaymentPlanID = PaymentPlanID,
                .TotalAmount = pCaseFee.AmountOutstanding, .AmountOutstanding = pCaseFee.AmountOutstanding, .Percentage = 100D})
            pCaseFee.PaymentPlanID = PaymentPlanID
        End Sub

        Friend Sub RemoveCaseFee(ByVal pCaseFee As cCaseFee)
            For Each lPlanFee As cPaymentPlanCaseFee In PaymentPlanCaseFees.Where(Function(f) f.CaseFeeID = pCaseFee.CaseFeeID).ToList
                PaymentPlanCaseFees.Remove(lPlanFee)
            Next
            If pCaseFee.PaymentPlanID = PaymentPlanID Then pCaseFee.PaymentPlanID = 0
        End Sub

    End Class

    Partial Public Class cCase

        ''' <summary>Puts a payment plan fee on the case's newest plan that is still being paid (none: the fee stays off plans).</summary>
        Public Sub AddPaymentPlanFeeToAppropriatePaymentPlan(ByVal pCaseFee As cCaseFee)
            Dim lPlan As cPaymentPlan = PaymentPlans.Where(Function(p) Not p.IsDeleted AndAlso Not p.SentToCollections AndAlso p.AmountPaid < p.TotalAmount).OrderByDescending(Function(p) p.PaymentPlanID).FirstOrDefault
            If lPlan Is Nothing Then Exit Sub
            lPlan.AddCaseFee(pCaseFee)
            lPlan.SetTotalAmountDue()
        End Sub

        ''' <summary>Takes the fee off the case's plan that holds it (before the fee is deleted).</summary>
        Public Sub RemoveCaseFeeFromPaymentPlan(ByVal pCaseFee As cCaseFee)
            Dim lPlan As cPaymentPlan = PaymentPlans.FirstOrDefault(Function(p) p.PaymentPlanID = pCaseFee.PaymentPlanID OrElse p.PaymentPlanCaseFees.Any(Function(f) f.CaseFeeID = pCaseFee.CaseFeeID))
            If lPlan Is Nothing Then
                pCaseFee.RemoveFromRelatedPaymentPlans()
                Exit Sub
            End If
            lPlan.RemoveCaseFee(pCaseFee)
            lPlan.SetTotalAmountDue()
        End Sub

        ''' <summary>The receipts of the case (of another case when given its ID; a database, or Nothing, for this one): ID, number, cashier date, cashier's login, name, status and what they paid on the case (TotalFees).</summary>
        Public Function GetTransactions(ByVal pDBOrCaseID As Object) As DataTable
            Return Table(If(TryCast(pDBOrCaseID, FENRIZADataBase), _DB), "SELECT t.TransactionID, t.ReceiptNumber, t.CashierDate, p.UserLogin, t.TransactionName, t.Status, " &
                "(SELECT SUM(CASE WHEN d.EntryType IN (1, 3) THEN -d.AmountPaid ELSE d.AmountPaid END) FROM tblTransactionDetail d WHERE d.TransactionID = t.TransactionID AND d.CaseID = @CaseID AND d.VoidDate IS NULL) AS TotalFees " &
                "FROM tblTransaction t LEFT JOIN tblParty p ON p.PartyID = t.CashierByUserID " &
                "WHERE t.TransactionID IN (SELECT TransactionID FROM tblTransactionDetail WHERE CaseID = @CaseID) ORDER BY t.CashierDate DESC, t.TransactionID DESC", "@CaseID", If(TypeOf pDBOrCaseID Is Integer, CInt(pDBOrCaseID), CaseID))
        End Function

    End Class

    Partial Public Class cCaseCharge
        ''' <summary>The status of the newest bond on the charge; "N/A" when it has none.</summary>
        Public Shared Function GetMostRecentCaseBondStatus(ByVal pCaseChargeID As Integer) As String
            Dim lStatus As String = CStrFromObj(Scalar(DB(), "SELECT TOP 1 s.BondStatusDescription FROM tblCaseBond b INNER JOIN tblBondStatus s ON s.BondStatusID = b.CurrentBondStatusID WHERE b.CaseChargeID = @ID ORDER BY b.CaseBondID DESC", "@ID", pCaseChargeID))
            Return If(lStatus = "", "N/A", lStatus)
        End Function
    End Class

    Partial Public Class cGLDetail

        <DBColumn("datetime")>
        Public Overridable Property CashierDate As Date
            Get
                Return CDateFromObj(GetValue("CashierDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CashierDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>Splits the entry: it keeps pAmount, a new entry like it holds pRemainder; both stored, the new one returned.</summary>
        Public Function SplitGL(ByVal pAmount As Decimal, ByVal pRemainder As Decimal) As cGLDetail
            Dim lNew As New cGLDetail(_DB, TryCast(GlobalClass, cGlobal))
            For Each lName As String In {"TransactionDetailID", "CaseBondID", "TransactionPaymentID", "FeeDisbursementID", "CaseFeeDisbursementID", "CashierDate"}
                lNew.SetValue(lName, GetValue(lName))
            Next
            lNew.DisburseAmount = pRemainder
            DisburseAmount = pAmount
            Save()
            lNew.Save()
            Return lNew
        End Function

    End Class

    Partial Public Class cCheckAccount
        ''' <summary>The bank account number of the check account.</summary>
        Public ReadOnly Property AccountNumber As String
            Get
                Return ReconcileAccountNumber
            End Get
        End Property
    End Class

    Partial Public Class cCheckDetail
        ''' <summary>Loads the detail's images anew.</summary>
        Public Sub LoadCheckDetailImages()
            CheckDetailImages.Clear()
            If Not IsNew Then CheckDetailImages.LoadChildren()
        End Sub
    End Class

    Partial Public Class cCheckDetailImage
        ''' <summary>The documents of the record the image stands for.</summary>
        Public Function GetCheckDetailImageDocuments() As cDocuments
            Dim lDocuments As New cDocuments(_DB, TryCast(GlobalClass, cGlobal))
            lDocuments.LoadBySQL("SELECT * FROM tblDocument WHERE SourceTableName = @Table AND SourceTableID = @ID ORDER BY DocumentSequence", _DB.Param("@Table", SourceTableName), _DB.Param("@ID", SourceTableID))
            Return lDocuments
        End Function
    End Class

End Namespace
