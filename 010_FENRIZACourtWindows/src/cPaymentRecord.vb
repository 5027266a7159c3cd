''' <summary>
''' Pairs a payment ID and amount with a balance that starts equal to the full amount. Only the
''' balance can change afterwards, through its setter.
''' </summary>
Public Class cPaymentRecord

#Region "Properties"

    Public ReadOnly Property PaymentId() As Integer
        Get
            Return _paymentId
        End Get
    End Property

    Public ReadOnly Property PaymentAmount() As Decimal
        Get
            Return _paymentAmount
        End Get
    End Property

    Public Property Balance() As Decimal
        Get
            Return _balance
        End Get
        Set(ByVal Value As Decimal)
            _balance = Value
        End Set
    End Property

#End Region

#Region "Member Variables"

    Private _paymentId As Integer
    Private _paymentAmount As Decimal
    Private _balance As Decimal

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Balance starts at the full amount; for example, new cPaymentRecord(5, 40) has a balance of
    ''' 40 until a caller sets it lower.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal amount As Decimal)
        _paymentId = id
        _paymentAmount = amount
        _balance = amount
    End Sub

#End Region

End Class
