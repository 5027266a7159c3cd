' Builds and shows lookup dialogs driven by field-default records, along with helpers for party
' search, memory trimming, key bindings, screen printing and auto-disposition menus. A table and
' field name are first resolved to a cFieldDefault through
' FieldDefaults_GetByFieldNameFieldTableName. The source data is then either passed in or resolved
' from the lookup table by GetGlobalFromTableName. InitLookupFormWithDisposeFlagAndCourtType
' builds the frmLookup from the XML column layout, and LaunchLookup shows it modally and returns
' the selected value. PrintWindowsForm and the PrintPage handler share the module fields
' _MemoryImage and _GlobalPrintDocument, so the capture must exist before Print is called.
Imports System.Linq.Expressions
Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.Court.Business

Partial Public Module CourtGlobal

	'Dynamic courtTypeID
	Public Function InitLookupFormWithCourtType(pFieldDefault As FENRIZA.Court.Business.cFieldDefault, courtTypeCode As String) As FENRIZA.DradaNo.frmLookup
		' Resolves the source collection from the lookup table named in the field default, then
		' builds the form with the court type applied; it logs a warning and returns Nothing when
		' no global collection matches.
		Dim ltaSourceData As IPTGBaseClassCollection
		Dim lsPartyType As String = ""

		'If this is a party record, pass the party type (group)
		If pFieldDefault.LookupTable = "tblParty" Then
			lsPartyType = pFieldDefault.LookupGroup
		End If

		ltaSourceData = Globals.GetGlobalFromTableName(pFieldDefault.LookupTable, lsPartyType, pFieldDefault.LookupGroup, courtTypeCode)


		If ltaSourceData Is Nothing Then
			LogMessage("Could not Init Lookup Form since the field Default for " & pFieldDefault.FieldTableName & "." & pFieldDefault.FieldName & " is """ & pFieldDefault.LookupTable & """ and no corresponding Global Could be Found.  You may need to pass the collection object manually or ensure that the proper settings for the field default exist .", Nothing, TraceEventType.Warning, False)
			Return Nothing
		Else
			' Passes True for disposeSourceData, because the collection here was resolved
			' internally rather than supplied by the caller.
			Return InitLookupFormWithDisposeFlagAndCourtType(pFieldDefault, ltaSourceData, True, courtTypeCode)
		End If
	End Function

	''' <summary>
	''' Validates the required field-default settings, deserializes the column layout, ensures the
	''' key columns exist, and returns a configured but unshown frmLookup, or Nothing on any
	''' failure.
	''' </summary>
	Public Function InitLookupFormWithDisposeFlagAndCourtType(pFieldDefault As FENRIZA.Court.Business.cFieldDefault, pSourceData As Object, disposeSourceData As Boolean, courtTypeCode As String) As FENRIZA.DradaNo.frmLookup
		Dim Columns As FENRIZA.DradaNo.FENRIZAColumnCollection = Nothing
		Dim frmLookupview As FENRIZA.DradaNo.frmLookup
		Dim lsMsg As String = ""

		lsMsg = ""
		' Collects the names of the missing settings into a comma-separated list, so both blank
		' yields "LookupValueField, LookupTable" in a single warning.
		If pFieldDefault.LookupValueField.Trim = "" Then lsMsg = lsMsg & "LookupValueField"
		If pFieldDefault.LookupTable.Trim = "" Then
			If lsMsg.Length > 0 Then lsMsg = lsMsg & ", "
			lsMsg = lsMsg & "LookupTable"
		End If

		If lsMsg <> "" Then
			Globals.LogMessage("On LaunchLookup Field Default for: " & pFieldDefault.FieldTableName & "." & pFieldDefault.FieldName & " has missing " & lsMsg & "!", Nothing, TraceEventType.Warning, False)
			Return Nothing
		End If

		Try
			' A blank LookupColumns returns Nothing without logging, unlike the validation
			' failures above.
			If pFieldDefault.LookupColumns.Trim <> "" Then
				Columns = FENRIZALib.[Shared].DeserializeXMLToObject(pFieldDefault.LookupColumns, GetType(FENRIZA.DradaNo.FENRIZAColumnCollection))

				'Make sure important fields are there since some ForeignKey fields
				'will come in from the field defaults as data fields in one column
				Dim loColumn As FENRIZA.DradaNo.FENRIZAColumnInfo = Nothing
				Dim lsColumn As String = String.Empty
				Dim llColumnAdd As Boolean = True
				' Each pass checks one of the value, display and description fields, matching
				' against existing DataField values after trimming and ignoring case; e.g.
				' "CaseID" matches an existing " caseid", so nothing is added.
				For lnColumnType As Integer = 1 To 3
					' = 1 name, 2 = display, 3 = description
					llColumnAdd = True
					Select Case lnColumnType
						Case 1
							lsColumn = pFieldDefault.LookupValueField
						Case 2
							lsColumn = pFieldDefault.LookupDisplayField
						Case 3
							lsColumn = pFieldDefault.LookupDescriptionField
					End Select

					' Blank settings, such as an unset description field, are skipped rather than
					' added as empty columns.
					If lsColumn.Trim.Length > 0 Then
						For Each loExistingColumn As FENRIZA.DradaNo.FENRIZAColumnInfo In Columns
							If loExistingColumn.DataField.Trim.ToLower = lsColumn.Trim.ToLower Then
								llColumnAdd = False
								Exit For
							End If
						Next

						If llColumnAdd Then
							' Missing key fields are appended hidden and excluded from search, so
							' the grid carries their data without displaying them.
							loColumn = New FENRIZA.DradaNo.FENRIZAColumnInfo(lsColumn)
							loColumn.ShowOnSearch = False
							loColumn.Hidden = True
							Columns.Add(loColumn)
						End If
					End If
				Next lnColumnType

				If pFieldDefault.LookupCaption.Trim <> "" Then
					Columns.FormCaption = pFieldDefault.LookupCaption
				End If

				' Assigned unconditionally, so a blank LookupSortOrder overwrites any sort field
				' stored in the column XML.
				Columns.DefaultSortField = pFieldDefault.LookupSortOrder
				' The form receives the court type code together with IsCourtTypeLookupGroup as a
				' delegate.
				frmLookupview = New FENRIZA.DradaNo.frmLookup(courtTypeCode, AddressOf Global.FENRIZA.Court.Business.cGlobal.IsCourtTypeLookupGroup)
				frmLookupview.DataSource = pSourceData
				frmLookupview.ShowSearch = True

				frmLookupview.LookupControl.GridColumns = Columns
				frmLookupview.LookupControl.ValueFieldName = pFieldDefault.LookupValueField
			Else
				Return Nothing

			End If

		Catch ex As Exception
			' Deserialization or form-construction errors are logged and turned into Nothing, the
			' same result as a configuration problem.
			Globals.LogMessage("Could not View Lookup for " & pFieldDefault.FieldTableName & "." & pFieldDefault.FieldName & ": " & ex.Message, ex, TraceEventType.Warning, False)
			Return Nothing
		End Try
		Return frmLookupview

	End Function

	''' <summary>
	''' Returns the named property of the field-default record through FieldByName, or Nothing when
	''' no record exists for the table and field.
	''' </summary>
	Public Function GetFieldDefaultFieldValue(psTableName As String, psFieldName As String, psFieldDefaultFieldToGet As String) As Object
		Dim loFieldDefault As cFieldDefault

		' Argument order here is field name first, then table name.
		loFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName(psFieldName, psTableName)

		If Not loFieldDefault Is Nothing Then
			Return loFieldDefault.FieldByName(psFieldDefaultFieldToGet)
		Else
			Return Nothing
		End If

	End Function

	''' <summary>
	''' Resolves the field default and delegates with an empty court code, using the caller's source
	''' data.
	''' </summary>
	Public Function InitLookupForm(psTableName As String, psFieldName As String, pSourceData As Object) As FENRIZA.DradaNo.frmLookup
		Dim loFieldDefault As cFieldDefault

		loFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName(psFieldName, psTableName)

		If Not loFieldDefault Is Nothing Then
			Return InitLookupForm(loFieldDefault, pSourceData, "")
		Else
			LogMessage("On InitLookupForm no Field Default Found for """ & psTableName & "." & psFieldName & """", Nothing, TraceEventType.Warning, False)
			Return Nothing
		End If

	End Function

	''' <summary>
	''' Same as the previous overload, but forwards the caller's court code.
	''' </summary>
	Public Function InitLookupForm(psTableName As String, psFieldName As String, pSourceData As Object, pCourtCode As String) As FENRIZA.DradaNo.frmLookup
		Dim loFieldDefault As cFieldDefault

		loFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName(psFieldName, psTableName)

		If Not loFieldDefault Is Nothing Then
			Return InitLookupForm(loFieldDefault, pSourceData, pCourtCode)
		Else
			LogMessage("On InitLookupForm no Field Default Found for """ & psTableName & "." & psFieldName & """", Nothing, TraceEventType.Warning, False)
			Return Nothing
		End If

	End Function

	''' <summary>
	''' Delegates to the overload that takes only the field default.
	''' </summary>
	Public Function InitLookupForm(psTableName As String, psFieldName As String) As FENRIZA.DradaNo.frmLookup
		Dim loFieldDefault As cFieldDefault

		loFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName(psFieldName, psTableName)

		If Not loFieldDefault Is Nothing Then
			Return InitLookupForm(loFieldDefault)
		Else
			LogMessage("On LaunchLookup no Field Default Found for """ & psTableName & "." & psFieldName & """", Nothing, TraceEventType.Warning, False)
			Return Nothing
		End If

	End Function

	''' <summary>
	''' Routes through InitLookupFormWithCourtType, so the source collection is resolved from the
	''' lookup table with court-type filtering.
	''' </summary>
	Public Function InitLookupForm(psTableName As String, psFieldName As String, courtTypeCode As String) As FENRIZA.DradaNo.frmLookup
		Dim loFieldDefault As cFieldDefault

		loFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName(psFieldName, psTableName)

		If Not loFieldDefault Is Nothing Then
			Return InitLookupFormWithCourtType(loFieldDefault, courtTypeCode)
		Else
			LogMessage("On LaunchLookup no Field Default Found for """ & psTableName & "." & psFieldName & """", Nothing, TraceEventType.Warning, False)
			Return Nothing
		End If

	End Function

	''' <summary>
	''' Resolves the field default and shows the lookup, returning the chosen value or Nothing.
	''' </summary>
	Public Function LaunchLookup(psTableName As String, psFieldName As String, Optional psCaption As String = "Lookup Value") As Object
		Dim loFieldDefault As cFieldDefault

		loFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName(psFieldName, psTableName)

		If Not loFieldDefault Is Nothing Then
			Return LaunchLookup(loFieldDefault)
		Else
			LogMessage("On LaunchLookup no Field Default Found for """ & psTableName & "." & psFieldName & """", Nothing, TraceEventType.Warning, False)
			Return Nothing
		End If

	End Function

	Public Function LaunchLookup(psTableName As String, psFieldName As String, pSourceData As Object) As Object
		Dim loFieldDefault As cFieldDefault

		loFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName(psFieldName, psTableName)

		If Not loFieldDefault Is Nothing Then
			Return LaunchLookup(loFieldDefault, pSourceData)
		Else
			LogMessage("On LaunchLookup no Field Default Found for """ & psTableName & "." & psFieldName & """", Nothing, TraceEventType.Warning, False)
			Return Nothing
		End If

	End Function

	''' <summary>
	''' Unlike InitLookupFormWithCourtType, this passes empty strings for the lookup group and court
	''' type, so only the party type narrows the global collection.
	''' </summary>
	Public Function LaunchLookup(pFieldDefault As FENRIZA.Court.Business.cFieldDefault) As Object
		Dim ltaSourceData As IPTGBaseClassCollection
		Dim lsPartyType As String = ""

		'If this is a party record, pass the party type (group)
		If pFieldDefault.LookupTable = "tblParty" Then
			lsPartyType = pFieldDefault.LookupGroup
		End If

		ltaSourceData = Globals.GetGlobalFromTableName(pFieldDefault.LookupTable, lsPartyType, "", "")
		If ltaSourceData Is Nothing Then
			LogMessage("Could not Launch Lookup since the field Default for " & pFieldDefault.FieldTableName & "." & pFieldDefault.FieldName & " is """ & pFieldDefault.LookupTable & """ and no corresponding Global Could be Found.  You may need to pass the collection object manually or ensure that the proper settings for the field default exist.", Nothing, TraceEventType.Warning, False)
			Return Nothing
		Else
			' CObj makes the call bind to the overload that takes Object as its source data.
			Return LaunchLookup(pFieldDefault, CObj(ltaSourceData))
		End If

	End Function

	''' <summary>
	''' Shows the lookup modally and returns SelectedValue only on OK; a cancel, a blank
	''' LookupColumns, a failed init or an exception all yield Nothing.
	''' </summary>
	Public Function LaunchLookup(pFieldDefault As FENRIZA.Court.Business.cFieldDefault, pSourceData As Object) As Object
		Dim loLookup As frmLookup
		Dim loReturn As Object = Nothing

		Try
			If pFieldDefault.LookupColumns.Trim <> "" Then
				loLookup = InitLookupForm(pFieldDefault, pSourceData, "")
				If Not loLookup Is Nothing Then
					If loLookup.ShowDialog() = DialogResult.OK Then
						loReturn = loLookup.SelectedValue
					End If
					' SelectedValue is read before the form is disposed, and disposal happens
					' whether or not the user pressed OK.
					loLookup.Dispose()
				End If
			End If

		Catch ex As Exception
			Globals.LogMessage("Could not View Lookup for " & pFieldDefault.FieldTableName & "." & pFieldDefault.FieldName & ": " & ex.Message, ex, TraceEventType.Warning, False)
			Return Nothing
		End Try
		Return loReturn

	End Function
	''' <summary>
	''' Returns the PartyID chosen on OK, otherwise 0; errors are shown to the user and also yield
	''' 0.
	''' </summary>
	Public Function ShowPartySearchByPartyType(psPartyTypeCode As String, pbAllowMerge As Boolean, pbMultiSelect As Boolean) As Integer
		Dim lnPartyID As Integer = 0

		Try
			Using loSearchParty As New frmSearchParty()
				' Party code selection is enabled only when no party type code is supplied.
				loSearchParty.AllowPartyCodeSelection = (psPartyTypeCode = "")
				loSearchParty.PartyTypeCode = psPartyTypeCode

				' Even with extended selection, only the ID from the dialog's Party property is
				' returned.
				If pbMultiSelect Then
					loSearchParty.SelectType = SelectType.Extended
				Else
					loSearchParty.SelectType = SelectType.Single
				End If

				loSearchParty.ShowMerge = pbAllowMerge
				If loSearchParty.ShowDialog() = DialogResult.OK Then
					lnPartyID = loSearchParty.Party.PartyID
				End If
			End Using

		Catch ex As Exception
			ShowError(ex, "")

		End Try
		Return lnPartyID
	End Function

	Public Sub FlushMemory()
		' function to flush unused memory from memory

		' First call the garbage collector
		GC.Collect()
		' Finalizers run after the collection so the objects they release are handled before the
		' working set is trimmed.
		GC.WaitForPendingFinalizers()

		' Then call the PInvoke function from kernel32.dll to flush the Windows Working Set
		' This part is only required on Win32 systems (OS Platform of NT)
		If Environment.OSVersion.Platform = PlatformID.Win32NT Then
			' Passing -1 for both sizes asks Windows to trim the process working set as far as it
			' can.
			NativeMethods.SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, -1, -1)
		End If
	End Sub

	''' <summary>
	''' Returns the shortcut mapped to the command name, or Keys.None with a logged warning when the
	''' name is unknown.
	''' </summary>
	Public Function GetKeybindByName(psCommandName As String) As Keys
		Dim loMap As FENRIZA.Court.Business.cCommandMap

		loMap = Globals.CommandMaps.GetByCommandName(psCommandName)

		If loMap Is Nothing Then
			LogMessage("Could not find keybind with name """ & psCommandName & """ in CommandMaps", Nothing, TraceEventType.Warning, False)
			Return Keys.None
		Else
			Return loMap.ShortCut
		End If
	End Function

	''' <summary>
	''' Copies the form's screen area into _MemoryImage, prints it through the PrintPage handler on
	''' the chosen printer, and disposes everything in Finally.
	''' </summary>
	Public Sub PrintWindowsForm(tForm As System.Windows.Forms.Form)
		Dim lopPrintDialog As System.Windows.Forms.PrintDialog
		' A Nothing argument falls back to the main form.
		If tForm Is Nothing Then tForm = FENRIZA.Court.Windows.CourtGlobal.HandleToMainForm
		Dim g As Graphics = tForm.CreateGraphics()
		Dim memoryGraphics2 As Graphics = Nothing
		Try
		Dim lSize As Size = tForm.Size
		Dim lLocation As Point = tForm.Location
		' An MDI child is captured at the parent's client size, starting from the child's location
		' converted to screen coordinates.
		If Not tForm.MdiParent Is Nothing Then
			lSize = tForm.MdiParent.ClientSize
			lLocation = tForm.Parent.PointToScreen(tForm.Location)
		End If

		_MemoryImage = New Bitmap(lSize.Width, lSize.Height, g)


		memoryGraphics2 = Graphics.FromImage(_MemoryImage)
		' Copies pixels from the screen itself, so any window overlapping the form appears in the
		' capture.
		memoryGraphics2.CopyFromScreen(lLocation.X, lLocation.Y, 0, 0, lSize)
		lopPrintDialog = New PrintDialog()
		Using lopPrintDialog
			If lopPrintDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
				_GlobalPrintDocument = New System.Drawing.Printing.PrintDocument()

				_GlobalPrintDocument.PrinterSettings.PrinterName = lopPrintDialog.PrinterSettings.PrinterName
				_GlobalPrintDocument.DocumentName = "Courtwin Screen Print - " & tForm.Name
				' Print raises PrintPage before returning, so _MemoryImage must still be alive
				' here; it is released only in Finally.
				_GlobalPrintDocument.Print()
				_GlobalPrintDocument.Dispose()
				_GlobalPrintDocument = Nothing
			End If
		End Using
		Finally
		' The document is still set here only if Print threw before it was cleared above.
		If _GlobalPrintDocument IsNot Nothing Then
			_GlobalPrintDocument.Dispose()
			_GlobalPrintDocument = Nothing
		End If
		If _MemoryImage IsNot Nothing Then
			_MemoryImage.Dispose()
			_MemoryImage = Nothing
		End If
		If memoryGraphics2 IsNot Nothing Then memoryGraphics2.Dispose()
		g.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Rotates the capture 90 degrees and scales it to fit the page margins, printing a single
	''' page.
	''' </summary>
	Private Sub _GlobalPrintDocument_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles _GlobalPrintDocument.PrintPage
		Dim pageGraphics As System.Drawing.Graphics = e.Graphics
		' RotateFlip changes _MemoryImage in place; setting HasMorePages to False keeps it to a
		' single rotation.
		_MemoryImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
		Dim m As Bitmap
		' 1 minus this ratio is margin/size; e.g. an image height of 1000 with a margin height of
		' 800 gives 0.2, and therefore 0.8.
		Dim percentHeight As Double = (_MemoryImage.Size.Height - e.MarginBounds.Height) / _MemoryImage.Size.Height
		Dim percentWidth As Double = (_MemoryImage.Size.Width - e.MarginBounds.Width) / _MemoryImage.Size.Width
		Dim percent As Single

		Dim Height As Single = Convert.ToSingle(1 - Convert.ToSingle(percentHeight))
		Dim Width As Single = Convert.ToSingle(1 - Convert.ToSingle(percentWidth))

		' The smaller factor wins so both dimensions fit; e.g. height 0.8 against width 1.08 gives
		' 0.8.
		If Width < Height Then
			percent = Width
		Else
			percent = Height
		End If


		m = New Bitmap(_MemoryImage)

		' Twice the scaled pixels at 200 dpi prints at the same physical size; e.g. 0.8×1000×2 =
		' 1600 px at 200 dpi is 8 inches, matching 800 hundredths.
		Using bmpNew As New Bitmap(CInt(m.Width * percent * 2), CInt(m.Height * percent * 2))
			bmpNew.SetResolution(200, 200)
			Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmpNew)
				g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.Bicubic
				g.DrawImage(m, 0, 0, bmpNew.Width + 1, bmpNew.Height + 1)
				pageGraphics.DrawImage(bmpNew, New Point(e.MarginBounds.X, e.MarginBounds.Y))
			End Using
		End Using
		m.Dispose()
		e.HasMorePages = False
	End Sub

	''' <summary>
	''' Returns the FieldValue of the first tblCaseFee WaivedReason or WaivedReasonAll
	''' auto-disposition whose type matches sKey, ignoring case; otherwise it returns an empty
	''' string.
	''' </summary>
	Public Function CheckForWaivedReasonAutoDispositionTool(sKey As String, courtTypeID As Integer) As String
		If String.IsNullOrEmpty(sKey) Then Return String.Empty

		Dim loCourtType As cCourtType = Globals.CourtTypes.GetByID(courtTypeID)
		If loCourtType IsNot Nothing Then
			Dim locol As List(Of cAutoDisposition) = loCourtType.AutoDispositions.
				Where(Function(ad) (ad.FieldName = "WaivedReason" Or ad.FieldName = "WaivedReasonAll") And ad.FieldTableName = "tblCaseFee").ToList()

			If locol IsNot Nothing Then
				For Each loAutoDisp As cAutoDisposition In locol
					If String.Compare(sKey, loAutoDisp.AutoDispositionType, True) = 0 Then
						Return loAutoDisp.FieldValue.ToString()
					End If
				Next
			End If
		End If

		Return String.Empty

	End Function

	''' <summary>
	''' Adds one drop-down item per auto-disposition type of the court type, skipping types that
	''' start with "undo".
	''' </summary>
	Public Sub PopulateAutoDispositionsInToolBar(ByRef toolbarManager As ToolStrip, parentControlName As String, popupMenu As ToolStripMenuItem, Optional courtTypeID As Integer = 0)
		' Without a popupMenu, the toolbar must hold a ToolStripMenuItem keyed
		' "pmtDispositionTemplate"; otherwise the method returns silently.
		If popupMenu Is Nothing Then
			If Not toolbarManager.Items.ContainsKey("pmtDispositionTemplate") Then
				Return
			End If

			If toolbarManager.Items("pmtDispositionTemplate") Is Nothing OrElse
					Not TypeOf toolbarManager.Items("pmtDispositionTemplate") Is ToolStripMenuItem Then
				Return
			End If
		End If
		Dim dispositionMenu As ToolStripMenuItem

		If popupMenu Is Nothing Then
			If Not toolbarManager.Items.ContainsKey("pmtDispositionTemplate") Then
				Return
			End If
			dispositionMenu = TryCast(toolbarManager.Items("pmtDispositionTemplate"), ToolStripMenuItem)
		Else
			dispositionMenu = popupMenu
		End If

		Dim loCourtType As cCourtType = Globals.CourtTypes.GetByID(courtTypeID)
		If Not loCourtType Is Nothing Then
			Dim locol As List(Of cAutoDisposition) = loCourtType.AutoDispositions.
				Where(Function(ad) ad.AutoDispositionType.PadRight(4).Substring(0, 4).ToLower <> "undo").ToList()
			If Not locol Is Nothing Then
				Dim dispToolMenu As ToolStripMenuItem = Nothing

				For Each loAutoDispositionType As cAutoDisposition In locol
					' Items are keyed by the trimmed type name, so repeated calls and duplicate
					' types never add a second item.
					If Not dispositionMenu.DropDownItems.ContainsKey(loAutoDispositionType.AutoDispositionType.Trim) Then

						dispToolMenu = New ToolStripMenuItem(loAutoDispositionType.AutoDispositionType.Trim)
						dispToolMenu.Name = loAutoDispositionType.AutoDispositionType.Trim
						dispToolMenu.ForeColor = Color.FromArgb(21, 66, 139)

						If Not dispositionMenu.DropDownItems.ContainsKey(loAutoDispositionType.AutoDispositionType.Trim) Then
							dispositionMenu.DropDownItems.Add(dispToolMenu)
						End If

					End If
				Next

			End If
		End If

	End Sub

	''' <summary>
	''' Forwards Nothing as the third argument to the overload that takes three parameters.
	''' </summary>
	Public Sub PopulateFormsOnToolbar(ByRef toolbarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager, parentControlName As String, Optional courtTypeID As Integer = 0)
		PopulateFormsOnToolbar(toolbarManager, parentControlName, Nothing, courtTypeID)
	End Sub

End Module
