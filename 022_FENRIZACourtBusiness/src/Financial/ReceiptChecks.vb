' A receipt and the checks and bonds tied to it: whether a check pays it out, the checks written
' from it (voided when it is reversed), bonds that point at it, and what a general bond
' receipt (a hold fee paid for several bonds) still has for more bonds.
Namespace FENRIZA.Court.Business

    Partial Public Class cTransaction

        ''' <summary>Raised for each check a receipt changes (voids), for the check screens to show it anew.</summary>
        Public Shared Event CheckChanged(ByVal sender As cCheck)

        ''' <summary>Reads the receipt's images again.</summary>
        Public Sub ReloadDocuments()
            Documents.Refresh()
        End Sub

        ''' <summary>Completes a receipt that was only saved, on pDate (the server's now when MinValue).</summary>
        Public Sub Post(ByVal pDate As Date)
            SaveTransaction(False, eTransactionStatus.Completed, pDate)
        End Sub

        Private Function ChecksOfThisReceipt() As cChecks
            Dim lChecks As New cChecks(_DB)
            lChecks.LoadBySQL("SELECT * FROM tblCheck WHERE VoidDate IS NULL AND Status <> @Void AND CheckID IN (SELECT CheckID FROM tblCheckDetail WHERE TransactionID = @ID OR OriginatingTransactionID = @ID)",
                _DB.Param("@Void", CInt(eCheckStatus.Void)), _DB.Param("@ID", TransactionID))
            Return lChecks
        End Function

        ''' <summary>Whether a check pays the transaction out (it is the transaction of a check's detail).</summary>
        Public ReadOnly Property OutgoingCheckTransaction As Boolean
            Get
                If IsNew Then Return False
                Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblCheckDetail WHERE TransactionID = @ID", "@ID", TransactionID)) > 0
            End Get
        End Property

        ''' <summary>
        ''' The checks written from the receipt that are not void, one line each; pVoid voids
        ''' them (their details made invalid) and stores them.
        ''' </summary>
        Public Function DetermineChecks(ByVal pVoid As Boolean) As Text.StringBuilder
            Dim lMessage As New Text.StringBuilder
            For Each lCheck As cCheck In ChecksOfThisReceipt()
                lMessage.AppendLine(String.Format("Check {0} to {1} for {2:N2} will be voided.", lCheck.CheckNumberString, lCheck.CheckName, lCheck.CheckAmount))
                If pVoid Then
                    For Each lDetail As cCheckDetail In lCheck.CheckDetails
                        lDetail.Valid = False
                    Next
                    lCheck.Status = eCheckStatus.Void
                    lCheck.VoidDate = _DB.GetCurrentDateTime
                    lCheck.VoidByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
                    lCheck.Save()
                    RaiseEvent CheckChanged(lCheck)
                End If
            Next
            Return lMessage
        End Function

        ''' <summary>Bonds issued or posted with the transaction point at it no more.</summary>
        Public Shared Sub RemoveReferencesFromtblCasebond(ByVal pTransactionID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing)
            Dim lDB As FENRIZADataBase = DB(pDB)
            lDB.ExecuteNonQuery(Command(lDB, "UPDATE tblCaseBond SET IssuedBondTransactionID = NULL WHERE IssuedBondTransactionID = @ID", "@ID", pTransactionID))
            lDB.ExecuteNonQuery(Command(lDB, "UPDATE tblCaseBond SET PostTransactionID = NULL WHERE PostTransactionID = @ID", "@ID", pTransactionID))
        End Sub

        ''' <summary>
        ''' What a general bond receipt still has for bonds: what its details paid on the hold fee
        ''' less the amounts of the bonds that name the receipt.
        ''' </summary>
        Public Shared Function AmountRemainingOnGeneralBondRecipt(ByVal pFeeID As Integer, ByVal pReceiptNumber As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As Decimal
            Dim lDB As FENRIZADataBase = DB(pDB)
            Dim lReceipt As String = If(pReceiptNumber, "").Trim
            If lReceipt = "" Then Return 0D
            Dim lPaid As Decimal = CDecFromObj(Scalar(lDB, "SELECT SUM(d.AmountPaid) FROM tblTransactionDetail d JOIN tblTransaction t ON t.TransactionID = d.TransactionID WHERE t.ReceiptNumber = @Receipt AND d.FeeID = @FeeID AND d.VoidDate IS NULL",
                "@Receipt", lReceipt, "@FeeID", pFeeID))
            Dim lUsed As Decimal = CDecFromObj(Scalar(lDB, "SELECT SUM(BondAmount) FROM tblCaseBond WHERE HoldFeeReceiptNumber = @Receipt", "@Receipt", lReceipt))
            Return lPaid - lUsed
        End Function

    End Class

End Namespace
