''' <summary>
''' Builds Windows user controls for a court case from configuration names, with reflection as the
''' fallback. ClassCreator takes a creation string of the form "dll;full.class.name". It loads that
''' DLL from the application startup folder, or uses this assembly when there is no semicolon. It
''' then creates the type through its parameterless constructor or through a constructor taking
''' exactly one given argument. ControlService maps names such as "criminal", "muni" or
''' "civil.small" to built-in controls. Custom, dotted or otherwise unmatched names go to
''' ClassCreator, and the result is cast to the interface the caller expects.
''' </summary>
Public Class ClassCreator

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Assembly.CreateInstance uses the parameterless constructor and returns Nothing when the
    ''' class name is not found in the chosen assembly.
    ''' </summary>
    Public Shared Function CreateNewInstance(ByVal creationInfo As String) As Object
        ' In VB a String compared with Nothing equals the empty string, so both tests reject ""
        ' and Nothing alike and the caller gets Nothing.
        If creationInfo = Nothing OrElse creationInfo = "" Then
            Return Nothing
        End If

        'creationInfo will be in format : dll;fullnamespace.class
        Dim dllName As String = Nothing
        Dim className As String = String.Empty

        Dim executingAssembly As System.Reflection.Assembly = Nothing

        ' Example: "Extra.dll;Ns.Cls" gives dllName "Extra.dll" and className "Ns.Cls", and the
        ' DLL is loaded from StartupPath\Extra.dll; any text after a second semicolon is ignored.
        If creationInfo.IndexOf(";") > -1 Then
            dllName = creationInfo.Split(";")(0)
            className = creationInfo.Split(";")(1)
            executingAssembly = System.Reflection.Assembly.LoadFile(System.Windows.Forms.Application.StartupPath & "\" & dllName)
        Else
            className = creationInfo
            ' Without a semicolon the class is looked up in the assembly that contains
            ' ClassCreator.
            executingAssembly = System.Reflection.Assembly.GetExecutingAssembly
        End If

        Return executingAssembly.CreateInstance(className)
    End Function

    Public Shared Function CreateNewInstancePassingStringInConstructor(ByVal creationInfo As String, ByVal constructorParam As String) As Object
        If creationInfo = Nothing OrElse creationInfo = "" Then
            Return Nothing
        End If

        'creationInfo will be in format : dll;fullnamespace.class

        Dim dllName As String = Nothing
        Dim className As String = String.Empty

        Dim executingAssembly As System.Reflection.Assembly = Nothing

        If creationInfo.IndexOf(";") > -1 Then
            dllName = creationInfo.Split(";")(0)
            className = creationInfo.Split(";")(1)
            executingAssembly = System.Reflection.Assembly.LoadFile(System.Windows.Forms.Application.StartupPath & "\" & dllName)
        Else
            className = creationInfo
            executingAssembly = System.Reflection.Assembly.GetExecutingAssembly
        End If

        ' GetType returns Nothing for an unknown class, and the GetConstructor call below then
        ' fails, so the class name must exist in the chosen assembly.
        Dim t As System.Type = executingAssembly.GetType(className)
        Dim stringTypeParam() As System.Type = New System.Type() {GetType(String)}
        ' Only a public constructor whose single parameter is exactly String is matched; the new
        ' object is returned untyped for the caller to cast.
        Return t.GetConstructor(stringTypeParam).Invoke(New Object() {constructorParam})

    End Function

    ''' <summary>
    ''' Same lookup as above, but the constructor must take a single cCase.
    ''' </summary>
    Public Shared Function CreateNewInstancePassingCaseInConstructor(ByVal creationInfo As String, _
                                                                     ByVal pcCase As Business.cCase) As Object
        If creationInfo = Nothing OrElse creationInfo = "" Then
            Return Nothing
        End If

        'creationInfo will be in format : dll;fullnamespace.class

        Dim dllName As String = Nothing
        Dim className As String = String.Empty

        Dim executingAssembly As System.Reflection.Assembly = Nothing

        If creationInfo.IndexOf(";") > -1 Then
            dllName = creationInfo.Split(";")(0)
            className = creationInfo.Split(";")(1)
            executingAssembly = System.Reflection.Assembly.LoadFile(System.Windows.Forms.Application.StartupPath & "\" & dllName)
        Else
            className = creationInfo
            executingAssembly = System.Reflection.Assembly.GetExecutingAssembly
        End If

        Dim t As System.Type = executingAssembly.GetType(className)
        Dim stringTypeParam() As System.Type = New System.Type() {GetType(Business.cCase)}
        Return t.GetConstructor(stringTypeParam).Invoke(New Object() {pcCase})

    End Function
    ''' <summary>
    ''' Same lookup, but the constructor must take a single cCaseCharge; used for the muni and
    ''' dotted-name charge and sentencing controls.
    ''' </summary>
    Public Shared Function CreateNewInstancePassingCaseChargeInConstructor(ByVal creationInfo As String, ByVal pcCaseCharge As Business.cCaseCharge) As Object
        If creationInfo = Nothing OrElse creationInfo = "" Then Return Nothing


        'creationInfo will be in format : dll;fullnamespace.class

        Dim dllName As String = Nothing
        Dim className As String = String.Empty

        Dim executingAssembly As System.Reflection.Assembly = Nothing

        If creationInfo.IndexOf(";") > -1 Then
            dllName = creationInfo.Split(";")(0)
            className = creationInfo.Split(";")(1)
            executingAssembly = System.Reflection.Assembly.LoadFile(System.Windows.Forms.Application.StartupPath & "\" & dllName)
        Else
            className = creationInfo
            executingAssembly = System.Reflection.Assembly.GetExecutingAssembly
        End If

        Dim t As System.Type = executingAssembly.GetType(className)
        Dim stringTypeParam() As System.Type = New System.Type() {GetType(Business.cCaseCharge)}
        Return t.GetConstructor(stringTypeParam).Invoke(New Object() {pcCaseCharge})
    End Function
    ''' <summary>
    ''' The constructor is matched on the declared type argument T, not on the runtime type of
    ''' pcObject, so T must equal the constructor's parameter type exactly.
    ''' </summary>
    Public Shared Function CreateNewInstancePassingInConstructor(Of T)(ByVal creationInfo As String, ByVal pcObject As T) As Object
        If creationInfo = Nothing OrElse creationInfo = "" Then Return Nothing


        'creationInfo will be in format : dll;fullnamespace.class

        Dim dllName As String = Nothing
        Dim className As String = String.Empty

        Dim executingAssembly As System.Reflection.Assembly = Nothing

        If creationInfo.IndexOf(";") > -1 Then
            dllName = creationInfo.Split(";")(0)
            className = creationInfo.Split(";")(1)
            executingAssembly = System.Reflection.Assembly.LoadFile(System.Windows.Forms.Application.StartupPath & "\" & dllName)
        Else
            className = creationInfo
            executingAssembly = System.Reflection.Assembly.GetExecutingAssembly
        End If

        Dim objectType As System.Type = executingAssembly.GetType(className)
        Dim stringTypeParam() As System.Type = New System.Type() {GetType(T)}
        Return objectType.GetConstructor(stringTypeParam).Invoke(New Object() {pcObject})
    End Function
End Class
'''<summary>Factory class decouples specific control implementations from the Windows.Forms.</summary>
Public Class ControlService
    Private Sub New()
    End Sub

#Region "public methods"

    ''' <summary>
    ''' A name starting with "custom:" in any case hands the rest to ClassCreator, for example
    ''' "Custom:Extra.dll;Ns.Hdr" becomes "Extra.dll;Ns.Hdr"; the Length &gt; 7 test lets a bare
    ''' "custom:" fall through to the built-in choices.
    ''' </summary>
    Public Shared Function GetGeneralHeaderControl(ByVal controlName As String, _
                                                   ByVal pcase As Business.cCase) As IGeneralHeader


        Dim ctrlInstance As IGeneralHeader
        If controlName IsNot Nothing AndAlso _
           controlName.Length > 7 AndAlso _
           controlName.ToLower.Substring(0, 7) = "custom:" Then

            ctrlInstance = CType(ClassCreator.CreateNewInstancePassingCaseInConstructor(controlName.Substring(7), pcase), IGeneralHeader)
            ctrlInstance.SubType = String.Empty

            Return ctrlInstance
        End If


        ' The part before the first dot selects the control and the part after it becomes SubType:
        ' "civil.small" gives the civil header with SubType "small", "civil" gives SubType empty,
        ' and an unknown first part gives the default header.
        Dim controlNameParts As String() = Split(controlName, ".")

        Select Case controlNameParts(0).ToUpper
            Case Is = "DEFAULT"
                ctrlInstance = New ucCaseGeneralHeader(pcase)
            Case Is = "CIVIL"
                ctrlInstance = New ucCaseGeneralHeaderCivil(pcase)
            Case Is = "MUNI"
                ' The muni header is created by class name from this assembly instead of being
                ' constructed directly.
                ctrlInstance = CType(ClassCreator.CreateNewInstancePassingCaseInConstructor("FENRIZA.Court.Windows.ucCaseGeneralHeaderMuni", pcase), IGeneralHeader)
            Case Is = "PROB"
                ctrlInstance = New ucProbationGeneral(pcase)
            Case Is = "FORECLOSURE"
                ctrlInstance = New ucCaseGeneralHeaderForeclosure(pcase)
            Case Else
                ctrlInstance = New ucCaseGeneralHeader(pcase)
        End Select

        If controlNameParts.Length > 1 Then
            ctrlInstance.SubType = controlNameParts(1)
        Else
            ctrlInstance.SubType = String.Empty
        End If


        Return ctrlInstance
    End Function

    ''' <summary>
    ''' Select Case True takes the first true case in order, so the fixed names are tested before
    ''' the dotted-name rule. Matching uses the lowercased, trimmed name, but the dotted test and
    ''' ClassCreator receive the original string, so "Extra.dll;Ns.Cls" qualifies through the dot in
    ''' the DLL name.
    ''' </summary>
    Public Shared Function GetChargeDetailsControl(ByVal controlName As String, ByVal caseCharge As Business.cCaseCharge) As IChargeDetails
        Dim controlFriendlyName As String = controlName.ToLower.Trim
        Select Case True
            Case controlFriendlyName = "Criminal".ToLower OrElse _
            controlFriendlyName = "Juvenile".ToLower OrElse _
            controlFriendlyName = "Traffic".ToLower
                Return New ucChargeDetails(caseCharge)
            Case controlFriendlyName = "muni"
                Return CType(ClassCreator.CreateNewInstancePassingCaseChargeInConstructor("FENRIZA.Court.Windows.ucChargeDetailsMuni", caseCharge), IChargeDetails)
            Case controlName.IndexOf(".") > -1   ''allow caller to pass full class name
                Return CType(ClassCreator.CreateNewInstancePassingCaseChargeInConstructor(controlName, caseCharge), IChargeDetails)
            Case Else
                Return New ucChargeDetails(caseCharge)
        End Select
    End Function
    ''' <summary>
    ''' Only "muni", after trimming and ignoring case, yields a control; every other name returns
    ''' Nothing, which callers must handle. The result is typed as IChargeDetails.
    ''' </summary>
    Public Shared Function GetSentencingNotesControl(ByVal controlName As String, ByVal caseCharge As Business.cCaseCharge) As IChargeDetails
        ''OK so this isn't something we are doing with all the other classes, it had seemed simple, but this is one biggie of a machine
        ''So everything inheritates from iChargeDetails, but we can just pass it back to the Case Process Action charges
        ''If it is to a class cast it to iChargeDetails not the IsentencingNotes, isentencing notes is limited to this area only

        Dim controlNameLower As String = controlName.ToLower.Trim

        If controlNameLower = "muni" Then
            Return New ucSentencingNotes(caseCharge)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Each of criminal, juvenile and traffic gets its own sentencing control, and unknown undotted
    ''' names fall back to criminal sentencing.
    ''' </summary>
    Public Shared Function GetSentencingControl(ByVal controlName As String, ByVal caseCharge As Business.cCaseCharge) As ISentencing
        Dim controlFriendlyName As String = controlName.ToLower.Trim

        Select Case True
            Case controlFriendlyName = "Criminal".ToLower
                Return New ucCriminalSentencing(caseCharge)
            Case controlFriendlyName = "Juvenile".ToLower
                Return New ucJuvenileSentencing(caseCharge)
            Case controlFriendlyName = "Traffic".ToLower
                Return New ucTrafficSentencing(caseCharge)
            Case controlFriendlyName = "muni"
                Return CType(ClassCreator.CreateNewInstancePassingCaseChargeInConstructor("FENRIZA.Court.Windows.ucMuniSentencing", caseCharge), ISentencing)
            Case controlName.IndexOf(".") > -1   ''allow caller to pass full class name
                Return CType(ClassCreator.CreateNewInstancePassingCaseChargeInConstructor(controlName, caseCharge), ISentencing)
            Case Else
                Return New ucCriminalSentencing(caseCharge)
        End Select
    End Function

    ''' <summary>
    ''' The order matters: "muni" first, then dotted class names, then the WarrantManualSaveControl
    ''' setting, which as a Boolean case sends every remaining name to the manual-save control when
    ''' it is True.
    ''' </summary>
    Public Shared Function GetCaseProcessActionControl(ByVal controlName As String, ByVal caseProcessAction As Business.cCaseProcessAction) As ICaseProcessAction
        Dim controlFriendlyName As String = controlName.ToLower.Trim

        Select Case True
            Case controlFriendlyName = "muni"
                Return New ucMuniCaseProcessAction(caseProcessAction)

            Case controlName.IndexOf(".") > -1   ''allow caller to pass full class name
                ' Uses the generic constructor lookup, with cCaseProcessAction as the exact
                ' parameter type.
                Return CType(ClassCreator.CreateNewInstancePassingInConstructor(Of Business.cCaseProcessAction)(controlName, caseProcessAction), ICaseProcessAction)

            Case CourtGlobal.Globals.Settings.WarrantManualSaveControl
                Return New ucCaseProcessActionManualSave(caseProcessAction)

            Case Else
                Return New ucCaseProcessAction(caseProcessAction)
        End Select
    End Function
#End Region

End Class
