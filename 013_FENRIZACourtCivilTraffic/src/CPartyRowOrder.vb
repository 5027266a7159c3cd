''' <summary>
''' Maps each party field to a fixed integer position, running from 0 for DLState through 20 for
''' HairColor, with SSN placed last at 21. The constructor stores only the newOrder flag, which
''' UseNewOrder returns. The public index fields keep these starting values whatever is passed in,
''' and callers may reassign them.
''' </summary>
Public Class CPartyRowOrder
    Private _newOrder As Boolean = False
    Private _isMuni As Boolean = False
    Public SSN As Integer = 21
    Public DLState As Integer = 0
    Public DLNumber As Integer = 1
    Public DLClass As Integer = 2
    Public DLExpireYear As Integer = 3
    Public LastName As Integer = 4
    Public FirstName As Integer = 5
    Public MiddleName As Integer = 6
    Public SuffixName As Integer = 7
    Public Address As Integer = 8
    Public Address2 As Integer = 9
    Public City As Integer = 10
    Public State As Integer = 11
    Public Zip As Integer = 12
    Public Phone As Integer = 13
    Public DOB As Integer = 14
    Public Race As Integer = 15
    Public Sex As Integer = 16
    Public Height As Integer = 17
    Public Weight As Integer = 18
    Public EyeColor As Integer = 19
    Public HairColor As Integer = 20

    Public Sub New(ByVal newOrder As Boolean, ByVal isMuni As Boolean, Optional ByVal citationEntryShowSSN As Boolean = False)
        _newOrder = newOrder
    End Sub

    Public Function UseNewOrder() As Boolean
        Return _newOrder
    End Function
End Class
