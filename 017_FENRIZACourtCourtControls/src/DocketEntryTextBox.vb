' Turns typed docket codes, docket group codes and abbreviations into docket entry text while the
' user edits one docket line. Keystrokes are uppercased as they are typed. Tab, Return, Space,
' Escape, loss of focus and validation all lead into CheckDocketCode. CheckDocketCode looks the
' text up, replaces it with the code's docket text or code, and records DocketCodeID and
' DocketGroupID. It then either selects the first "@" placeholder for the user to fill or raises
' FinishEdit. CheckWords replaces the word before the caret with its abbreviation substitution.
' The flags _checkedAlready, _finishingEdit and _finishedEdit are shared by these handlers to
' decide whether a check still runs, and StartEditClearVariables resets them for a new line.
Imports FENRIZA.Court.Business
Imports Infragistics.Win.UltraWinToolbars
Imports System.Windows.Forms

Partial Public Class DocketEntryTextBox

    ''' <summary>
    ''' FinishEdit is raised with the control's Parent as sender, not the control itself, each time
    ''' a line is completed or abandoned.
    ''' </summary>
    Public Delegate Sub FinishEditEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event FinishEdit As FinishEditEventHandler
    ''' <summary>
    ''' Source of docket groups and codes; when it is Nothing, CheckDocketCode skips the group
    ''' lookup and searches Globals.DocketCodes instead.
    ''' </summary>
    Private _courtType As cCourtType
    ''' <summary>
    ''' 0 means no docket code is chosen; CheckDocketCode sets it on a match, and Escape or Return
    ''' on an empty line clears it back to 0.
    ''' </summary>
    Private _docketCodeID As Integer = 0
    ''' <summary>
    ''' Becomes True after a lookup finds no match or after Return has been handled once. From then
    ''' on KeyDown stops intercepting keys unless an "@" remains, and CheckDocketCode stops
    ''' selecting placeholders while EnableCheckDocketCode is True. Validating resets it to False.
    ''' </summary>
    Private _checkedAlready As Boolean = False
    ''' <summary>
    ''' Set once CheckDocketCode has raised FinishEdit, or on Escape; Validating then skips every
    ''' check until StartEditClearVariables clears it.
    ''' </summary>
    Private _finishedEdit As Boolean = False
    ''' <summary>
    ''' Set before FinishEdit is raised, and on Escape, so that LostFocus does not run
    ''' CheckDocketCode again.
    ''' </summary>
    Private _finishingEdit As Boolean = False
    Private _docketGroupID As Integer = 0
    Private _icpGlobals As cGlobal = Nothing
    ''' <summary>
    ''' Decides what CheckDocketCode writes into the box: the docket text for DocketText and its
    ''' aliases, the code itself for DocketCode and Code.
    ''' </summary>
    Private _docketEntryText As DocketEntryText = DocketEntryText.DocketText

    ''' <summary>
    ''' Re-entrancy guard for CheckDocketCode; a nested call, for example from LostFocus while one
    ''' of its message boxes is shown, returns False at once.
    ''' </summary>
    Private _checkingDocketCode As Boolean = False

    ''' <summary>
    ''' The aliases share the values of the two base members, so every comparison sees only
    ''' DocketCode (0) or DocketText (1).
    ''' </summary>
    Public Enum DocketEntryText
        DocketCode
        DocketText
        ' The in-court docket entry fills in the docket text as DocketText does.
        Docket = DocketText
        ' The scan batch's code box writes the code, the other screens the docket text.
        Code = DocketCode
        Description = DocketText
        CaseDocket = DocketText
        [Short] = DocketText
    End Enum

    ''' <summary>
    ''' The sender is the docket group's code entry rather than the control.
    ''' </summary>
    Public Delegate Sub AddThisDocketFromGroupEventHandler(ByVal sender As FENRIZA.Court.Business.cDocketGroupDocketCode, _
                                                           ByVal e As System.EventArgs)
    Public Event AddThisDocketFromGroup As AddThisDocketFromGroupEventHandler

    Public Sub New(ByVal ct As cCourtType, Optional ByVal docketEntryText As DocketEntryText = DocketEntryText.DocketText)
        InitializeComponent()
        Me.BorderStyle = BorderStyle.None
        _courtType = ct
        Me.HideSelection = False
        _docketEntryText = docketEntryText
    End Sub
    ''' <summary>
    ''' ICPGlobals is consulted only when Globals is Nothing.
    ''' </summary>
    Public Sub New(ByVal ct As cCourtType, ByVal picpglobals As cGlobal, Optional ByVal docketEntryText As DocketEntryText = DocketEntryText.DocketText)
        InitializeComponent()
        _icpGlobals = picpglobals
        Me.BorderStyle = BorderStyle.None
        _courtType = ct
        Me.HideSelection = False
        _docketEntryText = docketEntryText
    End Sub
    ''' <summary>
    ''' When False, CheckDocketCode selects the first "@" of a matched text even after
    ''' _checkedAlready has been set.
    ''' </summary>
    Private _EnableCheckDocketCode As Boolean = True
    Public Property EnableCheckDocketCode() As Boolean
        Get
            Return _EnableCheckDocketCode
        End Get
        Set(ByVal value As Boolean)
            _EnableCheckDocketCode = value
        End Set
    End Property
    ''' <summary>
    ''' LostFocus and Validating check the text only while EnableAutoComplete is True and
    ''' SuppressDocketCodeCheck is False.
    ''' </summary>
    Private _EnableAutoComplete As Boolean = True
    Public Property EnableAutoComplete() As Boolean
        Get
            Return _EnableAutoComplete
        End Get
        Set(ByVal value As Boolean)
            _EnableAutoComplete = value
        End Set
    End Property

    Private _SuppressDocketCodeCheck As Boolean = False
    Public Property SuppressDocketCodeCheck() As Boolean
        Get
            Return _SuppressDocketCodeCheck
        End Get
        Set(ByVal value As Boolean)
            _SuppressDocketCodeCheck = value
        End Set
    End Property

    ''' <summary>
    ''' Length of a protected prefix; for "Petitioner by " it is 14. Left and Backspace are
    ''' swallowed at or before it, and SelectionChanged moves the caret back to it.
    ''' </summary>
    Private _MinPosition As Integer = 0
    Public Property MinPosition() As Integer
        Get
            Return _MinPosition
        End Get
        Set(ByVal value As Integer)
            _MinPosition = value
        End Set
    End Property


    Public ReadOnly Property ICPGlobals() As cGlobal
        Get
            Return _icpGlobals
        End Get

    End Property

    ''' <summary>
    ''' Globals wins over ICPGlobals, and the result is Nothing when neither is set; Abbreviations
    ''' and DocketCodes below use the same order.
    ''' </summary>
    Private ReadOnly Property MyGlobals() As cGlobal
        Get
            If Globals IsNot Nothing Then
                Return Globals
            ElseIf ICPGlobals IsNot Nothing Then
                Return ICPGlobals
            Else
                Return Nothing
            End If
        End Get
    End Property


    Public ReadOnly Property FinishedEdit() As Boolean
        Get
            Return _finishedEdit
        End Get

    End Property


    ''' <summary>
    ''' Prepares the box for a new docket line by clearing the text, both IDs, the prefix length and
    ''' the three edit flags, so the next LostFocus or Validating runs its checks again.
    ''' </summary>
    Public Sub StartEditClearVariables()
        _docketCodeID = 0
        _checkedAlready = False
        _finishedEdit = False
        _finishingEdit = False
        Me.Text = String.Empty
        _docketGroupID = 0
        Me.MinPosition = 0
    End Sub


    Public Property DocketGroupID() As Integer
        Get
            Return _docketGroupID
        End Get
        Set(ByVal value As Integer)
            _docketGroupID = value
        End Set
    End Property

    Public Property DocketCodeID() As Integer
        Get
            Return _docketCodeID
        End Get
        Set(ByVal value As Integer)
            _docketCodeID = value
        End Set
    End Property


    Public Property CourtType() As cCourtType
        Get
            Return _courtType
        End Get
        Set(ByVal value As cCourtType)
            _courtType = value
        End Set
    End Property


    ''' <summary>
    ''' On a match whose text holds "@", CheckDocketCode has already selected it, and this block
    ''' then only sets _checkedAlready. A failed lookup sets _checkedAlready itself, which skips the
    ''' block, as does an "@" at position 0.
    ''' </summary>
    Public Sub SetDocketCode(ByVal docketCode As String)
        Me.Text = docketCode
        CheckDocketCode(System.EventArgs.Empty)
        Dim index As Integer = Me.Text.IndexOf("@")

        If index > 0 AndAlso _checkedAlready = False Then
            _checkedAlready = True
            Me.SelectionStart = index
            Me.SelectionLength = 1
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Tab, Return and Escape are handled only while the line is unchecked or still holds an "@";
    ''' once it is checked and has no "@", keys pass straight through.
    ''' </summary>
    Public Sub DocketEntryTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Back Then
            'Stop the user from left arrowing, or deleting away characters in the text box (i.e. "Petitioner by ")
            If Me.SelectionStart <= MinPosition Then
                ' Backspace at MinPosition would delete the last prefix character, which is why
                ' the test uses <= rather than <.
                e.Handled = True
                Exit Sub
            End If
        End If

        If _checkedAlready = False OrElse Me.Text.IndexOf("@") >= 0 Then
            If e.KeyCode = Keys.Tab Then
                e.SuppressKeyPress = True
                e.Handled = True
                ' Tab first tries the whole text as a code; on a match the abbreviation pass runs
                ' over the new text and the key ends here.
                If Not Me.Text Is Nothing AndAlso Not String.IsNullOrEmpty(Me.Text.Trim()) AndAlso CheckDocketCode(e) Then
                    'Docket code replaced the "@".
                    CheckWords(True)
                    Exit Sub

                Else
                    ' Collects the positions of every "@", so "FILED BY @ ON @" gives 9 and 14.
                    Dim indecies = Me.Text.Select(Function(item As Char, index As Integer) If(item = "@"c, index, -1)).Where(Function(x) x > -1)

                    If indecies.Count > 0 Then
                        For i = 0 To indecies.Count - 1
                            ' Only placeholders strictly after the caret count. With the first "@"
                            ' selected (caret at 9), Tab jumps to 14; from 14 there is no later
                            ' one, so FinishEdit is raised.
                            If Me.SelectionStart < indecies(i) Then
                                Me.Select(indecies(i), 1)
                                Exit Sub
                            End If
                        Next
                    End If
                    ' No more @ characers to find, move on to next docket entry line
                    RaiseEvent FinishEdit(Me.Parent, e)

                End If

            End If
            If e.KeyCode = Keys.Return Then

                ' Return on an empty line ends editing with no docket code.
                If Me.Text.Trim().Length = 0 Then
                    e.SuppressKeyPress = True
                    e.Handled = True
                    Me.DocketCodeID = 0

                    RaiseEvent FinishEdit(Me.Parent, e)


                Else

                    ' When the text is not a code, its last word is expanded as an abbreviation
                    ' instead.
                    If Not CheckDocketCode(e) Then
                        CheckWords(True)
                    End If
                    ' Return is marked handled only the first time a lookup leaves an "@"
                    ' placeholder unfilled.
                    e.Handled = Me.Text.IndexOf("@") > -1 AndAlso _checkedAlready = False

                    _checkedAlready = True
                End If

            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape abandons the line, and both finish flags are set so that LostFocus and
                ' Validating skip their checks.
                e.Handled = True
                Me.DocketCodeID = 0
                _finishingEdit = True
                _finishedEdit = True
                RaiseEvent FinishEdit(Me.Parent, e)
            End If
        Else
            If e.KeyCode = Keys.Return Then

            End If
        End If

    End Sub

    Private Sub DocketEntryTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Only ASCII a to z are uppercased, and other characters pass unchanged; abbreviation
        ' lookups uppercase the word again in any case.
        If Asc(e.KeyChar) >= Asc("a") AndAlso Asc(e.KeyChar) <= Asc("z") Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub

    Private Sub DocketEntryTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Keys pressed with Alt, Control or Shift, or while text is selected, are ignored here.
        If e.Alt Or e.Control Or e.Shift Or (Me.SelectedText.Length > 0) Then
        Else

            ' After Space, the word just typed is checked for an abbreviation; Space on an empty
            ' line does nothing.
            If e.KeyCode = Keys.Space Then
                If Me.Text.Trim().Length = 0 Then
                    e.SuppressKeyPress = True
                    e.Handled = True
                Else
                    e.Handled = True
                    Me.CheckWords(True)
                End If

            ElseIf e.KeyCode = Keys.Return Then

                If Me.Text.Trim().Length = 0 Then
                    e.SuppressKeyPress = True
                    e.Handled = True
                    Me.DocketCodeID = 0

                    RaiseEvent FinishEdit(Me.Parent, e)


                Else

                    ' This runs on key release, in addition to KeyDown's handling of Return while
                    ' the line is unchecked.
                    e.Handled = True
                    Me.CheckDocketCode(e)
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' Unlike Escape in KeyDown, this leaves the finish flags as they were.
                Me.DocketCodeID = 0
                RaiseEvent FinishEdit(Me.Parent, e)
            End If
        End If
    End Sub
    Private Sub DocketEntryTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Leaving the box runs the lookup unless the edit is already being finished or checks are
        ' turned off.
        If _finishingEdit = False AndAlso EnableAutoComplete AndAlso (Not SuppressDocketCodeCheck) Then
            CheckDocketCode(System.EventArgs.Empty)
        End If
    End Sub
    Private Sub DocketEntryTextBox_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectionChanged
        ' Keeps the caret out of the protected prefix however it gets there, including by
        ' mouse. In a text shorter than the prefix the caret stays at its end (Mono raises
        ' SelectionChanged again when the clamped caret does not move).
        If Me.SelectionStart < Math.Min(MinPosition, Me.TextLength) Then
            Me.SelectionStart = MinPosition
        End If
    End Sub
    Public ReadOnly Property HasMispelling() As Boolean
        Get
            If Me.Text.Trim().Length = 0 Then
                'We're on a new empty line
                Me.Rtf = Me.Rtf.Replace("\ulnone", "").Replace("\ul", "")
            End If
            ' Index 0 cannot match because RTF text begins with "{".
            Return Me.Rtf.IndexOf("\ul") > 0
        End Get
    End Property

    Private ReadOnly Property Abbreviations() As cAbbreviations
        Get
            If Globals IsNot Nothing Then
                Return Globals.Abbreviations
            ElseIf ICPGlobals IsNot Nothing Then
                Return ICPGlobals.Abbreviations
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private ReadOnly Property DocketCodes() As cDocketCodes
        Get
            If Globals IsNot Nothing Then
                Return Globals.DocketCodes
            ElseIf ICPGlobals IsNot Nothing Then
                Return ICPGlobals.DocketCodes
            Else
                Return Nothing
            End If
        End Get
    End Property


    ''' <summary>
    ''' Checks run only for an unfinished, non-empty line with checks enabled; setting e.Cancel
    ''' keeps the focus in the box.
    ''' </summary>
    Private Sub DocketEntryTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        If _finishedEdit Then
            Exit Sub
        End If

        If Me.Text.Trim().Length = 0 Then
            Exit Sub
        End If

        If Not (EnableAutoComplete = True AndAlso (SuppressDocketCodeCheck = False)) Then

            Exit Sub
        End If

        CheckDocketCode(System.EventArgs.Empty)
        ' A match that completes the line has already raised FinishEdit, so validation is
        ' cancelled here rather than going on to the spelling check.
        If _finishedEdit Then
            e.Cancel = True
            Exit Sub
        End If

        ' The word before the caret is expanded, without a trailing space, before the spelling is
        ' judged.
        If Me.CheckWords(False) = True Then
            If Me.HasMispelling Then
                ' The settings reached through MyGlobals decide whether misspelled words may be
                ' kept.
                If MyGlobals.Settings.AllowMispellingsInCaseDockets = False Then
                    e.Cancel = True
                    System.Windows.Forms.MessageBox.Show("Please Correct Spelling Mistakes", "Mispelled Words", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                    System.Windows.Forms.SendKeys.Send("{BACKSPACE}")
                End If
            End If
        Else
            System.Windows.Forms.SendKeys.Send("{BACKSPACE}")
            e.Cancel = True
        End If
        ' An "@" left unfilled after a first lookup also blocks leaving the box.
        If Me.Text.IndexOf("@") >= 0 AndAlso _checkedAlready = False Then
            e.Cancel = True
        End If
        ' Cleared so that the next lookup selects placeholders again.
        _checkedAlready = False

    End Sub

    ''' <summary>
    ''' Returns True only when the text matched an active, non-auto-docket code, either directly or
    ''' as a group's first code, and was replaced. An unknown, inactive or auto-docket code returns
    ''' False, and so does a call made while another is running; inactive and auto-docket codes also
    ''' clear the text.
    ''' </summary>
    Public Function CheckDocketCode(ByVal e As System.EventArgs) As Boolean
        Dim docketCode As cDocketCode = Nothing
        Dim docketGroup As cDocketGroup = Nothing

        ' A nested call leaves here with False before the Try, so it does not clear the guard set
        ' by the running call.
        If _checkingDocketCode Then
            Exit Function
        End If

        Try
            _checkingDocketCode = True

            If Not CourtType Is Nothing Then

                ' A group code wins over a docket code with the same text.
                docketGroup = CourtType.DocketGroups.GetByCode(Me.Text)
                If docketGroup Is Nothing Then

                    docketCode = CourtType.DocketCodes.GetByDocketCodeActive(Me.Text, True)
                    If docketCode Is Nothing Then
                        'The one by cDocketCodeActive does not find docketCodeTitle matches for inactive or deleted docket codes.  
                        'If we find no match, we run the more compute intensive query DocketCodes.GetByDocketCode(Me.Text)
                        docketCode = Me.CourtType.DocketCodes.GetByDocketCode(Me.Text)

                    End If


                Else
                    If docketGroup.DocketGroupDocketCodes.Count = 0 Then
                        ' A docket group without docket codes is skipped, so the text is still matched
                        ' against the docket codes.
                        docketGroup = Nothing
                        docketCode = Me.CourtType.DocketCodes.GetByDocketCodeActive(Me.Text, True)
                        If docketCode Is Nothing Then
                            'The one by cDocketCodeActive does not find docketCodeTitle matches for inactive or deleted docket codes.  
                            'If we find no match, we run the more compute intensive query DocketCodes.GetByDocketCode(Me.Text)
                            docketCode = Me.CourtType.DocketCodes.GetByDocketCode(Me.Text)
                        End If
                    End If


                End If

            Else
                ' Without a court type there is no group lookup, and Globals must then be set.
                docketCode = Globals.DocketCodes.GetByDocketCodeActive(Me.Text, True)
                If docketCode Is Nothing Then
                    'The one by cDocketCodeActive does not find docketCodeTitle matches for inactive or deleted docket codes.  
                    'If we find no match, we run the more compute intensive query DocketCodes.GetByDocketCode(Me.Text)
                    docketCode = Globals.DocketCodes.GetByDocketCode(Me.Text)

                End If

            End If

            If Not docketGroup Is Nothing Then
                Me.DocketGroupID = docketGroup.DocketGroupID
                ' A group enters its first code in sequence, looked up by ID in the court type and
                ' then in MyGlobals. DocketGroupID stays set even if neither lookup finds the
                ' code.
                docketCode = Me.CourtType.DocketCodes.GetByDocketCodeID(docketGroup.DocketGroupDocketCodes.GetFirstInSequence().DocketCodeID)
                If docketCode Is Nothing Then
                    docketCode = Me.MyGlobals.DocketCodes.GetByDocketCodeID(docketGroup.DocketGroupDocketCodes.GetFirstInSequence().DocketCodeID)
                End If
            End If


            If Not docketCode Is Nothing Then
                If docketCode.Active = False Then
                    Me.Text = String.Empty
                    MessageBox.Show("Docket Code """ + docketCode.DocketCode + """ is not active.  Please enter a different docket code.", "Inactive Docket Code", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                If docketCode.AutoDocket = True Then
                    'We don't want the user to pick auto docket codes.
                    Me.Text = String.Empty
                    MessageBox.Show("Docket Code """ + docketCode.DocketCode + """ is an auto-docket and cannot be added manually to a case.  Please enter a different docket code.", "Auto-Docket Code Entered", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Return False
                Else

                    Me.Text = If(Me._docketEntryText = DocketEntryText.DocketText, docketCode.DocketText, docketCode.DocketCode)
                    Me.DocketCodeID = docketCode.DocketCodeID
                    Dim txpos As Integer = Me.Text.IndexOf("@")
                    ' When a placeholder is to be filled, its "@" is selected; otherwise the line
                    ' is complete. _finishingEdit is set before FinishEdit is raised, but
                    ' _finishedEdit only after the handler returns, so the handler still sees
                    ' FinishedEdit as False.
                    If txpos > -1 AndAlso (Not _checkedAlready OrElse EnableCheckDocketCode = False) Then
                        Me.SelectionStart = txpos
                        Me.SelectionLength = 1
                        Me.Refresh()
                    Else
                        _finishingEdit = True
                        RaiseEvent FinishEdit(Me.Parent, e)
                        _finishedEdit = True

                    End If
                    Return True

                End If
            End If
            ' Reached only when nothing matched; marks the text as checked so that later Tab and
            ' Return presses treat it as free text.
            _checkedAlready = True

        Finally
            ' This also runs after each Return inside the Try, so the guard is always cleared.
            _checkingDocketCode = False

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Replaces the last word before the caret with its abbreviation's substitution, or with the
    ''' stored abbreviation when the substitution is empty, optionally followed by one space. It
    ''' then moves the caret to the end and always returns True.
    ''' </summary>
    Private Function CheckWords(ByVal appendSpace As Boolean) As Boolean
        Dim index As Integer = Me.SelectionStart

        Dim partOfText As String = Me.Text.Substring(0, Me.SelectionStart).Trim()
        Dim words() As String = partOfText.Trim().Split(" ".ToCharArray())

        ' The text is split on single spaces; with nothing before the caret the word is an empty
        ' string.
        Dim word As String = words(words.Length - 1)

        ' Example: in "FILED MTN " with the caret at 10, the word is "MTN" and the selection
        ' starts at 9 - 3 = 6, covering exactly "MTN".
        If Me.Abbreviations.ContainsKey(word.ToUpper) Then

            ' Selects the word just before the caret.
            Me.SelectionStart = Me.Text.Substring(0, index).TrimEnd().Length - word.Length
            Me.SelectionLength = word.Length
            Dim abbrev As cAbbreviation = Me.Abbreviations.GetByAbbreviation(word.ToUpper())
            If Not abbrev Is Nothing Then
                If abbrev.Substitution.Length > 0 Then
                    Me.SelectedText = abbrev.Substitution + IIf(appendSpace, Space(1), "").ToString()
                Else
                    Me.SelectedText = abbrev.Abbreviation + IIf(appendSpace, Space(1), "").ToString()
                End If
            End If


            ' A value past the end places the caret after the last character.
            Me.SelectionStart = Me.TextLength + 1

        End If
        Return True

    End Function

End Class
