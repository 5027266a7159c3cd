Public Module CourtGlobals
    ''' <summary>
    ''' Starts as Nothing, so its members cannot be used until it is assigned.
    ''' </summary>
    Public Globals As Business.cGlobal = Nothing
#Region "Cross Project Globals Calls"
    ''' <summary>
    ''' Delegate to the actual method in CvTraffic
    ''' </summary>
    ''' <param name="psCommandName">name like cmdNewCase</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Delegate Function DelegateTypeGetKeybindByName(psCommandName As String) As System.Windows.Forms.Keys
    Public delGetKeybindByName As DelegateTypeGetKeybindByName = Nothing
    ''' <summary>
    ''' Wrapper to call whatever the delegate is assigned to
    ''' </summary>
    ''' <param name="psCommandName">name like cmdNewCase</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKeybindByName(ByVal psCommandName As String) As System.Windows.Forms.Keys
        If delGetKeybindByName IsNot Nothing Then
            Return delGetKeybindByName(psCommandName)
        Else
            ' With no delegate assigned, callers get Keys.None rather than an error.
            Return Keys.None
        End If
    End Function
#End Region
    'copied from the base project CourtGlobals, to clean up parent
    Public Function IsNullEmptyOrWhiteSpace(ByVal currString As String) As Boolean
        'edit current string that is null check if empty or whitespace
        Dim isValid As Boolean = True 'assume invalid

        'set the string based on null check
        If currString IsNot Nothing Then
            ' Whitespace-only text trims to empty, so "  " returns True; Nothing keeps the initial
            ' True.
            isValid = String.IsNullOrEmpty(currString.Trim)
        End If
        'return value
        Return isValid
    End Function

    Public Sub FlushMemory()
        GC.Collect()
        ' Finalizers run after the collection so objects they release can go before the trim.
        GC.WaitForPendingFinalizers()
        If (Environment.OSVersion.Platform = PlatformID.Win32NT) Then
            ' Passing -1 for both sizes asks Windows to remove as many pages as possible from the
            ' working set.
            WinApi.SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess().Handle, -1, -1)
        End If
    End Sub
End Module
