' Holds one fee line of a payment transaction: the fee, the amount paid against it, the remaining
' balance and the case fee it belongs to. The constructors fill it from raw amounts, a running
' payment balance, a fee thumbnail or a case item view. The running-balance constructor and
' AddPayment allocate money to the fee and add the same amount to the case fee's TempAmountPaid.
' The Paid setter only recomputes the balance and raises AmountAppliedToFee. Getters round to two
' decimals, while the stored values stay unrounded.
Imports FENRIZA.Court.Business
Imports FENRIZALib.TiffUtilities
Imports System.Drawing.Imaging

Public Class cTransactionItem
    Implements IDisposable
    Private _itemDesc As String = String.Empty
    Private _itemFee As Decimal
    Private _paid As Decimal
    Private _itemBalance As Decimal
    Private _startBalance As Decimal
    Private _endBalance As Decimal
    Private _feeId As Integer
    Private _caseFeeId As Integer
    Private _caseFee As FENRIZA.Court.Business.cCaseFee
    Private _disbursements As FENRIZA.Court.Business.cGLDetails
    ''' <summary>
    ''' Raised by every assignment to Paid, even when the value is unchanged.
    ''' </summary>
    Public Event AmountAppliedToFee(sender As cTransactionItem, e As EventArgs)
    Private _itemView As cCaseItemView
    Public ReadOnly Property CaseFeeId() As Integer
        Get
            Return _caseFeeId
        End Get
    End Property
    Public ReadOnly Property FeeId() As Integer
        Get
            Return _feeId
        End Get
    End Property
    ''' <summary>
    ''' Only the constructor taking a start balance computes this; the other constructors leave it
    ''' 0.
    ''' </summary>
    Public ReadOnly Property EndBalance() As Decimal
        Get
            Return _endBalance
        End Get
    End Property
    Public ReadOnly Property ItemFee() As Decimal
        Get
            Return Math.Round(_itemFee, 2)
        End Get
    End Property
    Public Property Paid() As Decimal
        Get
            Return Math.Round(_paid, 2)
        End Get
        Set(ByVal value As Decimal)
            _paid = value
            ' The balance is recomputed from the fee, replacing any earlier AddPayment allocation;
            ' the case fee's TempAmountPaid is not adjusted here.
            _itemBalance = _itemFee - _paid
            RaiseEvent AmountAppliedToFee(Me, EventArgs.Empty)
        End Set
    End Property
    Public ReadOnly Property ItemBalance() As Decimal
        Get
            Return Math.Round(_itemBalance, 2)
        End Get
    End Property

    Public ReadOnly Property ItemDescription() As String
        Get
            Return _itemDesc
        End Get
    End Property

    Public ReadOnly Property GLDetails() As FENRIZA.Court.Business.cGLDetails
        Get
            Return _disbursements
        End Get
    End Property

    Public ReadOnly Property CaseFee() As FENRIZA.Court.Business.cCaseFee
        Get
            Return _caseFee
        End Get
    End Property

    ''' <summary>
    ''' startBal is the money available before this fee; EndBalance reports what remains of it
    ''' afterwards. fee must not be Nothing when startBal exceeds itemFee.
    ''' </summary>
    Public Sub New(itemFee As Decimal, description As String, startBal As Decimal, feeId As Integer, caseFeeId As Integer, fee As FENRIZA.Court.Business.cCaseFee)
        _itemFee = itemFee
        _itemDesc = description
        _startBalance = startBal
        _feeId = feeId
        _caseFeeId = caseFeeId
        _caseFee = fee
        CalcualteItemsAfterPayment()
    End Sub

    ''' <summary>
    ''' Unpaid item: the balance equals the full fee and nothing is added to the case fee.
    ''' </summary>
    Public Sub New(itemFee As Decimal, description As String, feeId As Integer, caseFeeId As Integer, fee As FENRIZA.Court.Business.cCaseFee)
        _itemFee = itemFee
        _itemDesc = description
        _feeId = feeId
        _caseFeeId = caseFeeId
        _caseFee = fee
        _itemBalance = itemFee
    End Sub

    Public Sub New(itemFee As Decimal, TotalPaid As Decimal, description As String, feeId As Integer, caseFeeId As Integer)
        _itemFee = itemFee
        _paid = TotalPaid
        _itemDesc = description
        _feeId = feeId
        _caseFeeId = caseFeeId
        _itemBalance = itemFee - _paid
    End Sub

    Public Sub New(pcFeethumbnail As FENRIZA.Court.Business.cFeeThumbnail)
        _itemFee = pcFeethumbnail.EffectiveAmountOutstanding
        _paid = pcFeethumbnail.AmountApplied
        ' The description is eight spaces, then the fee code in parentheses, then the fee
        ' description.
        _itemDesc = String.Format("{2}({0}) {1}", pcFeethumbnail.FeeCode, pcFeethumbnail.FeeDescription, Space(8))
        _feeId = pcFeethumbnail.FeeID
        _caseFeeId = pcFeethumbnail.CaseFeeID
        ' The balance is taken from the thumbnail rather than derived from the fee and the amount
        ' applied.
        _itemBalance = pcFeethumbnail.Balance


    End Sub

    Public Sub New(ByVal item As cCaseItemView)
        _itemView = item
        LoadFromView()
    End Sub

    Private Sub LoadFromView()
        With _itemView
            _itemFee = .FeeBase
            _paid = .Paid
            _itemBalance = .Balance
            _itemDesc = .Description
        End With
    End Sub

    ''' <summary>
    ''' With fee 30: start 50 pays 30 and leaves EndBalance 20; start 20 pays 20 and leaves balance
    ''' 10; start 30 takes the last branch, paying 30 with balance 0; start 0 or less pays nothing.
    ''' </summary>
    Private Function CalcualteItemsAfterPayment() As Decimal

        If _startBalance > _itemFee Then
            _paid = _itemFee 'fully paid off now
            _caseFee.TempAmountPaid += _itemFee
            _itemBalance = 0.0
            _endBalance = _startBalance - _paid
        ElseIf _startBalance <= 0 Then
            _paid = 0
            _itemBalance = _itemFee
            _endBalance = 0
        Else
            _paid = _startBalance
            If _caseFee IsNot Nothing Then _caseFee.TempAmountPaid += _paid
            _itemBalance = _itemFee - _paid
            _endBalance = 0
        End If

    End Function

    ''' <summary>
    ''' Takes as much of the payment's remaining balance as this item needs and reduces the payment
    ''' by that amount, so calls across items in order spread one payment. With item balance 25, a
    ''' payment of 40 pays 25 and keeps 15, while a payment of 10 pays 10 and leaves 15 owing.
    ''' Requires a case fee, which only the first two constructors accept.
    ''' </summary>
    Public Sub AddPayment(ByVal pPayment As FENRIZA.Court.Business.cTransactionPayment)
        If pPayment.Balance >= _itemBalance Then
            _paid += _itemBalance
            _caseFee.TempAmountPaid += _itemBalance
            pPayment.Balance -= _itemBalance
            _itemBalance = 0D
        Else
            _paid += pPayment.Balance
            _caseFee.TempAmountPaid += pPayment.Balance
            _itemBalance -= pPayment.Balance
            pPayment.Balance = 0D
        End If


    End Sub

    ''' <summary>
    ''' Splits _paid across the case fee's disbursements in PaymentPriority order, each taking up to
    ''' its outstanding amount. Paid 50 over outstanding amounts of 30 and 40 gives 30 and 20, and
    ''' any later disbursements get detail records of 0.
    ''' </summary>
    Private Sub CreateDisbursements()
        _disbursements = New FENRIZA.Court.Business.cGLDetails(CourtGlobal.Database, CourtGlobal.Globals)
        _caseFee.CaseFeeDisbursements.Sort("PaymentPriority")
        Dim cfd As FENRIZA.Court.Business.cCaseFeeDisbursement
        Dim d As FENRIZA.Court.Business.cGLDetail
        Dim balance As Decimal = _paid
        For i As Integer = 0 To _caseFee.CaseFeeDisbursements.Count - 1
            cfd = _caseFee.CaseFeeDisbursements.Items(i)
            d = New FENRIZA.Court.Business.cGLDetail(Nothing, Nothing)
            If balance >= cfd.AmountOutstanding Then
                cfd.AmountPaid += cfd.AmountOutstanding
                balance -= cfd.AmountOutstanding
                d.DisburseAmount = cfd.AmountOutstanding
            Else
                cfd.AmountPaid += balance
                d.DisburseAmount = balance
                balance = 0
            End If
            ' Outstanding is recomputed from DisburseAmount and AmountPaid rather than
            ' decremented.
            cfd.AmountOutstanding = cfd.DisburseAmount - cfd.AmountPaid
            d.CashierDate = CourtGlobal.Globals.Database.GetCurrentDateTime
            d.CaseFeeDisbursementID = cfd.CaseFeeDisbursementID
            d.CreateDate = CourtGlobal.Globals.Database.GetCurrentDateTime
            ' -1 leaves the detail unlinked to any transaction detail or payment here.
            d.TransactionDetailID = -1
            d.TransactionPaymentID = -1
            d.FeeDisbursementID = cfd.FeeDisbursementID
            _disbursements.Add(d)
        Next

    End Sub

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
