''' <summary>
''' Holds one payment read from an import file: an amount with its fee type and, for fixed-width
''' files without fee types, the reference number and payment type taken from the file line.
''' cImportPayments keys these by FeeType, so a case record holds at most one payment per fee type.
''' Dispose only marks the object as disposed.
''' </summary>
Public Class cImportPayment
    Implements IDisposable

    ''' <summary>
    ''' -1 marks a payment that is not split by fee type. Because this value is the collection key,
    ''' changing it after the payment is added leaves the collection's lookup under the old value.
    ''' </summary>
    Private _FeeType As Integer = -1
    Private _PaymentAmount As Decimal = 0
    Private _PaymentType As String
    Private _PaymentTypeID As Integer
    Private _ReferenceNumber As String
    Private disposedValue As Boolean = False        ' To detect redundant calls

    Public Property FeeType As Integer
        Get
            Return _FeeType
        End Get
        Set(value As Integer)
            _FeeType = value
        End Set
    End Property
    Public Property PaymentAmount As Decimal
        Get
            Return _PaymentAmount
        End Get
        Set(value As Decimal)
            _PaymentAmount = value
        End Set
    End Property
    Public Property PaymentType As String
        Get
            Return _PaymentType
        End Get
        Set(value As String)
            _PaymentType = value
        End Set
    End Property
    Public Property PaymentTypeID As Integer
        Get
            Return _PaymentTypeID
        End Get
        Set(value As Integer)
            _PaymentTypeID = value
        End Set
    End Property
    Public Property ReferenceNumber As String
        Get
            Return _ReferenceNumber
        End Get
        Set(value As String)
            _ReferenceNumber = value
        End Set
    End Property

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
