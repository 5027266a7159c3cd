' Lets a user view and edit three check-in times for a case event: the defendant's, the defendant
' attorney's and the plaintiff attorney's. Each time is held in a date box plus hour,
' tens-of-minutes, ones-of-minutes and AM/PM combo boxes. The constructor assigns the case event,
' which fills those controls while _loading is set. Combo changes mark a per-party changed flag.
' OK validates the touched parties, writes back only the changed parties and saves the event. The
' Today and Clear buttons refill one party's controls through SetTime, picking the party by the
' button's Tag.
Imports FENRIZA.DradaNo
Imports System
Imports FENRIZA.Court.Business

Partial Public Class frmEditPresentTimes

#Region "  Variables  "
	''' <summary>
	''' True only while SetupDisplay fills the controls, so the selection-change handlers ignore the
	''' programmatic changes and the changed flags stay False.
	''' </summary>
	Private _loading As Boolean = False
	Private _caseEvent As cCaseEvent = Nothing
	''' <summary>
	''' Set by the combo handlers and read by ValidateCheckinTime, SetTimes and Def_Changed; once
	''' set it is never reset during the form's life.
	''' </summary>
	Private defchanged As Boolean = False
	Private defattychanged As Boolean = False
	Private pltfattychanged As Boolean = False
#End Region
   
	Public Sub New(ByVal ce As cCaseEvent)
		MyBase.New()

		'This call is required by Windows Form Designer.
		InitializeComponent()

		' Assigning through the property rather than the field runs SetupDisplay, so the controls
		' are filled before the form is shown.
		CaseEvent = ce
	End Sub

#Region "  Events  "
	''' <summary>
	''' Any selection change in the defendant's combos, including clearing one, marks the defendant
	''' entry as changed.
	''' </summary>
	Private Sub cboDefHour_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDefHour.SelectedValueChanged, cboDefMinute10.SelectedValueChanged, cboDefMinute1.SelectedValueChanged, cboDefAMPM.SelectedValueChanged, cboDefHour.SelectedValueChanged
		If _loading = True Then Exit Sub
		Dim cbox As ComboBox = TryCast(sender, System.Windows.Forms.ComboBox)
		If cbox Is Nothing = False Then
			If cbox.SelectedItem Is Nothing = False Then
				defchanged = True 'if the person has entered something in the control mark this text as changed.
			Else
				' When a box is emptied, the entry stays marked as changed so that a cleared
				' time is written.
				defchanged = True
			End If
		End If
	End Sub
	''' <summary>
	''' Same rule as the defendant handler, for the defendant attorney's combos.
	''' </summary>
	Private Sub cboDefAttyHour_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDefAttyHour.SelectedValueChanged, cboDefAttyMinute10.SelectedValueChanged, cboDefAttyMinute1.SelectedValueChanged, cboDefAttyAMPM.SelectedValueChanged, cboDefAttyHour.SelectedValueChanged
		If _loading = True Then Exit Sub
		Dim cbox As ComboBox = TryCast(sender, System.Windows.Forms.ComboBox)
		If cbox Is Nothing = False Then
			If cbox.SelectedItem Is Nothing = False Then
				defattychanged = True 'if the person has entered something in the control mark this text as changed.
			Else
				defattychanged = True
			End If
		End If
	End Sub
	''' <summary>
	''' Same rule as the defendant handler, for the plaintiff attorney's combos.
	''' </summary>
	Private Sub cbopltfAttyHour_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPltfAttyHour.SelectedValueChanged, cboPltfAttyMinute10.SelectedValueChanged, cboPltfAttyMinute1.SelectedValueChanged, cboPltfAttyAMPM.SelectedValueChanged, cboPltfAttyHour.SelectedValueChanged
		If _loading = True Then Exit Sub
		Dim cbox As ComboBox = TryCast(sender, System.Windows.Forms.ComboBox)
		If cbox Is Nothing = False Then
			If cbox.SelectedItem Is Nothing = False Then
				pltfattychanged = True 'if the person has entered something in the control mark this text as changed.
			Else
				pltfattychanged = True
			End If
		End If
	End Sub
	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		' An empty message means every touched party is either fully filled or fully empty.
		' Otherwise the message is shown and the dialog stays open with nothing saved.
		Dim validate As String = ValidateCheckinTime()
		If ValidateCheckinTime().Length = 0 Then
			SetTimes()
			Me.DialogResult() = System.Windows.Forms.DialogResult.OK
		Else
			MessageBox.Show(validate, "Checkin Time(s) Incomplete", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub
	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.DialogResult() = System.Windows.Forms.DialogResult.Cancel
	End Sub

	''' <summary>
	''' The button's Tag must be "def", "defatty" or "pltfatty", the keys SetTime selects on.
	''' Because _loading is False here, the combo changes SetTime makes raise the handlers and mark
	''' that party as changed.
	''' </summary>
	Private Sub btnDefToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefToday.Click, btnDefAttyToday.Click, btnPltfAttyToday.Click
		Dim btn As Button = TryCast(sender, System.Windows.Forms.Button)
		If btn IsNot Nothing Then
			' Uses the current time from the database rather than the local clock.
			SetTime(CourtGlobals.Globals.Database.GetCurrentDateTime, btn.Tag.ToString)
		End If
	End Sub
	Private Sub btnDefClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefClear.Click, btnDefAttyClear.Click, btnPltfAttyClear.Click
		Dim btn As Button = TryCast(sender, System.Windows.Forms.Button)
		If btn IsNot Nothing Then
			' Date.MinValue makes SetTime empty all four combos. The party is then flagged
			' changed, so OK writes a cleared time.
			SetTime(Date.MinValue, btn.Tag.ToString)
		End If
	End Sub
#End Region

#Region "  Properties  "
	Private Property CaseEvent() As cCaseEvent
		Get
			Return _caseEvent
		End Get
		Set(ByVal value As cCaseEvent)
			_caseEvent = value
			SetupDisplay()
		End Set
	End Property

#End Region

#Region "  Methods  "
	''' <summary>
	''' With no event or no parent case, the panel controls and OK are disabled. The Finally block
	''' clears _loading even on that early exit.
	''' </summary>
	Private Sub SetupDisplay()
		Try
			_loading = True
			If CaseEvent Is Nothing OrElse CaseEvent.ParentCase Is Nothing Then
				DisableControl()
				Exit Sub
			End If

			Dim defendant As cCaseParty = CaseEvent.ParentCase.FirstDefendantCaseParty
			' The group box title gets the party's name only when that party exists; the times are
			' loaded either way.
			If defendant IsNot Nothing Then Me.gbDefendant.Text = String.Format("Defendant  {0}", defendant.ProperName)
			SetTime(CaseEvent.DefendantPresentDate, "def")

			Dim defendantAttorney As cParty = CaseEvent.ParentCase.DefendantAttorney
			If defendantAttorney IsNot Nothing Then Me.gbDefAtty.Text = String.Format("Defendant Attorney  {0}", defendantAttorney.ProperName)
			SetTime(CaseEvent.DefAttyPresentDate, "defatty")

			Dim plaintiffAttorney As cParty = CaseEvent.ParentCase.PlaintiffAttorney
			If plaintiffAttorney IsNot Nothing Then Me.gbPltfAtty.Text = String.Format("Plaintiff Attorney  {0}", plaintiffAttorney.ProperName)
			SetTime(CaseEvent.PltfAttyPresentDate, "pltfatty")

		Finally
			_loading = False
		End Try
	End Sub
	''' <summary>
	''' Date.MinValue is the "no time" marker and empties every combo. Any other value is split
	''' across the combos in 12-hour form.
	''' </summary>
	Private Sub SetTime(ByVal d As DateTime, ByVal type As String)
		Dim dtp As FENRIZA.GalsaLix.CourtDateBox = Nothing
		Dim cboHour As ComboBox = Nothing
		Dim cboMinute10 As ComboBox = Nothing
		Dim cboMinute1 As ComboBox = Nothing
		Dim cboAMPM As ComboBox = Nothing

		Select Case type
			Case "def"
				dtp = Me.dtpDefDate
				cboHour = Me.cboDefHour
				cboMinute10 = Me.cboDefMinute10
				cboMinute1 = Me.cboDefMinute1
				cboAMPM = Me.cboDefAMPM
			Case "defatty"
				dtp = Me.dtpDefAttyDate
				cboHour = Me.cboDefAttyHour
				cboMinute10 = Me.cboDefAttyMinute10
				cboMinute1 = Me.cboDefAttyMinute1
				cboAMPM = Me.cboDefAttyAMPM
			Case "pltfatty"
				dtp = Me.dtpPltfAttyDate
				cboHour = Me.cboPltfAttyHour
				cboMinute10 = Me.cboPltfAttyMinute10
				cboMinute1 = Me.cboPltfAttyMinute1
				cboAMPM = Me.cboPltfAttyAMPM
		End Select

		dtp.Value = d
		If d <> Date.MinValue Then
			' Converts 24-hour to 12-hour: hour 0 gives "12", 15 gives "3", and 12 stays "12".
			cboHour.SelectedItem = If(d.Hour = 0, 12, If(d.Hour > 12, d.Hour - 12, d.Hour)).ToString
			' Splits the minute into digits: for minute 47, 47/10 = 4.7 floors to 4 for the tens
			' box, and 47 - 40 = 7 goes to the ones box.
			Dim m As Integer = Math.Floor(d.Minute / 10)
			cboMinute10.SelectedItem = m.ToString
			cboMinute1.SelectedItem = (d.Minute - (m * 10)).ToString
			' The culture's AM/PM designator, upper-cased, must match an item in the AM/PM combo
			' for the selection to take.
			cboAMPM.SelectedItem = d.ToString("tt").ToUpper
		Else
			dtp.Value = DateTime.MinValue
			cboHour.SelectedItem = Nothing
			cboMinute10.SelectedItem = Nothing
			cboMinute1.SelectedItem = Nothing
			cboAMPM.SelectedItem = Nothing
		End If
	End Sub
	Private Sub DisableControl()
		For Each ctl As Control In Me.pnlMain.Controls
			ctl.Enabled = False
		Next
		Me.btnOK.Enabled = False
	End Sub
	''' <summary>
	''' With "all", true only when the date is past the box's MinDate and all four combos have a
	''' selection. Any other value for anyorall means "any": true when at least one of them is
	''' filled.
	''' </summary>
	Private Function CheckControlsForValue(ByVal type As String, ByVal anyorall As String) As Boolean
		Dim dtp As FENRIZA.GalsaLix.CourtDateBox = Nothing
		Dim cboHour As ComboBox = Nothing
		Dim cboMinute10 As ComboBox = Nothing
		Dim cboMinute1 As ComboBox = Nothing
		Dim cboAMPM As ComboBox = Nothing

		Select Case type
			Case "def"
				dtp = Me.dtpDefDate
				cboHour = Me.cboDefHour
				cboMinute10 = Me.cboDefMinute10
				cboMinute1 = Me.cboDefMinute1
				cboAMPM = Me.cboDefAMPM
			Case "defatty"
				dtp = Me.dtpDefAttyDate
				cboHour = Me.cboDefAttyHour
				cboMinute10 = Me.cboDefAttyMinute10
				cboMinute1 = Me.cboDefAttyMinute1
				cboAMPM = Me.cboDefAttyAMPM
			Case "pltfatty"
				dtp = Me.dtpPltfAttyDate
				cboHour = Me.cboPltfAttyHour
				cboMinute10 = Me.cboPltfAttyMinute10
				cboMinute1 = Me.cboPltfAttyMinute1
				cboAMPM = Me.cboPltfAttyAMPM
		End Select

		If anyorall = "all" Then
			Return dtp.Value > dtp.MinDate AndAlso cboHour.SelectedItem IsNot Nothing AndAlso cboMinute10.SelectedItem IsNot Nothing AndAlso cboMinute1.SelectedItem IsNot Nothing AndAlso cboAMPM.SelectedItem IsNot Nothing
		Else
			Return dtp.Value > dtp.MinDate OrElse cboHour.SelectedItem IsNot Nothing OrElse cboMinute10.SelectedItem IsNot Nothing OrElse cboMinute1.SelectedItem IsNot Nothing OrElse cboAMPM.SelectedItem IsNot Nothing
		End If
	End Function
	''' <summary>
	''' A party is checked only if its flag is set and something is filled in. A touched but fully
	''' emptied party passes, so it is saved as cleared. One line is added per incomplete party.
	''' </summary>
	Private Function ValidateCheckinTime() As String
		Dim sMsg As New System.Text.StringBuilder

		If defchanged = True AndAlso CheckControlsForValue("def", "any") Then
			If CheckControlsForValue("def", "all") = False Then
				sMsg.AppendLine("Not all defendant variables have been selected.  Please correct.")
			End If
		End If
		If defattychanged = True AndAlso CheckControlsForValue("defatty", "any") Then
			If CheckControlsForValue("defatty", "all") = False Then
				sMsg.AppendLine("Not all defendant attorney variables have been selected.  Please correct.")
			End If
		End If
		If pltfattychanged = True AndAlso CheckControlsForValue("pltfatty", "any") Then
			If CheckControlsForValue("pltfatty", "all") = False Then
				sMsg.AppendLine("Not all plaintiff attorney variables have been selected.  Please correct.")
			End If
		End If

		Return sMsg.ToString
	End Function
	''' <summary>
	''' Builds text such as the box's short date followed by " 3:47:00 PM" and parses it with the
	''' current culture. If a combo is empty the text will not parse, TryParse leaves d at
	''' Date.MinValue, and a cleared entry is stored as MinValue.
	''' </summary>
	Private Function FormatTime(ByVal type As String) As DateTime
		Dim dtp As FENRIZA.GalsaLix.CourtDateBox = Nothing
		Dim cboHour As ComboBox = Nothing
		Dim cboMinute10 As ComboBox = Nothing
		Dim cboMinute1 As ComboBox = Nothing
		Dim cboAMPM As ComboBox = Nothing

		Select Case type
			Case "def"
				dtp = Me.dtpDefDate
				cboHour = Me.cboDefHour
				cboMinute10 = Me.cboDefMinute10
				cboMinute1 = Me.cboDefMinute1
				cboAMPM = Me.cboDefAMPM
			Case "defatty"
				dtp = Me.dtpDefAttyDate
				cboHour = Me.cboDefAttyHour
				cboMinute10 = Me.cboDefAttyMinute10
				cboMinute1 = Me.cboDefAttyMinute1
				cboAMPM = Me.cboDefAttyAMPM
			Case "pltfatty"
				dtp = Me.dtpPltfAttyDate
				cboHour = Me.cboPltfAttyHour
				cboMinute10 = Me.cboPltfAttyMinute10
				cboMinute1 = Me.cboPltfAttyMinute1
				cboAMPM = Me.cboPltfAttyAMPM
		End Select

		Dim d As DateTime = Date.MinValue
		Dim s As String = String.Format("{0} {1}:{2}{3}:00 {4}", dtp.Value.ToShortDateString(), cboHour.SelectedItem, cboMinute10.SelectedItem, cboMinute1.SelectedItem, cboAMPM.SelectedItem)
		DateTime.TryParse(s, d)

		Return d
	End Function
	''' <summary>
	''' Only flagged parties are overwritten, so untouched times keep their stored values. Save runs
	''' even when no flag is set.
	''' </summary>
	Private Sub SetTimes()
		If defchanged = True Then
			CaseEvent.DefendantPresentDate = FormatTime("def")
			' Nothing for a DateTime is Date.MinValue, so the party counts as present exactly when
			' a real time was parsed.
			CaseEvent.Present = (CaseEvent.DefendantPresentDate > Nothing)
		End If

		If defattychanged = True Then
			CaseEvent.DefAttyPresentDate = FormatTime("defatty")
			CaseEvent.DefAttyPresent = (CaseEvent.DefAttyPresentDate > Nothing)
		End If

		If pltfattychanged = True Then
			CaseEvent.PltfAttyPresentDate = FormatTime("pltfatty")
			CaseEvent.PltfAttyPresent = (CaseEvent.PltfAttyPresentDate > Nothing)
		End If

		CaseEvent.Save()
	End Sub

#End Region

	''' <summary>
	''' Lets the caller see, after the dialog closes, which parties' times were touched.
	''' </summary>
	Public ReadOnly Property Def_Changed() As Boolean
		Get
			Return defchanged
		End Get
	End Property

	Public ReadOnly Property DefAtty_Changed() As Boolean
		Get
			Return defattychanged
		End Get
	End Property

	Public ReadOnly Property PltfAtty_Changed() As Boolean
		Get
			Return pltfattychanged
		End Get
	End Property
End Class
