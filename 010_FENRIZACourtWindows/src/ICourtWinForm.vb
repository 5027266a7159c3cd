''' <summary>
''' Contract with two queries: a current ID returned as Int32 and a current table name returned as
''' String.
''' </summary>
Public Interface ICourtWinForm
    Function GetCurrentID() As Int32
    Function GetCurrentTableName() As String
End Interface
