' Dialog for entering or editing one judgement term: its length in years, months and days, a type
' picked from lookup-driven buttons, a LIFE, DEATH or UNKNOWN code, and cost, hours and county.
' The constructors create or adopt the term, and SetupDisplay builds the header, the type buttons
' and the enabled codes for the term type. The one-argument constructor then copies the term's
' current values onto the controls. An on-screen keypad types into whichever length box the entry
' mode points at. Selections live in _typeSelected, _codeSelected and each button's Tag flag, and
' OK validates the text fields before writing everything back into the term.
Imports FENRIZA.Court.Business

Public Class frmJudgementTerm

#Region " Enumerations "
    ''' <summary>
    ''' Says which length box the keypad and backspace buttons write to; None makes both do nothing.
    ''' </summary>
    Private Enum eEntryMode
        Days = 0
        Months = 1
        Years = 3
        None = 4
    End Enum
#End Region

#Region " Private Variables "
    ''' <summary>
    ''' The term being edited, either the caller's object or a new one built from the type.
    ''' btnOk_Click is the only place that writes to it.
    ''' </summary>
    Private _term As cInCourtJudgementTerm
    ''' <summary>
    ''' Holds the code part of the selected type button's name, such as ABC from Type_ABC, or an
    ''' empty string when no type is selected.
    ''' </summary>
    Private _typeSelected As String = String.Empty
    ''' <summary>
    ''' An empty string means no code is selected. A selected code does not bypass the length
    ''' checks in ValidateData.
    ''' </summary>
    Private _codeSelected As String = String.Empty
    ''' <summary>
    ''' Starts as None, so keypad presses are ignored until a mode button is clicked or a length box
    ''' is entered.
    ''' </summary>
    Private _entryMode As eEntryMode = eEntryMode.None
#End Region

#Region " Constructors "
    ''' <summary>Create a new instance of this form</summary>
    Private Sub New()
        ' InitializeComponent must run here, before the public constructors touch any panel or
        ' button.
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>Create a new instance of this form of a specific term type.</summary>
    ''' <param name="type"></param>
    ''' <param name="term"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal type As cInCourtJudgementTerm.eTermType, ByVal term As cInCourtJudgementTerm)
        Me.New()
        ' A Nothing term gives a fresh term of the given type; otherwise the caller's object is
        ' edited in place.
        If term Is Nothing Then
            _term = New cInCourtJudgementTerm(type)
        Else
            _term = term
        End If
        ' This follows the type argument, while SetupDisplay follows _term.TermType; the two
        ' always agree when called from the one-argument constructor.
        pnlCommunityService.Visible = type = cInCourtJudgementTerm.eTermType.CommunityControl
        SetupDisplay()
    End Sub

    ''' <summary>Create a new instance of this form.</summary>
    ''' <param name="term"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal term As cInCourtJudgementTerm)
        ' PopulateValues has to run after SetupDisplay, because the type buttons it searches for
        ' are only created there.
        Me.New(term.TermType, term)
        PopulateValues()
    End Sub
#End Region

#Region " Public Properties "
    ''' <summary>
    ''' Read by the caller after the dialog closes. After OK it holds the edited values; after
    ''' Cancel no field has been written.
    ''' </summary>
    Public ReadOnly Property JudgementTerm() As cInCourtJudgementTerm
        Get
            Return _term
        End Get
    End Property
#End Region

    Private WriteOnly Property Header() As String
        Set(ByVal value As String)
            lblTermType.Text = value
        End Set
    End Property

#Region " Private Methods "
    ''' <summary>Sets the fields on the form to values of the term object.</summary>
    Private Sub PopulateValues()
        With _term

            ' Only the value is copied here; the Enter handler, not this code, sets the entry
            ' mode.
            Years.Text = .Years.ToString
            Months.Text = .Months.ToString
            Days.Text = .Days.ToString
            ' An empty TypeCode leaves every type button unselected. A term type with no lookup
            ' table has no buttons, so nothing is found.
            If .TypeCode.Length > 0 Then
                For Each ctrl As Control In pnlTypes.Controls
                    If TypeOf (ctrl) Is Button AndAlso
                        ctrl.Name.EndsWith("_" & .TypeCode) Then
                        item_selected(ctrl, EventArgs.Empty)
                        Exit For
                    End If
                Next
            End If

            ' Only these three codes are restored. Any other code selects nothing, so
            ' _codeSelected stays empty and pressing OK writes an empty Code back. Calling
            ' item_selected directly works even on a disabled button.
            Select Case .Code
                Case "DEATH"
                    item_selected(Code_DEATH, EventArgs.Empty)
                Case "LIFE"
                    item_selected(Code_LIFE, EventArgs.Empty)
                Case "UNKNOWN"
                    item_selected(Code_UNKNOWN, EventArgs.Empty)
            End Select

            ' For example, 1234.5 shows as 1234.50 and 0 shows as 0.00, with no thousands
            ' separator.
            Cost.Text = Format(.Cost, "###0.00")
            Hours.Text = .Hours.ToString
            County.Text = .County
        End With
    End Sub

    ''' <summary>Customize the UI for the type of term selected.</summary>
    Private Sub SetupDisplay()
        ' Removes any existing buttons so that only the lookup-driven buttons for this term type
        ' are left.
        pnlTypes.Controls.Clear()

        Dim table As DataTable

        ' A term type not listed here leaves the label text from the designer unchanged.
        Select Case _term.TermType
            Case cInCourtJudgementTerm.eTermType.CommunityControl
                Me.Header = "Community Control"
            Case cInCourtJudgementTerm.eTermType.ConfinementMax
                Me.Header = "Confinement - Maximum"
            Case cInCourtJudgementTerm.eTermType.ConfinementMin
                Me.Header = "Confinement - Minimum"
            Case cInCourtJudgementTerm.eTermType.CreditTimeServed
                Me.Header = "Credit Time Served"
            Case cInCourtJudgementTerm.eTermType.DLRestriction
                Me.Header = "Driver's License Restriction"
            Case cInCourtJudgementTerm.eTermType.DLSuspension
                Me.Header = "Driver's License Suspension"
            Case cInCourtJudgementTerm.eTermType.DrugTerm
                Me.Header = "Drug Term"
            Case cInCourtJudgementTerm.eTermType.Probation
                Me.Header = "Probation"
            Case cInCourtJudgementTerm.eTermType.Restitution
                Me.Header = "Restitution"
            Case cInCourtJudgementTerm.eTermType.Suspended
                Me.Header = "Suspended"
        End Select
        table = Nothing

        ' Only Probation, ConfinementMax and the two driver's license types have a type list.
        ' Every other type gets no buttons.
        Select Case _term.TermType
            Case cInCourtJudgementTerm.eTermType.Probation
                table = CourtGlobal.Globals.Lookups.ProbationType.ToTable
            Case cInCourtJudgementTerm.eTermType.ConfinementMax
                table = CourtGlobal.Globals.Lookups.ConfinementType.ToTable
            Case cInCourtJudgementTerm.eTermType.DLRestriction, cInCourtJudgementTerm.eTermType.DLSuspension
                table = CourtGlobal.Globals.Lookups.DLAction.ToTable
            Case Else
                table = Nothing
        End Select

        If Not IsNothing(table) Then
            table.DefaultView.Sort = "Description"

            Dim btn As Button
            Dim rowData As DataRow

            Dim buttonLocation As New Point(9, 3)
            Dim columnCount As Integer = 0

            ' The buttons go into a grid three wide, in Description order. Each button is 179 by
            ' 23 with a 6-pixel gap, so index 0 sits at (9,3), index 1 at (194,3), index 2 at
            ' (379,3) and index 3 wraps to (9,32).
            For index As Integer = 0 To table.DefaultView.Count - 1
                rowData = table.DefaultView(index).Row
                ' The button name becomes Type_ plus the code, which item_selected and
                ' PopulateValues later rely on.
                btn = GetSelectionButton(rowData.Item("Code").ToString, _
                                         rowData.Item("Description").ToString, _
                                         "Type")
                btn.Location = buttonLocation
                pnlTypes.Controls.Add(btn)

                If columnCount = 2 Then
                    columnCount = 0
                    buttonLocation.X = 9
                    buttonLocation.Y += (btn.Height + 6)
                Else
                    columnCount += 1
                    buttonLocation.X += (btn.Width + 6)
                End If
            Next

        Else
            pnlType.Enabled = False
        End If

        ' Sets which codes each term type allows. Probation and DLRestriction allow LIFE only,
        ' both confinement types allow LIFE and DEATH, and CreditTimeServed allows UNKNOWN only.
        ' Every other type disables the whole code panel.
        Select Case _term.TermType
            Case cInCourtJudgementTerm.eTermType.Probation, _
                cInCourtJudgementTerm.eTermType.DLRestriction
                Me.Code_LIFE.Enabled = True
                Me.Code_DEATH.Enabled = False
                Me.Code_UNKNOWN.Enabled = False
            Case cInCourtJudgementTerm.eTermType.ConfinementMax, _
                cInCourtJudgementTerm.eTermType.ConfinementMin
                Me.Code_LIFE.Enabled = True
                Me.Code_DEATH.Enabled = True
                Me.Code_UNKNOWN.Enabled = False
            Case cInCourtJudgementTerm.eTermType.CreditTimeServed
                Me.Code_LIFE.Enabled = False
                Me.Code_DEATH.Enabled = False
                Me.Code_UNKNOWN.Enabled = True
            Case Else
                pnlCode.Enabled = False
        End Select

        Days.Focus()

        ' The table is disposed once its rows have become buttons; nothing later reads it.
        If Not IsNothing(table) Then table.Dispose()
    End Sub

    ''' <summary>Validates the data in the form and then creates the response credit time.
    ''' Returns true if the values have been sucessfully put into the term object.
    ''' </summary>
    Private Function ValidateData() As Boolean

        ' The three length fields, the cost and the hours are checked whether or not a code is
        ' selected, because all of them are converted when OK is pressed.
        Dim isValid As Boolean = True
        ' The parsed results are thrown away. Only whether parsing succeeded matters, because
        ' btnOk_Click converts the text again.
        Dim parsedInteger As Integer
        Dim parsedDecimal As Decimal

        Dim sYears As String = Me.Years.Text.Trim
        Dim sMonths As String = Me.Months.Text.Trim
        Dim sDays As String = Me.Days.Text.Trim

        ' all the values must not be blank and contain whole numbers.
        If sYears.Length <= 0 OrElse Not Integer.TryParse(sYears, parsedInteger) Then
            isValid = False
        End If
        If sMonths.Length <= 0 OrElse Not Integer.TryParse(sMonths, parsedInteger) Then
            isValid = False
        End If
        If sDays.Length <= 0 OrElse Not Integer.TryParse(sDays, parsedInteger) Then
            isValid = False
        End If
        ' Cost and Hours are not checked for blankness separately, because an empty string already
        ' fails TryParse.
        If Not Decimal.TryParse(Me.Cost.Text, parsedDecimal) Then
            isValid = False
        End If
        If Not Integer.TryParse(Me.Hours.Text, parsedInteger) Then
            isValid = False
        End If

        Return isValid
    End Function

    ''' <summary>When the text boxes are clicked the form needs to be put into the correct mode.</summary>
    Private Sub ChangeEntryMode(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_Years.Click, _
            btn_Months.Click, _
            btn_Days.Click
        ' The Tag on each mode button is its selected flag. This method clears the other two
        ' buttons back to light blue and marks the clicked one orange, so exactly one mode button
        ' is highlighted afterwards.
        Dim btn As Button = DirectCast(sender, Button)
        Select Case btn.Name
            Case "btn_Years"
                _entryMode = eEntryMode.Years
                btn_Months.Tag = False
                btn_Months.BackColor = Color.FromArgb(195, 219, 255)
                btn_Days.Tag = False
                btn_Days.BackColor = Color.FromArgb(195, 219, 255)
            Case "btn_Months"
                _entryMode = eEntryMode.Months
                btn_Years.Tag = False
                btn_Years.BackColor = Color.FromArgb(195, 219, 255)
                btn_Days.Tag = False
                btn_Days.BackColor = Color.FromArgb(195, 219, 255)
            Case "btn_Days"
                _entryMode = eEntryMode.Days
                btn_Months.Tag = False
                btn_Months.BackColor = Color.FromArgb(195, 219, 255)
                btn_Years.Tag = False
                btn_Years.BackColor = Color.FromArgb(195, 219, 255)
        End Select
        btn.Tag = True
        btn.BackColor = Color.FromArgb(247, 192, 91)
    End Sub

    ''' <summary>Setup a button to be a dynamic list of types.</summary>
    ''' <param name="code"></param>
    ''' <param name="description"></param>
    ''' <param name="selectionType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectionButton(ByVal code As String, _
                                       ByVal description As String, _
                                       ByVal selectionType As String) As Button
        ' Tag starts as False, which item_selected reads as not selected. The click handler is
        ' wired here because these buttons do not exist at design time.
        Dim btn As New Button
        With btn
            .BackColor = Color.FromArgb(195, 219, 255)
            .FlatAppearance.BorderColor = Color.FromArgb(127, 157, 185)
            .FlatAppearance.MouseDownBackColor = Color.FromArgb(247, 192, 91)
            .FlatAppearance.MouseOverBackColor = Color.FromArgb(251, 225, 159)
            .FlatStyle = FlatStyle.Flat
            .Name = selectionType & "_" & code
            .Size = New Size(179, 23)
            .Text = description.ToUpper
            .Tag = False
            .TextAlign = ContentAlignment.MiddleLeft
            .UseVisualStyleBackColor = False
        End With
        ' Type buttons share item_selected with the code buttons, and the Type name prefix tells
        ' the two apart.
        AddHandler btn.Click, AddressOf item_selected
        Return btn

    End Function
#End Region

#Region " Event Handlers "
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Nothing is written to the term unless every field parses. The untrimmed text is
        ' converted again below; surrounding spaces are accepted by those conversions.
        If ValidateData() Then
            With _term
                ' When nothing is selected, the code and the type code are written as empty
                ' strings.
                .Code = _codeSelected
                .Cost = Convert.ToDecimal(Cost.Text)
                .County = County.Text
                .Days = Convert.ToInt32(Days.Text)
                .Hours = Convert.ToInt32(Me.Hours.Text)
                .Months = Convert.ToInt32(Months.Text)
                .TypeCode = _typeSelected
                .Years = Convert.ToInt32(Years.Text)
            End With
            DialogResult = DialogResult.OK
            Close()
        Else
            CourtGlobal.DisplayCourtException("Error in data", _
                                              "Length of Term values must be numeric", _
                                              CourtException.MessageType.Error)
        End If


    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub item_selected(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Code_LIFE.Click, _
            Code_DEATH.Click, _
            Code_UNKNOWN.Click

        Dim source As Button = DirectCast(sender, Button)
        ' Only dynamically built buttons have names starting with Type; Code_LIFE, Code_DEATH and
        ' Code_UNKNOWN fall to the code branch.
        If source.Name.StartsWith("Type") Then

            ' TYPE SELECTION - only one type can be selected at a time.
            ' for type selections: toggle the selection on/off
            ' when turning a selection on unselect any existing selection
            If Convert.ToBoolean(source.Tag) = True Then
                _typeSelected = String.Empty
                source.Tag = False
                source.BackColor = CourtConstants.Colors.ContrastBlue
            Else
                ' Takes the second piece of the name. Type_ABC gives ABC, but a code containing an
                ' underscore, such as A_B, would give only A.
                _typeSelected = source.Name.Split("_".ToCharArray)(1)
                For Each ctrl As Control In pnlTypes.Controls
                    If TypeOf (ctrl) Is Button AndAlso Convert.ToBoolean(ctrl.Tag) = True Then
                        DirectCast(ctrl, Button).Tag = False
                        DirectCast(ctrl, Button).BackColor = CourtConstants.Colors.ContrastBlue
                        ' Stopping at the first hit is enough, because this toggle logic keeps at
                        ' most one button selected per panel.
                        Exit For
                    End If
                Next

                source.Tag = True
                source.BackColor = CourtConstants.Colors.MediumOrange

            End If

        Else


            ' CODE SELECTION - only one code can be selected at a time.
            ' for code selections: toggle the selection on/off
            ' when turning a selection on unselect any existing selection
            If Convert.ToBoolean(source.Tag) = True Then
                _codeSelected = String.Empty
                source.Tag = False
                source.BackColor = CourtConstants.Colors.ContrastBlue
            Else
                ' For example, Code_DEATH gives DEATH, the value that btnOk_Click stores in the
                ' term's Code.
                _codeSelected = source.Name.Split("_".ToCharArray)(1)
                For Each ctrl As Control In pnlCode.Controls
                    If TypeOf (ctrl) Is Button AndAlso Convert.ToBoolean(ctrl.Tag) = True Then
                        DirectCast(ctrl, Button).Tag = False
                        DirectCast(ctrl, Button).BackColor = CourtConstants.Colors.ContrastBlue
                        Exit For
                    End If
                Next

                source.Tag = True
                source.BackColor = CourtConstants.Colors.MediumOrange

            End If

        End If

    End Sub
#End Region

    Private Sub KeyPad_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_1.Click, _
            btn_2.Click, _
            btn_3.Click, _
            btn_4.Click, _
            btn_5.Click, _
            btn_6.Click, _
            btn_7.Click, _
            btn_8.Click, _
            btn_9.Click, _
            btn_00.Click, _
            btn_0.Click

        ' The button text is the digit string to add, so btn_00 adds two zeros at once.
        Dim keyPressed As String = DirectCast(sender, Button).Text

        Dim textControl As TextBox = Nothing
        Select Case _entryMode
            Case eEntryMode.Days
                textControl = Days
            Case eEntryMode.Months
                textControl = Months
            Case eEntryMode.Years
                textControl = Years
            Case eEntryMode.None
                Exit Sub
        End Select

        ' A lone 0 is replaced rather than extended. For example, 0 then 7 gives 7, and 12 then 00
        ' gives 1200.
        If textControl.Text = "0" Then
            textControl.Text = keyPressed
        Else
            textControl.Text &= keyPressed
        End If

    End Sub
    Private Sub TermLengthTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Years.Enter, _
            Months.Enter, _
            Days.Enter
        ' Entering a box runs the same highlight logic as clicking its mode button, so keyboard
        ' focus and keypad target stay in step.
        Dim txtbox As TextBox = DirectCast(sender, TextBox)
        Select Case txtbox.Name
            Case "Years"
                ChangeEntryMode(btn_Years, e)
            Case "Months"
                ChangeEntryMode(btn_Months, e)
            Case "Days"
                ChangeEntryMode(btn_Days, e)
            Case Else
                _entryMode = eEntryMode.None
        End Select
    End Sub

    Private Sub btn_Backspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Backspace.Click

        Dim textControl As TextBox = Nothing
        Select Case _entryMode
            Case eEntryMode.Days
                textControl = Days
            Case eEntryMode.Months
                textControl = Months
            Case eEntryMode.Years
                textControl = Years
            Case eEntryMode.None
                Exit Sub
        End Select

        ' A box that would become empty is reset to 0. For example, 7 becomes 0 and 120 becomes
        ' 12.
        If (textControl.Text.Length <= 1) Then
            textControl.Text = "0"
        Else
            Dim value As String = textControl.Text.Trim
            textControl.Text = value.Substring(0, (value.Length - 1))
        End If

    End Sub

    Private Sub TermLengthBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Years.KeyUp, _
            Months.KeyUp, _
            Days.KeyUp
        ' At KeyUp any typed decimal point is already in the text, so marking the key as handled
        ' does not remove it; the Replace below does.
        If e.KeyCode = Keys.Decimal Or e.KeyCode = Keys.Tab Then
            ' Remove the illegal character.
            Dim box As TextBox = DirectCast(sender, TextBox)
            ' Consume the Keystroke.
            e.Handled = True

            ' Days is treated as the last length box, so the decimal or Tab key jumps to OK; the
            ' other boxes move on with a simulated Tab.
            If box.Name = "Days" Then
                btnOk.Focus()
            Else
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If


            ' Strips every period from the box that raised the event. For example, 12. becomes 12,
            ' which keeps the integer checks in ValidateData passing.
            box.Text = box.Text.Replace(".", "")
        End If
    End Sub

End Class
