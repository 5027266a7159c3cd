' A check the court writes from one of its accounts: its details say which case, bond,
' restitution or transaction each part of the amount is for.
Namespace FENRIZA.Court.Business

    Partial Public Class cCheck

        Public Enum NSFSearchType
            ByName
            ByPartyName
        End Enum

        ''' <summary>Adds a detail for pAmount and raises the check's amount by it.</summary>
        Public Function AddDetail(ByVal pCaseID As Integer, ByVal pBondID As Integer, ByVal pRestitutionDetailID As Integer, ByVal pAmount As Decimal, ByVal pDescription As String, ByVal pOriginatingTransactionID As Integer, Optional ByVal pCaseDocketID As Integer = 0, Optional ByVal pCaseHoldingAccountID As Integer = 0, Optional ByVal pRefundReason As String = "") As cCheckDetail
            Dim lDetail As New cCheckDetail(_DB) With {.Valid = True, .CaseID = pCaseID, .BondID = pBondID, .RestitutionDetailID = pRestitutionDetailID, .InvoiceAmount = pAmount, .NetAmount = pAmount,
                .Description = pDescription, .OriginatingTransactionID = pOriginatingTransactionID, .TransactionID = pOriginatingTransactionID, .CaseDocketID = pCaseDocketID, .CaseHoldingAccountID = pCaseHoldingAccountID, .RefundReason = pRefundReason}
            CheckDetails.Add(lDetail)
            CheckAmount += pAmount
            Return lDetail
        End Function

        ''' <summary>The payee's address on up to four lines.</summary>
        Public ReadOnly Property DisplayAddress As String
            Get
                Dim lCityLine As String = (City.Trim & If(City.Trim <> "" AndAlso State.Trim <> "", ", ", "") & State.Trim & " " & Zip.Trim).Trim
                Return String.Join(vbCrLf, New String() {CheckName, Address1, Address2, lCityLine}.Where(Function(s) Not String.IsNullOrWhiteSpace(s)).Select(Function(s) s.Trim))
            End Get
        End Property

        Public ReadOnly Property CheckNumberString As String
            Get
                Return If(CheckNumber = "" OrElse CheckNumber = "0", "(not printed)", CheckNumber)
            End Get
        End Property

        ''' <summary>A pending check that is not void can be printed.</summary>
        Public Function CanPrint() As Boolean
            Return Status = eCheckStatus.Pending AndAlso VoidDate = Date.MinValue
        End Function

        ''' <summary>The check that pays out a transaction; 0 when there is none.</summary>
        Public Shared Function CheckIDFromTransactionID(ByVal pTransactionID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT TOP 1 CheckID FROM tblCheckDetail WHERE TransactionID = @TransactionID ORDER BY CheckID DESC", "@TransactionID", pTransactionID))
        End Function

        ''' <summary>Whether the account's checks pass more than one approval level before printing.</summary>
        Public Shared Function CheckAccountHasMultipleApprovalLevels(ByVal pCheckAccountID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Boolean
            Return CIntFromObj(Scalar(DB(pDB), "SELECT COUNT(*) FROM tblCheckAccountApprovalLevel WHERE CheckAccountID = @CheckAccountID", "@CheckAccountID", pCheckAccountID)) > 1
        End Function

    End Class

End Namespace
