Imports System.Collections.ObjectModel
''' <summary>
''' Payments of one case, keyed by FeeType. Adding a second payment with the same fee type throws
''' ArgumentException, so callers check Contains and add to the existing PaymentAmount instead.
''' </summary>
Public Class cImportPayments
    Inherits KeyedCollection(Of Integer, cImportPayment)
    Implements IDisposable

    Private disposedValue As Boolean = False        ' To detect redundant calls


    ''' <summary>
    ''' Tell the KeyedCollection what the key is.  
    ''' This function may not be necessary depending on how the collection class is implemented.
    ''' </summary>
    ''' <param name="item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function GetKeyForItem(item As cImportPayment) As Integer
        ' The key is read when the item is added; changing FeeType afterwards leaves the item
        ' filed under the old key.
        Return item.FeeType
    End Function

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each Item As cImportPayment In Me
                    Item.Dispose()
                Next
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

''' <summary>
''' Collection of fields that would represent the footer fields
''' </summary>
Public Class cImportPaymentFields
    Inherits KeyedCollection(Of Integer, cImportPaymentField)
    Implements IDisposable


    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' Fields are keyed by Position, so two fields with the same position cannot both be held.
    ''' </summary>
    Protected Overrides Function GetKeyForItem(item As cImportPaymentField) As Integer
        Return item.Position
    End Function

    ''' <summary>
    ''' Keeps the fields in ascending Position order whatever order they arrive in, so Record emits
    ''' them by position. Example: positions 3 and 1 added, then 2, give the order 1, 2, 3.
    ''' </summary>
    Public Function AddItem(Item As cImportPaymentField) As cImportPaymentField
        Dim lAdded As Boolean = False
        Dim Index As Integer = 0
        Dim lPaymentField As cImportPaymentField
        For Each lPaymentField In Me
            If Item.Position < lPaymentField.Position Then
                ' Exit For must follow the insert, since the enumerator cannot continue after the
                ' collection changes.
                Me.InsertItem(Index, Item)
                lAdded = True
                Exit For
            End If
            Index += 1
        Next
        If lAdded = False Then Me.Add(Item)
        Return Item
    End Function
    ''' <summary>
    ''' Joins the field values with the delimiter, with none before the first or after the last; the
    ''' word "tab" means a tab character. Values "A" and "B" with "," give "A,B", and an empty
    ''' collection gives "".
    ''' </summary>
    Public ReadOnly Property Record(ByVal delimeter As String) As String

        Get
            If String.Compare(delimeter, "tab", StringComparison.OrdinalIgnoreCase) = 0 Then delimeter = vbTab
            Dim newRecord As New System.Text.StringBuilder
            For Index As Integer = 0 To Me.Count - 1
                If Index > 0 Then newRecord.Append(delimeter)
                newRecord.Append(Item(Index).FieldValue)
            Next
            Return newRecord.ToString
        End Get
    End Property

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

                For Each Item As cImportPaymentField In Me
                    Item.Dispose()
                Next
            End If
        End If
        Me.disposedValue = True
    End Sub
End Class

Public Class cImportPaymentField
    Implements IDisposable

    Private _FieldName As String = String.Empty
    Private _FieldValue As String = String.Empty
    Private _Position As Integer = -1
    Private disposedValue As Boolean = False        ' To detect redundant calls

    Public Property FieldName As String
        Get
            Return _FieldName
        End Get
        Set(value As String)
            ' Names and values are trimmed on assignment, so padding from fixed-width columns is
            ' dropped; assigning Nothing throws.
            _FieldName = value.Trim
        End Set
    End Property
    Public Property FieldValue As String
        Get
            Return _FieldValue
        End Get
        Set(value As String)
            _FieldValue = value.Trim
        End Set
    End Property
    Public Property Position As Integer
        Get
            Return _Position
        End Get
        Set(value As Integer)
            _Position = value
        End Set
    End Property
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub
End Class
