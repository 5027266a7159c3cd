' Turns the "RequestPriority" lookups into a dictionary of priority settings keyed by level, and
' tracks how many items are active at each level. Callers report items through AddPriority and
' RemovePriority, or zero every count with ClearPriorites. CurrentPriority then picks the highest
' level that still has a positive count. Each cPriorityStat reads its description, sound name and
' frequency from one lookup row.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class cPriorityStats
    Inherits Generic.Dictionary(Of Short, cPriorityStat)
    Implements IDisposable

    Private _priorityLevel As Short = -1

    ''' <summary>
    ''' Dictionary.Add throws if two lookups give the same level, so each lookup code must be
    ''' unique.
    ''' </summary>
    Public Sub New(ByVal globals As Business.cGlobal)
        MyBase.New()

        Dim lookups As cLookups = globals.Lookups.GetLookups("RequestPriority", "", "")

        Dim priorityStat As cPriorityStat = Nothing

        For Each lu As cLookup In lookups
            priorityStat = New cPriorityStat(lu)
            Me.Add(priorityStat.PriorityLevel, priorityStat)
        Next
        ' The entries copy the values they need from each lookup, so the lookups can be disposed
        ' here.
        lookups.Dispose()

    End Sub


#Region " Current Priorities "
    ''' <summary>
    ''' Running count of active items per priority level; levels are added on first use and never
    ''' removed.
    ''' </summary>
    Private colCount As New Generic.Dictionary(Of Short, Integer)

    Public Sub AddPriority(ByVal pPriorityLevel As Short)

        If Not colCount.ContainsKey(pPriorityLevel) Then
            colCount.Add(pPriorityLevel, 1)
        Else
            colCount(pPriorityLevel) += 1
        End If

    End Sub
    Public Sub RemovePriority(ByVal pPriorityLevel As Short)
        ' Levels that were never added are ignored, but the count is not kept from going below
        ' zero.
        If colCount.ContainsKey(pPriorityLevel) Then colCount(pPriorityLevel) -= 1
    End Sub
    Public Sub ClearPriorites()
        ' Keys are copied first because setting a value while enumerating colCount.Keys
        ' invalidates the enumerator.
        Dim keysToClear As New List(Of Short)
        For Each key As Short In colCount.Keys
            keysToClear.Add(key)
        Next
        For Each key As Short In keysToClear
            colCount(key) = 0
        Next
        keysToClear = Nothing
    End Sub
    Public ReadOnly Property CurrentPriority() As cPriorityStat
        Get
            ' For example, counts {1:2, 2:1, 3:0} give 2, since level 3 has no active items; if no
            ' count is positive, maxKey stays -1 and the result is Nothing unless a level -1 entry
            ' exists.
            Dim maxKey As Short = -1
            For Each key As Short In colCount.Keys
                If colCount(key) > 0 AndAlso key > maxKey Then maxKey = key
            Next
            If ContainsKey(maxKey) Then
                Return Item(maxKey)
            Else
                Return Nothing
            End If
        End Get


    End Property
#End Region

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Only the dictionary entries are released; the flag is set even when disposing is
                ' False.
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#End Region

End Class

Public Class cPriorityStat
    Private _priorityLevel As Short = -1
    Public ReadOnly Property Description() As String
        Get
            Return _priorityDesc
        End Get
    End Property
    Private _priorityDesc As String = String.Empty
    Public ReadOnly Property PriorityLevel() As Short
        Get
            Return _priorityLevel
        End Get
    End Property
    Public Property SoundName() As String
        Get
            Return _soundName
        End Get
        Set(ByVal value As String)
            _soundName = value
        End Set
    End Property
    Private _soundName As String = String.Empty
    Public Property Frequency() As Integer
        Get
            Return _frequency
        End Get
        Set(ByVal value As Integer)
            _frequency = value
        End Set
    End Property
    Private _frequency As Integer = 0

    ''' <summary>
    ''' A LookupKey such as "Beep|5" gives SoundName "Beep" and Frequency 5000; an empty key, or one
    ''' that does not split into exactly two parts, leaves the defaults of an empty name and 0.
    ''' </summary>
    Public Sub New(ByVal lu As Business.cLookup)
        _priorityLevel = CInt16FromObj(lu.Code)
        _priorityDesc = lu.Description
        If lu.LookupKey.Length > 0 Then
            Dim vals() As String = Split(lu.LookupKey, "|")
            If vals.Length = 2 Then
                _soundName = vals(0)
                _frequency = CIntFromObj(vals(1)) * 1000
            End If
        End If
    End Sub

End Class
