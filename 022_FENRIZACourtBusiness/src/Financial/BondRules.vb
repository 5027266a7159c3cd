' What the bond screens ask of a bond: the actions taken on it (its history, the releases and
' their receipts and checks), paying and undoing an estreature, undoing a release's paid amount,
' splitting it, merging it into a case, and its original case and charge.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond

        Private _CaseBondActionTakens As cCaseBondActionTakens

        ''' <summary>The actions taken on the bond, in the order they were taken.</summary>
        <ForeignKeyTable("tblCaseBondActionTaken")>
        Public ReadOnly Property CaseBondActionTakens As cCaseBondActionTakens
            Get
                Return ChildList(_CaseBondActionTakens, Me)
            End Get
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OriginalCaseNumber As String
            Get
                Return CStrFromObj(GetValue("OriginalCaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("OriginalCaseNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OriginalCharge As String
            Get
                Return CStrFromObj(GetValue("OriginalCharge"))
            End Get
            Set(ByVal value As String)
                SetValue("OriginalCharge", value)
            End Set
        End Property

        ''' <summary>The docket written when the bond was deleted after posting.</summary>
        <DBColumn("int")>
        Public Overridable Property PostCaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("PostCaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PostCaseDocketID", value)
            End Set
        End Property

        ''' <summary>Puts the bond on an existing case (and its charge, when pCaseChargeID is not 0).</summary>
        Public Sub MergeWithExistingCase(ByVal pCase As cCase, ByVal pCaseChargeID As Integer)
            CaseID = pCase.CaseID
            If pCaseChargeID > 0 Then CaseChargeID = pCaseChargeID
            NonCase = False
        End Sub

        ''' <summary>Puts the bond on a case being made; it is stored with the case.</summary>
        Public Sub MergeWithNewCase(ByVal pCase As cCase)
            NonCase = False
            If Not pCase.CaseBonds.Contains(Me) Then pCase.CaseBonds.Add(Me)
        End Sub

        ''' <summary>Splits pAmount off the bond into a new bond of the same number and parties; Nothing when the amount is not less than the bond's.</summary>
        Public Function SplitBond(ByVal pAmount As Decimal) As cCaseBond
            If pAmount <= 0 OrElse pAmount >= BondAmount Then Return Nothing
            Dim lNew As New cCaseBond(_DB, TryCast(GlobalClass, cGlobal))
            For Each lName As String In {"BondNumber", "BondTypeID", "CaseID", "NonCase", "BookingNumber", "DateIssued", "DefendantPartyID", "DepositorPartyID", "InsurerPartyID", "InsurancePartyID", "CurrentBondStatusID", "PostDate", "PaymentTypeID", "CaseEventID", "EventID"}
                lNew.SetValue(lName, GetValue(lName))
            Next
            lNew.BondAmount = pAmount
            lNew.BondAmountPaid = Math.Min(pAmount, BondAmountPaid)
            lNew.RelatedCaseBondID = CaseBondID
            BondAmount -= pAmount
            BondAmountPaid -= lNew.BondAmountPaid
            BondAmountAvailable = Math.Max(0D, BondAmountAvailable - lNew.BondAmountPaid)
            lNew.BondAmountAvailable = lNew.BondAmountPaid
            Return lNew
        End Function

        ''' <summary>
        ''' Pays the surety bond's estreature: a receipt of the bond amount on the bond type's
        ''' forfeit fee. Paid by pPaymentType it is cashiered and the bond's status becomes
        ''' ESTREATUREPAID; without one it waits as a pending receipt.
        ''' </summary>
        Public Function PayEstreature(ByVal pPaymentType As cPaymentType, ByVal pReferenceNumber As String, ByVal pPayment As cTransactionPayment) As cTransaction
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Dim lTrans As New cTransaction(_DB, lGlobals) With {.Comment = "Estreature of bond " & BondNumber}
            Dim lFee As cFee = If(lGlobals Is Nothing, Nothing, lGlobals.Fees.GetByFeeID(ForfeitBondFeeID))
            If lFee IsNot Nothing Then lTrans.AddFeeDetail(lFee, 1, BondAmount, eEntryType.Normal, Me)
            If pPaymentType IsNot Nothing Then
                lTrans.AddPayment(pPaymentType.PaymentTypeID, BondAmount, If(pPayment Is Nothing, pReferenceNumber, pPayment.ReferenceNumber)).CaseBondID = CaseBondID
                lTrans.SaveTransaction(False)
                SetStatus("ESTREATUREPAID")
            Else
                lTrans.SaveTransaction(False, eTransactionStatus.Saved)
            End If
            ForfeitTransactionID = lTrans.TransactionID
            Save()
            Return lTrans
        End Function

        ''' <summary>Undoes the estreature's payment: its receipt is reversed and the estreature is unpaid again; the reasons it cannot be come back.</summary>
        Public Function UndoPayEstreature() As Text.StringBuilder
            Dim lTrans As New cTransaction(_DB, TryCast(GlobalClass, cGlobal))
            If ForfeitTransactionID <= 0 OrElse lTrans.Load(ForfeitTransactionID) = 0 Then Return New Text.StringBuilder("This bond has not been paid.")
            Dim lReasons As Text.StringBuilder = lTrans.ReverseTransaction(_DB.GetCurrentDateTime, If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID), True)
            If lReasons.Length > 0 Then Return lReasons
            lTrans.eStatus = eTransactionStatus.Modified
            lTrans.Save()
            ForfeitTransactionID = 0
            SetStatus("ESTREATUREUNPAID")
            Save()
            Return lReasons
        End Function

        ''' <summary>Undoes what a release paid out: the released amount is the bond's again (stored when pSave).</summary>
        Public Sub UndoReleasePaidAmount(ByVal pSave As Boolean)
            BondAmountAvailable += BondAmountReleased
            BondAmountReleased = 0D
            ReleasedDate = Date.MinValue
            ReleaseCount = Math.Max(0, ReleaseCount - 1)
            SetPostedOrUnpostedStatus()
            If pSave Then Save()
        End Sub

    End Class

    Partial Public Class cCaseBonds

        ''' <summary>Takes in a bond added on another screen (when this list does not hold it yet).</summary>
        Public Sub HandleItemAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
            Dim lBond As cCaseBond = TryCast(e.ItemAdded, cCaseBond)
            If lBond IsNot Nothing AndAlso Not Contains(lBond) Then Add(lBond)
        End Sub

    End Class

    Partial Public Class cCaseBondActionTaken

        <DBColumn("int")>
        Public Overridable Property CaseBondID As Integer
            Get
                Return CIntFromObj(GetValue("CaseBondID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseBondID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property BondActionID As Integer
            Get
                Return CIntFromObj(GetValue("BondActionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BondActionID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ActionDate As Date
            Get
                Return CDateFromObj(GetValue("ActionDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ActionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ClerkLogin As String
            Get
                Return CStrFromObj(GetValue("ClerkLogin"))
            End Get
            Set(ByVal value As String)
                SetValue("ClerkLogin", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property UndoClerkLogin As String
            Get
                Return CStrFromObj(GetValue("UndoClerkLogin"))
            End Get
            Set(ByVal value As String)
                SetValue("UndoClerkLogin", value)
            End Set
        End Property

        Public ReadOnly Property BondAction As cBondAction
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing, Nothing, lGlobals.BondActions.GetByID(BondActionID))
            End Get
        End Property

        Public ReadOnly Property TreeViewText As String
            Get
                Return String.Format("{0} {1:d} ({2})", If(BondAction Is Nothing, "", BondAction.BondActionDescription), ActionDate, ClerkLogin).Trim
            End Get
        End Property

    End Class

    Partial Public Class cCaseBondActionTakens
        Inherits FENRIZABaseClassCollection(Of cCaseBondActionTaken)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cCaseBondActionTakenTransaction

        <DBColumn("int")>
        Public Overridable Property TransactionID As Integer
            Get
                Return CIntFromObj(GetValue("TransactionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TransactionID", value)
            End Set
        End Property

        Private _Transaction As cTransaction

        Public ReadOnly Property Transaction As cTransaction
            Get
                If _Transaction Is Nothing Then
                    _Transaction = New cTransaction(_DB, TryCast(GlobalClass, cGlobal))
                    If TransactionID > 0 Then _Transaction.Load(TransactionID)
                End If
                Return _Transaction
            End Get
        End Property

        ''' <summary>A release's check (number and amount) or receipt (number and total).</summary>
        Public ReadOnly Property TreeViewText As String
            Get
                If CheckID > 0 Then
                    Dim lCheck As New cCheck(_DB)
                    lCheck.Load(CheckID)
                    Return String.Format("Check {0} to {1}: {2:C2}", lCheck.CheckNumberString, lCheck.CheckName, lCheck.CheckAmount)
                End If
                Return String.Format("Receipt {0}: {1:C2}", Transaction.ReceiptNumber, Transaction.TotalAmount)
            End Get
        End Property

    End Class

    Partial Public Class cCaseBondHistory

        Public Property BondAction As String

        ''' <summary>A line of the bond's history: the action taken, or (pUndo) its undoing, with its date and clerk.</summary>
        Public Sub New(ByVal pActionTaken As cCaseBondActionTaken, ByVal pUndo As Boolean)
            Dim lAction As cBondAction = pActionTaken.BondAction
            BondAction = If(lAction Is Nothing, "", If(pUndo, lAction.UndoBondActionDescription, lAction.BondActionDescription))
            ActionDate = If(pUndo, pActionTaken.UndoDate, pActionTaken.ActionDate)
            ClerkLogin = If(pUndo, pActionTaken.UndoClerkLogin, pActionTaken.ClerkLogin)
        End Sub

    End Class

End Namespace
