Imports System.Runtime.InteropServices

''' <summary>
''' Friend keeps these declarations inside the assembly even though the members are Public.
''' </summary>
Friend NotInheritable Class NativeMethods
    Private Sub New()
    End Sub

    ' Used by MySystemDialog.vb
    Public Enum SystemMetric As Integer
        ''' <summary>
        ''' System boot mode: Return Value is 0 if this is a Normal boot, 1 if this is 
        ''' a Fail-safe boot, and 2 if it is a  Fail-safe boot with networking.
        ''' </summary>
        BootMode = 67

        ''' <summary>
        ''' Number of display monitors on the desktop
        ''' </summary>
        Montiors = 80

        ''' <summary>
        ''' Return nonzero if the Tablet PC input service is started; otherwise, 0. (See also SM_MAXIMUMTOUCHES.)
        ''' </summary>
        TabletPC = 86

        ''' <summary>
        ''' Return Value is nonzero if the current operating system is Windows XP Media Center Edition, 
        ''' 0 if not.
        ''' </summary>
        MediaCenter = 87

        ''' <summary>
        ''' Number of buttons on mouse, or 0 if no mouse is installed. Not related to Mouse Wheel
        ''' </summary>
        MouseButtons = 43

        ''' <summary>
        ''' Nonzero if a mouse is installed; 0 if no mouse is installed.
        ''' </summary>
        MousePresent = 19

        ''' <summary>
        '''  Nonzero if a mouse with a Wheel is installed; 0 otherwise
        ''' </summary>
        MouseWheelPresent = 75

        ''' <summary>
        ''' The Result Value is nonzero if the computer has a low-end (slow) processor 
        ''' </summary>
        SlowMachine = 73

        ''' <summary>
        ''' Identifies whether the system is running Windows XP Starter Edition.  
        ''' The Result Value is nonzero if the system is Windows XP Starter Edition; otherwise, 0.
        ''' </summary>
        WindowsXPStaterEdition = 88

        ''' <summary>
        ''' Nonzero if the right mouse button is used FOR SELECT; 0 if the left button is used.
        ''' </summary>
        LeftHandedMouse = 23

    End Enum

    ''' <summary>
    ''' Retrieves various system info (primarily for use in MySystemDialog.vb)
    ''' </summary>
    ''' <param name="index">enumerated SystemMetric value</param>
    Public Declare Auto Function GetSystemMetrics Lib "User32" (ByVal index As SystemMetric) As Integer

    ''' <summary>
    ''' Only one window can hold the clipboard at a time. Every successful OpenClipboard must be
    ''' followed by CloseClipboard, or other programs cannot use the clipboard.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True, ExactSpelling:=True)> _
    Friend Shared Function OpenClipboard(ByVal hWnd As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Fails unless the clipboard is open. On success, the opening window becomes the clipboard
    ''' owner.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True, ExactSpelling:=True)> _
    Friend Shared Function EmptyClipboard() As Boolean
    End Function


    ''' <summary>
    ''' Once this succeeds, the system owns the data handle, so it must not be freed afterward.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True, ExactSpelling:=True)> _
    Friend Shared Function SetClipboardData(ByVal uFormat As Int32, ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", SetLastError:=True, ExactSpelling:=True)> _
    Friend Shared Function CloseClipboard() As Boolean
    End Function


    ''' <summary>
    ''' The returned handle belongs to the clipboard. It must not be freed and is only valid until
    ''' CloseClipboard.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True, ExactSpelling:=True)> _
    Friend Shared Function GetClipboardData(ByVal uFormat As Int32) As IntPtr
    End Function

    ''' <summary>
    ''' Needs no OpenClipboard call first.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True, ExactSpelling:=True)> _
    Friend Shared Function IsClipboardFormatAvailable(ByVal uFormat As Int32) As Int16
    End Function

    ''' <summary>
    ''' Returns 0 on success and the original handle on failure.
    ''' </summary>
    Friend Shared Function GlobalFree(ByVal hMem As Int64) As Int64
        Return NativeGlobalFree(New IntPtr(hMem)).ToInt64()
    End Function

    <DllImport("kernel32.dll", EntryPoint:="GlobalFree")> _
    Private Shared Function NativeGlobalFree(ByVal hMem As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' There is no SetLastError here, so Marshal.GetLastWin32Error does not reflect this call.
    ''' </summary>
    <DllImport("User32")> _
    Friend Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''The process of a window, such as the spreadsheet that an import starts
    Public Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer

    ''Helps garbage collection
    Public Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal process As IntPtr, ByVal minimumWorkingSetSize As Integer, ByVal maximumWorkingSetSize As Integer) As Integer

End Class
