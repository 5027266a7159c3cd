' The form copies document images between case dockets and notes shown in tabbed case windows, and
' records emails sent without Outlook as case email records. It also finds, selects and closes MDI
' tabs, builds the tab context menu, sets the window caption, swaps in a new launcher executable
' and shows the support window. HoldImagesToCopy stores a source docket ID and document sequence
' in _CaseDocketID and _DocumentSequence and turns the paste option on or off in every open case
' form. PasteImages and PasteImagesToNote later read those two fields. CloseCaseTab and
' CloseAllTabs detach this form's handlers from a case form's events before closing its tab.
Imports CourtControls
Imports FENRIZA.Shared
Imports CourtService.FENRIZAPrintService
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports Infragistics.Win
Imports Microsoft.Win32
Imports FENRIZASharedRemoting.cServerUtilities
Imports FENRIZASharedRemoting
Imports System.IO
Imports CourtConstants
Imports cf = CourtConstants.cConstants
Imports Aspose.Words
Imports <xmlns:ns="sendmail.xsd">
Partial Public Class frmMain
	Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Paste Images Properties "

#End Region

#Region " Send Email "

	''' <summary>
	''' Does nothing when tcase is Nothing. Otherwise it adds one email record to the case, links it
	''' to each docket listed in CurrentEmailAttachments_CaseDocketIDs, and adds distribution
	''' records for toEmails. It then raises "EmailSentFromDocketTab" on the case so listeners can
	''' refresh.
	''' </summary>
	Private Sub CreateCaseEmailItemsForNonOutlook(tcase As cCase, subject As String, body As String, toEmails As List(Of String))
		'

		Dim sEmailAddress As String
		Dim tCaseEmail As cCaseEmail
		'
		If tcase IsNot Nothing Then
			'get user's email address
			sEmailAddress = String.Empty
			' The sender address is the current user's primary email, falling back to their login
			' name. It stays empty if the party does not load to a PartyID above zero.
			Using loParty As New cParty(Globals.Database, Globals)
				loParty.Load(CourtGlobal.CurrentUser.PartyID)
				If loParty IsNot Nothing AndAlso loParty.PartyID > 0 Then
					sEmailAddress = loParty.PrimaryEmailAddress
					If String.IsNullOrEmpty(sEmailAddress) Then sEmailAddress = loParty.UserLogin
				End If
			End Using
			'
			tCaseEmail = tcase.CaseEmails.CreateNew
			With tCaseEmail
				' The new record is saved before its fields are set and saved again afterwards.
				' The second Save is what stores the subject, body, sender and sent date.
				.Save()
				.Subject = subject
				.Body = body
				.FromAddress = sEmailAddress
				.SentByUserID = Globals.Database.CurrentUser.PartyID
				.SentDate = Globals.Database.GetCurrentDateTime
				' With attachment docket IDs {12, 15}, attachment records are made for both
				' dockets and the distribution list is written twice, once tagged 12 and once
				' tagged 15. IDs not found under this case are skipped. With no IDs, the list is
				' written once tagged 0.
				.Save()
				'
				If CurrentEmailAttachments_CaseDocketIDs.Count > 0 Then
					'
					For Each CDID As Integer In CurrentEmailAttachments_CaseDocketIDs
						'
						Dim lCaseDocket As cCaseDocket = tcase.CaseDockets.GetByCaseDocketID(CDID)
						'
						If lCaseDocket IsNot Nothing Then
							'
							'Create the email attachment records 
							tCaseEmail.CreateCaseEmailDocumentRecords(lCaseDocket)
							'
							'Set the distribution records.  We need to do it for each docket because we
							'are creating <caseemaildocument> records for each docket which is needed so
							'that the "attached to docket" will see all the attachments to the email
							'
							tCaseEmail.CreateCaseDocumentServiceRecordsForEmailAddressList(toEmails, CDID)
							'
						End If
						'
					Next
				Else
					'
					'Set the distribution records
					'
					tCaseEmail.CreateCaseDocumentServiceRecordsForEmailAddressList(toEmails, 0)
					'
				End If
				'
				tcase.RaiseThePropertyChangedEvent(tcase, New System.ComponentModel.PropertyChangedEventArgs("EmailSentFromDocketTab"))
				'
			End With
			'
		End If
		'
	End Sub

#End Region

	''' <summary>
	''' The caption is the prefix, product name, version postfix, the extra text (default "Court
	''' Case System Software"), and the login user and database name from settings.
	''' </summary>
	Public Sub SetCaption(Optional ByVal sExtraText As String = "Court Case System Software", Optional ByVal psPrefix As String = "")
		Me.Text = psPrefix & My.Application.Info.ProductName & " " & DataLayerVersion.VersionPostfix & " - " & sExtraText & "  (User - " & My.Settings.LoginUserName & "  Connected to - " & My.Settings.DBName & ")"
		noteIcon.Text = My.Application.Info.ProductName & " v" & My.Application.Info.Version.ToString.Substring(0, My.Application.Info.Version.ToString.LastIndexOf("."))
	End Sub
	''' <summary>
	''' Looks for CourtLauncher_new.exe in the current directory and moves it over
	''' CourtLauncher.exe, but only while no process named CourtLauncher is running. If one is
	''' running, the new file is left in place and is tried again on the next call. Any I/O error is
	''' logged as a warning and reported in the status bar, not thrown.
	''' </summary>
	Public Sub CheckForNewLauncherVersion()
		Try
			Dim lsNewSourceFile As String = Environment.CurrentDirectory & "\CourtLauncher_new.exe"
			Dim lsNewDestinationFile As String = Environment.CurrentDirectory & "\CourtLauncher.exe"
			If System.IO.File.Exists(lsNewSourceFile) Then
				Dim lProcesses() As System.Diagnostics.Process = Process.GetProcessesByName("CourtLauncher")
				If lProcesses.Length > 0 Then
					'
					StatusBarText = "Court Launcher Update bypassed since the launcher is still running.  Please check it for errors."
					'
				Else
					'
					StatusBarText = "Updating the Court Launcher..."
					' The old file is deleted first because File.Move throws when the destination
					' already exists.
					If System.IO.File.Exists(lsNewDestinationFile) Then System.IO.File.Delete(lsNewDestinationFile)
					System.IO.File.Move(lsNewSourceFile, lsNewDestinationFile)
					StatusBarText = "Court Launcher Was Updated.  Welcome!"
					'
				End If
			End If
		Catch ex As Exception
			CourtGlobal.LogMessage("Failure Checking for New Launcher: " & ex.Message, ex, TraceEventType.Warning, False)
			StatusBarText = "Court Launcher Was Not Updated (See Logs).  Welcome!"
		End Try
	End Sub

#Region " Tabbed MDI Interface "
	''' <summary>
	''' The fields are overwritten even when the values are invalid. So a failed copy, such as (0,
	''' 2), also discards an earlier good copy. A call with (57, 0) is accepted, because sequence 0
	''' is valid and only the docket ID must be positive.
	''' </summary>
	Public Sub HoldImagesToCopy(pCaseDocketID As Integer, pDocumentSequence As Integer)

		_CaseDocketID = pCaseDocketID
		_DocumentSequence = pDocumentSequence

		Dim bEnablePasteImages As Boolean = False
		'if sucessfully copied, enablepasteimages=true, else false
		If _CaseDocketID > 0 AndAlso _DocumentSequence >= 0 Then
			bEnablePasteImages = True
			MessageBox.Show("Images have been copied", "Copy Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
		Else
			bEnablePasteImages = False
			MessageBox.Show("There was a problem copying the images and none were copied", "Copy Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If


		' Every open case form in every tab group gets the same EnablePasteImages value, so the
		' paste option follows the most recent copy.
		For Each tTabGroup As Infragistics.Win.UltraWinTabbedMdi.MdiTabGroup In utMDI.TabGroups
			For Each tTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab In tTabGroup.Tabs
				If TypeOf tTab.Form Is frmCaseInformation Then
					CType(tTab.Form, frmCaseInformation).EnablePasteImages = bEnablePasteImages
				End If
			Next
		Next
	End Sub

	''' <summary>
	''' Pastes the held images into the destination docket at pToDocSequence. It refuses when
	''' nothing valid is held, the target sequence is negative, or the destination is the docket the
	''' images came from.
	''' </summary>
	Public Sub PasteImages(ByVal pDestinationCasedocket As cCaseDocket, pToDocSequence As Integer)
		'Paste to this DOCKET

		'see if this is the same object that we copied from, if it is, don't let the user paste on itself

		'Make sure that we have selected an image and is valid
		If _CaseDocketID > 0 AndAlso _DocumentSequence >= 0 AndAlso pToDocSequence >= 0 AndAlso pDestinationCasedocket IsNot Nothing Then
			If pDestinationCasedocket.CaseDocketID <> _CaseDocketID Then
				Dim eAction As ucImage.eActionMode = ucImage.eActionMode.None
				' Counts what already sits at the target sequence of the first document set. If
				' the target is empty, the paste simply appends. Otherwise the user chooses
				' between Append and Replace All.
				Dim AttachmentCount As Integer = pDestinationCasedocket.Documents(0).Count(pToDocSequence)
				If AttachmentCount > 0 Then
					'Ask the user what type of paste do they want to do -- (append) or (replace all)
					Dim ButtonList As New List(Of eButtonType)
					ButtonList.Add(eButtonType.ActionModeAppend)
					ButtonList.Add(eButtonType.ReplaceAll)
					Using fSelectMode As New frmSelectMode2(ButtonList, ucImage.eDocSource.None)
						' If the dialog is cancelled, eAction stays None and the paste call below
						' still runs, passing the text "None".
						If fSelectMode.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
							eAction = CType(fSelectMode.SelectedActionMode, ucImage.eActionMode)
						End If
					End Using
				Else
					eAction = ucImage.eActionMode.Append
				End If
				' The mode is passed as the enum member's name, for example "Append" or the name
				' of the chosen member.
				pDestinationCasedocket.PasteImages(_CaseDocketID, _DocumentSequence, pToDocSequence, eAction.ToString)
			Else
				MessageBox.Show("This is the same docket.  Please select a different docket.", "Same Docket", MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If
		Else
			MessageBox.Show("I have lost the copied images.  Please recopy the images and try again.", "ReCopy Images", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	''' <summary>
	''' Same flow as PasteImages but targets a note. There is no same-source check, and cancelling
	''' the mode dialog returns without pasting.
	''' </summary>
	Private Sub PasteImagesToNote(ByVal pDestinationCaseNote As cCaseNote, ByVal pToDocSequence As Integer)
		'Paste to this NOTE
		'Make sure that we have selected an image and is valid
		If _CaseDocketID > 0 AndAlso _DocumentSequence >= 0 AndAlso pToDocSequence >= 0 AndAlso pDestinationCaseNote IsNot Nothing Then
			Dim eAction As ucImage.eActionMode = ucImage.eActionMode.Append
			Dim AttachmentCount As Integer = pDestinationCaseNote.Documents(0).Count(pToDocSequence)
			If AttachmentCount > 0 Then
				'Ask the user what type of paste do they want to do -- (append) or (replace all)
				Dim ButtonList As New List(Of eButtonType)
				ButtonList.Add(eButtonType.ActionModeAppend)
				ButtonList.Add(eButtonType.ReplaceAll)
				Using fSelectMode As New frmSelectMode2(ButtonList, ucImage.eDocSource.None)
					' Cancelling here pastes nothing.
					If fSelectMode.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
						eAction = CType(fSelectMode.SelectedActionMode, ucImage.eActionMode)
					Else
						Exit Sub
					End If
				End Using

			End If
			pDestinationCaseNote.PasteImages(_CaseDocketID, _DocumentSequence, pToDocSequence, eAction.ToString)
		Else
			MessageBox.Show("I have lost the copied images.  Please recopy the images and try again.", "ReCopy Images", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	Public Sub HandleSupportClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
		' Dropping the reference makes the next ShowSupportForm build a fresh window instead of
		' showing a closed one.
		_fSupport = Nothing
	End Sub

	''' <summary>
	''' Keeps at most one support window: it is reused while open and recreated after it closes. A
	''' non-empty psViewTab switches to that tab after Show.
	''' </summary>
	Public Sub ShowSupportForm(Optional ByVal psViewTab As String = "")
		Application.UseWaitCursor = True
		If _fSupport Is Nothing Then
			_fSupport = New frmSupport
			AddHandler _fSupport.FormClosed, AddressOf Me.HandleSupportClosed
		End If
		_fSupport.Show()
		If psViewTab <> "" Then
			_fSupport.ShowTab(psViewTab)
		End If
		_fSupport.Focus()
		Application.UseWaitCursor = False
	End Sub

	''' <summary>
	''' Manage tab traversal and arrow keys.
	''' </summary>
	Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
		'
		If SkipTab Then
			'
			SkipTab = False
			' SkipTab swallows exactly one dialog key and then resets, so only the next Tab or
			' arrow press is ignored.
			Return True
			'
		Else
			'
			Select Case keyData
				' Only bare arrow keys match here. Shift+Up, for example, is a different Keys
				' value and falls through to the base handling. Matched arrows are not used for
				' focus movement; they are raised as CustomKeyEvent and reported as handled.
				Case Keys.Up, Keys.Down, Keys.Left, Keys.Right
					RaiseEvent CustomKeyEvent(Me, New KeyEventArgs(keyData))
					Return True
				Case Else
					Return MyBase.ProcessDialogKey(keyData)
			End Select
			'
		End If
		'
	End Function
	''' <summary>
	''' Set by other code to make ProcessDialogKey ignore the next dialog key.
	''' </summary>
	Public Property SkipTab As Boolean
		Get
			Return _SkipTab
		End Get
		Set(value As Boolean)
			_SkipTab = value
		End Set
	End Property

	''' <summary>
	''' Closes the single-case tab for pCaseID and returns True, or returns False when no such tab
	''' exists. The six handlers are detached first so the closed case form no longer calls back
	''' into this form. The Using block disposes the tab after Close.
	''' </summary>
	Public Function CloseCaseTab(pCaseID As Integer) As Boolean
		'
		Dim bReturn As Boolean = False
		'
		Using tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = GetCaseTabByCaseID(pCaseID)
			'
			Dim oFormCase As frmCaseInformation = If(tab IsNot Nothing, TryCast(tab.Form, frmCaseInformation), Nothing)
			If oFormCase IsNot Nothing Then
				RemoveHandler oFormCase.CopyFromThisCaseDocket, AddressOf Me.HoldImagesToCopy
				RemoveHandler oFormCase.PasteToThisCaseDocket, AddressOf Me.PasteImages
				RemoveHandler oFormCase.PasteToThisCaseNote, AddressOf Me.PasteImagesToNote
				RemoveHandler oFormCase.AddAttachment, AddressOf Me.AddAttachment
				RemoveHandler oFormCase.ClearAttachments, AddressOf Me.ClearAttachments
				RemoveHandler oFormCase.SendEmail, AddressOf Me.SendEmail
				oFormCase = Nothing
			End If
			'
			If tab IsNot Nothing Then
				tab.Close()
				bReturn = True
			End If
			'
		End Using
		'
		Return bReturn
		'
	End Function
	''' <summary>
	''' Returns True only when a tab holds this exact report form instance.
	''' </summary>
	Public Function CloseReportTab(pfrmReport As frmReport) As Boolean
		'
		Using tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = GetReportTabByForm(pfrmReport)
			If tab IsNot Nothing Then
				tab.Close()
				CloseReportTab = True
			Else
				CloseReportTab = False
			End If
		End Using
		'
	End Function
	Public Function GetReportTabByForm(pform As frmReport) As Infragistics.Win.UltraWinTabbedMdi.MdiTab
		'
		For Each tTabGroup As Infragistics.Win.UltraWinTabbedMdi.MdiTabGroup In utMDI.TabGroups
			For Each tTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab In tTabGroup.Tabs
				' The match is by reference, so a second frmReport of the same kind in another tab
				' is never returned.
				If TypeOf tTab.Form Is frmReport AndAlso CType(tTab.Form, frmReport) Is pform Then Return tTab
			Next
		Next
		'
		Return Nothing
	End Function
	''' <summary>
	''' Walks each group's tabs from last to first, so closing a tab does not shift the indexes
	''' still to be visited. Case forms have their handlers detached before closing. An exception
	''' stops the loop silently and leaves the remaining tabs open.
	''' </summary>
	Public Sub CloseAllTabs()
		Try
			For Each tabGroup As Infragistics.Win.UltraWinTabbedMdi.MdiTabGroup In Me.utMDI.TabGroups
				'
				If tabGroup.Tabs.Count > 0 Then
					'
					For index As Integer = tabGroup.Tabs.Count - 1 To 0 Step -1
						'
						Dim oFormCase As frmCaseInformation = TryCast(tabGroup.Tabs(index).Form, frmCaseInformation)
						If oFormCase IsNot Nothing Then
							RemoveHandler oFormCase.CopyFromThisCaseDocket, AddressOf Me.HoldImagesToCopy
							RemoveHandler oFormCase.PasteToThisCaseDocket, AddressOf Me.PasteImages
							RemoveHandler oFormCase.PasteToThisCaseNote, AddressOf Me.PasteImagesToNote
							RemoveHandler oFormCase.AddAttachment, AddressOf Me.AddAttachment
							RemoveHandler oFormCase.ClearAttachments, AddressOf Me.ClearAttachments
							RemoveHandler oFormCase.SendEmail, AddressOf Me.SendEmail
							oFormCase = Nothing
						End If
						'
						tabGroup.Tabs(index).Close()
						'
					Next
					'
				End If
				'
			Next
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Only tabs opened in SingleCase mode count. When bSelect is set, the found tab is brought to
	''' the front.
	''' </summary>
	Public Function DoesCaseTabExist(piCaseID As Integer, Optional bSelect As Boolean = True) As Boolean
		'Checks to see if a tab exists for the specified case
		Dim mdiTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab
		'
		mdiTab = Me.GetCaseTabByCaseID(piCaseID)
		If mdiTab IsNot Nothing Then
			If bSelect Then
				' The case form is switched to its case information view only when the tab was not
				' already selected, so an active tab keeps its current view.
				If mdiTab.TabGroup.SelectedTab IsNot mdiTab Then
					CType(mdiTab.Form, frmCaseInformation).DisplayCaseInformationTab()
					'
				End If
				mdiTab.TabGroup.SelectedTab = mdiTab
				'
			End If
			DoesCaseTabExist = True
		Else
			DoesCaseTabExist = False
		End If
	End Function
	''' <summary>
	''' The caption match is case-insensitive, as in GetTabByCaption.
	''' </summary>
	Public Function DoesTabExist(psCaptionName As String, Optional bSelect As Boolean = True) As Boolean
		'Checks to see if a tab exists with the specified caption
		Dim mdiTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab
		'
		mdiTab = Me.GetTabByCaption(psCaptionName)
		If mdiTab IsNot Nothing Then
			If bSelect Then
				mdiTab.TabGroup.SelectedTab = mdiTab
			End If
			DoesTabExist = True
		Else
			DoesTabExist = False
		End If
	End Function
    ''' <summary>
    ''' Returns the first tab whose case form shows piCaseID in SingleCase mode. Forms showing the
    ''' same case in another open mode are ignored.
    ''' </summary>
    Public Function GetCaseTabByCaseID(piCaseID As Integer) As Infragistics.Win.UltraWinTabbedMdi.MdiTab
        'Checks to see if a tab exists for the specified case
        '
        For Each tTabGroup As Infragistics.Win.UltraWinTabbedMdi.MdiTabGroup In Me.utMDI.TabGroups
            For Each tTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab In tTabGroup.Tabs
                If TypeOf tTab.Form Is frmCaseInformation AndAlso CType(tTab.Form, frmCaseInformation).CaseID = piCaseID AndAlso _
                  CType(tTab.Form, frmCaseInformation).OpenMode = frmCaseInformation.eOpenMode.SingleCase Then
                    Return tTab
                End If
            Next
        Next
        '
        Return Nothing
    End Function
    Public Function GetActiveCaseForm() As frmCaseInformation
        'Returns the case form of the active tab
        '
        If Me.utMDI.ActiveTab IsNot Nothing AndAlso TypeOf Me.utMDI.ActiveTab.Form Is frmCaseInformation Then
            Return CType(Me.utMDI.ActiveTab.Form, frmCaseInformation)
        Else
            Return Nothing
        End If
        '
    End Function
    Public Function GetTabByCaption(psCaptionName As String) As Infragistics.Win.UltraWinTabbedMdi.MdiTab
        'Finds the tab with the specified caption
        psCaptionName = psCaptionName.ToLower
        For Each tTabGroup As Infragistics.Win.UltraWinTabbedMdi.MdiTabGroup In Me.utMDI.TabGroups
            For Each tTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab In tTabGroup.Tabs
                If tTab.TextResolved.ToLower = psCaptionName Then Return tTab
            Next
        Next
        Return Nothing
    End Function
	Public Function GetTabByType(ByVal ptTypeToGet As System.Type) As Infragistics.Win.UltraWinTabbedMdi.MdiTab
		'Finds the tab whose form is of the specified type
		'
		For Each tTabGroup As Infragistics.Win.UltraWinTabbedMdi.MdiTabGroup In Me.utMDI.TabGroups
			For Each tTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab In tTabGroup.Tabs
				' Only the simple type name is compared. A form type with the same name in another
				' namespace also matches, while a subclass of ptTypeToGet does not.
				If tTab.Form.GetType().Name = ptTypeToGet.Name Then Return tTab
			Next
		Next
		'
		Return Nothing
	End Function
	Public Function GetTabByKey(ByVal TabKey As String) As Infragistics.Win.UltraWinTabbedMdi.MdiTab
		Return utMDI.TabFromKey(TabKey)
	End Function
	''' <summary>
	''' Adds tab menu items. "Close Other Tabs" appears only when the first tab group has more than
	''' one tab. Case-specific items are added only when the active tab is a case form, and each is
	''' disabled while the case is missing or unsaved (CaseID 0).
	''' </summary>
	Private Sub utMDI_InitializeContextMenu(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabbedMdi.MdiTabContextMenuEventArgs) Handles utMDI.InitializeContextMenu
		'
		If Me.utMDI.TabGroups(0).Tabs.Count > 1 Then
			Dim tCloseOtherMenu As New Infragistics.Win.IGControls.IGMenuItem("Clo&se Other Tabs", AddressOf Me.CloseOtherTabs)
			e.ContextMenu.MenuItems.Add(1, tCloseOtherMenu)
		End If
		'
		Dim tPrintMLMenu As New Infragistics.Win.IGControls.IGMenuItem("&Print Tab Content", AddressOf Me.PrintTab)
		' Inserted at index 1 after "Close Other Tabs", so Print ends up above it in the menu.
		e.ContextMenu.MenuItems.Add(1, tPrintMLMenu)
		'
		'check and see if the form is the case information screen...
		If Me.utMDI.ActiveTab IsNot Nothing AndAlso TypeOf (Me.utMDI.ActiveTab.Form) Is frmCaseInformation Then
			'
			Dim oForm As frmCaseInformation = CType(Me.utMDI.ActiveTab.Form, frmCaseInformation)
			'
			If CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseStyle") Then
				Dim tEditCaseStyle As New Infragistics.Win.IGControls.IGMenuItem("Edit Case Style", AddressOf Me.HandleEditCaseStyle)
				If oForm.CaseObject Is Nothing OrElse oForm.CaseObject.CaseID = 0 Then tEditCaseStyle.Enabled = False
				'so that the menu only has 1 seperator at the end...
				e.ContextMenu.MenuItems.Add(New Infragistics.Win.IGControls.IGMenuItem("-"))
				e.ContextMenu.MenuItems.Add(tEditCaseStyle)
			End If
			'
			If CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseStyleText") Then
				Dim tEditCaseStyleText As New Infragistics.Win.IGControls.IGMenuItem("Edit Case Style Text", AddressOf Me.HandleEditCaseStyleText)
				If oForm.CaseObject Is Nothing OrElse oForm.CaseObject.CaseID = 0 Then tEditCaseStyleText.Enabled = False
				'so that the menu only has 1 seperator at the end...
				e.ContextMenu.MenuItems.Add(New Infragistics.Win.IGControls.IGMenuItem("-"))
				e.ContextMenu.MenuItems.Add(tEditCaseStyleText)
			End If
			'
			Dim tCopyCaseNum As New Infragistics.Win.IGControls.IGMenuItem("Cop&y Case # to Clipboard", AddressOf Me.HandleCopyCaseNumberToClipboard)
			' Copying the case number is disabled when the number is blank after trimming, even if
			' the case is saved.
			If oForm.CaseObject Is Nothing OrElse oForm.CaseObject.CaseNumber.Trim = "" Then tCopyCaseNum.Enabled = False
			e.ContextMenu.MenuItems.Add(New Infragistics.Win.IGControls.IGMenuItem("-"))
			e.ContextMenu.MenuItems.Add(tCopyCaseNum)

			Dim tCopyCaseID As New Infragistics.Win.IGControls.IGMenuItem("Copy CaseID to Clipboard", AddressOf Me.HandleCopyCaseIDToClipboard)
			If oForm.CaseObject Is Nothing OrElse oForm.CaseObject.CaseID = 0 Then tCopyCaseID.Enabled = False
			e.ContextMenu.MenuItems.Add(tCopyCaseID)

			If CourtGlobal.Rights.OnlyCanAccess("CopyDriversLicense") Then
				Dim tCopyDriversLicense As New Infragistics.Win.IGControls.IGMenuItem("Copy Defendant's Driver's &License Number to Clipboard", AddressOf Me.HandleCopyDriversLicenseToClipboard)
				' Also disabled when the case has no first defendant (FirstDefendantID of zero or
				' less), since there is no license to copy.
				If oForm.CaseObject Is Nothing OrElse oForm.CaseObject.CaseID = 0 OrElse oForm.CaseObject.FirstDefendantID <= 0 Then tCopyDriversLicense.Enabled = False
				e.ContextMenu.MenuItems.Add(tCopyDriversLicense)
			End If
			'
		End If
        '
    End Sub

    ''' <summary>
    ''' Both copy handlers read the active tab when the item is clicked and clear the clipboard
    ''' before writing plain text.
    ''' </summary>
    Public Sub HandleCopyCaseNumberToClipboard(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.utMDI.ActiveTab IsNot Nothing AndAlso TypeOf Me.utMDI.ActiveTab.Form Is frmCaseInformation Then
            Dim oForm As frmCaseInformation = CType(Me.utMDI.ActiveTab.Form, frmCaseInformation)
            If oForm.CaseObject IsNot Nothing Then
                Clipboard.Clear()
                Clipboard.SetText(oForm.CaseObject.CaseNumber, TextDataFormat.Text)
            End If
        End If
        '
    End Sub
    Public Sub HandleCopyCaseIDToClipboard(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.utMDI.ActiveTab IsNot Nothing AndAlso TypeOf Me.utMDI.ActiveTab.Form Is frmCaseInformation Then
            Dim oForm As frmCaseInformation = CType(Me.utMDI.ActiveTab.Form, frmCaseInformation)
            If oForm.CaseObject IsNot Nothing Then
                Clipboard.Clear()
                Clipboard.SetText(oForm.CaseObject.CaseID.ToString, TextDataFormat.Text)
            End If
        End If
        '
    End Sub
    ''' <summary>
    ''' Opens the case style editor for a saved case. On OK it stores the chosen display name for
    ''' the first plaintiff and the first defendant and saves each one that exists. It then
    ''' refreshes the case tab and the parties area.
    ''' </summary>
    Public Sub HandleEditCaseStyle(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.utMDI.ActiveTab IsNot Nothing AndAlso TypeOf Me.utMDI.ActiveTab.Form Is frmCaseInformation Then
            Dim oForm As frmCaseInformation = CType(Me.utMDI.ActiveTab.Form, frmCaseInformation)
            If oForm.CaseObject IsNot Nothing AndAlso oForm.CaseObject.CaseID > 0 Then
                With New frmEditCaseStyle(oForm.CaseObject)
                    If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        If oForm.CaseObject.FirstPlaintiff IsNot Nothing Then
                            oForm.CaseObject.FirstPlaintiff.DisplayPartyNameID = .FirstPlaintiffDisplayNamePartyID
                            oForm.CaseObject.FirstPlaintiff.Save()
                        End If
                        If oForm.CaseObject.FirstDefendant IsNot Nothing Then
                            oForm.CaseObject.FirstDefendant.DisplayPartyNameID = .FirstDefendantDisplayNamePartyID
                            oForm.CaseObject.FirstDefendant.Save()
                        End If
                        ' A style marked as hand-edited keeps its stored text. Only an unedited
                        ' style is regenerated from the new display names.
                        If Not oForm.CaseObject.CaseStyleEdited Then
                            oForm.CaseObject.CaseStyle = oForm.CaseObject.GetCaseStyle
                        End If
                        oForm.DisplayTopMostCaseTab(oForm.CaseObject)
                        oForm.General.Refresh(ucGeneralScreen.GeneralArea.Parties)
                    End If
                    ' With New does not dispose the dialog on its own, so it is disposed
                    ' explicitly here.
                    .Dispose()
                End With
            End If
        End If
    End Sub
#End Region

End Class
