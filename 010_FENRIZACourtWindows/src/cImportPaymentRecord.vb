' Holds one imported payment line keyed by case ID and reference, with its source text, line
' number, case details and a collection of individual payments. NonCaseAmount sums from that
' collection the payments whose fee type matches the "Non-Case" FeeType lookup, and caches the
' total. The record owns the payment collection and disposes it when the record is disposed.
Imports FENRIZA.Court.Business

Public Class cImportPaymentRecord
    Implements IDisposable

#Region "Public Properties"
    Public Property FileLine() As String
        Get
            Return _FileLine
        End Get
        Set(ByVal Value As String)
            _FileLine = Value
        End Set
    End Property
    Public Property Line() As Integer
        Get
            Return _Line
        End Get
        Set(ByVal Value As Integer)
            _Line = Value
        End Set
    End Property

    ''' <summary>
    ''' Zero doubles as the "not yet computed" marker, so a real total of zero is recomputed on
    ''' every read, while any nonzero value set through the setter is returned without computing.
    ''' </summary>
    Public Property NonCaseAmount() As Decimal
        Get
            If _NonCase = 0 Then
                Dim d As Decimal = Decimal.Zero

                ' Stash the full amount from all the Non-Case transactions
                Dim lookups As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)

                ' Loads every FeeType lookup and looks for the one whose description is
                ' "Non-Case".
                lookups.LoadByLookupGroup("FeeType")
                For Each l As cLookup In lookups
                    ' The comparison ignores case, so "non-case" or "NON-CASE" also match.
                    If String.Compare(l.Description, "Non-Case", StringComparison.OrdinalIgnoreCase) = 0 Then
                        For Each i As cImportPayment In ImportPayments
                            ' Compares the payment's fee type with the lookup code converted to an
                            ' integer. For example, with Non-Case code 7, payments of 10 (type 7),
                            ' 15 (type 7) and 20 (type 3) give 25.
                            If i.FeeType = FENRIZALib.Conversion.CIntFromObj(l.Code) Then
                                d += i.PaymentAmount
                            End If
                        Next
                    End If
                Next
                ' The lookup collection is disposed only after the loop finishes, so an exception
                ' thrown inside the loop skips this call.
                lookups.Dispose()
                _NonCase = d
            End If

            Return _NonCase
        End Get
        Set(ByVal value As Decimal)
            _NonCase = value
        End Set
    End Property
    ''' <summary>
    ''' Creates an empty collection on first read, so the getter never returns Nothing.
    ''' </summary>
    Public Property ImportPayments() As cImportPayments
        Get
            If _ImportPayments Is Nothing Then
                _ImportPayments = New cImportPayments
            End If

            Return _ImportPayments
        End Get
        Set(ByVal value As cImportPayments)
            _ImportPayments = value
        End Set
    End Property

    Public Property CaseNumber() As String
        Get
            Return _CaseNumber
        End Get
        Set(ByVal Value As String)
            _CaseNumber = Value
        End Set
    End Property
    Public Property CitationNumber() As String
        Get
            Return _CitationNumber
        End Get
        Set(ByVal Value As String)
            _CitationNumber = Value
        End Set
    End Property
    Public Property CaseID() As Integer
        Get
            Return _CaseID
        End Get
        Set(ByVal Value As Integer)
            _CaseID = Value
        End Set
    End Property
    Public Property Comments() As String
        Get
            Return _Comments
        End Get
        Set(ByVal Value As String)
            _Comments = Value
        End Set
    End Property
    Public Property TotalPaymentAmount() As Decimal
        Get
            Return _TotalPaymentAmount
        End Get
        Set(ByVal Value As Decimal)
            _TotalPaymentAmount = Value
        End Set
    End Property
    Public Property Reference() As String
        Get
            Return _Reference
        End Get
        Set(ByVal Value As String)
            _Reference = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Only the case ID and reference are set here. The other fields keep their empty or zero
    ''' defaults until callers assign them.
    ''' </summary>
    Public Sub New(ByVal pCaseID As Integer, ByVal pReference As String)
        _CaseID = pCaseID
        _Reference = pReference
    End Sub

#Region "Private Members"
    Private _ImportPayments As cImportPayments

    Private _CaseNumber As String = String.Empty
    Private _CitationNumber As String = String.Empty
    Private _CaseID As Integer = 0
    Private _Comments As String = String.Empty
    Private _TotalPaymentAmount As Decimal = Decimal.Zero
    Private _Reference As String = String.Empty
    Private _Line As Integer = 0

    Private _NonCase As Decimal = Decimal.Zero

    Private _FileLine As String = String.Empty

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag guards against a repeat dispose; the payment collection is released only when
        ' called from Dispose(), not from a finalizer path.
        If Not Me.disposedValue Then
            If disposing Then
                If _ImportPayments IsNot Nothing Then
                    _ImportPayments.Dispose()
                End If
            End If
        End If
        ' Set even when disposing is False, so any later call does nothing.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Since cleanup already ran, the runtime is told not to run a finalizer for this object.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region

End Class
