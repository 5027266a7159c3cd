''' <summary>
''' Holds a list of lower grid items and sums their TimeToComplete and Cost values; those sums
''' decide whether the time and cost columns show. The open-docket column shows once any item has a
''' positive CaseDocketID, and disposing empties the list once.
''' </summary>
Public Class GridItems_Lower
    Inherits List(Of GridItem_Lower)
    Implements IDisposable

    Public Function TotalTimeToCompleteString() As String

        Dim ttc As Integer = TotalTimeToComplete()
        ' Splits the total by 60, 24 and 30 in turn. For example, 100000 gives 1666 with 40 left,
        ' then 69 with 10 left, then 2 with 9 left, formatted as "2 months 9 days 10 hours 40
        ' minutes". Zero parts are left out, so a zero total yields an empty string.
        Dim minutes As Integer = Math.Floor(ttc / 60)
        ttc = ttc - (60 * minutes)
        Dim hours As Integer = Math.Floor(minutes / 24)
        minutes = minutes - (24 * hours)
        Dim days As Integer = Math.Floor(hours / 30)
        hours = hours - (30 * days)


        Return String.Format("{0} {1} {2} {3}", If(days > 0, days.ToString() + " months", ""), If(hours > 0, hours.ToString() + " days", ""), If(minutes > 0, minutes.ToString() + " hours", ""), If(ttc > 0, ttc.ToString() + " minutes", "")).Trim()

    End Function

    Public Function TotalTimeToComplete() As Integer

        Dim totalTime As Integer = 0

        For Each item As GridItem_Lower In Me
            totalTime += item.TimeToComplete
        Next

        Return totalTime
    End Function

    Public Function TotalCostToComplete() As Decimal

        Dim totalCost As Decimal = 0

        For Each item As GridItem_Lower In Me
            totalCost += item.Cost
        Next

        Return totalCost

    End Function

    Public Function ShowCostColumn() As Boolean
        ' An empty list or a sum of zero or less hides the column.
        Return TotalCostToComplete() > 0
    End Function
    Public Function ShowTimeColumn() As Boolean
        Return TotalTimeToComplete() > 0
    End Function
    Public Function ShowOpenDocketColumn() As Boolean
        For Each item As GridItem_Lower In Me
            ' Stops at the first item with a positive docket ID.
            If item.CaseDocketID > 0 Then Return True
        Next
        Return False
    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag set below makes any later Dispose call skip clearing.
        If Not Me.disposedValue Then
            Me.Clear()
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
