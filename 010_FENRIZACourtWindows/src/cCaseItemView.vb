''' <summary>
''' Read-only view of one case line item: a description with fee base, paid and balance amounts. All
''' four values are fixed once in the constructor.
''' </summary>
Public Class cCaseItemView

#Region "Properties"

    Public ReadOnly Property FeeBase() As Decimal
        Get
            Return _feebase
        End Get
    End Property

    Public ReadOnly Property Paid() As Decimal
        Get
            Return _paid
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return _description
        End Get
    End Property

    Public ReadOnly Property Balance() As Decimal
        Get
            Return _balance
        End Get
    End Property

#End Region

#Region "Member Variables"

    Private _feebase As Decimal
    Private _paid As Decimal
    Private _balance As Decimal
    Private _description As String

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Stores the arguments exactly as given; balance is never derived from base minus paid, so the
    ''' caller must pass consistent figures.
    ''' </summary>
    Public Sub New(ByVal desc As String, ByVal base As Decimal, ByVal p As Decimal, ByVal out As Decimal)
        _description = desc
        _feebase = base
        _paid = p
        _balance = out
    End Sub

#End Region

End Class
