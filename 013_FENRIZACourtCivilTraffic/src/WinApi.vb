' The Windows call of CourtGlobals.FlushMemory, which makes it on Windows only.
Friend NotInheritable Class WinApi
    <Runtime.InteropServices.DllImport("kernel32.dll")>
    Friend Shared Function SetProcessWorkingSetSize(ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As Integer, ByVal dwMaximumWorkingSetSize As Integer) As Boolean
    End Function
End Class
