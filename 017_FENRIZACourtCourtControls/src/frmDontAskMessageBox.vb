' Shows a modal message with two reusable buttons and an optional "don't ask again" checkbox, and
' remembers that checkbox per key in the user preferences. ShowMessage builds the form, reads the
' stored Boolean for the key and either skips the dialog or shows it and writes the checkbox state
' back. The Buttons setter maps each MessageBoxButtons value onto the two buttons and stores each
' button's result in its Tag. The click handlers then return that Tag as the DialogResult.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.FENRIZALib

Public Class frmDontAskMessageBox

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The Tag is Nothing until the Buttons setter has run, so a form whose Buttons was never
        ' assigned returns plain OK here.
        Me.DialogResult = If(OK_Button.Tag IsNot Nothing, CType(OK_Button.Tag, DialogResult), Windows.Forms.DialogResult.OK)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = If(Cancel_Button.Tag IsNot Nothing, CType(Cancel_Button.Tag, DialogResult), Windows.Forms.DialogResult.Cancel)
        Me.Close()
    End Sub
    Public Property MessageText() As String
        Get
            Return txtText.Text
        End Get
        Set(ByVal value As String)
            txtText.Text = value
        End Set
    End Property
    Public Property DontAskMesssage() As String
        Get
            Return chkDontAsk.Text
        End Get
        Set(ByVal value As String)
            chkDontAsk.Text = value
            ' Empty text hides the checkbox, so the form can show a plain message with no "don't
            ' ask" choice.
            chkDontAsk.Visible = (value <> "")
        End Set
    End Property
    Public Property DontAskKey() As String
        Get
            Return _DontAskKey
        End Get
        Set(ByVal value As String)
            _DontAskKey = value
        End Set
    End Property

    Protected _DontAskKey As String = ""
    Public Property CheckSet() As Boolean
        Get
            Return chkDontAsk.Checked
        End Get
        Set(ByVal value As Boolean)
            chkDontAsk.Checked = value
        End Set
    End Property
    ''' <summary>
    ''' This default only sets the field; button text and tags change only when the setter runs, as
    ''' ShowMessage does.
    ''' </summary>
    Protected _Buttons As MessageBoxButtons = MessageBoxButtons.YesNo
    Public Property Buttons() As MessageBoxButtons
        Get
            Return _Buttons
        End Get
        Set(ByVal value As MessageBoxButtons)
            _Buttons = value
            'Note:  We will reuse the OK and Cancel buttons for whatever buttons are needed
            'The Ok button will display either OK, Retry, Abort, Yes
            ' The cancel button would display Cancel, Retry, No
            Select Case value
                ' With only two buttons, this choice shows Abort and Retry and offers no Ignore.
                Case MessageBoxButtons.AbortRetryIgnore
                    OK_Button.Visible = True
                    OK_Button.Text = "&Abort"
                    OK_Button.Tag = DialogResult.Abort
                    Cancel_Button.Visible = True
                    Cancel_Button.Text = "&Retry"
                    Cancel_Button.Tag = DialogResult.Retry
                Case MessageBoxButtons.OK
                    OK_Button.Visible = True
                    OK_Button.Text = "&OK"
                    OK_Button.Tag = DialogResult.OK
                    Cancel_Button.Visible = False
                Case MessageBoxButtons.OKCancel
                    OK_Button.Visible = True
                    OK_Button.Text = "&OK"
                    OK_Button.Tag = DialogResult.OK
                    Cancel_Button.Visible = True
                    Cancel_Button.Text = "&Cancel"
                    Cancel_Button.Tag = DialogResult.Cancel
                Case MessageBoxButtons.RetryCancel
                    OK_Button.Visible = True
                    OK_Button.Text = "&Retry"
                    OK_Button.Tag = DialogResult.Retry
                    Cancel_Button.Visible = True
                    Cancel_Button.Text = "&Cancel"
                    Cancel_Button.Tag = DialogResult.Cancel
                ' YesNoCancel gets the same Yes/No pair as YesNo, with no Cancel button.
                Case MessageBoxButtons.YesNoCancel, MessageBoxButtons.YesNo
                    OK_Button.Visible = True
                    OK_Button.Text = "&Yes"
                    OK_Button.Tag = DialogResult.Yes
                    Cancel_Button.Visible = True
                    Cancel_Button.Text = "&No"
                    Cancel_Button.Tag = DialogResult.No
            End Select
        End Set
    End Property


    Public Shared Function ShowMessage(ByVal pText As String, ByVal psAskKey As String, ByVal psCaption As String, Optional ByVal pButtons As Windows.Forms.MessageBoxButtons = MessageBoxButtons.YesNo, _
                Optional ByVal psDontAskText As String = "Don't ask me this again", Optional ByVal bShowEvenIfTrue As Boolean = False) As System.Windows.Forms.DialogResult
        ' Only a starting value; both branches below reassign the result.
        ShowMessage = DialogResult.OK
        Using frmMsgBox As New frmDontAskMessageBox
            frmMsgBox.Text = psCaption
            frmMsgBox.DontAskKey = psAskKey
            frmMsgBox.DontAskMesssage = psDontAskText
            frmMsgBox.Buttons = pButtons
            frmMsgBox.MessageText = pText
            Dim bDontAskValue As Boolean = False
            Dim Pref As cUserPreference = Nothing
            ' With an empty key no preference is read or saved, so the dialog always shows and the
            ' checkbox starts clear.
            If psAskKey <> "" Then
                ' A missing preference is created with False, so a new key shows the dialog the
                ' first time.
                Pref = Globals.UserPreferences.GetOrCreatePreference(psAskKey, False, GetType(Boolean))
                bDontAskValue = CBoolFromObj(Pref.ElementData)
            End If
            frmMsgBox.CheckSet = bDontAskValue

            ' Example: stored True and bShowEvenIfTrue False skips the dialog. With
            ' bShowEvenIfTrue True the dialog shows with the box already checked, and clearing it
            ' saves False.
            If bShowEvenIfTrue OrElse Not bDontAskValue Then
                Dim ret As DialogResult = frmMsgBox.ShowDialog
                If Pref IsNot Nothing Then
                    ' The checkbox state is saved whichever button closed the dialog, as the
                    ' string form of the Boolean.
                    Pref.ElementData = CStr(frmMsgBox.CheckSet)
                    Pref.Save()
                End If
                ShowMessage = ret
            Else
                'Return yes if we suppress because we say "yes"
                ShowMessage = Windows.Forms.DialogResult.Yes
            End If
        End Using

    End Function
End Class
