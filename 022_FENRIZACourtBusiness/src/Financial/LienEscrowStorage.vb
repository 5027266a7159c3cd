' Liens on a case's fees (added with their interest, their amount and satisfaction, interest
' suspended and its start moved), an escrow account's balance, a closeout day's department,
' restitution totals, and the item checkouts and checkout places the storage screens ask for.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseLiens

        ''' <summary>
        ''' Adds and stores a lien on the fees from the judgment date: each fee gets the lien's
        ''' interest (type, yearly rate, start; suspended when asked).
        ''' </summary>
        Public Function AddLien(ByVal pInterestStartDate As Date, ByVal pJudgementDate As Date, ByVal pCaseFees As List(Of cCaseFee), ByVal pInterestType As cInterestType,
                                ByVal pPercentageRate As Decimal, ByVal pDescription As String, ByVal pSuspendInterest As Boolean) As cCaseLien
            Dim lCase As cCase = TryCast(ParentItem, cCase)
            Dim lLien As New cCaseLien(_DB, TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)) With {.CaseID = If(lCase Is Nothing, 0, lCase.CaseID), .LienDate = pJudgementDate,
                .InterestStartDate = pInterestStartDate, .InterestTypeID = If(pInterestType Is Nothing, 0, pInterestType.ID), .LienPercentage = pPercentageRate, .Description = pDescription,
                .LienAmount = pCaseFees.Sum(Function(f) f.AmountOutstanding)}
            Add(lLien)
            lLien.Save()
            For Each lFee As cCaseFee In pCaseFees
                lLien.CaseLienCaseFees.Add(New cCaseLienCaseFee(_DB) With {.CaseLienID = lLien.CaseLienID, .CaseFeeID = lFee.CaseFeeID})
                Dim lSource As cCaseFeeInterest = lFee.AddInterestSource(pInterestType, pInterestStartDate, pPercentageRate, 0D, pSuspendInterest)
                lSource.CaseLienID = lLien.CaseLienID
            Next
            lLien.CaseLienCaseFees.Save()
            For Each lFee As cCaseFee In pCaseFees
                lFee.Save()
                lFee.CaseFeeInterests.Save()
            Next
            Return lLien
        End Function

    End Class

    Partial Public Class cCaseLien

        ''' <summary>Moves the start of the lien's interest on its fees.</summary>
        Public Sub ChangeInterestStartDate(ByVal pDate As Date)
            InterestStartDate = pDate
            If CaseLienID > 0 Then _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCaseFeeInterest SET InterestStartDate = @Date WHERE CaseLienID = @ID", "@Date", pDate, "@ID", CaseLienID))
        End Sub

        ''' <summary>The lien's amount is what its fees still owe; a lien whose fees are paid is satisfied (dated now).</summary>
        Public Sub SetLienAmountAndSatisfyDate()
            If CaseLienID <= 0 Then Exit Sub
            Dim lRow As DataRow = Table(_DB, "SELECT COUNT(*) AS Fees, SUM(f.AmountOutstanding) AS Owed FROM tblCaseFee f INNER JOIN tblCaseLienCaseFee l ON l.CaseFeeID = f.CaseFeeID WHERE l.CaseLienID = @ID", "@ID", CaseLienID).Rows(0)
            LienAmount = CDecFromObj(lRow("Owed"))
            If CIntFromObj(lRow("Fees")) > 0 AndAlso LienAmount <= 0 AndAlso SatisfyDate = Date.MinValue Then SatisfyDate = _DB.GetCurrentDateTime
        End Sub

    End Class

    Partial Public Class cCaseLienCaseFees

        Public ReadOnly Property ParentCaseLien As cCaseLien
            Get
                Return TryCast(ParentItem, cCaseLien)
            End Get
        End Property

        Private Sub SetSuspend(ByVal pSuspend As Boolean)
            If ParentCaseLien Is Nothing OrElse ParentCaseLien.CaseLienID <= 0 Then Exit Sub
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCaseFeeInterest SET Suspend = @Suspend WHERE CaseLienID = @ID", "@Suspend", pSuspend, "@ID", ParentCaseLien.CaseLienID))
        End Sub

        ''' <summary>Suspends the lien's interest on its fees (the lien is satisfied).</summary>
        Public Sub SuspendInterest()
            SetSuspend(True)
        End Sub

        Public Sub UnSuspendInterest()
            SetSuspend(False)
        End Sub

    End Class

    Partial Public Class cEscrowAccount
        ''' <summary>What the account holds: the deposits made to it less the escrow payments drawn on it.</summary>
        Public Function GetCurrentEscrowBalance() As Decimal
            Dim lDeposits As Decimal = CDecFromObj(Scalar(_DB, "SELECT SUM(CASE WHEN EntryType IN (1, 3) THEN -AmountPaid ELSE AmountPaid END) FROM tblTransactionDetail WHERE EscrowAccountID = @ID AND VoidDate IS NULL", "@ID", EscrowAccountID))
            Dim lDrawn As Decimal = CDecFromObj(Scalar(_DB, "SELECT SUM(p.PaymentAmount) FROM tblTransactionPayment p INNER JOIN tblPaymentType t ON t.PaymentTypeID = p.PaymentTypeID WHERE p.EscrowAccountID = @ID AND p.VoidDate IS NULL AND t.PaymentCategory = 'ESCROW'", "@ID", EscrowAccountID))
            Return lDeposits - lDrawn
        End Function
    End Class

    Partial Public Class cCourtTypes
        ''' <summary>Whether the fee is a court type's escrow deposit fee (money put in escrow).</summary>
        Public Function IsEscrowDepositFee(ByVal pFeeID As Integer) As Boolean
            Return pFeeID > 0 AndAlso Me.Any(Function(c) c.EscrowDepositFeeID = pFeeID)
        End Function
    End Class

    Partial Public Class cCourtType
        <DBColumn("int")>
        Public Overridable Property EscrowDepositFeeID As Integer
            Get
                Return CIntFromObj(GetValue("EscrowDepositFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EscrowDepositFeeID", value)
            End Set
        End Property
    End Class

    Partial Public Class cBondStatus
        Public ReadOnly Property StatusDescription As String
            Get
                Return BondStatusDescription
            End Get
        End Property
    End Class

    Partial Public Class cBaseFees
        Public Function GetByFeeCode(ByVal pFeeCode As String) As cFee
            Return Me.FirstOrDefault(Function(f) String.Equals(If(f.FeeCode, "").Trim, If(pFeeCode, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCloseout
        <DBColumn("int")>
        Public Overridable Property DepartmentID As Integer
            Get
                Return CIntFromObj(GetValue("DepartmentID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DepartmentID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCloseouts
        ''' <summary>Loads the department's closeouts of the day.</summary>
        Public Sub LoadByCloseoutDateAndDepartment(ByVal pDate As Date, ByVal pDepartmentID As Integer)
            LoadBySQL("SELECT * FROM tblCloseout WHERE CloseoutDate >= @Day AND CloseoutDate < @Next AND DepartmentID = @Department ORDER BY CloseoutID",
                _DB.Param("@Day", pDate.Date), _DB.Param("@Next", pDate.Date.AddDays(1)), _DB.Param("@Department", pDepartmentID))
        End Sub
    End Class

    Partial Public Class cItemCheckouts

        ''' <summary>The checkout of that ID (ItemCheckoutID), as the requests screen reads an item's checkouts; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pItemCheckoutID As Integer) As cItemCheckout
            Get
                Return GetByID(pItemCheckoutID)
            End Get
        End Property

        Private Function CurrentUserLogin() As String
            Return If(_DB.CurrentUser Is Nothing, "", CStrFromObj(Scalar(_DB, "SELECT UserLogin FROM tblParty WHERE PartyID = @ID", "@ID", _DB.CurrentUser.PartyID)))
        End Function

        ''' <summary>Where the item is out to: the open checkout's place, else its user.</summary>
        Public ReadOnly Property CurrentLocation As String
            Get
                Dim lOpen As cItemCheckout = Me.Where(Function(c) c.CheckOutDate <> Date.MinValue AndAlso c.CheckInDate = Date.MinValue).OrderByDescending(Function(c) c.CheckOutDate).FirstOrDefault
                Return If(lOpen Is Nothing, "", If(String.IsNullOrWhiteSpace(lOpen.ToLocation), lOpen.CheckOutTo_UserLogin, lOpen.ToLocation))
            End Get
        End Property

        ''' <summary>The signed-in user's request of the item that is not processed yet.</summary>
        Public ReadOnly Property CurrentUserCurrentlyRequestedItemCheckout As cItemCheckout
            Get
                Dim lLogin As String = CurrentUserLogin()
                Dim lPartyID As Integer = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
                Return Me.LastOrDefault(Function(c) c.RequestNotProcessed AndAlso (c.RequestMadeByPartyID = lPartyID OrElse String.Equals(c.RequestTo_UserLogin, lLogin, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Public ReadOnly Property CurrentUserHasRequest As Boolean
            Get
                Return CurrentUserCurrentlyRequestedItemCheckout IsNot Nothing
            End Get
        End Property

    End Class

    Partial Public Class cStorageLocations
        ''' <summary>The active place of that description that items can be checked out to.</summary>
        Public Function GetCheckOutLocationByDescription(ByVal pDescription As String) As cStorageLocation
            Return Me.FirstOrDefault(Function(l) l.Active AndAlso String.Equals(If(l.Description, "").Trim, If(pDescription, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

End Namespace
