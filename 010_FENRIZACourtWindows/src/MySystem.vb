''' <summary>
''' Class to obtain various system information metrics
''' Code-behind for <see cref="MySystemDialog">MySystemDialog</see> 
''' </summary>
''' <remarks>Do not reformat this class!!</remarks>
Public NotInheritable Class MySystem

    ''' <summary>
    ''' Only shared members, so no instances are made.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "My.Computer.Info not available in VB 2003 but still used in other methods"

    ''' <summary>
    ''' Category: System Status/Information
    ''' Determine if "Safe Mode" boot.
    ''' </summary>
    Public Shared ReadOnly Property BootMode() As String
        Get
            ' GetSystemMetrics also returns 0 on failure, so a failed call reads as "Normal".
            ' Values other than 0, 1 and 2 give "Unknown".
            Select Case NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.BootMode)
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

    ''' <summary>
    ''' Category: System Environment
    ''' Get number of monitors 
    ''' </summary>
    Public Shared ReadOnly Property Monitors() As Integer
        Get
            ' Counts only visible display monitors. Returns 0 if the call fails.
            Return NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.Montiors)
        End Get
    End Property

    ''' <summary>
    ''' Category: System Environment
    ''' Is this machine running in "Tablet PC" mode?
    ''' </summary>
    Public Shared ReadOnly Property TabletPC() As Boolean
        Get
            ' Any nonzero value counts as True, not just 1, and a failed call reads as False.
            ' The same holds for every Boolean property below.
            Return NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.TabletPC) <> 0
        End Get
    End Property

    ''' <summary>
    ''' Category: Operating System Status/Information
    ''' Determine if OS is "Media Center" edition
    ''' </summary>
    Public Shared ReadOnly Property MediaCenterPC() As Boolean
        Get
            Return NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.MediaCenter) <> 0
        End Get
    End Property

    ''' <summary>
    ''' Category: Operating System Status/Information
    ''' Number buttons on mouse (0 if no mouse installed) 
    ''' </summary>
    Public Shared ReadOnly Property MouseButtons() As Integer
        Get
            ' A result of 0 means either no mouse is installed or the call failed.
            Return NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.MouseButtons)
        End Get
    End Property

    ''' <summary>
    ''' Category: Operating System Status/Information
    ''' Is a mouse installed?
    ''' </summary>
    Public Shared ReadOnly Property MouseInstalled() As Boolean
        Get
            Return NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.MousePresent) <> 0
        End Get
    End Property

    ''' <summary>
    ''' Category: Operating System Status/Information
    ''' Determine if mouse has a "wheel" 
    ''' </summary>
    Public Shared ReadOnly Property MouseWheelPresent() As Boolean
        Get
            Return NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.MouseWheelPresent) <> 0
        End Get
    End Property

    ''' <summary>
    ''' Category: Operating System Status/Information
    ''' Is the system running in "slow" mode, probably due to running in "safe" mode
    ''' </summary>
    Public Shared ReadOnly Property SlowMachine() As Boolean
        Get
            ' This metric flags a low-end processor. It is read separately from BootMode.
            Return NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.SlowMachine) <> 0
        End Get
    End Property

    ''' <summary>
    ''' Category: Operating System Status/Information
    ''' Is the OS Windows XP "Starter Edition"?
    ''' </summary>
    Public Shared ReadOnly Property WindowsXPStarterEdition() As Boolean
        Get
            Return NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.WindowsXPStaterEdition) <> 0
        End Get
    End Property

    ''' <summary>
    ''' Category: Operating System Status/Information
    ''' "Left Handed Mouse" property.
    ''' </summary>
    Public Shared ReadOnly Property LeftHandedMouse() As Boolean
        Get
            ' True when the primary and secondary mouse buttons are swapped.
            Return NativeMethods.GetSystemMetrics(NativeMethods.SystemMetric.LeftHandedMouse) <> 0
        End Get
    End Property

#End Region


End Class
