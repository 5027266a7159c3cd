Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.FENRIZALib.DataLayer
Imports FENRIZA.FENRIZALib
Imports FENRIZA.CourtDataLayer

Public Class frmKeyboardCustomize
#Region "Class Level Variables"
    Protected _SelectedKey As Keys = Keys.None
    Protected _ShowNumber As Boolean = False
#End Region

#Region "Properties"
    ''' <summary>
    ''' Get/set the shortcut key the user has pressed on the key.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>
    ''' Setting this will update the text box that displays the keys and the set button.
    ''' </remarks>
    Protected Property SelectedKey() As Keys
        Get
            Return _SelectedKey
        End Get
        Set(ByVal Value As Keys)

            _SelectedKey = Value

            'Set the keys in the text box
            If _SelectedKey = Keys.None Then
                txtPressShortcut.Text = ""
                btnSet.Enabled = False
            Else
                txtPressShortcut.Text = _SelectedKey.ToString
                ' The raw numeric value goes to a hidden box that double-clicking the shortcut
                ' group shows.
                txtNumber.Text = CStr(CInt(_SelectedKey))
                'If the value is Alt, Shift, or Control then don't enable the set button
                Dim kcon As New System.Windows.Forms.KeysConverter

                'Only enable the set button if the have modifiers to the key
                'OR they are confirming the clearing of the key (set none)
                Dim bEnable As Boolean = True
                If (Value = Keys.Control) Or (Value = Keys.Shift) Or (Value = Keys.Alt) Then
                    bEnable = False
                End If
                'Examine and flavor of ctrl + shift + alt
                If Value = (Keys.Shift Or Keys.Control) _
                  Or Value = (Keys.Shift Or Keys.Alt) _
                  Or Value = (Keys.Control Or Keys.Alt) _
                  Or Value = (Keys.Shift Or Keys.Control Or Keys.Alt) Then

                    bEnable = False
                End If
                If CInt(Value) >= CInt(Keys.A) AndAlso CInt(Value) <= CInt(Keys.Z) Then
                    bEnable = False
                End If
                ' Any key from Space (32) to Divide (111) with no modifier is rejected. This
                ' covers digits, letters, arrows and the numeric keypad.
                If CInt(Value) >= CInt(Keys.Space) AndAlso CInt(Value) <= CInt(Keys.Divide) Then
                    bEnable = False
                End If
                ' Shift plus a key from Space to Z is rejected, e.g. Shift+A is 65536 Or 65 =
                ' 65601.
                If CInt(Value) >= CInt(Keys.Shift Or Keys.Space) AndAlso CInt(Value) <= CInt(Keys.Shift Or Keys.Z) Then
                    bEnable = False
                End If
                ' A lone modifier press arrives with its key code as well as its flag. ControlKey
                ' is 17, which is LButton (1) Or ShiftKey (16), and Menu (Alt) is 18, which is
                ' RButton (2) Or ShiftKey. These values are Shift, Alt or Ctrl held down alone.
                If Value = (Keys.ShiftKey Or Keys.Shift) _
                    Or Value = (Keys.RButton Or Keys.ShiftKey Or Keys.Alt) _
                    Or Value = (Keys.LButton Or Keys.ShiftKey Or Keys.Control) Then
                    bEnable = False
                End If
                ' These are two or three modifiers held down together with no other key.
                If Value = (Keys.ShiftKey Or Keys.Shift Or Keys.Alt) _
                    Or Value = (Keys.ShiftKey Or Keys.Shift Or Keys.Control) _
                    Or Value = (Keys.RButton Or Keys.ShiftKey Or Keys.Control Or Keys.Alt) _
                    Or Value = (Keys.LButton Or Keys.ShiftKey Or Keys.Control Or Keys.Alt) _
                    Or Value = (Keys.LButton Or Keys.ShiftKey Or Keys.Shift Or Keys.Control) _
                    Or Value = (Keys.RButton Or Keys.ShiftKey Or Keys.Shift Or Keys.Alt) _
                    Or Value = (Keys.LButton Or Keys.ShiftKey Or Keys.Shift Or Keys.Control Or Keys.Alt) _
                    Or Value = (Keys.RButton Or Keys.ShiftKey Or Keys.Shift Or Keys.Control Or Keys.Alt) _
                    Or Value = (Keys.ShiftKey Or Keys.Shift Or Keys.Control Or Keys.Alt) Then
                    bEnable = False
                End If
                btnSet.Enabled = bEnable
            End If
        End Set
    End Property
#End Region

#Region "Form Events"
    Private Sub frmKeyboardCustomize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on, so the form sees keys before the read-only text box does. Keys are
        ' captured only while that box has focus and a command is selected.
        If txtPressShortcut.Focused AndAlso lstCommands.SelectedIndex >= 0 Then
            'Don't allow the tab to be used
            If Not ((e.KeyData = Keys.Tab) Or (e.KeyData = (Keys.Shift Or Keys.Tab))) Then
                ' Tab and Shift+Tab are let through so they still move focus out of the capture
                ' box.
                SelectedKey = e.KeyData
            End If
        End If
    End Sub

    Private Sub frmKeyboardCustomize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitDialogFields()
    End Sub
#End Region

#Region "Common Routines"
    ''' <summary>
    ''' Initialize all the dialog fields to their initial values
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub InitDialogFields()
        InitShortcutsList()
        InitCategoriesAndCommandsLists()
    End Sub

    ''' <summary>
    ''' Initialize the shortcut list with all the possible shortcut key
    ''' combinations.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub InitShortcutsList()
        Dim values As Array = System.Enum.GetValues(GetType(Shortcut))
        For Each currentShortcut As Shortcut In values
            coShortcut.Items.Add(New DradaNo.ShortcutWrapper(currentShortcut))
        Next
        ' GetValues sorts by value, so Shortcut.None (0) is item 0. The selection handler treats
        ' index 0 as "no shortcut" and never enables Assign for it.
        coShortcut.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Populates the Categories and Commands Listbox with all the categories and 
    ''' commands.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub InitCategoriesAndCommandsLists()
        lstCategories.Items.Clear()
        lstCommands.Items.Clear()

        ' The list is sorted by category then name so each category's commands form one contiguous
        ' run.
        CourtGlobal.Globals.CommandMaps.Sort("CommandCategory,CommandName")
        Dim CategoryList As String() = CourtGlobal.Globals.CommandMaps.GetDistinctByField("CommandCategory", "")

        lstCategories.BeginUpdate()
        lstCategories.Items.AddRange(CategoryList)
        lstCategories.EndUpdate()

        If lstCategories.Items.Count > 0 Then
            ' Selecting the first category raises SelectedIndexChanged, which fills the commands
            ' list.
            lstCategories.SelectedIndex = 0
            lstCommands.Enabled = True
        Else
            lstCommands.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Select the item in the shortcuts combobox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectEntryInShortcutsList(ByVal pShortcut As Shortcut)
        'Get the shortcut wrapper
        Dim idx As Integer = 0

        ' The combo may have been hidden by a previous command that used an extended key, so it is
        ' restored first.
        coShortcut.Enabled = True
        coShortcut.Visible = True

        For idx = 0 To coShortcut.Items.Count - 1
            Dim wrapper As DradaNo.ShortcutWrapper = CType(coShortcut.Items(idx).DataValue, DradaNo.ShortcutWrapper)

            If wrapper Is Nothing = False Then
                If wrapper.Shortcut = pShortcut Then
                    'Changing the index when the index is already the selected will
                    'not raise the selectionchanged event on the combo box. So call
                    'it... Do this here rather than in the subroutine so it doesn't
                    'get doubled up. Cheaper to call it than to program args into it.
                    If coShortcut.SelectedIndex = idx Then
                        coShortcut_SelectionChanged(coShortcut, EventArgs.Empty)
                    Else
                        coShortcut.SelectedIndex = idx
                    End If
                    Exit For
                End If
            End If
        Next
        'If the shortcut we are trying to set the selected item to is not in the 
        'combobox then it must be an extended key. This should disable the combobox
        'and display the extended keyname in the label.
        If idx >= coShortcut.Items.Count Then
            If CInt(pShortcut) > 0 Then
                coShortcut.Enabled = False
                coShortcut.Visible = False
                ' A value not named in the Shortcut enum came from the Set button. The combo is
                ' hidden and the value is shown by its Keys name, since Shortcut values use the
                ' Keys bit layout.
                lblAssignedTo.Text = "Uses: " & CType(pShortcut, Keys).ToString
                cmdAssign.Enabled = False
            Else
                If coShortcut.Items.Count > 0 Then
                    coShortcut.SelectedIndex = 0
                End If
            End If
        End If
    End Sub
#End Region

#Region "Control Events"
    ''' <summary>
    ''' Populates the Commands Listbox to list all the commands for the selected
    ''' category.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCategories.SelectedIndexChanged
        lstCommands.Items.Clear()
        Dim FirstIdx As Integer
        Dim LastIdx As Integer

        ' Sorted again because FirstIdx..LastIdx assumes this category's commands are adjacent.
        CourtGlobal.Globals.CommandMaps.Sort("CommandCategory,CommandName")
        FirstIdx = CourtGlobal.Globals.CommandMaps.FindFirstIndexOf("CommandCategory", lstCategories.SelectedItem)
        LastIdx = CourtGlobal.Globals.CommandMaps.FindLastIndexOf("CommandCategory", lstCategories.SelectedItem)

        For idx As Integer = FirstIdx To LastIdx
            lstCommands.Items.Add(CourtGlobal.Globals.CommandMaps.Items(idx))
        Next

        If lstCommands.Items.Count > 0 Then
            lstCommands.SelectedIndex = 0
            lstCommands.Enabled = True
        Else
            lstCommands.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Display the currently assigned shortcut for the command selected if any
    ''' and what command (if any) it is assigned to.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstCommands_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCommands.SelectedIndexChanged
        Dim cmdMap As cCommandMap = CType(lstCommands.SelectedItem, cCommandMap)
        If cmdMap Is Nothing = False Then
            ' Enum.ToString gives the plain number when the value is not a named Shortcut. In that
            ' case the Keys name is used instead.
            Dim strDefault As String = CType(cmdMap.DefaultShortCut, Shortcut).ToString
            If IsNumeric(strDefault) Then
                strDefault = CType(cmdMap.DefaultShortCut, Keys).ToString
            End If
            lblDescription.Text = cmdMap.CommandDescription & vbCrLf & "Default Key: " & strDefault
        End If
        coShortcut.Enabled = True
        If cmdMap Is Nothing = False Then
            SelectEntryInShortcutsList(cmdMap.ShortCut)
        End If
        ' Each command change clears any captured key and disables Set.
        SelectedKey = Keys.None

    End Sub

    ''' <summary>
    ''' Only allow the setting of the shortcut if the selected command isn't already
    ''' assigned to the specified shortcut.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub coShortcut_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles coShortcut.SelectionChanged
        lblAssignedTo.Text = String.Empty
        cmdAssign.Enabled = False

        If Me.lstCommands.SelectedIndex >= 0 Then
            Dim Wrapper As DradaNo.ShortcutWrapper = CType(coShortcut.Items(coShortcut.SelectedIndex).DataValue, DradaNo.ShortcutWrapper)
            Dim cmdMap As cCommandMap = CType(Me.lstCommands.SelectedItem, cCommandMap)

            txtNumber.Text = CStr(CInt(Wrapper.Shortcut))
            ' Assign is enabled only for a real shortcut that differs from the command's current
            ' one.
            If Not (cmdMap Is Nothing OrElse Wrapper Is Nothing OrElse coShortcut.SelectedIndex = 0 OrElse cmdMap.ShortCut = Wrapper.Shortcut) Then
                cmdAssign.Enabled = True
                'Find if this shortcut has been assigned to something else.
                For Each CommandMap As cCommandMap In CourtGlobal.Globals.CommandMaps
                    ' Only the first command found with this shortcut is reported. Assign stays
                    ' enabled even when it is taken.
                    If CommandMap.ShortCut = Wrapper.Shortcut Then
                        lblAssignedTo.Text = "Assigned to " & CommandMap.CommandName & " (" & CommandMap.CommandCategory & ")"
                        Return
                    End If
                Next
                lblAssignedTo.Text = "(Unassigned)"
                'Reset the label to nothing
                SelectedKey = Keys.None
            End If
        End If
    End Sub
#End Region

#Region "Button Events"
    ''' <summary>
    ''' Assign the command to the shortcut
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdAssign_Click(sender As Object, e As System.EventArgs) Handles cmdAssign.Click
        If Me.lstCommands.SelectedIndex > -1 Then
            Dim cmdMap As cCommandMap = CType(Me.lstCommands.SelectedItem, cCommandMap)
            If cmdMap Is Nothing = False Then
                Dim Wrapper As DradaNo.ShortcutWrapper = CType(coShortcut.Items(coShortcut.SelectedIndex).DataValue, DradaNo.ShortcutWrapper)
                ' Only the selected command is changed. Any other command with the same shortcut
                ' is left as it is.
                cmdMap.ShortCut = Wrapper.Shortcut
                cmdMap.Save()
                ' The command is re-read so the combo, label and description show the saved
                ' shortcut.
                lstCommands_SelectedIndexChanged(lstCommands, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub cmdResetAll_Click(sender As Object, e As System.EventArgs) Handles cmdResetAll.Click
        If MessageBox.Show("Are you sure you wish to reset all the Keyboard Shortcut defaults to the standard FENRIZA settings?", "Reset All Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
            ' The reset applies to all commands, so the current command is redisplayed afterwards.
            CourtGlobal.Globals.CommandMaps.ResetAllToDefaults(True)
            lstCommands_SelectedIndexChanged(lstCommands, EventArgs.Empty)
        End If
    End Sub

    Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
        If Me.lstCommands.SelectedIndex > -1 Then
            Dim cmdMap As cCommandMap = CType(Me.lstCommands.SelectedItem, cCommandMap)
            If cmdMap Is Nothing = False Then
                ' The raw Keys value is stored even when it is not a Shortcut member. Reselecting
                ' the command then shows it through the "Uses:" label.
                cmdMap.ShortCut = CInt(SelectedKey)
                cmdMap.Save()
                lstCommands_SelectedIndexChanged(lstCommands, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub grpShortcut_Click(sender As Object, e As System.EventArgs) Handles grpShortcut.DoubleClick
        ' This toggles the hidden box that shows the numeric shortcut value.
        txtNumber.Visible = Not txtNumber.Visible
    End Sub
#End Region

End Class
