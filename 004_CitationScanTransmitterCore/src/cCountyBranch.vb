''' <summary>
''' A branch of the county court that a batch is sent to.
''' </summary>
Public Class cCountyBranch
    Public Property CountyBranchID As Integer
    Public Property CountyBranchCode As String = String.Empty
    Public Property CountyBranchDescription As String = String.Empty

    ''' <summary>The code and description as the screens show a branch, e.g. "MAIN - MAIN COURTHOUSE".</summary>
    Public Function CountyBranchDisplay() As String
        Return (CountyBranchCode & " - " & CountyBranchDescription).ToUpper()
    End Function
End Class

Public Class cCountyBranches
    Inherits List(Of cCountyBranch)
End Class
