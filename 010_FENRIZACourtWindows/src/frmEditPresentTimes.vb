' Lets a user view and edit when the defendant, the defendant's attorney and the plaintiff's
' attorney were present for a case event. Assigning the event fills three groups of controls from
' the event's stored dates: a date box, then combos for hour, tens of minutes, single minutes and
' AM/PM. The key strings "def", "defatty" and "pltfatty" pick a group in the fill, check and read
' helpers, and the Today and Clear buttons carry the same keys in their Tag. User edits set a
' changed flag for each party. On OK, any changed group that is only partly filled blocks the
' save; otherwise only the changed groups are written back and the event is saved.
Option Strict Off
Option Explicit On

Imports FENRIZA.Court.Business

Public Class frmEditPresentTimes

    ''' <summary>
    ''' The event is assigned after InitializeComponent because its property setter fills controls
    ''' that exist only once the designer code has run.
    ''' </summary>
    Public Sub New(ByVal ce As cCaseEvent)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.CaseEvent = ce
    End Sub

    ''' <summary>
    ''' True only while SetupDisplay runs, so the combo handlers ignore the selections made while
    ''' filling the form. Today and Clear call SetTime outside this flag, so their selections do
    ''' count as user edits.
    ''' </summary>
    Private _loading As Boolean = False
    Private _caseEvent As cCaseEvent = Nothing
    ''' <summary>
    ''' Every assignment refreshes all three groups at once, through SetupDisplay.
    ''' </summary>
    Private Property CaseEvent() As cCaseEvent
        Get
            Return _caseEvent
        End Get
        Set(ByVal value As cCaseEvent)
            _caseEvent = value
            SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' Without an event or a parent case, the panel controls and OK are disabled and nothing is
    ''' filled. Group captions gain a name only when that party exists, but all three times are
    ''' filled either way. The Finally block resets _loading even on the early exit.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            _loading = True

            If CaseEvent Is Nothing OrElse CaseEvent.ParentCase Is Nothing Then
                DisableControl()
                Exit Sub
            End If

            Dim attydef As cCaseParty = CaseEvent.ParentCase.FirstDefendantCaseParty
            If attydef IsNot Nothing Then
                Me.gbDefendant.Text = $"Defendant  {attydef.ProperName}"
            End If
            Me.SetTime(CaseEvent.DefendantPresentDate, "def")
            Dim attydefatty As cParty = CaseEvent.ParentCase.DefendantAttorney
            If attydefatty IsNot Nothing Then
                Me.gbDefAtty.Text = $"Defendant Attorney  {attydefatty.ProperName}"
            End If
            Me.SetTime(CaseEvent.DefAttyPresentDate, "defatty")

            Dim attypltf As cParty = CaseEvent.ParentCase.PlaintiffAttorney
            If attypltf IsNot Nothing Then
                Me.gbPltfAtty.Text = $"Plaintiff Attorney  {attypltf.ProperName}"
            End If
            Me.SetTime(CaseEvent.PltfAttyPresentDate, "pltfatty")
        Finally
            _loading = False
        End Try

    End Sub

    ''' <summary>
    ''' The type must be one of the three group keys. A date of Date.MinValue means no recorded
    ''' time, so the combos are cleared. Any other date is split into strings, and these must match
    ''' the combo items exactly for the selection to take.
    ''' </summary>
    Private Sub SetTime(ByVal d As Date, ByVal type As String)
        Dim dateBox As FENRIZA.GalsaLix.CourtDateBox = Nothing
        Dim hourBox As ComboBox = Nothing
        Dim minute10Box As ComboBox = Nothing
        Dim minute1Box As ComboBox = Nothing
        Dim ampmBox As ComboBox = Nothing
        Select Case type
            Case "def"
                dateBox = Me.dtpDefDate
                hourBox = Me.cboDefHour
                minute10Box = Me.cboDefMinute10
                minute1Box = Me.cboDefMinute1
                ampmBox = Me.cboDefAMPM
            Case "defatty"
                dateBox = Me.dtpDefAttyDate
                hourBox = Me.cboDefAttyHour
                minute10Box = Me.cboDefAttyMinute10
                minute1Box = Me.cboDefAttyMinute1
                ampmBox = Me.cboDefAttyAMPM
            Case "pltfatty"
                dateBox = Me.dtpPltfAttyDate
                hourBox = Me.cboPltfAttyHour
                minute10Box = Me.cboPltfAttyMinute10
                minute1Box = Me.cboPltfAttyMinute1
                ampmBox = Me.cboPltfAttyAMPM
        End Select

        dateBox.Value = d

        If d <> Date.MinValue Then
            ' "%h" gives the 12-hour hour with no leading zero, so 14:37 selects "2".
            hourBox.SelectedItem = d.ToString("%h")
            ' For minute 37, 37 / 10 = 3.7, which floors to 3.
            Dim minuteTen As Integer = Math.Floor(d.Minute / 10)
            minute10Box.SelectedItem = minuteTen.ToString
            ' The ones digit: 37 - 3 * 10 = 7.
            minute1Box.SelectedItem = (d.Minute - (minuteTen * 10)).ToString
            ampmBox.SelectedItem = d.ToString("tt").ToUpper
        Else
            dateBox.Value = Date.MinValue
            hourBox.SelectedItem = Nothing
            minute10Box.SelectedItem = Nothing
            minute1Box.SelectedItem = Nothing
            ampmBox.SelectedItem = Nothing
        End If

    End Sub

    Private Sub DisableControl()
        For Each c As Control In pnlMain.Controls
            c.Enabled = False
        Next

        Me.btnOK.Enabled = False
    End Sub

    ''' <summary>
    ''' With "all", the result is true only when the date is past the box's MinDate and all four
    ''' combos have a selection. With any other value it is true when at least one of those holds. A
    ''' date equal to MinDate counts as empty.
    ''' </summary>
    Private Function CheckControlsForValue(ByVal type As String, ByVal anyorall As String) As Boolean
        Dim dateBox As FENRIZA.GalsaLix.CourtDateBox = Nothing
        Dim hourBox As ComboBox = Nothing
        Dim minute10Box As ComboBox = Nothing
        Dim minute1Box As ComboBox = Nothing
        Dim ampmBox As ComboBox = Nothing
        Select Case type
            Case "def"
                dateBox = Me.dtpDefDate
                hourBox = Me.cboDefHour
                minute10Box = Me.cboDefMinute10
                minute1Box = Me.cboDefMinute1
                ampmBox = Me.cboDefAMPM
            Case "defatty"
                dateBox = Me.dtpDefAttyDate
                hourBox = Me.cboDefAttyHour
                minute10Box = Me.cboDefAttyMinute10
                minute1Box = Me.cboDefAttyMinute1
                ampmBox = Me.cboDefAttyAMPM
            Case "pltfatty"
                dateBox = Me.dtpPltfAttyDate
                hourBox = Me.cboPltfAttyHour
                minute10Box = Me.cboPltfAttyMinute10
                minute1Box = Me.cboPltfAttyMinute1
                ampmBox = Me.cboPltfAttyAMPM
        End Select
        If anyorall = "all" Then
            Return dateBox.Value > dateBox.MinDate AndAlso
                    hourBox.SelectedItem IsNot Nothing AndAlso
                    minute10Box.SelectedItem IsNot Nothing AndAlso
                    minute1Box.SelectedItem IsNot Nothing AndAlso
                    ampmBox.SelectedItem IsNot Nothing
        Else
            Return dateBox.Value > dateBox.MinDate OrElse
                     hourBox.SelectedItem IsNot Nothing OrElse
                     minute10Box.SelectedItem IsNot Nothing OrElse
                     minute1Box.SelectedItem IsNot Nothing OrElse
                     ampmBox.SelectedItem IsNot Nothing
        End If
    End Function

    ''' <summary>
    ''' Only groups whose flag is set are validated and written back, so stored times the user never
    ''' touched are left as they were.
    ''' </summary>
    Private defchanged As Boolean = False
    Private defattychanged As Boolean = False
    Private pltfattychanged As Boolean = False
    ''' <summary>
    ''' Returns one line for each changed group that is started but incomplete. An empty string
    ''' means OK may save. A changed group that is entirely empty passes, which is how a cleared
    ''' time gets through.
    ''' </summary>
    Private Function ValidateCheckinTime() As String
        Dim sb As New System.Text.StringBuilder
        If Me.defchanged AndAlso CheckControlsForValue("def", "any") AndAlso Not CheckControlsForValue("def", "all") Then
            sb.AppendLine("Not all defendant variables have been selected.  Please correct.")
        End If
        If Me.defattychanged AndAlso CheckControlsForValue("defatty", "any") AndAlso Not CheckControlsForValue("defatty", "all") Then
            sb.AppendLine("Not all defendant attorney variables have been selected.  Please correct.")
        End If
        If Me.pltfattychanged AndAlso CheckControlsForValue("pltfatty", "any") AndAlso Not CheckControlsForValue("pltfatty", "all") Then
            sb.AppendLine("Not all plaintiff attorney variables have been selected.  Please correct.")
        End If
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Builds text of the form "&lt;short date&gt; 2:37:00 PM" from the selected items and parses
    ''' it. When TryParse fails, dtResult is set to Date.MinValue, which SetTimes reads as not
    ''' present.
    ''' </summary>
    Private Function FormatTime(ByVal type As String) As Date
        Dim dateBox As FENRIZA.GalsaLix.CourtDateBox = Nothing
        Dim hourBox As ComboBox = Nothing
        Dim minute10Box As ComboBox = Nothing
        Dim minute1Box As ComboBox = Nothing
        Dim ampmBox As ComboBox = Nothing
        Select Case type
            Case "def"
                dateBox = Me.dtpDefDate
                hourBox = Me.cboDefHour
                minute10Box = Me.cboDefMinute10
                minute1Box = Me.cboDefMinute1
                ampmBox = Me.cboDefAMPM
            Case "defatty"
                dateBox = Me.dtpDefAttyDate
                hourBox = Me.cboDefAttyHour
                minute10Box = Me.cboDefAttyMinute10
                minute1Box = Me.cboDefAttyMinute1
                ampmBox = Me.cboDefAttyAMPM
            Case "pltfatty"
                dateBox = Me.dtpPltfAttyDate
                hourBox = Me.cboPltfAttyHour
                minute10Box = Me.cboPltfAttyMinute10
                minute1Box = Me.cboPltfAttyMinute1
                ampmBox = Me.cboPltfAttyAMPM
        End Select

        Dim dtResult As Date = Date.MinValue
        Date.TryParse($"{dateBox.Value.ToShortDateString} {hourBox.SelectedItem}:{minute10Box.SelectedItem}{minute1Box.SelectedItem}:00 {ampmBox.SelectedItem}", dtResult)
        Return dtResult
    End Function

    ''' <summary>
    ''' Each presence flag follows whether its time is later than Date.MinValue, so saving a cleared
    ''' group records that party as absent. Save is called even when no group changed.
    ''' </summary>
    Private Sub SetTimes()
        If defchanged Then
            CaseEvent.DefendantPresentDate = FormatTime("def")
            Me.CaseEvent.Present = Me.CaseEvent.DefendantPresentDate > Date.MinValue
        End If
        If defattychanged Then
            CaseEvent.DefAttyPresentDate = FormatTime("defatty")
            Me.CaseEvent.DefAttyPresent = Me.CaseEvent.DefAttyPresentDate > Date.MinValue
        End If
        If pltfattychanged Then
            CaseEvent.PltfAttyPresentDate = FormatTime("pltfatty")
            Me.CaseEvent.PltfAttyPresent = Me.CaseEvent.PltfAttyPresentDate > Date.MinValue
        End If
        CaseEvent.Save()
    End Sub

    Private Sub cboDefHour_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDefAMPM.SelectedValueChanged, cboDefHour.SelectedValueChanged, cboDefMinute1.SelectedValueChanged, cboDefMinute10.SelectedValueChanged, cboDefHour.SelectedValueChanged
        ' A selection marks the party as changed, and so does clearing a combo, so that a cleared
        ' time is written.
        If Not _loading AndAlso TypeOf sender Is ComboBox Then
            Dim cbo As ComboBox = CType(sender, ComboBox)
            If cbo.SelectedItem IsNot Nothing Then
                Me.defchanged = True
            Else
                Me.defchanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule as the defendant handler, but for the defendant attorney group.
    ''' </summary>
    Private Sub cboDefAttyHour_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDefAttyAMPM.SelectedValueChanged, cboDefAttyHour.SelectedValueChanged, cboDefAttyMinute1.SelectedValueChanged, cboDefAttyMinute10.SelectedValueChanged, cboDefAttyHour.SelectedValueChanged
        If Not _loading AndAlso TypeOf sender Is ComboBox Then
            Dim cbo As ComboBox = CType(sender, ComboBox)
            If cbo.SelectedItem IsNot Nothing Then
                Me.defattychanged = True
            Else
                Me.defattychanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule as the defendant handler, but for the plaintiff attorney group.
    ''' </summary>
    Private Sub cbopltfAttyHour_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPltfAttyAMPM.SelectedValueChanged, cboPltfAttyHour.SelectedValueChanged, cboPltfAttyMinute1.SelectedValueChanged, cboPltfAttyMinute10.SelectedValueChanged, cboPltfAttyHour.SelectedValueChanged
        If Not _loading AndAlso TypeOf sender Is ComboBox Then
            Dim cbo As ComboBox = CType(sender, ComboBox)
            If cbo.SelectedItem IsNot Nothing Then
                Me.pltfattychanged = True
            Else
                Me.pltfattychanged = True
            End If
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'need to check that if we've started to add times that we complete that particular time individually by whom it was scanned.
        Dim sb As String = ValidateCheckinTime()
        ' The dialog returns OK only after SetTimes has written and saved. Otherwise the collected
        ' messages are shown and the form stays open so the user can correct them.
        If ValidateCheckinTime().Length = 0 Then
            SetTimes()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show(sb, "Checkin Time(s) Incomplete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing this way writes nothing; the edited control values and changed flags are
        ' discarded with the form.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnDefToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefToday.Click, btnDefAttyToday.Click, btnPltfAttyToday.Click
        ' Each Today button's Tag must hold its group key. The group is filled with the value from
        ' CourtGlobal.Database.GetCurrentDateTime. Any combo whose selection changes marks the
        ' group as changed.
        Dim b As Button = TryCast(sender, Button)
        If b IsNot Nothing Then
            Dim dDate As Date = CourtGlobal.Database.GetCurrentDateTime()
            SetTime(dDate, b.Tag.ToString)
        End If
    End Sub

    Private Sub btnDefClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefClear.Click, btnDefAttyClear.Click, btnPltfAttyClear.Click
        ' Passing Date.MinValue makes SetTime clear the group. A combo that had a selection raises
        ' its handler when cleared, which marks the group as changed, so SetTimes stores MinValue
        ' and records the party as absent.
        Dim b As Button = TryCast(sender, Button)
        If b IsNot Nothing Then
            Dim dDate As Date = Date.MinValue
            SetTime(dDate, b.Tag.ToString)
        End If
    End Sub
End Class
