Option Compare Binary
Option Explicit On
Option Strict On
Option Infer On

Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports CitationScanTransmitter.Core
Imports CitationScanTransmitter.CSTEnums
Imports System.Globalization
Imports FENRIZA.Court
Imports FENRIZA.Court.Business.CourtDataLayer
Imports FENRIZA.SharedRemoting


''' <summary>
''' Read-only wrappers over the Win32 GetSystemMetrics call. Each property queries the system on
''' every read, so no value is cached.
''' </summary>
Public NotInheritable Class MySystem
    Public Enum SystemMetric
        ''' <summary>
        ''' The return value specifies how the system was started: 0 - Normal boot;
        ''' 1 - Fail-safe boot; 2 - Fail-safe with network boot. Normally, value
        ''' returned will be 0.
        ''' </summary>
        BootMode = 67
        ''' <summary>
        ''' Nonzero if the current operating system is Windows 7 Media Center
        ''' Edition, 0 if not.
        ''' </summary>
        MediaCenter = 87
        ''' <summary>
        ''' Number of buttons on mouse, 0 if no mouse is installed.
        ''' </summary>
        MouseButtons = 43
        ''' <summary>
        ''' Nonzero if there is a mouse installed, 0 if not.
        ''' </summary>
        MousePresent = 19
        ''' <summary>
        ''' Nonzero if there is a mouse wheel, 0 if not.
        ''' </summary>
        MouseWheelPresent = 75
        ''' <summary>
        ''' Nonzero if the computer has a low-end (slow) processor, 0 if not. Do
        ''' not use this value; it is provided only for compatibility with legacy
        ''' applications.
        ''' </summary>
        SlowMachine = 73
        ''' <summary>
        ''' Nonzero if the current operating system is the Windows XP Starter
        ''' Edition, 0 if not.
        ''' </summary>
        WindowsXPStaterEdition = 88
        ''' <summary>
        ''' Nonzero if the buttons have been swapped for left-handedness, 0 if
        ''' not.
        ''' </summary>
        LeftHandedMouse = 23
        ''' <summary>
        ''' Indices 80 and 86 are the Win32 metrics for the count of display monitors and the
        ''' tablet PC flag.
        ''' </summary>
        Montiors = 80
        TabletPC = 86
    End Enum

    Private Sub New() : End Sub
    ''' <summary>
    ''' This is only a declaration. The empty body is bound to the User32 export at run time,
    ''' and the enum value is passed as the metric index.
    ''' </summary>
    <DllImport("User32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function GetSystemMetrics(ByVal index As SystemMetric) As Integer : End Function
    Public Shared ReadOnly Property BootMode() As String
        Get
            ' Any result outside 0 to 2 maps to "Unknown" rather than throwing.
            Select Case GetSystemMetrics(SystemMetric.BootMode)
                Case 0
                    Return "Normal"
                Case 1
                    Return "Fail-safe boot"
                Case 2
                    Return "Boot Mode: Fail-safe boot with networking"
                Case Else
                    Return "Unknown"
            End Select
        End Get
    End Property
    Public Shared ReadOnly Property Monitors() As Integer
        Get
            ' Counts visible display monitors only.
            Return GetSystemMetrics(SystemMetric.Montiors)
        End Get
    End Property
    Public Shared ReadOnly Property TabletPC() As Boolean
        Get
            ' CBool turns any nonzero result into True, so 1 and 5 both read as True.
            Return CBool(GetSystemMetrics(SystemMetric.TabletPC))
        End Get
    End Property
    Public Shared ReadOnly Property MediaCenterPC() As Boolean
        Get
            Return CBool(GetSystemMetrics(SystemMetric.MediaCenter))
        End Get
    End Property
    Public Shared ReadOnly Property MouseButtons() As Integer
        Get
            Return GetSystemMetrics(SystemMetric.MouseButtons)
        End Get
    End Property
    Public Shared ReadOnly Property MouseInstalled() As Boolean
        Get
            Return CBool(GetSystemMetrics(SystemMetric.MousePresent))
        End Get
    End Property
    Public Shared ReadOnly Property MouseWheelPresent() As Boolean
        Get
            Return CBool(GetSystemMetrics(SystemMetric.MouseWheelPresent))
        End Get
    End Property
    Public Shared ReadOnly Property SlowMachine() As Boolean
        Get
            Return CBool(GetSystemMetrics(SystemMetric.SlowMachine))
        End Get
    End Property
    Public Shared ReadOnly Property WindowsXPStarterEdition() As Boolean
        Get
            Return CBool(GetSystemMetrics(SystemMetric.WindowsXPStaterEdition))
        End Get
    End Property
    Public Shared ReadOnly Property LeftHandedMouse() As Boolean
        Get
            Return CBool(GetSystemMetrics(SystemMetric.LeftHandedMouse))
        End Get
    End Property
End Class

Public NotInheritable Class NativeMethods
    ''' <summary>
    ''' GlobalFree returns IntPtr.Zero on success and the same handle on failure. The handle
    ''' must not be used after a successful free.
    ''' </summary>
    <DllImport("kernel32.dll")>
    Friend Shared Function GlobalFree(ByVal hMem As IntPtr) As IntPtr : End Function
    Private Sub New() : End Sub
End Class

Public NotInheritable Class Print
    Private Sub New() : End Sub
    Public Overloads Shared Sub PrintSummary(ByVal batch As cBatchSummary)
        ' The summary text is built before the dialog opens. Both objects are disposed whether
        ' or not anything prints.
        Using Prt As New TextPrint(Business.bSummary.Text(batch, True))
            Using Dlg As New PrintDialog
                Dlg.UseEXDialog = True
                Dlg.AllowSomePages = True
                If Dlg.ShowDialog = DialogResult.OK Then
                    ' Printer settings are copied only on OK. A cancelled dialog prints
                    ' nothing.
                    Prt.PrinterSettings = Dlg.PrinterSettings
                    ' For example, batch 1234 gives "Citation Batch Summary (1234)", the name
                    ' shown in the print queue.
                    Prt.DocumentName = "Citation Batch Summary (" & batch.BatchID.ToString(CultureInfo.CurrentCulture) & ")"
                    Prt.Print()
                End If
            End Using
        End Using
    End Sub
End Class

Public Class WebService
    Private Sub New() : End Sub
    Public Shared Function Available() As Boolean
        Try
            ' The agent list is fetched only as a reachability probe, and the result is
            ' discarded.
            Business.bParty.GetAgents()
            Return True
        Catch ex As System.Net.WebException
            '' invalid url, life is bad
        End Try
        ' Only a WebException counts as unreachable. Any other exception from the call reaches
        ' the caller.
        Return False
    End Function
End Class

Public Class Singleton
    Private Sub New() : End Sub
    Private Shared _instance As Singleton
    ''' <summary>
    ''' Created on first read and kept for the life of the process.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As Singleton
        Get
            If _instance Is Nothing Then
                _instance = New Singleton
            End If
            Return _instance
        End Get
    End Property
    Private _summarys As Business.cSummarys
    Public ReadOnly Property Summarys() As Business.cSummarys
        Get
            ' The collection is created once per instance on first read. Later reads return
            ' the same object.
            If _summarys Is Nothing Then
                If _summarys Is Nothing Then
                    _summarys = New Business.cSummarys
                End If
            End If
            Return _summarys
        End Get
    End Property
End Class
