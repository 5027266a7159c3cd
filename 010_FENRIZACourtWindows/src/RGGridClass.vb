''' <summary>
''' Carries the values of one grid row for a payment against a case fee, with every property
''' defaulting to an empty string or zero.
''' </summary>
Public Class RGGridClass
    Public Property CaseNumber As String = String.Empty
    Public Property CaseID As Integer = 0
    Public Property AccountType As String = String.Empty
    Public Property AmountAvailable As Decimal = 0D
    Public Property PaymentAmount As Decimal = 0D
    Public Property SpecialUseCode As Integer = 0
    Public Property FeeID As Integer = 0
    Public Property FeeCode As String = String.Empty
End Class
