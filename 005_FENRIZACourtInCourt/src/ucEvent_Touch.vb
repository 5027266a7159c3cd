Imports FENRIZA.Court.Business
''' <summary>
''' User control to support the entry and editing of information concerning a case event.
''' </summary>
Partial Public Class ucEvent_Touch
    Private CaseStartDateTimeConverter As FENRIZA_Date_String_Converter_WithTimeEditor = Nothing
#Region "Events"
    Public Sub New(ByVal pucEvents As ucEvents)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.

        Me.CreateConverters()

        Me._ucEvents = pucEvents

    End Sub
    '''<summary>
    ''' Event handles the button click for the caseEventTypeID button.  Clicking the button creates the pop up lookup
    '''</summary>
    Private Sub btnCaseEventTypeID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaseEventTypeID.Click

        If Me.CaseEvent Is Nothing Then Exit Sub

        Dim lookups As Business.cLookups = Nothing

        ' Only active event types are offered, ordered by description.
        lookups = ucProcessAction_Touch.CreateLookups((From x In CourtGlobals.Globals.EventTypes Where x.Active Order By x.EventTypeDescription Select x.ToBaseItem()).ToList, "EventTypeID", "EventTypeDescription")

        Dim lookup As Business.cLookup = Nothing

        Dim selectedLookups As New List(Of Business.cLookup)

        If Me.CaseEvent.CaseEventTypeID > 0 Then

            ' Codes are IDs as text, so an ID of 12 matches the code "12".
            If (From x In lookups Where x.Code.Trim.ToLower = Me.CaseEvent.CaseEventTypeID.ToString).FirstOrDefault IsNot Nothing Then

                ' The current type is still active, so its entry in the list is preselected.
                selectedLookups.Add((From x In lookups Where x.Code.Trim.ToLower = Me.CaseEvent.CaseEventTypeID.ToString).FirstOrDefault)

            ElseIf (From x In CourtGlobals.Globals.EventTypes Where x.EventTypeID = Me.CaseEvent.CaseEventTypeID).FirstOrDefault IsNot Nothing Then

                ' The current type is inactive and missing from the list. A temporary lookup is
                ' built so it still shows as selected.
                Dim type As cEventType = (From x In CourtGlobals.Globals.EventTypes Where x.EventTypeID = Me.CaseEvent.CaseEventTypeID).FirstOrDefault

                lookup = New Business.cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                lookup.SuppressDirty = True
                lookup.Active = True
                lookup.ICPEnabled = True
                lookup.ID = type.ID
                lookup.Code = type.ID.ToString
                lookup.Description = type.EventTypeDescription

                selectedLookups.Add(lookup)

            Else
            End If

        End If

        ' The list is single-select. On cancel the incoming selection comes back unchanged, which
        ' keeps the current type.
        selectedLookups = PopLookups("Event Type", lookups, selectedLookups, False)

        ' An empty selection clears the type to 0.
        If selectedLookups.Count = 1 Then
            Me.CaseEvent.CaseEventTypeID = FENRIZALib.Conversion.CIntFromObj(selectedLookups(0).Code)
        Else
            'case event no longer has a type
            Me.CaseEvent.CaseEventTypeID = 0
        End If

        Me.Populate_btnCaseEventTypeID()
        lookups.Dispose()
        lookups = Nothing

        ' The selected items are disposed as well, including any temporary lookup built above.
        For Each item As Business.cLookup In selectedLookups
            item.Dispose()
        Next
        selectedLookups.Clear()

        Me.btnCaseEventTypeID.Selected = False

    End Sub
    '''<summary>
    ''' Event handles the button click for the caseCourtResult button.  Clicking the button creates the pop up lookup
    '''</summary>
    Private Sub btnCourtResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCourtResult.Click

        If Me.CaseEvent Is Nothing Then Exit Sub

        Dim lookups As Business.cLookups = Nothing

        ' ParentCase and its CourtType must be set. Results are ordered by DisplayOrder, then by
        ' description.
        lookups = ucProcessAction_Touch.CreateLookups((From x In Me.CaseEvent.ParentCase.CourtType.CourtTypeCourtResults Order By x.DisplayOrder, x.CourtResultDescription Select x.ToBaseItem()).ToList, "CourtResult", "CourtResultDescription")

        Dim lookup As Business.cLookup = Nothing
        Dim maintLookup As Business.cCourtTypeCourtResult = Nothing

        Dim selectedLookups As New List(Of Business.cLookup)

        ' CourtResult must not be Nothing here. An empty or blank string means no result.
        If Me.CaseEvent.CourtResult.Trim.Length > 0 Then

            If (From x In lookups Where x.Code.Trim.ToLower = Me.CaseEvent.CourtResult.Trim.ToLower).FirstOrDefault IsNot Nothing Then

                selectedLookups.Add((From x In lookups Where x.Code.Trim.ToLower = Me.CaseEvent.CourtResult.Trim.ToLower).FirstOrDefault)

            ElseIf CourtGlobals.Globals.CourtTypes.SelectMany(Function(x) x.CourtTypeCourtResults).Where(Function(x) x.CourtResult.Trim.ToLower = Me.CaseEvent.CourtResult.Trim.ToLower).FirstOrDefault IsNot Nothing Then

                maintLookup = CourtGlobals.Globals.CourtTypes.SelectMany(Function(x) x.CourtTypeCourtResults).Where(Function(x) x.CourtResult.Trim.ToLower = Me.CaseEvent.CourtResult.Trim.ToLower).FirstOrDefault

                lookup = New Business.cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                lookup.SuppressDirty = True
                lookup.Active = True
                lookup.ICPEnabled = True
                lookup.ID = maintLookup.ID
                lookup.Code = maintLookup.CourtResult
                lookup.Description = maintLookup.CourtResultDescription

                selectedLookups.Add(lookup)

            Else
            End If

        End If

        selectedLookups = PopLookups("Court Result", lookups, selectedLookups, False)

        If selectedLookups.Count = 1 Then
            Me.CaseEvent.CourtResult = selectedLookups(0).Code
        Else
            Me.CaseEvent.CourtResult = String.Empty
        End If
        ' Unlike the event-type handler, this one saves the event immediately.
        Me.CaseEvent.Save()

        Me.Populate_btnCourtResult()
        lookups.Dispose()
        lookups = Nothing

        For Each item As Business.cLookup In selectedLookups
            item.Dispose()
        Next
        selectedLookups.Clear()

        Me.btnCourtResult.Selected = False

    End Sub
    ''' <summary>
    ''' Used to notify other case events (when multiple events are selected) of changes made to this case event
    ''' </summary>
    Private Sub _caseEvent_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _caseEvent.PropertyChanged

        ' With no ucEvents owner, edits stay on this event only.
        If Me._ucEvents Is Nothing Then Exit Sub

        For Each item As Business.cCaseEvent In Me._ucEvents.SelectedCaseEvents
            ' Events are matched by CaseEventID, so this event is never overwritten by or saved
            ' along with its own change.
            If Not item.CaseEventID = Me.CaseEvent.CaseEventID Then
                ' Every property change on this event is copied by name to each other selected
                ' event and saved at once, so one edit can cause several saves.
                item.FieldByName(e.PropertyName) = CType(sender, cCaseEvent).FieldByName(e.PropertyName)
                item.Save()
            End If
        Next item

    End Sub
    ''' <summary>
    ''' Handles button click for the AMPM toogle button.
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">System.EventArgs</param>
    ''' <remarks></remarks>
    Private Sub btnAMPM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAMPM.Click
        ' The caption is the only AM/PM state kept here. The converter is given this button as its
        ' AM/PM control.
        If btnAMPM.Text = "AM" Then
            btnAMPM.Text = "PM"
        Else
            btnAMPM.Text = "AM"
        End If
    End Sub
    ''' <summary>
    ''' Handles the buttonclicks for the minutes ten digit up and down.
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">System.EventArgs</param>
    ''' <remarks>The Minute Up and Down buttons are also used for the Hours fields, so a little extra programming is 
    ''' necessary to determine which field to look for.</remarks>
    Private Sub Minutes_Digit_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Minutes_Ten_Up.Click, Minutes_Ten_Down.Click, _
        Hours_Ten_Up.Click, Hours_Ten_Down.Click

        Dim btn As CourtControls.Touch.GlassButton = TryCast(sender, CourtControls.Touch.GlassButton)

        If btn IsNot Nothing Then

            ' The button name drives the range. "Hours_Ten_Up" splits into Hours, Ten and Up, so
            ' renaming a button changes its behaviour, and a name with fewer than three parts
            ' fails here.
            Dim nameParts() As String = btn.Name.Split("_".ToCharArray)
            Dim incdec As Integer = 1
            Dim maxValue As Integer = 9
            Dim rolloverValue As Integer = 0

            ' Any third part other than "Down" counts as up.
            If nameParts(2) = "Down" Then incdec = -1

            Select Case nameParts(1)
                Case "Ten"
                    Select Case nameParts(0)
                        Case "Hours"
                            maxValue = 12
                            rolloverValue = 1

                        Case "Minute", "Minutes"
                            maxValue = 59
                            rolloverValue = 0

                        Case Else
                    End Select

                ' A middle part other than "Ten" keeps the default range of 0 to 9.
                Case Else
            End Select

            Dim tb As Windows.Forms.Control = Nothing
            Dim defaultValue As String = String.Empty
            ' The Tag, not the name, picks the target box. A Tag matching neither box leaves the
            ' text unchanged.
            Select Case btn.Tag.ToString
                Case "txtHoursTen"
                    tb = txtHoursTen

                Case "txtMinutesTen"
                    tb = txtMinutesTen
                    defaultValue = "00"
                Case Else
            End Select

            If tb IsNot Nothing Then
                Dim intValue As Integer = FENRIZALib.Conversion.CIntFromObj(tb.Text)
                ' The value wraps instead of clamping. For hours (1 to 12), 12 up gives "1" and 1
                ' down gives "12". For minutes (0 to 59), 59 up gives "00" and 0 down gives "59".
                ' Minutes are padded to two digits; hours are not.
                If intValue + incdec > maxValue Then
                    tb.Text = rolloverValue.ToString(defaultValue)
                ElseIf intValue + incdec < rolloverValue Then
                    tb.Text = maxValue.ToString(defaultValue)
                Else
                    tb.Text = (intValue + incdec).ToString(defaultValue)
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Handles any/all 00,15,30 or 45 minute buttons that are part of the case start date/time control
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">System.EventArgs</param>
    ''' <remarks></remarks>
    Private Sub btn00_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn00.Click, btn15.Click, btn30.Click, btn45.Click
        Dim btn As CourtControls.Touch.GlassButton = TryCast(sender, CourtControls.Touch.GlassButton)
        If btn IsNot Nothing Then
            ' The button caption, not its Tag, becomes the minutes value, so changing the caption
            ' changes what is entered.
            Me.txtMinutesTen.Text = btn.Text
        End If
    End Sub


#End Region

#Region "Properties"
    Private WithEvents _caseEvent As cCaseEvent = Nothing
    Private _ucEvents As ucEvents = Nothing
    ''' <summary>
    ''' Case Event object holding the information to be displayed/changed by this control.
    ''' </summary>
    Public Property CaseEvent() As cCaseEvent
        Get
            Return _caseEvent
        End Get
        Set(ByVal value As cCaseEvent)

            ' The previous event is saved before the switch so its pending edits are not lost. On
            ' the first assignment there is nothing to save.
            If Me._caseEvent IsNot Nothing Then Me._caseEvent.Save()

            Me._caseEvent = value

            Me.SetupDisplay()

        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Binds the controls to the current case event and loads the display.
    ''' </summary>
    Private Sub SetupDisplay()
        Me.CreateBindings(Me.CaseEvent)
        Me.LoadControl()
    End Sub
    ''' <summary>
    ''' Creates the converter objects to be used for case date and time items.
    ''' </summary>
    Private Sub CreateConverters()

        ' The converter must exist before any binding is made, which is why it is created in the
        ' constructor.
        Me.CaseStartDateTimeConverter = New FENRIZA_Date_String_Converter_WithTimeEditor(Me.txtCaseStartDateTime, "MM/dd/yyyy")
        Me.CaseStartDateTimeConverter.Hours_Ten_Control = Me.txtHoursTen
        Me.CaseStartDateTimeConverter.Minutes_Ten_Control = Me.txtMinutesTen
        Me.CaseStartDateTimeConverter.AMPM_Control = Me.btnAMPM
        Me.CaseStartDateTimeConverter.SetEventHandlers()

    End Sub
    ''' <summary>
    ''' Dispose of the converters.
    ''' </summary>
    Private Sub DeconstructConverters()

        If Me.CaseStartDateTimeConverter IsNot Nothing Then
            Me.CaseStartDateTimeConverter.Dispose()
            Me.CaseStartDateTimeConverter = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Displays a popup calendar for the selection of the respective date
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub HandleDateChosen(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCaseStartDateTime.Click

        Dim btn As CourtControls.Touch.GlassButton = TryCast(sender, CourtControls.Touch.GlassButton)

        If btn IsNot Nothing Then

            If Me.CaseEvent IsNot Nothing Then

                Dim ChosenDate As Date = Date.MinValue
                ' The "btn" prefix is stripped, so "btnCaseStartDateTime" becomes
                ' "CaseStartDateTime" for the calendar.
                Dim DateName As String = btn.Name.Substring(3)
                Dim ShowTime As Boolean = False

                ChosenDate = Me.CaseEvent.CaseStartDateTime
                ' MinValue means no date is set, so the calendar opens on today.
                If ChosenDate = Date.MinValue Then
                    ChosenDate = Date.Now
                End If
                Using Calendar As New frmShowCalendar(ChosenDate, DateName)
                    Calendar.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
                    ' On cancel the stored date is left unchanged.
                    If Calendar.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Me.CaseEvent.CaseStartDateTime = Calendar.SelectedDate
                    End If
                End Using
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the control with the given casent event held in the object property
    ''' </summary>
    Private Sub LoadControl()

        Me.CreateBindings(Me.CaseEvent)
        Me.Populate_btnCaseEventTypeID()
        Me.Populate_txtCaseStartDateTime()
        Me.Populate_btnCourtResult()

    End Sub
    ''' <summary>
    ''' Assigns possible values to the pop up button
    ''' </summary>
    Private Sub Populate_btnCaseEventTypeID()

        If Me.CaseEvent Is Nothing Then
            Me.btnCaseEventTypeID.Text = "Not Selected"
            Exit Sub
        End If

        ' A type ID of 0 or less means none. The parent event's type is then shown for display
        ' only and is not stored.
        If Me.CaseEvent.CaseEventTypeID > 0 Then
            Me.btnCaseEventTypeID.Text = Me.CaseEvent.CaseEventTypeDescription
        Else
            If Me.CaseEvent.ParentEvent IsNot Nothing Then
                If Me.CaseEvent.ParentEvent.EventTypeID > 0 Then
                    Me.btnCaseEventTypeID.Text = Me.CaseEvent.ParentEvent.EventTypeDescription
                Else
                    Me.btnCaseEventTypeID.Text = "Not Selected"
                End If
            Else
                Me.btnCaseEventTypeID.Text = "Not Selected"
            End If

        End If

    End Sub
    ''' <summary>
    ''' Assigns start date info to the proper controls
    ''' </summary>
    Private Sub Populate_txtCaseStartDateTime()

        If Me.CaseEvent Is Nothing Then
            Me.txtCaseStartDateTime.Text = String.Empty
            Exit Sub
        End If

        ' MinValue means no date, so the box is shown blank.
        If Me.CaseEvent.CaseStartDateTime > Date.MinValue Then
            Me.txtCaseStartDateTime.Text = Me.CaseEvent.CaseStartDateTime.ToString("M/d/yyyy")
        Else
            Me.txtCaseStartDateTime.Text = String.Empty
        End If
    End Sub
    ''' <summary>
    ''' Assigns court result info to the pop up button
    ''' </summary>
    Private Sub Populate_btnCourtResult()

        If Me.CaseEvent Is Nothing Then
            Me.btnCourtResult.Text = "Not Selected"
            Exit Sub
        End If

        Dim cty As cCourtTypeCourtResult

        ' The first match across all court types supplies the description, so a code shared by
        ' several court types shows the first one's text.
        cty = CourtGlobals.Globals.CourtTypes.SelectMany(Function(x) x.CourtTypeCourtResults).Where(Function(x) x.CourtResult.Trim.ToLower = Me.CaseEvent.CourtResult.Trim.ToLower).FirstOrDefault

        If cty IsNot Nothing Then
            Me.btnCourtResult.Text = cty.CourtResultDescription
        Else
            Me.btnCourtResult.Text = "Not Selected"
        End If
        cty = Nothing

    End Sub
    ''' <summary>
    ''' Creates the bindings for all controls on the screen to their corresponding case event
    ''' </summary>
    ''' <param name="ce">cCaseEvent</param>
    Private Sub CreateBindings(ByVal ce As cCaseEvent)
        ' Old bindings are cleared first, so repeated calls do not stack bindings on the same
        ' controls.
        Me.ClearBindings()

        If ce Is Nothing Then
            Exit Sub
        End If

        Dim b As Windows.Forms.Binding = Nothing

        b = New Binding("DateValue", ce, "CaseStartDateTime", True, DataSourceUpdateMode.OnPropertyChanged, "", "MM/dd/yyyy")
        ' The flag is set before the binding is attached and read, so it is already in place when
        ' the first value arrives.
        Me.CaseStartDateTimeConverter.Initial = True
        Me.CaseStartDateTimeConverter.DataBindings.Add(b)
        b.ReadValue()

        b = New Binding("Text", ce, "CancelReason", True, DataSourceUpdateMode.OnPropertyChanged, "", "")
        Me.txtCancelReason.DataBindings.Add(b)
        b.ReadValue()
        b = New Binding("Text", ce, "Remark", True, DataSourceUpdateMode.OnPropertyChanged, "", "")
        Me.txtRemark.DataBindings.Add(b)
        b.ReadValue()

        b = New Binding("Text", ce, "JACSMotionDescription", True, DataSourceUpdateMode.OnPropertyChanged, "", "N")
        Me.txtJACSMotionDescription.DataBindings.Add(b)
        b.ReadValue()

    End Sub
    Private Sub ClearBindings()

        ' After disposal the converter is Nothing, so only the text boxes are cleared then.
        If Me.CaseStartDateTimeConverter IsNot Nothing Then Me.CaseStartDateTimeConverter.DataBindings.Clear()

        Me.txtCancelReason.DataBindings.Clear()
        Me.txtRemark.DataBindings.Clear()
        Me.txtJACSMotionDescription.DataBindings.Clear()

    End Sub

    Private Sub ucEvent_Touch_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.DeconstructConverters()
    End Sub
    ''' <summary>
    ''' Working method that handles creating and instantiating the pop up lookup form.
    ''' </summary>
    ''' <param name="title">String</param>
    ''' <param name="lookups">Business.cLookups</param>
    ''' <param name="selected">List(Of Business.cLookup)</param>
    ''' <param name="multi">Boolean</param>
    ''' <returns>List(Of Business.cLookup)</returns>
    Private Function PopLookups(ByVal title As String, ByVal lookups As Business.cLookups, ByVal selected As List(Of Business.cLookup), ByVal multi As Boolean) As List(Of Business.cLookup)
        Dim results As List(Of Business.cLookup) = Nothing
        Using poplookup As New CourtControls.frmPopLookups(title, lookups, multi, False)
            poplookup.SelectLookupsSilent(selected)
            If poplookup.ShowDialog = DialogResult.OK Then
                results = poplookup.SelectedItems
            Else
                ' On cancel the caller's own list is returned unchanged, so callers treat cancel
                ' as keeping the current value.
                results = selected
            End If
        End Using
        Return results
    End Function
#End Region

    ''' <summary>
    ''' This walks up the Parent chain to the nearest frmMain. The start control itself is not
    ''' tested, and the result is Nothing if no frmMain is found.
    ''' </summary>
    Private Function FindParentForm(ByVal startControl As Windows.Forms.Control) As frmMain
        Dim parentControl As Windows.Forms.Control = startControl.Parent
        If parentControl IsNot Nothing Then
            If Not TypeOf parentControl Is frmMain Then
                Return FindParentForm(parentControl)
            Else
                Return TryCast(parentControl, frmMain)
            End If
        Else
            Return Nothing
        End If
    End Function

End Class
