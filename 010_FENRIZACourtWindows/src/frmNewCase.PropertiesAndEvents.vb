' Supports the new-case wizard form: it imports mailing lists from spreadsheets into the case,
' exposes case, charge and citation state through properties, and reacts to form, keyboard,
' citation and case events. An import converts each chosen workbook to a temporary CSV file,
' parses its rows into MailImport objects, processes the usable ones, then saves and reopens the
' case and refreshes the parties grid. Setting CurrentCharge feeds CurrentChargeForCopyPrevious,
' which moves the outgoing charge into PreviousCharge and updates the copy-previous icon. While
' _bLoading is True, the case change handlers return at once, so bulk deletes on close do not
' trigger wizard logic.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting

Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Helper Methods"
    ''' <summary>
    ''' Releases one interop reference and forces a garbage collection afterwards, whether or not
    ''' the release threw, so the COM object's resources are reclaimed promptly.
    ''' </summary>
    Private Shared Sub ReleaseObject(obj As Object)
        If obj IsNot Nothing Then
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
                obj = Nothing
            Catch ex As Exception
                obj = Nothing
            Finally
                GC.Collect()
            End Try
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Any exception from dialog, conversion or parsing goes to the caller; the outer Finally still
    ''' deletes the temporary CSV file.
    ''' </summary>
    Private Sub ImportListFromExcel()
        Dim filenames As List(Of String) = Nothing
        ' One temporary path is reused for every chosen workbook, and each workbook is saved over
        ' it as CSV in turn.
        Dim tempFilename As String = System.IO.Path.GetTempFileName()
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xlWorkbooks As Microsoft.Office.Interop.Excel.Workbooks = Nothing
        Dim xlWorkbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim newImports As New List(Of MailImport)

        Try
        ' Filenames stays Nothing unless the user presses OK, and the whole import is skipped in
        ' that case.
        Using fileDialog As New OpenFileDialog
            fileDialog.Filter = "Supported Document Files (xls,xlsx)|*.xls;*.xlsx|Excel Documents (*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
            fileDialog.Title = "Please navigate to the mailing list."
            If fileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                filenames = fileDialog.FileNames.ToList
            End If
        End Using

        If filenames IsNot Nothing Then
            'Create csv file from xls file
            Try
                ' GetTempFileName leaves an empty file at the path; it is removed so SaveAs writes
                ' a fresh file there.
                System.IO.File.Delete(tempFilename)
            Catch ex As Exception
            End Try
            ' The case is saved before any MailImport is built from CaseFile.CaseID.
            CaseFile.Save()
            For Each filename As String In filenames
                Dim excelPid As Integer = 0
                Try
                    xlApp = New Microsoft.Office.Interop.Excel.Application
                    xlApp.Visible = False
                    ' The Excel process id is read from its window handle so cleanup can target
                    ' only this instance; if the handle is zero, excelPid stays 0 and no process
                    ' is killed.
                    If xlApp.Hwnd <> 0 Then NativeMethods.GetWindowThreadProcessId(New IntPtr(xlApp.Hwnd), excelPid)
                    xlWorkbooks = xlApp.Workbooks
                    ' The workbook is opened read-only and then saved straight to CSV, so the
                    ' source file is never changed.
                    xlWorkbook = xlWorkbooks.Open(filename, 0, True, 5, "", "", True,
                                                  Microsoft.Office.Interop.Excel.XlPlatform.xlWindows, vbTab, False, False,
                                                  0, False, 1, 0)
                    xlWorkbook.SaveAs(tempFilename, Microsoft.Office.Interop.Excel.XlFileFormat.xlCSV,,,,,
                                      Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
                    xlWorkbook.Close(False)
                    xlWorkbooks.Close()
                    xlApp.Quit()
                Finally
                    ' Child objects are released before the application that owns them.
                    ReleaseObject(xlWorkbook)
                    ReleaseObject(xlWorkbooks)
                    ReleaseObject(xlApp)
                    Try
                        Dim myprocesses As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("EXCEL")

                        For Each myprocess As System.Diagnostics.Process In myprocesses
                            ' Only the process started here is killed, and only if it shows no
                            ' window title, so an Excel window the user has open is left running;
                            ' failures are ignored.
                            If excelPid > 0 AndAlso myprocess.Id = excelPid AndAlso myprocess.MainWindowTitle.Length = 0 Then myprocess.Kill()
                        Next
                    Catch ex As Exception
                    End Try
                End Try

                ' The first line whose text is longer than two characters once commas are removed
                ' is treated as the header and skipped. Rows that are blank or only commas are
                ' ignored and do not count as the header.
                Using sreader As New IO.StreamReader(tempFilename)
                    Dim line As String = String.Empty
                    Dim ilineIdx As Integer = 0
                    Dim strValues() As String = Nothing

                    'Ignore first line with header
                    Dim iIdxList As New List(Of Integer)

                    While Not sreader.EndOfStream
                        line = sreader.ReadLine()
                        If line Is Nothing Then Exit While
                        Dim cleanLine As String = line.Replace(",", "").Trim
                        If cleanLine.Length > 2 Then
                            If ilineIdx <> 0 Then
                                'Handle commas in between quotes so we don't screw up the next line in the file
                                Dim bInQuote As Boolean = False
                                ' Records the position of every comma inside a quoted field, so
                                ' that split on commas does not cut such fields apart.
                                For i As Integer = 0 To line.Length - 1
                                    Dim sChar As String = line.Substring(i, 1)
                                    If sChar = """" Then
                                        bInQuote = Not bInQuote
                                    ElseIf sChar = "," Then
                                        If bInQuote = True Then
                                            iIdxList.Add(i)
                                        End If
                                    End If
                                Next
                                ' Positions are replaced from last to first, because each swap of
                                ' one character for three shifts everything after it. Example:
                                ' a,"b,c",d has a quoted comma at index 4 and becomes a,"b~|~c",d,
                                ' which splits into three fields.
                                For j As Integer = iIdxList.Count - 1 To 0 Step -1
                                    line = line.Substring(0, iIdxList(j)) & "~|~" & line.Substring(iIdxList(j) + 1, line.Length - (iIdxList(j) + 1))
                                Next
                                iIdxList.Clear()

                                'Split values by commas
                                strValues = line.Split(New Char() {","c}, StringSplitOptions.None)
                                ' Rows with fewer than eight fields are dropped. In each field the
                                ' marker becomes a comma again, single quotes are removed, and a
                                ' field starting with a quote loses its first and last characters,
                                ' so "b~|~c" becomes b,c.
                                If strValues.Length >= 8 Then
                                    For i As Integer = 0 To strValues.Length - 1
                                        strValues(i) = strValues(i).Replace("~|~", ",").Replace("'", "")
                                        If strValues(i).StartsWith("""") AndAlso strValues(i).Length >= 2 Then
                                            strValues(i) = strValues(i).Substring(1, strValues(i).Length - 2)
                                        End If
                                    Next
                                    Dim newMail As New MailImport(CaseFile.CaseID)
                                    ' Eight fields stay eight; anything longer is cut to nine. For
                                    ' example, a row of twelve fields keeps its first nine.
                                    Dim newResize As Integer = 9
                                    If strValues.Length = 8 Then
                                        newResize = 8
                                    End If
                                    Array.Resize(strValues, newResize) 'Make sure there are no extra fields beyond what we expect
                                    newMail.ImportValues(strValues)
                                    newImports.Add(newMail)
                                End If
                            Else
                                ilineIdx += 1
                            End If
                        End If
                    End While
                    If strValues IsNot Nothing Then
                        Array.Resize(strValues, 0)
                    End If
                End Using
            Next
            ' Only imports with a nonblank Name and Address1 are processed; the others are
            ' dropped.
            If newImports.Count > 0 Then
                For Each newImport As MailImport In newImports
                    If newImport IsNot Nothing AndAlso newImport.Name.Trim.Length > 0 Then
                        If newImport.Address1.Trim.Length > 0 Then
                            newImport.Process()
                        End If
                    End If
                Next
            End If
            newImports.Clear()
            newImports = Nothing
            CaseFile.Save()
            ' Reopening the case replaces CaseFile with the stored copy. The CaseFile setter then
            ' hands that copy to the citation control before the grid is refreshed.
            CaseFile = CourtGlobal.Globals.OpenGlobalCase(CaseFile.CaseID)
            _mailingListImported = True
            UpdateGridWithMailingListParties()
        End If
        Finally
            ' Runs whether the import finished, was cancelled or threw, and ignores a failed
            ' delete.
            Try
                System.IO.File.Delete(tempFilename)
            Catch ex As Exception
            End Try
        End Try
    End Sub

#Region "Member Variables"
    Private WithEvents _case As Business.cCase
    Private WithEvents _ucCitationViewer As ucCitationViewer
    Private WithEvents ttbInitialCaseCharge As FENRIZAIndTranslatedTextBox

#End Region

#Region "Properties"
    Public Property DelayAssigningCaseNumber() As Boolean
        Get
            Return _DelayAssigningCaseNumber
        End Get
        Set(ByVal value As Boolean)
            _DelayAssigningCaseNumber = value
        End Set
    End Property


    ''' <summary>
    ''' Setting the case also pushes it into the citation control. The CitationViewer getter builds
    ''' that control on first use, so setting CaseFile can create it.
    ''' </summary>
    Public Property CaseFile() As Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal value As Business.cCase)
            _case = value
            CitationViewer.CitationControl.ParentCase = _case
        End Set
    End Property

    Public Property CodefendentBaseCaseID() As Integer
        Get
            Return _CodefendentBaseCaseID
        End Get
        Set(value As Integer)
            _CodefendentBaseCaseID = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing rather than throwing when no case is loaded.
    ''' </summary>
    Public ReadOnly Property CaseParties() As cCaseParties
        Get
            If _case Is Nothing Then Return Nothing
            Return _case.CaseParties
        End Get
    End Property

    Private Property PreviousCitation As Business.cCitation
        Get
            Return _previousCitation
        End Get
        Set(value As Business.cCitation)
            _previousCitation = value
        End Set
    End Property

    ''' <summary>
    ''' Setting a charge also sets the previous citation from that charge's citation, when it has
    ''' one, and refreshes the copy-previous icon.
    ''' </summary>
    Private Property PreviousCharge As Business.cCaseCharge
        Get
            Return _previousCharge
        End Get
        Set(value As Business.cCaseCharge)
            _previousCharge = value
            If _previousCharge IsNot Nothing AndAlso _previousCharge.Citation IsNot Nothing Then _previousCitation = _previousCharge.Citation
            SetCopyPreviousVisibility()
        End Set
    End Property

    ''' <summary>
    ''' The tooltip names the statute when the previous charge has a code. For example, a code of X
    ''' gives "Copy Previous Charge (X)".
    ''' </summary>
    Private Sub SetCopyPreviousVisibility()
        If PreviousCharge IsNot Nothing Then
            'There is a previous charge to copy from
            picCopyPrevious.Visible = True
            If PreviousCharge.InitialStatuteCode.Length > 0 Then
                ttpToolTip1.SetToolTip(picCopyPrevious, "Copy Previous Charge (" & PreviousCharge.InitialStatuteCode & ")")
            Else
                ttpToolTip1.SetToolTip(picCopyPrevious, "Copy Previous Charge")
            End If
        Else
            picCopyPrevious.Visible = False
        End If
    End Sub

    Private Property CurrentChargeForCopyPrevious As Business.cCaseCharge
        Get
            Return _currentChargeForCopyPrevious
        End Get
        Set(value As Business.cCaseCharge)
            ' PreviousCharge changes only when a different charge, judged by ID, replaces a
            ' non-null one. Example: with charge 5 current, setting charge 7 makes 5 the previous
            ' charge; setting 7 again or Nothing leaves it as it is.
            If _currentChargeForCopyPrevious IsNot Nothing AndAlso
                value IsNot Nothing AndAlso
                _currentChargeForCopyPrevious.ID <> value.ID AndAlso
                _currentChargeForCopyPrevious IsNot Nothing Then

                PreviousCharge = _currentChargeForCopyPrevious
                If PreviousCharge IsNot Nothing AndAlso PreviousCharge.Citation IsNot Nothing Then PreviousCitation = PreviousCharge.Citation
            End If
            _currentChargeForCopyPrevious = value
        End Set
    End Property

    Private Property CurrentCharge As cCaseCharge
        Get
            Return _CurrentCharge
        End Get
        Set(ByVal value As cCaseCharge)
            _CurrentCharge = value
            ' A null charge is not passed on, so copy tracking keeps the last real charge.
            If _CurrentCharge IsNot Nothing Then CurrentChargeForCopyPrevious = CurrentCharge
        End Set
    End Property

    ''' <summary>
    ''' Builds the viewer lazily on first access from the current citation, case and charge, and
    ''' docks it inside ugbCitation.
    ''' </summary>
    Private ReadOnly Property CitationViewer() As ucCitationViewer
        Get
            If _ucCitationViewer Is Nothing Then
                ' The three prompt handlers attached here are removed again in
                ' frmNewCase_Disposed.
                _ucCitationViewer = New ucCitationViewer(_Citation, _case, _CurrentCharge)

                If _ucCitationViewer.CitationGrid IsNot Nothing Then
                    AddHandler _ucCitationViewer.CitationGrid.PromptForEventSpeed,
                            AddressOf HandlePromptForEventSpeed
                    AddHandler _ucCitationViewer.CitationGrid.PromptForEventSerious,
                        AddressOf HandlePromptForEventSerious
                    AddHandler _ucCitationViewer.CitationGrid.PromptForEventFatal,
                        AddressOf HandlePromptForEventFatal
                End If
                _ucCitationViewer.Dock = DockStyle.Fill
                ugbCitation.Controls.Add(_ucCitationViewer)
            End If
            ' Runs on every access, so the control always points at the current case even after
            ' CaseFile has been replaced.
            _ucCitationViewer.CitationControl.ParentCase = _case
            Return _ucCitationViewer
        End Get
    End Property

    ''' <summary>
    ''' Returns the strictest of the three reported requirements. For example, speed 1, serious 2
    ''' and fatal 0 give 2.
    ''' </summary>
    Private ReadOnly Property CaseEventRequirement As Integer
        Get
            Return Math.Max(_caseEventRequiredFatal, Math.Max(_caseEventRequiredSpeed, _caseEventRequiredSerious))
        End Get
    End Property

#End Region
#Region "Events"
    ''' <summary>
    ''' Each handler keeps only the latest value for its own kind; CaseEventRequirement combines
    ''' them.
    ''' </summary>
    Private Sub HandlePromptForEventSpeed(ByVal caseEventRequirement As Integer, ByVal e As EventArgs)
        _caseEventRequiredSpeed = caseEventRequirement
    End Sub

    Private Sub HandlePromptForEventSerious(ByVal caseEventRequirement As Integer, ByVal e As EventArgs)
        _caseEventRequiredSerious = caseEventRequirement
    End Sub

    Private Sub HandlePromptForEventFatal(ByVal caseEventRequirement As Integer, ByVal e As EventArgs)
        _caseEventRequiredFatal = caseEventRequirement
    End Sub

    ''' <summary>
    ''' Fires when the user picks a citation in the viewer.
    ''' </summary>
    Private Sub CitationViewer_CitationChanged(sender As cCitation, e As EventArgs) Handles _ucCitationViewer.CitationChanged
        If sender Is Nothing Then Return

        ' The outgoing citation is saved before it is replaced, so its edits are kept.
        If _Citation IsNot Nothing Then _Citation.Save()
        _Citation = sender

        ' Links the current charge to the chosen citation and copies the offense date into it as
        ' the violation date. It does not check that a current charge exists.
        CurrentCharge.CitationID = sender.CitationID
        CurrentCharge.Citation.ViolationDate = CurrentCharge.OffenseDate
        CurrentCharge.Save()
        ' Tests the field, not the property, so a viewer that was never built is not created here.
        If _ucCitationViewer IsNot Nothing Then
            CitationViewer.CurrentCitation = CurrentCharge.Citation
            CitationViewer.CaseCharge = CurrentCharge
        End If
        ' When the court type's number format includes the citation-number token, the case number
        ' is rebuilt from the newly linked citation and shown in the title.
        If CurrentCharge.ParentCase IsNot Nothing AndAlso
           CurrentCharge.ParentCase.CourtType.CaseNumberFormat.Contains("CaseCitationNumber") Then
            CurrentCharge.ParentCase.CaseNumber = CurrentCharge.ParentCase.CourtType.AssignCaseNumber(CurrentCharge.ParentCase, False)
            ShowCaseNumberInTitlebar()
        End If
    End Sub

    Private Sub frmNewCase_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Only a case that has no stored ID is disposed here.
        If _case IsNot Nothing AndAlso _case.ID <= 0 Then
            _case.Dispose()
        End If
        _case = Nothing

        If _AllowedCourtTypes IsNot Nothing Then
            _AllowedCourtTypes.Clear()
            _AllowedCourtTypes.Dispose()
        End If
        _AllowedCourtTypes = Nothing

        If _AllowedCaseTypes IsNot Nothing Then
            _AllowedCaseTypes.Clear()
            _AllowedCaseTypes.Dispose()
        End If
        _AllowedCaseTypes = Nothing

        ' Detaches the handlers that CitationViewer attached, so the grid keeps no reference to
        ' this form.
        If _ucCitationViewer IsNot Nothing Then
            If _ucCitationViewer.CitationGrid IsNot Nothing Then
                RemoveHandler _ucCitationViewer.CitationGrid.PromptForEventSpeed,
                            AddressOf HandlePromptForEventSpeed
                RemoveHandler _ucCitationViewer.CitationGrid.PromptForEventSerious,
                        AddressOf HandlePromptForEventSerious
                RemoveHandler _ucCitationViewer.CitationGrid.PromptForEventFatal,
                    AddressOf HandlePromptForEventFatal
            End If
        End If
    End Sub

    ''' <summary>
    ''' Skips the prompt when the wizard already finished or was cancelled, and when the case is
    ''' pending.
    ''' </summary>
    Private Sub frmNewCase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _FinishedOrCanceled Then
            'User already pressed save so do nothing
            Return
        End If

        If _case IsNot Nothing Then
            ' A sequence number of 0 marks a case that has not been finished; an already numbered
            ' case goes straight to CloseGlobalCase below.
            If _case.CaseSequenceNumber = 0 Then 'Case has not been saved yet
                If _PendingCase = True Then
                    Return
                End If

                Dim dr As System.Windows.Forms.DialogResult = MessageBox.Show("This case has not been completed.  Do you want to finish the case and assign a case number?" &
                                                                              Environment.NewLine &
                                                                              "Press Yes to save the case, press No to not save the case, or press Cancel to stay in the New Case Wizard.",
                                                                              "Save Case?",
                                                                              MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                Select Case dr
                    Case System.Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                    ' _formClosing is set before FinishAndOpen runs, so that finishing can tell
                    ' the form is already closing.
                    Case System.Windows.Forms.DialogResult.Yes
                        _formClosing = True
                        FinishAndOpen()
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Case System.Windows.Forms.DialogResult.No
                        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                        ' _bLoading stops PropertyChangeHandler and _Case_ChildChanged from
                        ' reacting to each delete. The Finally resets it even if a delete throws.
                        Try
                            _bLoading = True
                            For Each list As SharedRemoting.IPTGBaseClassCollection In CaseFile.ChildCollections
                                ' Walks each child list from the end, which keeps indices valid if
                                ' Delete removes the item. Auto-docketing is switched off before
                                ' each item is deleted.
                                For i As Integer = list.Count - 1 To 0 Step -1
                                    ' This cast requires InnerList to be a List(Of Object) holding
                                    ' FENRIZABaseClassItem entries, or it throws.
                                    Dim item As SharedRemoting.FENRIZABaseClassItem = DirectCast(DirectCast(list.InnerList, System.Collections.Generic.List(Of Object))(i), SharedRemoting.FENRIZABaseClassItem)
                                    item.EnableAutoDocket = False
                                    item.Delete()
                                Next
                            Next
                            ' Only a case that received a stored ID is closed globally.
                            If _case IsNot Nothing AndAlso _case.ID > 0 Then
                                CourtGlobal.Globals.CloseGlobalCase(_case, False)
                            End If
                        Finally
                            _bLoading = False
                        End Try
                End Select
                Return
            End If

            'This will write unsaved changes out to the database.
            CourtGlobal.Globals.CloseGlobalCase(_case, False)
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+Left and Ctrl+Right always page back and forward as well as the configured wizard keys.
    ''' </summary>
    Private Sub frmNewCase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.None
                ' Wizard keys left unset are Keys.None, which Mono raises for keys it cannot map, such
                ' as the Windows key: no page is finished or turned by them.
            Case CourtGlobal.CourtKeys.WizardFinish
                FinishAndOpen()
                e.Handled = True
            Case CourtGlobal.CourtKeys.WizardPrevious, Keys.Control Or Keys.Left
                PreviousPage()
                e.Handled = True
            Case CourtGlobal.CourtKeys.WizardNext, Keys.Control Or Keys.Right
                e.Handled = True
                NextPage()
            ' While the parties grid has focus, a letter key is kept in _sChar, for example Keys.A
            ' (65) gives "A"; any other key, or focus elsewhere, clears it.
            Case Else
                If fgParties.Focused Then
                    _sChar = String.Empty
                    If e.KeyCode >= Keys.A AndAlso e.KeyCode <= Keys.Z Then
                        _sChar = Chr(e.KeyCode)
                    End If
                Else
                    _sChar = String.Empty
                End If
        End Select
    End Sub


#Region "Case Events"

    Private Sub _case_DispositionCodeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _case.DispositionCodeChanged

    End Sub

    ''' <summary>
    ''' Reacts to edits on the case while the wizard is running. The title is refreshed after every
    ''' change, whatever its property name.
    ''' </summary>
    Private Sub PropertyChangeHandler(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _case.PropertyChanged
        If _bLoading Then Return
        Select Case e.PropertyName
            Case "CourtTypeID"
                DoCourtType(False)
            Case "AgencyID"
                'This triggers a refresh of the jurisdiction filters.
                SetupJurisdictionTranslation()
            ' Bonds are looked up only for users with that right. Parties are reselected only when
            ' the court type supplies a default plaintiff or uses the agency as plaintiff.
            Case "BookingNumber"
                If CourtGlobal.Database.CurrentUser.Rights.CanAccess("AssignBondsToNewCaseByBookingNumber") Then CheckForBonds()

                If _case.CourtType IsNot Nothing Then
                    If _case.CourtType.DefaultPlaintiffPartyID > 0 OrElse
                        _case.CourtType.UseAgencyAsPlaintiff Then
                        SelectCaseParties()
                    End If
                End If
            Case "JudgeID"
                DisplayCaseParties()
            ' When the court numbers cases automatically but the case type wants a manual number,
            ' the edit dialog opens before the court-type setup runs again.
            Case "CaseTypeID"
                If _case.CourtType IsNot Nothing AndAlso _case.CourtType.AutoAssignCaseNumber AndAlso
                _case.CaseType IsNot Nothing AndAlso _case.CaseType.ManualAssignCaseNumber Then
                    Using frmEditCaseNumber = New frmEditCaseNumber(_case, False)
                        frmEditCaseNumber.ShowDialog()
                    End Using
                End If

                DoCourtType(True)
            Case "CountyBranchID"
                cboCountyBranch.SelectedValue = _case.CountyBranchID
        End Select
        ShowCaseNumberInTitlebar()
    End Sub

    ''' <summary>
    ''' Reacts to changes in the case's charges and parties.
    ''' </summary>
    Private Sub _Case_ChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _case.ChildChanged
        If _bLoading Then Return

        If TypeOf e.Item Is cCaseCharge Then
            ' The property name is compared without regard to case. A status whose lookup key is
            ' "sworncomplaint" on a normal-security case triggers the dialog, and Yes hides the
            ' case from the web and saves it.
            If e.PropertyName.ToLower = "InitialChargeStatus".ToLower Then
                Dim strCharge As String = DirectCast(e.Item, cCaseCharge).InitialChargeStatus
                Dim lkup As cLookup = _case.GlobalClass.Lookups.GetByLookupGroupCode("InitialChargeStatus", strCharge)
                If lkup IsNot Nothing AndAlso lkup.LookupKey = "sworncomplaint" Then
                    If _case.CaseSecurity = CourtConstants.CaseSecurity.Normal Then
                        Using frm = New frmMessageBox
                            If frm.ShowDialog = System.Windows.Forms.DialogResult.Yes Then
                                _case.CaseSecurity = CourtConstants.CaseSecurity.HideFromWeb
                                _case.Save()
                            End If
                        End Using
                    End If
                End If

            End If

        ElseIf TypeOf e.Item Is cCaseParty Then

            ' A party change can alter the case style that is shown in the title.
            ShowCaseNumberInTitlebar()

            Dim pty As cCaseParty = DirectCast(e.Item, cCaseParty)
            ' Remembers the last defendant that has a real party ID.
            If pty.CasePartyType = _case.CourtType.CasePartyTypeDEF AndAlso pty.PartyID > 0 Then
                _previousDefendantID = pty.PartyID
            End If
        End If
    End Sub

#End Region
#End Region 'Events

    ''' <summary>
    ''' Shows the case number and the case style on two lines, or "New Case" when no case is loaded.
    ''' </summary>
    Public Sub ShowCaseNumberInTitlebar()
        If _case Is Nothing Then
            Me.Text = "New Case"
        Else
            Me.Text = "New Case# " & _case.CaseNumber & Environment.NewLine & _case.CaseStyle
        End If
    End Sub

End Class
