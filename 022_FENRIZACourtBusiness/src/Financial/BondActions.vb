' What happens to a bond after it is posted: forfeiture (cash) or estreature (surety), revoke,
' surrender and judgment dates, and undoing them or a release (its pending checks voided, its
' receipts reversed, the money available again).
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond

        Private Sub SetStatus(ByVal pCode As String)
            Dim lStatus As cBondStatus = StatusOf(pCode)
            If lStatus IsNot Nothing Then CurrentBondStatus = lStatus
        End Sub

        ''' <summary>
        ''' Records on the stored bond the action taken (its history), or with pUndo the undoing of
        ''' pTaken, else of the last one of the action not undone yet.
        ''' </summary>
        Private Sub RecordAction(ByVal pAction As String, Optional ByVal pUndo As Boolean = False, Optional ByVal pTaken As cCaseBondActionTaken = Nothing)
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Dim lAction As cBondAction = If(lGlobals Is Nothing, Nothing, lGlobals.BondActions.GetByBondAction(pAction))
            If lAction Is Nothing Then Exit Sub
            Dim lLogin As String = If(_DB.CurrentUser Is Nothing, "", _DB.CurrentUser.UserLogin)
            If pUndo Then
                If pTaken Is Nothing Then pTaken = CaseBondActionTakens.LastOrDefault(Function(a) a.BondActionID = lAction.BondActionID AndAlso a.UndoDate = Date.MinValue)
                If pTaken Is Nothing Then Exit Sub
                pTaken.UndoDate = _DB.GetCurrentDateTime
                pTaken.UndoClerkLogin = lLogin
            Else
                pTaken = New cCaseBondActionTaken(_DB, lGlobals) With {.CaseBondID = CaseBondID, .BondActionID = lAction.BondActionID, .ActionDate = _DB.GetCurrentDateTime, .ClerkLogin = lLogin}
                CaseBondActionTakens.Add(pTaken)
            End If
            pTaken.Save()
        End Sub

        ''' <summary>A posted bond's status: posted, else ready or not ready to post.</summary>
        Private Sub SetPostedOrUnpostedStatus()
            If PostDate = Date.MinValue Then CheckForUnpostedStatus() Else SetStatus("POSTED")
        End Sub

        Public Sub Forfeit(ByVal pDate As Date)
            ForfeitDate = If(pDate = Date.MinValue, _DB.GetCurrentDateTime, pDate)
            SetStatus("FORFEITED")
            Save()
            RecordAction("Forfeit")
        End Sub

        ''' <summary>A surety bond is estreated: forfeited with its estreature not paid yet.</summary>
        Public Sub Estreat(ByVal pDate As Date)
            ForfeitDate = If(pDate = Date.MinValue, _DB.GetCurrentDateTime, pDate)
            SetStatus("ESTREATUREUNPAID")
            Save()
            RecordAction("Estreat")
        End Sub

        Public Sub UndoForfeit()
            ForfeitDate = Date.MinValue
            SetPostedOrUnpostedStatus()
            Save()
            RecordAction("Forfeit", True)
        End Sub

        ''' <summary>
        ''' Undoes the last release: its pending checks are voided, the receipts that paid fees
        ''' from the bond since the release are reversed, and what the bond holds is available
        ''' again (stored).
        ''' </summary>
        Public Sub UndoRelease(Optional ByVal pSelected As cCaseBondActionTaken = Nothing)
            If ReleasedDate = Date.MinValue Then Exit Sub
            Dim lUserID As Integer = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            For Each lCheck As cCheck In Checks.Where(Function(c) c.Status = eCheckStatus.Pending AndAlso c.VoidDate = Date.MinValue).ToList
                For Each lDetail As cCheckDetail In lCheck.CheckDetails
                    lDetail.Valid = False
                Next
                lCheck.Status = eCheckStatus.Void
                lCheck.VoidDate = _DB.GetCurrentDateTime
                lCheck.VoidByUserID = lUserID
                lCheck.Save()
            Next
            Dim lReceipts As DataTable = Table(_DB, "SELECT DISTINCT t.TransactionID FROM tblTransaction t JOIN tblTransactionPayment p ON p.TransactionID = t.TransactionID " &
                "WHERE p.CaseBondID = @BondID AND p.VoidDate IS NULL AND t.TransactionID <> @PostID AND t.CashierDate >= @Released", "@BondID", CaseBondID, "@PostID", PostTransactionID, "@Released", ReleasedDate.Date)
            For Each lRow As DataRow In lReceipts.Rows
                Dim lTrans As New cTransaction(_DB, TryCast(GlobalClass, cGlobal))
                If lTrans.Load(CIntFromObj(lRow(0))) = 0 Then Continue For
                lTrans.ReverseTransaction(_DB.GetCurrentDateTime, lUserID, True)
                lTrans.eStatus = eTransactionStatus.Modified
                lTrans.Save()
            Next
            ReleasedDate = Date.MinValue
            ReleaseCount = Math.Max(0, ReleaseCount - 1)
            UnloadChecks()
            BondAmountAvailable = BondAmountPaid - AmountOfPendingChecks
            SetPostedOrUnpostedStatus()
            Save()
            RecordAction("Release", True, pSelected)
        End Sub

        ''' <summary>
        ''' Does a bond action on pDate (post, forfeit, estreat, revoke, surrender, judgment);
        ''' the reasons it cannot be done come back (empty when done).
        ''' </summary>
        Public Function DoAction(ByVal pAction As cBondAction, ByVal pDate As Date) As Text.StringBuilder
            Dim lReasons As New Text.StringBuilder
            Select Case pAction.BondAction.Trim.ToUpper
                Case "POST"
                    lReasons.Append(PostBond(pDate, True, False, Nothing))
                Case "FORFEIT"
                    Forfeit(pDate)
                Case "ESTREAT"
                    Estreat(pDate)
                Case "REVOKE"
                    RevokeDate = pDate
                    Save()
                Case "SURRENDER"
                    SurrenderDate = pDate
                    Save()
                Case "JUDGMENT"
                    JudgmentDate = pDate
                    Save()
                Case Else
                    lReasons.AppendLine(pAction.BondActionDescription & " is done from its own screen.")
            End Select
            Return lReasons
        End Function

        ''' <summary>Undoes a bond action (pSelected: the release chosen when there were several); the reasons it cannot be undone come back.</summary>
        Public Function UndoAction(ByVal pAction As cBondAction, ByVal pSelected As Object) As Text.StringBuilder
            Dim lReasons As New Text.StringBuilder
            Select Case pAction.BondAction.Trim.ToUpper
                Case "POST"
                    If PostTransaction IsNot Nothing AndAlso PostTransaction.AccountingDateIsClosed Then
                        lReasons.AppendLine("The receipt that posted this bond is closed out.")
                    Else
                        UndoPost(False)
                    End If
                Case "RELEASE"
                    UndoRelease(TryCast(pSelected, cCaseBondActionTaken))
                Case "FORFEIT", "ESTREAT"
                    UndoForfeit()
                Case "REVOKE"
                    RevokeDate = Date.MinValue
                    Save()
                Case "SURRENDER"
                    SurrenderDate = Date.MinValue
                    Save()
                Case "JUDGMENT"
                    JudgmentDate = Date.MinValue
                    Save()
                Case Else
                    lReasons.AppendLine(pAction.UndoBondActionDescription & " is done from its own screen.")
            End Select
            Return lReasons
        End Function

    End Class

End Namespace
