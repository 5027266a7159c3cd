Imports System
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Shared state for the court controls. Globals must be assigned before LogInfo or
''' AutoAssignZipCode run, because both read its Database.
''' </summary>
Public Module CourtControlsGlobals    

	Public Globals As FENRIZA.Court.Business.cGlobal
	Public Delegate Function DelegateTypeGetKeybindByName(psCommandName As String) As Keys

	''' <summary>
	''' Until a handler is assigned here, GetKeybindByName returns Keys.None for every command name.
	''' </summary>
	Public delGetKeybindByName As DelegateTypeGetKeybindByName = Nothing
	Public Function GetKeybindByName(ByVal psCommandName As String) As Keys
		If delGetKeybindByName IsNot Nothing Then
			Return delGetKeybindByName(psCommandName)
		Else
			Return Keys.None
		End If
	End Function

	''This log will help to know how long upload operations last when working to optimize the application performance
	''and know why some file, or unauthorized person can save information in the database
	''We should not confuse with the console log
	Public Sub LogInfo(info As String)
		' The log is only appended to when applog.txt already exists in the startup folder; this
		' routine never creates it.
		Dim path As String = Application.StartupPath & "\applog.txt"
		Dim sw As StreamWriter
		'Save information in the app text log
		info = Globals.Database.GetCurrentDateTime.ToString("yyyy/MM/dd HH:mm:ss:fff") & "  " & info
		' Write failures are swallowed so that logging never interrupts the caller.
		Try
			If (File.Exists(path)) Then
				sw = File.AppendText(path)
			Else
				Exit Sub
			End If
			sw.WriteLine(info)
			sw.Close()
		Catch ex As Exception
		End Try
	End Sub

    ''' <summary>
    ''' Auto-assign zipCode, city, state based on what user enter for the 3 of those control
    ''' </summary>
    ''' <param name="zipCode">Address ZipCode</param>
    ''' <param name="city">Address City</param>
    ''' <param name="state">Address State</param>
    ''' <remarks>Call with ref, only at Control_Leave of ZipCode TextBox</remarks>
    Public Sub AutoAssignZipCode(ByRef zipCode As TextBox, ByRef city As TextBox, ByRef state As TextBox)

        ' An empty zip code leaves all three boxes untouched.
        If Not String.IsNullOrEmpty(zipCode.Text) Then
            Dim mlResultCount As Integer = 0
            Dim mobjZipCodes As New FENRIZA.Court.Business.cZipCodes(Globals.Database, Globals)
            ' A lookup only runs when city or state is still blank.
            If Not String.IsNullOrEmpty(city.Text) AndAlso Not String.IsNullOrEmpty(state.Text) Then
                'City And State are fully populated so don't worry
            Else
                'Populate if required the city and state
                ' do a find on the zipcode in Admin tblZipCode
                '  in the found results
                '   if there is just one result that's the city and state to use
                '   if there are multiple results allow the user to pick one, which returns that zipcode record and sets the city state and zipcode

                mobjZipCodes.Load($"SELECT {mobjZipCodes.GetCSVListofDBFields} FROM {mobjZipCodes.GetTableName} WITH (NOLOCK) WHERE ZipCode = '{zipCode.Text.Replace("'", "''")}'{If(String.IsNullOrEmpty(city.Text), String.Empty, " AND City = '" & city.Text.Replace("'", "''") & "'")}{If(String.IsNullOrEmpty(state.Text), String.Empty, " AND State = '" & state.Text.Replace("'", "''") & "'")}")

                ' The query matches the zip code plus whichever of city and state are filled, so a
                ' partly entered address narrows the matches.
                mlResultCount = mobjZipCodes.Count
                ' With several matches the user picks one; Cancel leaves all three boxes as typed.
                If mlResultCount > 1 Then
                    Using mfrmZipCodeChooser As New frmZipCodeChooser(mobjZipCodes)
                        If mfrmZipCodeChooser.ShowDialog() = DialogResult.OK Then
                            'found the row to set the properties for 
                            city.Text = mfrmZipCodeChooser.SelectedZipCode.City
                            state.Text = mfrmZipCodeChooser.SelectedZipCode.State
                            zipCode.Text = mfrmZipCodeChooser.SelectedZipCode.ZipCode
                        End If
                    End Using
                ElseIf mlResultCount = 1 Then
                    ' With a single match, the zip code box is also overwritten with the stored
                    ' value.
                    city.Text = mobjZipCodes.Items(0).City
                    state.Text = mobjZipCodes.Items(0).State
                    zipCode.Text = mobjZipCodes.Items(0).ZipCode
                Else  'mlResultCount <1
                    'Asks to use ZipCodeChooser to search for a ZipCode in Database
                    If MessageBox.Show($"The {If(String.IsNullOrEmpty(city.Text), String.Empty, "city and ")}{If(String.IsNullOrEmpty(state.Text), String.Empty, "state and ")}zip code that you specified does not exist in the database, would you like to search{If(Globals.Database.CurrentUser.Rights.CanAccess("Admin_tblZipCode"), " or create this entry", String.Empty)}?", "Choose Zip Code", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' With no match the chooser opens with no list and is seeded with the
                        ' typed values. The prompt only offers to create an entry to users with
                        ' access to Admin_tblZipCode.
                        Using mfrmZipCodeChooser As New frmZipCodeChooser(Nothing)
                            mfrmZipCodeChooser.SearchZipCode = zipCode.Text
                            mfrmZipCodeChooser.SearchCity = city.Text
                            mfrmZipCodeChooser.SearchState = state.Text
                            If mfrmZipCodeChooser.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                city.Text = mfrmZipCodeChooser.SelectedZipCode.City
                                state.Text = mfrmZipCodeChooser.SelectedZipCode.State
                                zipCode.Text = mfrmZipCodeChooser.SelectedZipCode.ZipCode
                            End If
                        End Using
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True for Nothing, "" or whitespace only, so "  " gives True and " a " gives False.
    ''' </summary>
    Public Function IsNullEmptyOrWhiteSpace(currString As String) As Boolean
        Dim returnValue As Boolean = True
        If (currString IsNot Nothing) Then
            returnValue = String.IsNullOrEmpty(currString.Trim)
        End If
        Return returnValue
    End Function


End Module
